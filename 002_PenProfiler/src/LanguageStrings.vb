''' <summary>
''' Each text is a Shared String array with one entry per language. The entries follow the order
''' given for CurrentLanguage, so a caller reads a text as StrX(CurrentLanguage). To add a language,
''' append an entry at the same position in every array, including the private status arrays at the
''' end. An array left one entry short throws IndexOutOfRangeException, but only when that text is
''' read in the new language. The arrays are public fields, not ReadOnly, so assigning an element
''' changes that text for the whole program until it restarts.
''' </summary>
Public Class LanguageStrings

    ''' <summary>
    ''' Nothing here keeps this value in range. It must stay between 0 and 4, because every array
    ''' has exactly five entries and any other value throws IndexOutOfRangeException on the next
    ''' lookup. The default of 0 selects the first language before the user makes any choice.
    ''' </summary>
    Public Shared CurrentLanguage As Integer = 0  '0 = italiano, 1 = francese, 2 = inglese, 3 = tedesco, 4 = spagnolo

    ''' <summary>
    ''' A Shared enum field that is never assigned starts at 0, which is ST_LANGUAGE_CHOICE. Status
    ''' therefore shows the language prompt until the state is set.
    ''' </summary>
    Public Shared CurrentStatus As EnumStatus

    ''' <summary>
    ''' The values are explicit, so EnumStatus and Integer convert to each other by cast. The field
    ''' accepts any cast integer, even one with no member, and Status handles such a value in its
    ''' Case Else.
    ''' </summary>
    Public Enum EnumStatus
        ''' <summary>
        ''' Zero is also the value an unassigned Shared enum field holds, so CurrentStatus starts in
        ''' this state. If another member took the value 0, the start-up status text would change to
        ''' that member's text.
        ''' </summary>
        ST_LANGUAGE_CHOICE = 0
        ''' <summary>
        ''' Status maps this member to StatusSearchDevice. Casting the integer 1 to EnumStatus
        ''' selects it too. With CurrentLanguage 1 the status then reads "Détection dispositif".
        ''' </summary>
        ST_SEARCH_DEVICE = 1
        ''' <summary>
        ''' Status maps this member to StatusReadData. That array is Private, so its text can only
        ''' be read through the property. With CurrentLanguage 4 it gives "Recuperación datos del
        ''' dispositivo".
        ''' </summary>
        ST_READ_DATA = 2
        ''' <summary>
        ''' Status maps this member to StatusWriteDefault. With language 0 it gives "Aggiornamento
        ''' dati sul dispositivo".
        ''' </summary>
        ST_WRITE_DEFAULT = 3
        ''' <summary>
        ''' This is the only state whose text sits in a Public array, StatusManagement. That array
        ''' is declared among the other strings, not with the Private status arrays at the end of
        ''' the class.
        ''' </summary>
        ST_MANAGEMENT = 4
        ''' <summary>
        ''' No Case in Status names this member, so the property falls to Case Else and returns "!"
        ''' in every language. Giving it a text of its own would need a new Case and a status array
        ''' of five entries like the others.
        ''' </summary>
        ST_SELECT_MODE = 5
    End Enum

    ''' <summary>
    ''' Both shared fields are read on every Get, so a change to CurrentLanguage or CurrentStatus
    ''' shows on the next read with no refresh step. Nothing is cached, and the value returned is
    ''' the array element itself.
    ''' </summary>
    Public Shared ReadOnly Property Status As String
        Get
            ' Each state is mapped by enum member, not by position, so the status arrays can be
            ' reordered or moved without changing what is shown.
            Select Case CurrentStatus
                ' This branch is also taken when CurrentStatus was never assigned, because this
                ' member's value is 0.
                Case EnumStatus.ST_LANGUAGE_CHOICE
                    ' CurrentLanguage is used as the index without any check. A value of 2 returns
                    ' "Select the language", while 5 or -1 throws IndexOutOfRangeException out of
                    ' the property getter.
                    Return StatusLanguageChoice(CurrentLanguage)
                ' This branch is taken for the value 1, whether it was set by member name or by
                ' casting the integer.
                Case EnumStatus.ST_SEARCH_DEVICE
                    ' For CurrentLanguage 0 this returns "Individuazione dispositivo". An
                    ' out-of-range language throws here, just as in the other indexed branches.
                    Return StatusSearchDevice(CurrentLanguage)
                ' This branch is taken for the value 2.
                Case EnumStatus.ST_READ_DATA
                    ' It returns the element for the current language, for example "Gathering data
                    ' from the device" when CurrentLanguage is 2.
                    Return StatusReadData(CurrentLanguage)
                ' This branch is taken for the value 3.
                Case EnumStatus.ST_WRITE_DEFAULT
                    ' For CurrentLanguage 3 this gives "Aktualisierung der Daten im Gerät".
                    Return StatusWriteDefault(CurrentLanguage)
                ' This branch is taken for the value 4. With CurrentLanguage 2 it returns
                ' "Configuration of periods and % reduction of luminous flux".
                Case EnumStatus.ST_MANAGEMENT
                    ' StatusManagement is declared Public among the other texts. It can be read
                    ' directly as well as through this property, unlike the other status arrays.
                    Return StatusManagement(CurrentLanguage)
                ' ST_SELECT_MODE ends up here, and so does any integer cast to EnumStatus outside
                ' 0 to 5. "!" is a fixed literal, so this branch never indexes an array and does
                ' not throw for an out-of-range CurrentLanguage.
                Case Else
                    ' The same one-character text comes back whatever CurrentLanguage holds. A
                    ' caller therefore cannot tell ST_SELECT_MODE from an undefined status value
                    ' by the returned string alone.
                    Return "!"
            End Select
        End Get
    End Property

#Region "Strings"

    ''' <summary>
    ''' The "_" continuation only wraps the source line. Each comma still ends one language entry.
    ''' </summary>
    Public Shared StrBackToNewConfigurationMenu() As String = {"Torna al menù di selezione configurazione", _
                                                               "Revenir au menu de sélection configuration", _
                                                               "Go back to configuration selection menu", _
                                                               "Zum Auswahlmenü Konfiguration zurückkehren", _
                                                               "Vuelve al menú de selección configuración"}
    ''' <summary>
    ''' Index 0 returns "Torna al menù di selezione della lingua". The French entry ends with a
    ''' space inside its quotes, and that space is part of the text returned for language 1 only.
    ''' </summary>
    Public Shared StrBackToLanguageMenu() As String = {"Torna al menù di selezione della lingua", _
                                                       "Retour au menu de sélection de la langue ", _
                                                       "Back to language selection menu", _
                                                       "Zurück zum Menü zur Auswahl der Sprache", _
                                                       "Volver al menú de selección del idioma"}

    ''' <summary>
    ''' One-line arrays follow the same rule: five comma-separated entries in the fixed language
    ''' order.
    ''' </summary>
    Public Shared StrSelectionFormStatus() As String = {"Menù Modalità", "Menu Modalité", "Mode menu", "Menü Betriebsmodus", "Menú Modalidad"}
    ''' <summary>
    ''' This is a one-line array in the fixed order, so index 2 is "Save to Archive". The same
    ''' archive wording recurs in StrSaveFile and StrFileDuplication, so a new name for the archive
    ''' has to be typed into all three arrays in each language.
    ''' </summary>
    Public Shared StrCmdSave() As String = {"Salva su Archivio", "Enregistrer sur archives", "Save to Archive", "Archiv speichern", "Guardar en el Archivio"}
    ''' <summary>
    ''' Status returns this text for ST_MANAGEMENT.
    ''' </summary>
    Public Shared StatusManagement() As String = {"Configurazione dei periodi e della % di riduzione del flusso luminoso", _
                                                  "Configuration des périodes et de % de réduction du flux lumineux", _
                                                  "Configuration of periods and % reduction of luminous flux", _
                                                  "Konfiguration der Zeiträume und des % des Lichtstromverlustes", _
                                                  "Configuración de los períodos y del % de reducción del flujo luminoso"}
    ''' <summary>
    ''' This names the mode selection menu, which StrSelectMode prompts for and
    ''' StrSelectionFormStatus heads. If the menu's name is reworded, these arrays have to stay
    ''' consistent in all five languages.
    ''' </summary>
    Public Shared StrBackToSelectModeMenu() As String = {"Torna al menù di selezione della modalità", _
                                                         "Retour au menu de sélection de la modalité", _
                                                         "Back to mode selection menu", _
                                                         "Zurück zum Menü zur Auswahl des Modus", _
                                                         "Volver al menú de selección de la modalidad"}

    ''' <summary>
    ''' This is the first of three texts, with StrImportFromArchive and StrImportFromPenDrive below,
    ''' that read as alternative ways to get a configuration. The English entry, index 2, is "Import
    ''' a new configuration".
    ''' </summary>
    Public Shared StrNewConfiguration() As String = {"Importa una nuova configurazione", _
                                                     "Importer une nouvelle configuration", _
                                                     "Import a new configuration", _
                                                     "Import Konfiguration anlegen", _
                                                     "Importar una nueva configuración"}
    ''' <summary>
    ''' This is the second of the three configuration sources, loading from the archive named in
    ''' StrCmdSave and StrSaveFile. Index 2 returns "Load a configuration from archive".
    ''' </summary>
    Public Shared StrImportFromArchive() As String = {"Carica una configurazione dall'archivio", _
                                                      "Charge une configuration depuis archives", _
                                                      "Load a configuration from archive", _
                                                      "Vom archiv eine Konfiguration last", _
                                                      "Load una configuración del archivio"}
    ''' <summary>
    ''' This is the third source, reading the configuration held on the USB device. StrLabel9 and
    ''' StrLabel10 carry the same idea split into an object phrase and a verb.
    ''' </summary>
    Public Shared StrImportFromPenDrive() As String = {"Leggi la configurazione nel dispositivo USB", _
                                                       "Lire la configuration du périphérique USB", _
                                                       "Read configuration on USB device", _
                                                       "Konfiguration in der USB-Vorrichtung lesen", _
                                                       "Leer la configuración en el dispositivo USB"}
    Public Shared StrErase() As String = {"Cancellazione", "", "", "", ""}
    ''' <summary>
    ''' This heading starts with the same "Modalità:" or "Mode:" prefix as StrCloMenuStatus, so both
    ''' read as sub-headings under the chosen mode. Index 2 gives "Mode: select the operation to be
    ''' performed".
    ''' </summary>
    Public Shared StrImportConfigMenu() As String = {"Modalità: seleziona l'operazione da effettuare", _
                                                     "Modalité: Sélectionne l'opération à effectuer", _
                                                     "Mode: select the operation to be performed", _
                                                     "Betriebsmodus: Auszuführenden Vorgang auswählen", _
                                                     "Modalidad: seleccionar la operación deseada"}
    ''' <summary>
    ''' This is the return label for the profile selection menu. Each "Back to" text in this class
    ''' is its own array, so one menu's return label can be reworded without touching the others.
    ''' </summary>
    Public Shared StrBackToConfManagerMenu() As String = {"Torna al menù di selezione dei profili", _
                                                          "Retour au menu de sélection des profils", _
                                                          "Back to profile selection menu", _
                                                          "Zurück zum Menü zur Auswahl der Profile", _
                                                          "Volver al menú de selección de los perfiles"}

    ''' <summary>
    ''' This heading sits over the system parameter labels that follow: project, product line, flux,
    ''' optics, colour temperature, ambient temperature, duration, LMF interval, CO2 factor and
    ''' voltage. StrCloMenuStatus uses the same phrase after its "Mode:" prefix.
    ''' </summary>
    Public Shared StrCloParameterHeader1() As String = {"Parametri dell'impianto", _
                                                        "Paramètres de l'installation", _
                                                        "System parameters", _
                                                        "Anlagenparameter", _
                                                        "Parámetros de la instalación"}
    ''' <summary>
    ''' StrCity holds these same five texts. The two are independent fields, so a change to a
    ''' translation has to be made in both to keep them alike.
    ''' </summary>
    Public Shared StrProjectLabel() As String = {"Nome Progetto", _
                                                 "Nom du projet", _
                                                 "Project Name", _
                                                 "Projektname", _
                                                 "Nombre Proyecto"}
    ''' <summary>
    ''' This is the label for the product line. Its help text is StrProductLineToolTip, which points
    ''' to the online catalogue.
    ''' </summary>
    Public Shared StrProductLineLabel() As String = {"Linea prodotto", _
                                                     "Ligne de produit", _
                                                     "Product line", _
                                                     "Produktlinie", _
                                                     "Línea producto"}
    ''' <summary>
    ''' This labels luminous flux. StrFluxDescription is the matching entry prompt, and
    ''' StrFluxToolTip says the value comes from a calculation with MF=1, so the three texts
    ''' describe one input.
    ''' </summary>
    Public Shared StrFluxLabel() As String = {"Flusso luminoso", _
                                              "Flux lumineux", _
                                              "Luminous flux", _
                                              "Lichtstrom", _
                                              "Flujo luminoso"}
    ''' <summary>
    ''' This labels the type of optics. Index 1 gives "Type d'optique" and index 3 gives "Optiktyp".
    ''' </summary>
    Public Shared StrOpticLabel() As String = {"Tipologia di ottica", _
                                               "Type d'optique", _
                                               "Type of optics", _
                                               "Optiktyp", _
                                               "Tipo de óptica"}
    ''' <summary>
    ''' This labels colour temperature. The matching StrTColorToolTip names the two values, 3000K
    ''' and 4000K, in every language.
    ''' </summary>
    Public Shared StrTColorLabel() As String = {"Temperatura Colore", _
                                                "Température de couleur", _
                                                "Colour temperature", _
                                                "Farbtemperatur", _
                                                "Temperatura Color"}
    ''' <summary>
    ''' This labels ambient temperature, and StrTAmbToolTip defines it as the yearly average for the
    ''' project area. The Italian and Spanish entries are spelled the same, but both elements must
    ''' still be present for indexing.
    ''' </summary>
    Public Shared StrTAmbLabel() As String = {"Temperatura Ambiente", _
                                              "Température ambiante", _
                                              "Room temperature", _
                                              "Raumtemperatur", _
                                              "Temperatura Ambiente"}
    ''' <summary>
    ''' This labels system duration. Its unit text is StrYear, and its tooltip StrYearMaxToolTip
    ''' says the value is expressed in years.
    ''' </summary>
    Public Shared StrYearMaxLabel() As String = {"Durata impianto", _
                                                 "Durée de l'installation", _
                                                 "System duration", _
                                                 "Einschaltdauer Anlage", _
                                                 "Vida instalación"}
    ''' <summary>
    ''' The acronym LMF stays untranslated in all five entries, as it does in StrLmfDescription and
    ''' StrMaintenanceFactorToolTip. Only the word for "interval" and its position change by
    ''' language.
    ''' </summary>
    Public Shared StrLMFIntervalLabel() As String = {"Intervallo LMF", _
                                                     "LMF Plage", _
                                                     "LMF Interval", _
                                                     "LMF Bereich", _
                                                     "Rango LMF"}
    ''' <summary>
    ''' CO2 is written the same way in every entry. It also appears in StrReport2 and
    ''' StrCO2SavingHeader, which deal with CO2 not released.
    ''' </summary>
    Public Shared StrCO2FactorLabel() As String = {"Fattore CO2", _
                                                   "Facteur de CO2", _
                                                   "CO2 Factor", _
                                                   "CO2-Faktor", _
                                                   "Factor CO2"}
    ''' <summary>
    ''' This labels the mains voltage. StrVoltageToolTip is the help text for the same value, and
    ''' StrVoltageCheckBox is a separate text that carries a fixed 160V threshold.
    ''' </summary>
    Public Shared StrVoltageLabel() As String = {"Tensione della rete elettrica dell’impianto", _
                                                 "Tension du réseau électrique de l'installation", _
                                                 "Voltage of system mains", _
                                                 "Netzspannung der Anlage", _
                                                 "Tensión de la red eléctrica de la instalación"}
    ''' <summary>
    ''' vbCrLf puts the retry request on its own line in the Italian and English entries.
    ''' </summary>
    Public Shared StrPenDriveBusy() As String = {"La Pen-Drive è occupata" & vbCrLf & "Prova ancora", _
                                                 "Le Pen-Drive est occupé. Essayez à nouveau", _
                                                 "Pen-Drive is busy" & vbCrLf & "Please try again", _
                                                 "Die Pen-Drive ist besetzt. versuchen Sie es erneut", _
                                                 "El Pen-Drive está ocupado. Inténtelo de nuevo"}
    ''' <summary>
    ''' This labels the preferred-solution choice. Its two options are StrEconomicSolution and
    ''' StrEfficientSolution, and StrPreferredSolutionToolTip explains when to pick each one.
    ''' </summary>
    Public Shared StrPreferredSolutionLabel() As String = {"Soluzione preferita", _
                                                           "Solution préférée", _
                                                           "Preferred solution", _
                                                           "Bevorzugte Lösung", _
                                                           "Solución preferida"}

    ''' <summary>
    ''' This is the full name of the first option, and StrEconomic holds the short adjective. Index
    ''' 2 gives "Cheapest luminaire".
    ''' </summary>
    Public Shared StrEconomicSolution() As String = {"Apparecchio più economico", _
                                                     "Appareil plus économique", _
                                                     "Cheapest luminaire", _
                                                     "Günstigste Leuchte", _
                                                     "Aparato más económico"}
    ''' <summary>
    ''' This is the full name of the second option, and StrEfficient holds the short adjective.
    ''' Index 4 gives "Aparato más eficiente".
    ''' </summary>
    Public Shared StrEfficientSolution() As String = {"Apparecchio più efficiente", _
                                                      "Appareil plus performant", _
                                                      "Most efficient luminaire", _
                                                      "Effizienteste Leuchte", _
                                                     "Aparato más eficiente"}
    Public Shared StrVerify() As String = {"Verifica dati", "", "", "", ""}
    ''' <summary>
    ''' Lower-case adjective forms, separate from the full option names in StrEconomicSolution and
    ''' StrEfficientSolution.
    ''' </summary>
    Public Shared StrEfficient() As String = {"efficiente", "performant", "efficient", "effizienteste", "eficiente"}
    ''' <summary>
    ''' This is the short form matching StrEconomicSolution. Like StrEfficient, all five entries are
    ''' lower case, so they can sit mid-sentence. Index 0 is "economico".
    ''' </summary>
    Public Shared StrEconomic() As String = {"economico", "économique", "cheapest", "günstigste", "económico"}
    ''' <summary>
    ''' The 160V threshold is written into each entry, so it has to be changed in all five together.
    ''' </summary>
    Public Shared StrVoltageCheckBox() As String = {"Tensione di rete minore di 160V", _
                                                    "Tension de secteur inférieure à 160V", _
                                                    "Mains voltage less than 160V", _
                                                    "Netzspannung unter 160 V", _
                                                    "Tensión de red inferior a 160V"}
    ''' <summary>
    ''' This heads the choice of product type. Index 1 gives "Choix de la typologie de produit".
    ''' </summary>
    Public Shared StrProductTypeChoice() As String = {"Scelta tipologia di prodotto", _
                                                      "Choix de la typologie de produit", _
                                                      "Choice of product type", _
                                                      "Auswahl Produkttyp", _
                                                      "Selección tipo de producto"}
    ''' <summary>
    ''' This labels daily hours of operation. Its unit text is StrHourDay, and StrHDayToolTip calls
    ''' the value a daily average.
    ''' </summary>
    Public Shared StrHDayLabel() As String = {"Ore di accensione giornaliera", _
                                              "Heures d'allumage par jour", _
                                              "Number of hours on per day", _
                                              "Tägliche Einschaltstunden", _
                                              "Horas de encendido diario"}
    ''' <summary>
    ''' This heading is plural, matching the factors defined in StrMaintenanceFactorToolTip. LSF and
    ''' LMF have their own short labels in StrLsfDescription and StrLmfDescription.
    ''' </summary>
    Public Shared StrManFactorLabel() As String = {"Fattori di Manutenzione", _
                                                   "Facteurs de maintenance", _
                                                   "Maintenance factors", _
                                                   "Wartungsfaktoren", _
                                                   "Factores de mantenimiento"}
    ''' <summary>
    ''' This labels the dimming function alone. StrCloDimmerationHeader and StrDimmerationProfile
    ''' carry the wording for a dimming profile.
    ''' </summary>
    Public Shared StrDimmerationLabel() As String = {"Dimmerazione", _
                                                     "Variation d’intensité", _
                                                     "Dimmer", _
                                                     "Dimmerschaltung", _
                                                     "Regulación"}
    ''' <summary>
    ''' This is a short delete command. The question that warns all USB data will be erased is
    ''' StrEraseCloMsg, and the failure text is StrEraseError. Index 2 is "Delete".
    ''' </summary>
    Public Shared StrEraseClo() As String = {"Cancella", _
                                             "Effacer", _
                                             "Delete", _
                                             "Löschen", _
                                             "Cancelar"}
    ''' <summary>
    ''' Unit text for StrYearMaxLabel.
    ''' </summary>
    Public Shared StrYear() As String = {"Anni", _
                                         "Années", _
                                         "Years", _
                                         "Jahre", _
                                         "Años"}
    ''' <summary>
    ''' Unit text matching StrHDayLabel, given as hours per day.
    ''' </summary>
    Public Shared StrHourDay() As String = {"Ore/Giorno", "Heures/jour", "Hours/Day", "Stunden/Tag", "Horas/Día"}
    ''' <summary>
    ''' This is the command text for saving configurations to the PC, one element per language.
    ''' Index 2 is "Save configuration to PC".
    ''' </summary>
    Public Shared StrSaveCloConfiguration() As String = {"Salva configurazioni su PC", _
                                                         "Sauvegarder les configurations sur l'ordinateur", _
                                                         "Save configuration to PC", _
                                                         "Konfigurationen auf dem PC speichern", _
                                                         "Guardar configuraciones en el PC"}
    ''' <summary>
    ''' Column headers are all in capitals. A trailing space inside an entry becomes part of the
    ''' header text.
    ''' </summary>
    Public Shared StrLineaHeader() As String = {"LINEA", "LIGNE ", "LINE", "LINIE", "LÍNEA"}
    ''' <summary>
    ''' This is a column header, in capitals like the rest of its group. English, French and German
    ''' all read "CODE", but each language still needs its own element.
    ''' </summary>
    Public Shared StrCodiceHeader() As String = {"CODICE", "CODE", "CODE", "CODE", "CÓDIGO"}
    ''' <summary>
    ''' This column header is "MODE" in four languages and "MODO" in Spanish, stored as five
    ''' separate elements.
    ''' </summary>
    Public Shared StrStrategiaHeader() As String = {"MODALITÀ", "MODE", "MODE", "MODE", "MODO"}
    ''' <summary>
    ''' This is the column header for the profile, in the same capitalised style as the neighbouring
    ''' headers.
    ''' </summary>
    Public Shared StrProfiloHeader() As String = {"PROFILO", "PROFILE", "PROFILE", "PROFILE", "PERFIL"}
    ''' <summary>
    ''' This is the column header for the solution. "SOLUTION" repeats across three languages as
    ''' separate elements.
    ''' </summary>
    Public Shared StrSoluzioneHeader() As String = {"SOLUZIONE", "SOLUTION", "SOLUTION", "SOLUTION", "SOLUCIÓN"}
    ''' <summary>
    ''' Yes/No pair; StrNo below must keep the same language order.
    ''' </summary>
    Public Shared StrYes() As String = {"Si", "Oui", "Yes", "Ja", "Sí"}
    ''' <summary>
    ''' This is read with the same index as StrYes, so entry 1 gives the pair "Oui" and "Non".
    ''' Italian, English and Spanish all spell "No", each as its own element.
    ''' </summary>
    Public Shared StrNo() As String = {"No", "Non", "No", "Nein", "No"}
    ''' <summary>
    ''' vbCrLf puts the bracketed unit on a second header line, and the unit is the same in every
    ''' language.
    ''' </summary>
    Public Shared StrPotenzaHeader() As String = {"POTENZA" & vbCrLf & "[W]", "PUISSANCE" & vbCrLf & "[W]", "POWER" & vbCrLf & "[W]", "LEISTUNG" & vbCrLf & "[W]", "POTENCIA" & vbCrLf & "[W]"}
    ''' <summary>
    ''' As in StrPotenzaHeader, the second line holds the unit, which is the same in all languages.
    ''' </summary>
    Public Shared StrConsumoHeader() As String = {"CONSUMO" & vbCrLf & "[kWh]", "CONSOMMATION" & vbCrLf & "[kWh]", "CONSUMPTION" & vbCrLf & "[kWh]", "VERBRAUCH" & vbCrLf & "[kWh]", "CONSUMO" & vbCrLf & "[kWh]"}
    ''' <summary>
    ''' Each header is two lines, split at vbCrLf.
    ''' </summary>
    Public Shared StrConCorrenteHeader() As String = {"CON CORRENTE" & vbCrLf & "COSTANTE", "AVEC UN COURANT" & vbCrLf & "CONSTANT", "WITH DIRECT" & vbCrLf & "CURRENT", "MIT KONSTANTER" & vbCrLf & "SPANNUNG", "CON CORRIENTE" & vbCrLf & "CONSTANTE"}
    ''' <summary>
    ''' This is the cancel command text. Index 3 is "Abbrechen" and index 4 is "Cancelar".
    ''' </summary>
    Public Shared StrCancel() As String = {"Annulla", "Annuler", "Cancel", "Abbrechen", "Cancelar"}
    ''' <summary>
    ''' This header is one line in capitals, without the second unit line that StrPotenzaHeader and
    ''' StrConsumoHeader carry.
    ''' </summary>
    Public Shared StrRisparmioHeader() As String = {"RISPARMIO", "ÉPARGNE", "SAVINGS", "SPAREN", "AHORRO"}
    ''' <summary>
    ''' All five entries are identical, so this header does not change with the language. Each
    ''' element still has to exist, because it is read by index.
    ''' </summary>
    Public Shared StrCO2SavingHeader() As String = {"CO2 SAVING" & vbCrLf & "[Kg]", "CO2 SAVING" & vbCrLf & "[Kg]", "CO2 SAVING" & vbCrLf & "[Kg]", "CO2 SAVING" & vbCrLf & "[Kg]", "CO2 SAVING" & vbCrLf & "[Kg]"}
    ''' <summary>
    ''' This report header is in capitals. The Italian, English and Spanish entries are all
    ''' "REPORT", and each is stored as a separate element.
    ''' </summary>
    Public Shared StrEsportaHeader() As String = {"REPORT", "RAPPORT", "REPORT", "BERICHT", "REPORT"}
    ''' <summary>
    ''' Only the French and German entries break onto a second line; the others stay on one.
    ''' </summary>
    Public Shared StrSalvaHeader() As String = {"SALVA SU", "ENREGISTRER" & vbCrLf & "SUR", "SAVE TO", "SPEICHERN" & vbCrLf & "AUF", "GUARDAR EN"}

    ''' <summary>
    ''' This introduces the list of matching appliances. StrNoCloResult is the text for the case
    ''' where no solution is available. Index 2 reads "Appliances complying with search criteria
    ''' entered".
    ''' </summary>
    Public Shared StrCloShowResultsStatus() As String = {"Apparecchi rispondenti ai parametri di ricerca inseriti", _
                                                         "Appareils qui répondent aux critères de recherche saisis", _
                                                         "Appliances complying with search criteria entered", _
                                                         "Geräte, die mit den eingegebenen Suchparametern übereinstimmen", _
                                                         "Aparatos que responden a los parámetros de búsqueda insertados"}
    ''' <summary>
    ''' This heading for the system parameters step shares the "Mode:" prefix with
    ''' StrImportConfigMenu and its phrase with StrCloParameterHeader1.
    ''' </summary>
    Public Shared StrCloMenuStatus() As String = {"Modalità: parametri dell'impianto", _
                                                  "Modalité: paramètres de l'installation", _
                                                  "Mode: system parameters", _
                                                  "Betriebsmodus: Anlagenparameter", _
                                                  "Modalidad: parámetros de la instalación"}
    ''' <summary>
    ''' This is the return label for the parameter menu that StrCloMenuStatus heads.
    ''' </summary>
    Public Shared StrBackToClo() As String = {"Torna al menù dei parametri", _
                                              "Retour au menu des critères", _
                                              "Back to parameter menu", _
                                              "Zurück zum Menü der Parameter", _
                                              "Volver al menú de los parámetros"}
    ''' <summary>
    ''' This heads the dimming profile. StrDimmerationProfile holds the longer wording that calls
    ''' the profile optional.
    ''' </summary>
    Public Shared StrCloDimmerationHeader() As String = {"Profilo di dimmerazione", _
                                                         "Profil de gradation", _
                                                         "Dimming profile", _
                                                         "Dimmerprofil EINFÜGEN", _
                                                         "Perfil de regulación"}
    ''' <summary>
    ''' This message says the inserted pen drive does not support a named feature. The same feature
    ''' name appears in StrCloDisabled and StrUnableToParseCloData, so a rename has to reach all
    ''' three arrays.
    ''' </summary>
    Public Shared StrCloNotAvailable() As String = {"La Pen-Drive inserita non supporta lo Streetware", _
                                                    "La clé USB insérée ne supporte pas le Streetware", _
                                                    "The Pen-Drive you fitted does not support the Streetware", _
                                                    "Der angeschlossene Pen-Drive unterstützt den Streetware nicht", _
                                                    "La Pen-Drive insertada no soporta el Streetware"}
    ''' <summary>
    ''' This labels the optional dimming profile. Its help text is in StrCloDimHelp and in the
    ''' shorter StrDimmerationToolTip.
    ''' </summary>
    Public Shared StrDimmerationProfile() As String = {"Profilo di dimmerazione opzionale", _
                                                       "Profil de gradation optionnel", _
                                                       "Optional dimming profile", _
                                                       "Optionales Dimmprofil", _
                                                       "Perfil de regulación opcional"}
    ''' <summary>
    ''' This is the upload-specific communication error. StrUsbCommunicationError is the general USB
    ''' form, and StrWriteError is the write failure with a built-in retry line.
    ''' </summary>
    Public Shared StrUploadError() As String = {"Errore di comunicazione durante l'upload dei dati", _
                                                "Erreur de communication pendant le téléchargement des données", _
                                                "Communication error during data uploading", _
                                                "Kommunikationsfehler während des Hochladens der Daten", _
                                                "Error de comunicación durante la carga de datos"}
    ''' <summary>
    ''' Each language is three lines joined with "&amp; vbCrLf &amp; _", and ", _" separates one
    ''' language from the next, giving five elements. The count of 6 time intervals is also stated
    ''' in StrDimmerationToolTip, so a new count has to go into both arrays in all five languages.
    ''' </summary>
    Public Shared StrCloDimHelp() As String = {"Oltre ad impostare la funzione CLO è possibile" & vbCrLf & _
                                               "associare un profilo di dimmerazione con 6 intervalli temporali." & vbCrLf & _
                                               "Sposta i cursori qui sotto per personalizzare la dimmerazione giornaliera.", _
                                               "En plus de définir la fonction CLO il est possible" & vbCrLf & _
                                               "d'associer un profil de gradation avec 6 intervalles de temps." & vbCrLf & _
                                               "Déplacez les curseurs ci-dessous pour personnaliser la gradation journalière.", _
                                               "Besides setting the CLO function," & vbCrLf & _
                                               "you can associate a dimming profile with 6 time intervals." & vbCrLf & _
                                               "Use the cursors below to customise daily dimming.", _
                                               "Es kann die CLO-Funktion eingestellt und darüber" & vbCrLf & _
                                               "hinaus ein Dimmerprofil mit 6 Zeitintervallen zugeordnet werden." & vbCrLf & _
                                               "Versetzen Sie die Cursor in den nachstehenden Bereich, um die Tagesdimmung zu personalisieren.", _
                                               "Además de ajustar la función CLO se puede asociar" & vbCrLf & _
                                               "un perfil de regulación con 6 intervalos temporales." & vbCrLf & _
                                               "Mueve los cursores de abajo para personalizar la regulación diaria."}
    ''' <summary>
    ''' Each language packs two sentences into one line: the database connection failed, and the
    ''' feature is disabled. StrRestoreDb is a separate message about using the database already in
    ''' memory.
    ''' </summary>
    Public Shared StrCloDisabled() As String = {"Impossibile connettersi al database. Streetware disabilitato.", _
                                                "Impossible de se connecter à la base de données. Streetware désactivé.", _
                                                "Cannot connect to the database. Streetware disabled.", _
                                                "Verbinden mit der Datenbank nicht möglich. Streetware deaktiviert.", _
                                                "Imposible conectarse a la base de datos. Streetware desactivado."}
    ''' <summary>
    ''' Each language is two lines, with the retry request on the second, joined by "&amp; vbCrLf
    ''' &amp; _". ", _" separates one language from the next.
    ''' </summary>
    Public Shared StrWriteError() As String = {"Errore scrittura dati" & vbCrLf & _
                                               "Riprova!", _
                                               "Erreur en écriture données" & vbCrLf & _
                                               "Réessayer!", _
                                               "Error writing data" & vbCrLf & _
                                               "Please retry!", _
                                               "Fehler beim Schreiben der Daten" & vbCrLf & _
                                               "Bitte wieder versuchen!", _
                                               "Error al escribir los datos" & vbCrLf & _
                                               "Vuelva a intentarlo"}

    Public Shared StrUnableToParseCloData() As String = {"Database non presente" & vbCrLf & _
                                                         "Dati Streetware non interpretabili", _
                                                         "", "", "", ""}


    ''' <summary>
    ''' This is the entry prompt for the value labelled by StrFluxLabel. Index 0 is "Inserisci il
    ''' flusso luminoso richiesto".
    ''' </summary>
    Public Shared StrFluxDescription() As String = {"Inserisci il flusso luminoso richiesto", _
                                                    "Entrez le flux lumineux demandé", _
                                                    "Enter the required luminous flux", _
                                                    "Geben Sie den erforderlichen Lichtstrom ein", _
                                                    "Ingresa el flujo luminoso solicitado"}
    ''' <summary>
    ''' This prompts for the years of operation. The label is StrYearMaxLabel and the unit text is
    ''' StrYear.
    ''' </summary>
    Public Shared StrYearMaxDescription() As String = {"Inserisci gli anni di funzionamento previsti dell’impianto", _
                                                       "Entrez les années de fonctionnement prévues de l'installation", _
                                                       "Enter the estimated years of operation for the system", _
                                                       "Geben Sie die voraussichtlichen Betriebsjahre der Anlage ein", _
                                                       "Ingresa los años de funcionamiento previstos para la instalación"}
    ''' <summary>
    ''' The acronym LSF stays untranslated, and only the word for "factor" changes. Its full
    ''' definition is in StrMaintenanceFactorToolTip.
    ''' </summary>
    Public Shared StrLsfDescription() As String = {"Fattore LSF", "Facteur LSF", "LSF factor", "LSF-Faktor", "Factor LSF"}
    ''' <summary>
    ''' This follows the same pattern as StrLsfDescription, for LMF. StrLMFIntervalLabel uses the
    ''' same acronym.
    ''' </summary>
    Public Shared StrLmfDescription() As String = {"Fattore LMF", "Facteur LMF", "LMF factor", "LMF-Faktor", "Factor LMF"}
    ''' <summary>
    ''' Each entry is one string of roughly nine lines. A blank line comes from two vbCrLf in a row.
    ''' The text defines MF as the product of LLMF, LSF and LMF, with LLMF held at 1. For example,
    ''' LSF 0.95 and LMF 0.90 give MF = 1 × 0.95 × 0.90 = 0.855.
    ''' </summary>
    Public Shared StrMaintenanceFactorToolTip() As String = {"LLMF - Lamp Lumen Maintenance Factor:" & vbCrLf & _
                                                                   "rappresenta la riduzione del flusso dei LED nel tempo." & vbCrLf & _
                                                                   "L’algoritmo CLO garantisce che questo valore sia pari ad 1." & vbCrLf & vbCrLf & _
                                                                   "LSF - Lamp Survival Factor:" & vbCrLf & _
                                                                   "rappresenta la % di LED funzionanti dopo un certo periodo dall’installazione." & vbCrLf & vbCrLf & _
                                                                   "LMF - Luminaire Maintenance Factor:" & vbCrLf & _
                                                                   "rappresenta la riduzione di flusso dell’apparecchio a causa dell’accumulo di sporco sull’ottica (tabella IESNA RP08)." & vbCrLf & vbCrLf & _
                                                                   "MF = Maintenance Factor:" & vbCrLf & _
                                                                   "è il fattore di manutenzione ottenuto automaticamente come prodotto dei precedenti.", _
                                                                 "LLMF - Lamp Lumen Maintenance Factor:" & vbCrLf & _
                                                                   "représente la diminution du flux lumineux des LED dans le temps." & vbCrLf & _
                                                                   "L’algorithme CLO fait en sorte que cette valeur soit égale à 1." & vbCrLf & vbCrLf & _
                                                                   "LSF - Lamp Survival Factor:" & vbCrLf & _
                                                                   "c'est le % de LED en fonction au bout d'une certaine période de temps après l'installation." & vbCrLf & vbCrLf & _
                                                                   "LMF - Luminaire Maintenance Factor:" & vbCrLf & _
                                                                   "c'est la réduction de flux de l'appareil à cause de l'accumulation de salissures sur l'optique (tableau IESNA RP08)." & vbCrLf & vbCrLf & _
                                                                   "MF - Maintenance Factor:" & vbCrLf & _
                                                                   "c'est le facteur d'entretien obtenu automatiquement comme produit des précédents.", _
                                                                 "LLMF - Lamp Lumen Maintenance Factor:" & vbCrLf & _
                                                                   "decrease in LED  flux over time." & vbCrLf & _
                                                                   "The CLO algorithm ensures this value is 1." & vbCrLf & vbCrLf & _
                                                                   "LSF - Lamp Survival Factor:" & vbCrLf & _
                                                                   "the % of operating LEDs after a specified period after installation." & vbCrLf & vbCrLf & _
                                                                   "LMF - Luminaire Maintenance Factor:" & vbCrLf & _
                                                                   "decrease in luminaire flux due to dirt accumulated on the optic (table IESNA RP08)." & vbCrLf & vbCrLf & _
                                                                   "MF - Maintenance Factor:" & vbCrLf & _
                                                                   "maintenance factor automatically achieved as a product of previous values.", _
                                                                 "LLMF - Lamp Lumen Maintenance Factor:" & vbCrLf & _
                                                                   "steht für die Abnahme des Lichtstroms der LEDs im Laufe der Zeit." & vbCrLf & _
                                                                   "Der CLO-Algorithmus garantiert, dass dieser Wert gleich 1 ist." & vbCrLf & vbCrLf & _
                                                                   "LSF - Lamp survivor factor:" & vbCrLf & _
                                                                   "stellt den Prozentsatz von funktionierenden LEDs nach einer gewissen Installationsdauer dar." & vbCrLf & vbCrLf & _
                                                                   "LMF - Luminaire Maintenance Factor:" & vbCrLf & _
                                                                   "stellt die Minderung des Lichtstroms der Leuchte aufgrund von Schmutz auf der Optik dar (Tabelle IESNA RP08)." & vbCrLf & vbCrLf & _
                                                                   "MF - Maintenance Factor:" & vbCrLf & _
                                                                   "Wartungsfaktor, der sich automatisch als Produkt aus den vorherigen Werten ergibt.", _
                                                                 "LLMF - Lamp Lumen Maintenance Factor:" & vbCrLf & _
                                                                   "representa la reducción del flujo de los LED en el tiempo." & vbCrLf & _
                                                                   "El algoritmo CLO garantiza que este valor es igual a 1." & vbCrLf & vbCrLf & _
                                                                   "LSF - Lamp Survival Factor:" & vbCrLf & _
                                                                   "representa el % de LED que funcionan después de un determinado período de la instalación." & vbCrLf & vbCrLf & _
                                                                   "LMF - Luminaire Maintenance Factor:" & vbCrLf & _
                                                                   "representa la reducción de flujo del aparato debido a la acumulación de suciedad en la óptica (tabla IESNA RP08)." & vbCrLf & vbCrLf & _
                                                                   "MF - Maintenance Factor:" & vbCrLf & _
                                                                   "es el factor de mantenimiento obtenido automáticamente multiplicando los valores anteriores."}

    ''' <summary>
    ''' This is the device recognition error, one line per language. Index 2 is "Device not
    ''' recognized".
    ''' </summary>
    Public Shared StrTypeError() As String = {"Dispositivo non riconosciuto", _
                                              "Dispositif non reconnu", _
                                              "Device not recognized", _
                                              "Gerät nicht erkannt", _
                                              "Dispositivo no reconocido"}
    ''' <summary>
    ''' The trailing dots are part of the progress text shown while reading.
    ''' </summary>
    Public Shared StrReadData() As String = {"Lettura dati....", _
                                             "Lecture données....", _
                                             "Data reading...", _
                                             "Daten werden gelesen ...", _
                                             "Leyendo datos...."}
    ''' <summary>
    ''' This is the failure text that goes with the progress text StrReadData. It carries no retry
    ''' request, unlike StrWriteError, and StrRiprova holds that request as a separate array.
    ''' </summary>
    Public Shared StrReadError() As String = {"Errore lettura dati", _
                                              "Lecture des données d'erreur", _
                                              "Error reading data", _
                                              "Fehler beim Lesen der Daten", _
                                              "Error al leer datos"}
    ''' <summary>
    ''' This retry request stands alone on one line. StrWriteError and StrPenDriveBusy build their
    ''' own retry requests into their texts instead of using this array.
    ''' </summary>
    Public Shared StrRiprova() As String = {"Riprova", _
                                             "Réessayer", _
                                             "Please retry", _
                                             "Bitte wieder versuchen", _
                                             "Inténtelo de nuevo"}
    ''' <summary>
    ''' This is the generic invalid-file text. StrInvalidFileFromUsb and StrInvalidFileFromFileDlg
    ''' are the variants that name where the configuration came from.
    ''' </summary>
    Public Shared StrFileNotValid() As String = {"File non valido", _
                                                 "Fichier non valide", _
                                                 "File not valid", _
                                                 "Datei ungültig", _
                                                 "Archivo inválido"}
    ''' <summary>
    ''' The 12-character limit is written into all five entries, so a new limit has to be typed into
    ''' each one.
    ''' </summary>
    Public Shared StrFileConfigurazione() As String = {"Nome file di configurazione (max 12 caratteri)", _
                                                       "Nom fichier de configuration (max 12 caractères)", _
                                                       "Configuration file name (max 12 characters)", _
                                                       "Name der Konfigurationsdatei (max 12 Zeichen)", _
                                                       "Nombre del archivo de configuración (máx 12 caracteres)"}
    ''' <summary>
    ''' The trailing dots are part of the progress text shown while writing.
    ''' </summary>
    Public Shared StrWriteData() As String = {"Scrittura dati....", _
                                              "Écriture données....", _
                                              "Data writing...", _
                                              "Daten werden geschrieben...", _
                                              "Escribiendo datos...."}
    ''' <summary>
    ''' This is a single word that fits a title. Indexes 2 and 4 are both "Error", stored as
    ''' separate elements.
    ''' </summary>
    Public Shared StrError() As String = {"Errore", "Erreur", "Error", "Fehler", "Error"}
    ''' <summary>
    ''' This is the failure text for an erase. The question asked before erasing all USB data is
    ''' StrEraseCloMsg.
    ''' </summary>
    Public Shared StrEraseError() As String = {"Errore durante la cancellazione", _
                                               "Erreur lors de la suppression", _
                                               "Error while deleting", _
                                               "Fehler beim Löschen", _
                                               "Error al suprimir"}

    ''' <summary>
    ''' This is the general USB communication error, separate from the upload-specific
    ''' StrUploadError.
    ''' </summary>
    Public Shared StrUsbCommunicationError() As String = {"Errore di comunicazione USB", _
                                                          "Erreur de communication USB", _
                                                          "USB communication error", _
                                                          "USB-Kommunikationsfehler", _
                                                          "Error de comunicación USB"}


    ''' <summary>
    ''' This title word sits with StrInformation and StrError. Index 3 is "Achtung".
    ''' </summary>
    Public Shared StrWarning() As String = {"Attenzione", "Attention", "Warning", "Achtung", "Atención"}
    ''' <summary>
    ''' This is a title word. French and English are both "Information", stored as separate
    ''' elements.
    ''' </summary>
    Public Shared StrInformation() As String = {"Informazione", "Information", "Information", "Information", "Información"}

    ''' <summary>
    ''' This is the COM opening error, one line per language, with "COM" written the same way in
    ''' every entry. Index 0 is "Errore nell'apertura della COM".
    ''' </summary>
    Public Shared StrUnableToOpenCom() As String = {"Errore nell'apertura della COM", "Erreur pendant l'ouverture de la COM", "Error in COM opening", "Fehler beim Start der COM", "Error en la apertura de la COM"}
    ''' <summary>
    ''' The question asks whether to go on with erasing every piece of data on the USB key, in each
    ''' language.
    ''' </summary>
    Public Shared StrEraseCloMsg() As String = {"Questa operazione cancellerà tutti i dati presenti sulla USB. Proseguire?", _
                                                "Cette opération effacera toutes les données présentes sur la clé USB. Continuer?", _
                                                "This operation will delete all USB data. Do you want to continue?", _
                                                "Dieser Schritt löscht alle auf der USB-Vorrichtung vorhandenen Daten. Fortfahren?", _
                                                "Esta operación eliminará todos los datos contenidos en la USB. ¿Continuar?"}

    ''' <summary>
    ''' The message says that default profiles are loaded in place of incompatible ones.
    ''' </summary>
    Public Shared StrProfileNotCompatible() As String = {"Profili non compatibili: verranno caricati i profili di default.", _
                                                         "Profils non compatibles : chargement de profils par défaut.", _
                                                         "Non-compatible profiles: default profiles will be uploaded.", _
                                                         "Profile nicht kompatibel: Es werden Standardprofile geladen.", _
                                                        "Perfiles no compatibles: se cargarán los perfiles por defecto."}

    ''' <summary>
    ''' The server name is the same literal in all five entries. It also appears in the product-line
    ''' tooltip and the server connection error further down, so a rename has to reach every one of
    ''' them.
    ''' </summary>
    Public Shared StrWaitingServerConnection() As String = {"Collegamento al server ralroTix", _
                                                            "Connexion au serveur ralroTix", _
                                                            "Connection to ralroTix server", _
                                                            "Verbindung mit dem Server ralroTix", _
                                                            "Conexión al servidor ralroTix"}

    ''' <summary>
    ''' This is the short form of StrCloDimHelp, and the interval count has to match that text.
    ''' </summary>
    Public Shared StrDimmerationToolTip() As String = {"Oltre ad impostare la funzione CLO è possibile associare" & vbCrLf & _
                                                       "un profilo di dimmerazione con 6 intervalli temporali", _
                                                       "En plus de définir la fonction CLO il est possible d'associer" & vbCrLf & _
                                                       "un profil de gradation avec 6 intervalles de temps", _
                                                       "Besides setting the CLO function, you can associate" & vbCrLf & _
                                                       "a dimming profile with 6 time intervals", _
                                                       "Es kann die CLO-Funktion eingestellt und darüber hinaus" & vbCrLf & _
                                                       "ein Dimmerprofil mit 6 Zeitintervallen zugeordnet werden.", _
                                                       "Además de ajustar la función CLO se puede asociar" & vbCrLf & _
                                                       "un perfil de regulación con 6 intervalos temporales"}
    ''' <summary>
    ''' Each language is two lines joined by vbCrLf. The server name inside must match the one used
    ''' in the connection texts.
    ''' </summary>
    Public Shared StrProductLineToolTip() As String = {"Visita il catalogo online di ralroTix per avere maggiori" & vbCrLf & _
                                                       "informazioni sulle linee di prodotto presentate", _
                                                       "Visitez le catalogue en ligne ralroTix pour avoir de plus amples" & vbCrLf & _
                                                       "renseignements sur les lignes de produit présentées", _
                                                       "Visit the ralroTix on-line catalogue for" & vbCrLf & _
                                                       "more information on product lines", _
                                                       "Weitere Informationen über die vorgestellten Produktlinien" & vbCrLf & _
                                                       "erhalten Sie im ralroTix-Online-Katalog", _
                                                       "Visita el Catálogo online ralroTix para más informaciones" & vbCrLf & _
                                                       "sobre las líneas de producto presentadas"}
    ''' <summary>
    ''' The flux to enter is the one calculated with MF=1, that is, before any maintenance factor is
    ''' applied.
    ''' </summary>
    Public Shared StrFluxToolTip() As String = {"Flusso ricavato da calcolo illuminotecnico con MF=1", _
                                                "Flux obtenu par calcul d'éclairage avec MF=1", _
                                                "Flux derived from MF=1 lighting calculation", _
                                                "Lichtstrom, mittels beleuchtungstechnischer Berechnung mit MF = 1 ermittelt.", _
                                                "Flujo obtenido del cálculo luminotécnico con MF=1"}

    ''' <summary>
    ''' This tooltip for ambient temperature describes it as the yearly average for the project
    ''' area. The German entry ends with a full stop that the others lack, and each element keeps
    ''' its own punctuation.
    ''' </summary>
    Public Shared StrTAmbToolTip() As String = {"Temperatura media annuale nell’area geografica di riferimento del progetto", _
                                                "Température moyenne annuelle dans la zone géographique ayant trait au projet", _
                                                "Yearly average temperature in the reference geographical area of the project", _
                                                "Jahresdurchschnittstemperatur in der Bezugsregion des Projektes.", _
                                                "Temperatura media anual en el área geográfica de referencia del proyecto"}

    ''' <summary>
    ''' Both colour temperatures are stated in every language, so a change to the offered values has
    ''' to reach all five entries.
    ''' </summary>
    Public Shared StrTColorToolTip() As String = {"3000K corrispondono ad un bianco di tonalità calda," & vbCrLf & _
                                                  "mentre 4000K restituiscono una luce più fredda", _
                                                  "3000K correspondent à une teinte de blanc chaud," & vbCrLf & _
                                                  "alors que 4000K restituent une lumière plus froide", _
                                                  "3000K corresponds to warm white," & vbCrLf & _
                                                  "while 4000K gives back a cooler light", _
                                                  "3000 K entsprechen einem warmen Weiß," & vbCrLf & _
                                                  "während 4000 K ein kälteres Licht abgeben.", _
                                                  "3000K corresponden a un blanco de tonalidad cálida," & vbCrLf & _
                                                  "mientras que 4000K restituyen una luz más fría"}

    ''' <summary>
    ''' This tooltip goes with StrYearMaxLabel, and its unit word matches StrYear in each language.
    ''' </summary>
    Public Shared StrYearMaxToolTip() As String = {"Durata prevista dell’impianto, espressa in anni", _
                                                   "Durée prévue de l'installation, exprimée en années", _
                                                   "Estimated lifespan of the system as expressed in years", _
                                                   "Voraussichtliche Lebensdauer der Anlage in Jahren", _
                                                   "Duración prevista de la instalación en años"}

    ''' <summary>
    ''' This tooltip for the daily hours goes with StrHourDay. The German entry ends with a space
    ''' inside the quotes, which is part of that text.
    ''' </summary>
    Public Shared StrHDayToolTip() As String = {"Media giornaliera di ore di accensione dell’impianto", _
                                                "Moyenne journalière d'heures d'allumage de l'installation", _
                                                "Daily average of hours of system operation", _
                                                "Durchschnittliche Tageseinschaltdauer in Stunden ", _
                                                "Media diaria de horas de encendido de la instalación"}

    ''' <summary>
    ''' A doubled quote inside a literal shows as one quotation mark around the option name.
    ''' </summary>
    Public Shared StrPreferredSolutionToolTip() As String = {"Scegli ""economico"" se vuoi minimizzare l'investimento iniziale." & vbCrLf & _
                                                             "Scegli ""efficiente"" se preferisci il prodotto che garantirà il maggior risparmio energetico.", _
                                                             "Choisissez ""économique"" si vous voulez réduire au maximum votre investissement initial." & vbCrLf & _
                                                             "Choisissez ""efficace"" si vous préférez le produit garantissant la meilleure économie d'énergie.", _
                                                             "Choose ""Economical"" to minimise initial investment." & vbCrLf & _
                                                             "Choose ""Efficient"" if you prefer a product ensuring the highest energy savings.", _
                                                             "Wählen Sie ""kostengünstig"", wenn Sie die Anfangsinvestition minimieren wollen." & vbCrLf & _
                                                             "Wählen Sie ""effizient"", wenn Sie ein Produkt bevorzugen, das eine größere Stromersparnis bringt.", _
                                                             "Selecciona ""económico"" si quieres minimizar la inversión inicial." & vbCrLf & _
                                                             "Selecciona ""eficiente"" si prefieres el producto que garantiza el mayor ahorro energético."}

    ''' <summary>
    ''' This tooltip goes with StrVoltageLabel. StrVoltageCheckBox is a separate array that names
    ''' the 160V threshold.
    ''' </summary>
    Public Shared StrVoltageToolTip() As String = {"Valore di tensione della rete elettrica a cui è collegato il prodotto", _
                                                   "Valeur de tension du secteur auquel le produit est connecté", _
                                                   "Power-grid voltage value for product connection", _
                                                   "Wert der elektrischen Netzspannung, an die das Produkt angeschlossen ist", _
                                                   "Valor de tensión de la red eléctrica a la que está conectado el producto"}

    ''' <summary>
    ''' Each language is two lines, with the second line in parentheses after vbCrLf.
    ''' </summary>
    Public Shared StrWithProductCode() As String = {"Configura un codice prodotto specifico" & vbCrLf & _
                                                    "(se già conosci il codice prodotto da configurare)", _
                                                    "Configurez une référence de produit spécifique" & vbCrLf & _
                                                    "(si vous connaissez déjà la référence du produit à configurer)", _
                                                    "Configure a specific product code" & vbCrLf & _
                                                    "(if you already know the product code to be configured)", _
                                                    "Einen spezifischen Produktcode konfigurieren" & vbCrLf & _
                                                    "(wenn Sie bereits den zu konfigurierenden Produktcode kennen)", _
                                                    "Configura un código producto específico" & vbCrLf & _
                                                    "(si ya conoces el código producto)"}

    ''' <summary>
    ''' This labels the product code. Its tooltip is StrProductCodeToolTip, and
    ''' StrProductCodeNotFound is the message for a code that is not found.
    ''' </summary>
    Public Shared StrProductCodeLabel() As String = {"Codice Prodotto", _
                                                     "Référence du produit", _
                                                     "Product Code", _
                                                     "Produktcode", _
                                                     "Código producto"}
    ''' <summary>
    ''' This is a generic "not available" text, one line per language. Index 1 is "Non disponible".
    ''' </summary>
    Public Shared StrNoAvailable() As String = {"Non disponibile", _
                                                "Non disponible", _
                                                "Not available", _
                                                "Nicht verfügbar", _
                                                "No disponible"}
    ''' <summary>
    ''' This message is for a product code that was not found and goes with the label
    ''' StrProductCodeLabel. Index 2 is "Product code not found".
    ''' </summary>
    Public Shared StrProductCodeNotFound() As String = {"Codice prodotto non trovato", _
                                                        "La référence du produit est introuvable", _
                                                        "Product code not found", _
                                                        "Produktcode nicht gefunden", _
                                                        "Código producto no encontrado"}

    ''' <summary>
    ''' Each language is two lines, with the explanation in parentheses after vbCrLf.
    ''' </summary>
    Public Shared StrNoProductCode() As String = {"Individua il prodotto e imposta la configurazione" & vbCrLf & _
                                                  "(questa procedura guidata ti permette di individuare il prodotto più adatto alle tue esigenze)", _
                                                  "Identifiez le produit et définissez la configuration" & vbCrLf & _
                                                  "(cette procédure avec assistant vous permet d'identifier le produit le mieux adapté à vos exigences)", _
                                                  "Identify the product and set the configuration" & vbCrLf & _
                                                  "(this wizard lets you identify the most suitable product for your requirements)", _
                                                  "Ermitteln Sie das Produkt und stellen Sie die Konfiguration ein" & vbCrLf & _
                                                  "(Mit diesem angeleiteten Vorgang können Sie das geeignete Produkt für Ihre Bedürfnisse ermitteln)", _
                                                  "Identifica el producto y ajusta la configuración" & vbCrLf & _
                                                  "(este proceso guiado te permite identificar el producto más apto para tus exigencias)"}

    ''' <summary>
    ''' This is the tooltip for the product code field that StrProductCodeLabel names.
    ''' </summary>
    Public Shared StrProductCodeToolTip() As String = {"Codice prodotto da configurare", _
                                                       "Référence du produit devant être configuré", _
                                                       "Product code to be configured", _
                                                       "Produktcode muss eingestellt werden", _
                                                       "Código producto a configurar"}

    ''' <summary>
    ''' This header names a new configuration. It is worded like StrNewConfiguration but without the
    ''' word for "import".
    ''' </summary>
    Public Shared StrNewConfigurationHeader() As String = {"Nuova configurazione", _
                                                           "Nouvelle configuration", _
                                                           "New configuration", _
                                                           "Neue Konfiguration", _
                                                           "Nueva configuración"}

    ''' <summary>
    ''' This unit word is capitalised. StrLabelHours holds the lower-case form, which goes with
    ''' StrLabelOffset.
    ''' </summary>
    Public Shared StrHours() As String = {"Ore", "Heures", "Hours", "Stunden", "Horas"}
    ''' <summary>
    ''' This labels the current operating power. StrAvgPowerLabel holds the label for the average
    ''' form.
    ''' </summary>
    Public Shared StrCurrPowerLabel() As String = {"Potenza di funzionamento attuale", _
                                                   "Puissance de fonctionnement actuelle", _
                                                   "Current operating power", _
                                                   "Die aktuelle Betriebsleistung", _
                                                   "Potencia de funcionamiento actual"}
    ''' <summary>
    ''' This labels accumulated hours of operation. StrSelectCloHours explains what to enter here
    ''' and when leaving the value at 0 is enough.
    ''' </summary>
    Public Shared StrSelectCloHoursLabel() As String = {"Ore di funzionamento accumulate", _
                                                        "Heures de fonctionnement accumulées", _
                                                        "Accumulated hours of operation", _
                                                        "Angefallene Betriebsstunden", _
                                                        "Horas de funcionamiento acumuladas"}
    ''' <summary>
    ''' This message is for the case where no solution matches. Index 2 is the shortest entry,
    ''' "Solution not available".
    ''' </summary>
    Public Shared StrNoCloResult() As String = {"La soluzione cercata non è disponibile", _
                                                "La solution recherchée n’est pas disponible", _
                                                "Solution not available", _
                                                "Die gesuchte Lösung ist nicht erhältlich", _
                                                "La solución buscada no está disponible"}
    ''' <summary>
    ''' Paired with StrDownloadCompleted on the next line.
    ''' </summary>
    Public Shared StrDownloadInterrupted() As String = {"Download Interrotto", "Téléchargement interrompu", "Aborted download", "Download unterbrochen", "Descarga Interrumpida"}
    ''' <summary>
    ''' This is the completed counterpart of StrDownloadInterrupted, read with the same index. Index
    ''' 0 is "Download Completato".
    ''' </summary>
    Public Shared StrDownloadCompleted() As String = {"Download Completato", "Téléchargement complet", "Download complete", "Download abgeschlossen", "Descarga Completada"}

    ''' <summary>
    ''' This titles a software download. StrUpdatingSoftware and StrUpdatingSoftwareMsg hold the
    ''' title and the question for the update offer.
    ''' </summary>
    Public Shared StrDownloadSoftware() As String = {"Scaricamento software", "Téléchargement du logiciel", "Software download", "Software herunterladen", "Descargando el software"}
    ''' <summary>
    ''' This connection error holds the same server name as StrWaitingServerConnection and
    ''' StrProductLineToolTip, so a new name has to be typed into all three arrays in every
    ''' language.
    ''' </summary>
    Public Shared StrQuanorexServerError() As String = {"Errore collegamento al server ralroTix", _
                                                   "Erreur de connexion au serveur ralroTix", _
                                                   "Error in connection to ralroTix server", _
                                                   "Fehler bei Verbindung mit dem ralroTix-Server", _
                                                   "Error conexión al servidor ralroTix"}
    ''' <summary>
    ''' This is the short title for a database update. StrUpdatingDatabaseMsg holds the longer text
    ''' about downloading a new database version.
    ''' </summary>
    Public Shared StrUpdatingDatabase() As String = {"Aggiornamento database", "Mise à jour de la base de données", "Database update", "Database-Aktualisierung", "Actualización base de datos"}
    ''' <summary>
    ''' This is the longer text for the database update that StrUpdatingDatabase titles. Index 2 is
    ''' "Download of new database version".
    ''' </summary>
    Public Shared StrUpdatingDatabaseMsg() As String = {"Scaricamento nuova versione database", _
                                                        "Téléchargement de la nouvelle version de base de données", _
                                                        "Download of new database version", _
                                                        "Herunterladen der neuen Database-Version", _
                                                        "Descargando nueva versión base de datos"}
    ''' <summary>
    ''' This titles a software update. StrUpdatingSoftwareMsg asks whether to download the new
    ''' version.
    ''' </summary>
    Public Shared StrUpdatingSoftware() As String = {"Aggiornamento software", "Mise à jour du logiciel", "Software update", "Software-Aktualisierung", "Actualización del software"}

    ''' <summary>
    ''' Some languages run to two lines and some to one, but each is still one element, joined with
    ''' "&amp;".
    ''' </summary>
    Public Shared StrDataNotValid() As String = {"Nella UsbPenProfiler non è presente alcuna configurazione" & vbCrLf & _
                                                 "oppure dei dati non validi", _
                                                 "Aucune configuration n'est présente dans la clé USB" & vbCrLf & _
                                                 "ou des données non valides", _
                                                 "No configuration or invalid data in the Pen-Drive", _
                                                 "Im Pen-Drive ist keine Konfigurierung vorhanden" & vbCrLf & _
                                                 "oder ungültige Daten", _
                                                 "La Pen-Drive no contiene ninguna configuración" & vbCrLf & _
                                                 "o datos no válidos"}
    ''' <summary>
    ''' This is the failure text for a CLO import. StrImportProfilesNoSuccess is the same message
    ''' for profiles.
    ''' </summary>
    Public Shared StrImportCloNoSuccess() As String = {"Importazione CLO non riuscita", "L’importation CLO a échoué", "Failed to import CLO", "Import CLO nicht abgeschlossen", "Importación CLO no conseguida"}
    ''' <summary>
    ''' This says the pen drive holds no Standard configuration. "Standard" is capitalised in most
    ''' entries and kept as written in each one.
    ''' </summary>
    Public Shared StrNoProfilesInPenDrive() As String = {"Nella Pen-Drive non è presente alcuna configurazione Standard", _
                                               "Aucune configuration standard n’est présente dans la Pen-Drive", _
                                               "No Standard configuration in the pen-drive", _
                                               "Auf dem Pen-Drive ist keine Standardkonfiguration vorhanden", _
                                                "La Pen-Drive no contiene ninguna configuración Standard"}
    ''' <summary>
    ''' This is the failure text for a profiles import, worded in parallel with
    ''' StrImportCloNoSuccess.
    ''' </summary>
    Public Shared StrImportProfilesNoSuccess() As String = {"Importazione profili non riuscita", "L’importation des profils a échoué", "Failed to import profiles", "Import Profile nicht abgeschlossen", "Importación perfiles no conseguida"}

    ''' <summary>
    ''' Each entry is a single line that offers to download the new version.
    ''' </summary>
    Public Shared StrUpdatingSoftwareMsg() As String = {"È disponibile una nuova versione online. Vuoi Scaricarla?", "Une nouvelle version est disponible en ligne. Voulez-vous la télécharger?", "New version available online. Do you want to download it?", "Eine neue Version ist Online verfügbar. Möchten Sie sie herunterladen?", "Está disponible una nueva versión online. ¿Descargar?"}

    ''' <summary>
    ''' All five entries hold the same English text, so this message does not change with
    ''' CurrentLanguage. Each element still has to exist, because it is read by index.
    ''' </summary>
    Public Shared StrDbIdError() As String = {"Data not valid", "Data not valid", "Data not valid", "Data not valid", "Data not valid"}

    ''' <summary>
    ''' Each entry ends with a continue question on its own line after vbCrLf.
    ''' </summary>
    Public Shared StrDbVersionWarning() As String = {"I dati selezionati non sono stati ottenuti con il database corrente." & vbCrLf & _
                                                     "Proseguire?", _
                                                     "Les données sélectionnées n’ont pas été obtenues avec la base de données courante." & vbCrLf & _
                                                     "Continuer?", _
                                                     "Selected data not derived from current database." & vbCrLf & _
                                                     "Do you want to continue?", _
                                                     "Die ausgewählten Daten wurden nicht über die aktuelle Database erfasst." & vbCrLf & _
                                                     "Fortfahren?", _
                                                     "Los datos seleccionados no se han obtenido con la base de datos corriente." & vbCrLf & _
                                                     "¿Continuar?"}

    ''' <summary>
    ''' The message says that CLO calculations fall back to the database already held in memory.
    ''' </summary>
    Public Shared StrRestoreDb() As String = {"I calcoli CLO verranno effettuati utilizzando il database presente in memoria.", _
                                              "Les calculs CLO seront effectués sur la base de données présente dans la mémoire", _
                                              "CLO calculations will be made on stored database ", _
                                              "Die Berechnungen CLO werden auf der Basis der im Speicher vorhandenen Database ausgeführt", _
                                              "Los cálculos CLO se van a efectuar sobre la base de datos contenida en la memoria"}

    ''' <summary>
    ''' The leading "%" is part of the axis label in every language.
    ''' </summary>
    Public Shared StrReportChartYLabel() As String = {"% Energia Consumata", "% d'énergie consommée", "% of energy consumption", "% verbrauchte Energie", "% Energía Consumida"}

    ''' <summary>
    ''' This is the error for invalid characters in a file name. StrFileConfigurazione separately
    ''' states the 12-character limit on the name.
    ''' </summary>
    Public Shared StrInvalidFilenamChar() As String = {"Il nome del file contiene dei caratteri non validi", _
                                                       "Le nom du fichier contient des caractères non autorisés", _
                                                       "File name includes invalid characters", _
                                                       "Der Dateiname enthält ungültige Zeichen", _
                                                       "El nombre del archivo contiene caracteres inválidos"}

    ''' <summary>
    ''' This says the configuration read from the USB device is not valid. It is the source-specific
    ''' variant of StrFileNotValid.
    ''' </summary>
    Public Shared StrInvalidFileFromUsb() As String = {"La configurazione letta dalla Pen-Drive non è valida", _
                                                       "La configuration lue par la clé USB n'est pas valide", _
                                                       "The configuration read by the Pen Drive is invalid", _
                                                       "Die vom Pen-Drive gelesene Konfiguration ist nicht gültig", _
                                                       "La configuración leída por la Pen-Drive no es válida"}

    ''' <summary>
    ''' This says the configuration that was loaded is not valid. It is the counterpart of
    ''' StrInvalidFileFromUsb for a configuration that did not come from the USB device.
    ''' </summary>
    Public Shared StrInvalidFileFromFileDlg() As String = {"La configurazione caricata non è valida", _
                                                           "La configuration n'est pas valide", _
                                                           "The configuration is invalid", _
                                                           "Die Konfiguration ist nicht gültig", _
                                                           "La configuración no es válida"}

    ''' <summary>
    ''' This is the verb alone, capitalised. StrLabel8 and StrLabel9 supply lower-case objects for
    ''' it. Index 2 is "Select".
    ''' </summary>
    Public Shared StrLabel7() As String = {"Seleziona", "Sélectionnez", "Select", "Wählen", "Seleccione"}

    ''' <summary>
    ''' The entries start in lower case and have no verb. StrLabel7 supplies the "select" verb in
    ''' each language.
    ''' </summary>
    Public Shared StrLabel8() As String = {"la modalità", "le mode", "the mode", "sie modus", "el modo"}

    ''' <summary>
    ''' Like StrLabel8, this is the object of the StrLabel7 verb rather than a full sentence.
    ''' </summary>
    Public Shared StrLabel9() As String = {"la configurazione salvata nel dispositivo USB", _
                                           "la configuration enregistrée dans le dispositif USB", _
                                           "the configuration saved to USB device", _
                                           "Die in der USB-Vorrichtung gespeicherte Konfiguration", _
                                           "la configuración guardada en el dispositivo USB"}

    ''' <summary>
    ''' This is another capitalised verb standing alone, like StrLabel7. Index 0 is "Leggi" and
    ''' index 2 is "Read".
    ''' </summary>
    Public Shared StrLabel10() As String = {"Leggi", "Lisez", "Read", "Lesen", "Lee"}

    ''' <summary>
    ''' This is the message for an incompatible pen drive version, one line per language.
    ''' </summary>
    Public Shared StrPenVersionNotCompatible() As String = {"Versione Pen-Drive non compatibile", "Pen-Drive version non compatible", "Pen-Drive version not compatible", "Pen-Drive version nicht kompatibel", "Pen-Drive versión no compatible"}

    ''' <summary>
    ''' Each entry is phrased as a question about saving the configuration to the archive.
    ''' </summary>
    Public Shared StrSaveFile() As String = {"Vuoi salvare la configurazione in Archivio ?", "Voulez-vous sauvegarder la configuration dans le Répertoire?", "Do you want save the configuration file to the Archive ?", "Möchten Sie die Konfiguration im Archiv speichern?", "¿Desea guardar la configuración en el archivo?"}

    ''' <summary>
    ''' This is the double-click instruction for choosing a configuration. Index 3 is "Doppelklick
    ''' zur Auswahl der herunterzuladenden Konfiguration".
    ''' </summary>
    Public Shared StrDoubleClick() As String = {"Doppio click per selezionare la configurazione da scaricare", _
                                                "Double-cliquer pour sélectionner la configuration à télécharger", _
                                                "Double-click to upload the configuration", _
                                                "Doppelklick zur Auswahl der herunterzuladenden Konfiguration", _
                                                "Doble clic para seleccionar la configuración a descargar"}

    ''' <summary>
    ''' This heads additional information. Index 1 is "Informations complémentaires".
    ''' </summary>
    Public Shared StrAdditionalInfo() As String = {"Informazioni aggiuntive", _
                                                   "Informations complémentaires", _
                                                   "Additional infornations", _
                                                   "Zusätzliche Infos", _
                                                   "Información adicional"}

    ''' <summary>
    ''' This labels a file name. The German entry is the plain word "Name".
    ''' </summary>
    Public Shared StrFilename() As String = {"Nome file", "Nom fichier", "Filename", "Name", "Nombre del archivo"}

    ''' <summary>
    ''' This labels a type. Four entries read "Type", each as a separate element.
    ''' </summary>
    Public Shared StrTipo() As String = {"Tipo", "Type", "Type", "Type", "Type"}

    ''' <summary>
    ''' This holds the same texts as StrProjectLabel, but the two are separate arrays, so editing
    ''' one does not change the other.
    ''' </summary>
    Public Shared StrCity() As String = {"Nome Progetto", "Nom du projet", "Project Name", "Projektname", "Nombre Proyecto"}

    ''' <summary>
    ''' This labels an address field. French and German are both "Adresse".
    ''' </summary>
    Public Shared StrAddress() As String = {"Indirizzo", "Adresse", "Address", "Adresse", "Dirección"}

    ''' <summary>
    ''' This labels a note field. Italian and Spanish are both "Nota".
    ''' </summary>
    Public Shared StrNote() As String = {"Nota", "Observation", "Note", "Anmerkung", "Nota"}

    ''' <summary>
    ''' The question asks whether to go on although a configuration file with that name already
    ''' exists in the archive.
    ''' </summary>
    Public Shared StrFileDuplication() As String = {"File di configurazione già esistente in archivio. Vuoi proseguire lo stesso?", _
                                                    "Le fichier de configuration existe déjà dans répertoire. Continuer ?", _
                                                    "This configuration file already exists. Do you want proceed anyway?", _
                                                    "Konfigurationsdatei im Archiv bereits vorhanden. Möchten Sie trotzdem fortfahren?", _
                                                    "El archivo de configuración ya existe en el archivo. ¿Desea continuar igualmente?"}

    ''' <summary>
    ''' This is a delete command. StrEraseClo is a separate array with its own delete wording.
    ''' </summary>
    Public Shared StrDelete() As String = {"Elimina", "Supprimer", "Delete", "Entfernen", "Eliminar"}

    ''' <summary>
    ''' Each entry here, and in StrSelectCloHoursBold2 below, appears word for word inside the
    ''' same-language entry of StrSelectCloHours. Rewording either side breaks that match.
    ''' </summary>
    Public Shared StrSelectCloHoursBold1() As String = {"nuovo impianto", "nouvelle installation", "new system", "neuen Anlage", "instalación nueva"}
    ''' <summary>
    ''' For language 2 the phrase "existing system" occurs once in the English StrSelectCloHours
    ''' entry, in the sentence about accumulated hours. The opening question says "existing lighting
    ''' system", so it does not contain the phrase.
    ''' </summary>
    Public Shared StrSelectCloHoursBold2() As String = {"impianto pre-esistente", "installation préexistante", "existing system", "bestehende Anlage", "instalación pre-existente"}

    ''' <summary>
    ''' Each language is a single element built from many pieces joined with "&amp;". Only ", _"
    ''' starts the next language, so the array still has five entries. Where a sentence continues
    ''' into the next piece, one side of the join carries a space, either at the end of one piece or
    ''' at the start of the next. Dropping that space runs two words together. Paragraphs are
    ''' separated by vbLf alone rather than vbCrLf. A doubled quote inside a literal shows as one
    ''' quotation mark, which puts the 0 in quotes on screen.
    ''' </summary>
    Public Shared StrSelectCloHours() As String = {"Stai configurando un impianto nuovo o esistente?" & vbLf & vbLf & _
                                                   "Se gli apparecchi che stai configurando appartengono ad un nuovo impianto, " & _
                                                   "puoi procedere direttamente al salvataggio dei dati su pen drive: Clicca sul " & _
                                                   "bottone in basso lasciando il valore impostato a ""0""." & vbLf & vbLf & _
                                                   "Se invece stai configurando un impianto pre-esistente, devi tener conto delle " & _
                                                   "ore di utilizzo già accumulate*." & vbLf & _
                                                   "Per ottenere un settaggio ottimale, inserisci qui sotto il numero di ore di " & _
                                                   "funzionamento già accumulate dai prodotti che stai configurando.", _
                                                   "Êtes-vous en train de configurer une nouvelle installation ou une installation existante?" & vbLf & vbLf & _
                                                   "Si les appareils que vous êtes en train de configurer appartiennent à une nouvelle installation, vous " & _
                                                   "pouvez passer directement à l'enregistrement des données sur votre clé USB: Cliquez sur le bouton en " & _
                                                   "bas en laissant la valeur ""0""." & vbLf & vbLf & _
                                                   "Si vous êtes par contre en train de configurer une installation préexistante, vous devez prendre en " & _
                                                   "compte les heures d’utilisation déjà accumulées*." & vbLf & _
                                                   "Pour obtenir un réglage optimal, entrez ci-dessous le nombre d’heures de fonctionnement déjà accumulées " & _
                                                   "par les produits en cours de configuration.", _
                                                   "Are you setting up a new or an existing lighting system?" & vbLf & vbLf & _
                                                   "If the fixtures you are setting up belong to a new system, you can save the " & _
                                                   "data directly to the pen drive: Click on the button below, leaving the value set to ""0""." & _
                                                   vbLf & vbLf & _
                                                   "If you are setting up an existing system, consider accumulated hours of operation*." & vbLf & _
                                                   "For optimum setting up, enter below the number of hours of operation accumulated by the " & _
                                                   "products you are setting up.", _
                                                   "Konfigurieren Sie eine neue oder eine bestehende Anlage?" & vbLf & vbLf & _
                                                   "Wenn die zu konfigurierenden Geräte zu einer neuen Anlage gehören, Können Sie " & _
                                                   "direkt mit der Speicherung der Daten auf dem Pen Drive fortfahren: clicken Sie " & _
                                                   "auf die Taste unten und lassen Sie den eingestellten Wert auf ""0""." & vbLf & vbLf & _
                                                   "Konfigurieren Sie hingegen eine bereits bestehende Anlage, müssen Sie die bereits " & _
                                                   "angefallenen Betriebsstunden berücksichtigen*." & vbLf & _
                                                   "Für eine perfekte Einstellung geben Sie hier unten die bereits angefallenen" & _
                                                   " Betriebsstunden der Produkte ein, die Sie gerade konfigurieren.", _
                                                   "¿Estás configurando una instalación nueva o existente?" & vbLf & vbLf & _
                                                   "Si los aparatos que estás configurando pertenecen a una instalación nueva, puedes " & _
                                                   "guardar los datos directamente en la pen drive: Haz clic en el botón de abajo " & _
                                                   "dejando el valor en ""0""." & vbLf & vbLf & _
                                                   "En caso de configuración de una instalación pre-existente, deben considerar las " & _
                                                   "horas de utilización ya acumuladas*." & vbLf & _
                                                   "Para alcanzar el ajuste ideal, insertar abajo el número de horas de funcionamiento " & _
                                                   "ya acumuladas por los productos que se está configurando."}

    ''' <summary>
    ''' The leading "*" is the footnote for the asterisk after the accumulated-hours phrase in
    ''' StrSelectCloHours. The two texts have to keep the same marker.
    ''' </summary>
    Public Shared StrSelectCloHoursNote() As String = {"* Ciò è necessario in caso di sostituzione del driver, o di aggiornamento di un sistema non CLO.", _
                                                       "* Cela est nécessaire en cas de remplacement du driver ou de mise à jour d'un système non CLO.", _
                                                       "* This is necessary whenever the driver is replaced or a non-CLO system is updated.", _
                                                       "* Das ist notwendig, wenn der Driver ausgewechselt oder ein Nicht-CLO-System aktualisiert werden soll.", _
                                                       "* Esto es necesario en caso de sustitución del driver o de actualización de un sistema que no es CLO."}

    ''' <summary>
    ''' This prompt ends with a colon. Status does not read this array, so even in ST_SELECT_MODE
    ''' the property returns "!" rather than this text.
    ''' </summary>
    Public Shared StrSelectMode() As String = {"Seleziona la modalità:", _
                                               "Sélectionnez le mode:", _
                                               "Select the mode:", _
                                               "Wählen Sie den Modus:", _
                                               "Seleccione el modo:"}

    ''' <summary>
    ''' This is the report line for one appliance's consumption over the system duration. The
    ''' matching column header, StrConsumoHeader, carries the kWh unit.
    ''' </summary>
    Public Shared StrReport1() As String = {"Consumo del singolo apparecchio per la durata dell'impianto", _
                                            "Consommation de chaque appareil pour la durée du système", _
                                            "Individual appliance consumption for system duration", _
                                            "Verbrauch des einzelnen geräts für die einschaltdauer der anlage", _
                                            "Consumo de cada aparato por la vida de la instalación"}

    ''' <summary>
    ''' This is the report line about CO2 not released for a single product. Its column header is
    ''' StrCO2SavingHeader, which carries the Kg unit.
    ''' </summary>
    Public Shared StrReport2() As String = {"CO2 non immessa in atmosfera (singolo prodotto)", _
                                            "CO2 non libéré dans l'atmosphère (produit individuel)", _
                                            "CO2 not released into the atmosphere (single product)", _
                                            "CO2 wird nicht in die atmosphäre abgegeben (Einzelnes Produkt)", _
                                            "CO2 no introducido en el aire (producto individual)"}

    ''' <summary>
    ''' All five entries are identical. vbCrLf splits the header over two lines.
    ''' </summary>
    Public Shared StrPenDriveHeader() As String = {"Pen" & vbCrLf & "Drive", _
                                                   "Pen" & vbCrLf & "Drive", _
                                                   "Pen" & vbCrLf & "Drive", _
                                                   "Pen" & vbCrLf & "Drive", _
                                                   "Pen" & vbCrLf & "Drive"}

    ''' <summary>
    ''' This labels the average power. StrCurrPowerLabel holds the label for the current operating
    ''' power.
    ''' </summary>
    Public Shared StrAvgPowerLabel() As String = {"Potenza Media", _
                                                  "Puissance Moyenne", _
                                                  "Average Power", _
                                                  "Durchschnittliche Leistung", _
                                                  "Potencia Media"}

    ''' <summary>
    ''' Paired with StrAfterMidnight and kept in the same language order.
    ''' </summary>
    Public Shared StrBeforeMidnight() As String = {"Prima di mezzanotte", _
                                                   "Avant minuit", _
                                                   "Before midnight", _
                                                   "Vor Mitternacht", _
                                                   "Antes de medianoche"}

    ''' <summary>
    ''' This is the counterpart of StrBeforeMidnight, read with the same index. Index 2 is "After
    ''' midnight".
    ''' </summary>
    Public Shared StrAfterMidnight() As String = {"Dopo di mezzanotte", _
                                                  "Après minuit", _
                                                  "After midnight", _
                                                  "Nach Mitternacht", _
                                                  "Después de medianoche"}

    ''' <summary>
    ''' This is the plain word for a profile. StrProfiloSpeciale and StrProfiloAccensione are the
    ''' midnight and switch-on forms.
    ''' </summary>
    Public Shared StrProfilo() As String = {"Profilo", "Profil", "Profile", "Profil", "Perfil"}
    ''' <summary>
    ''' Paired with StrProfiloAccensione and StrProfilo.
    ''' </summary>
    Public Shared StrProfiloSpeciale() As String = {"Profilo mezzanotte", "Profil Minuit", "Midnight profile", "Mitternachtsprofil", "Perfil Medianoche"}
    ''' <summary>
    ''' This is the switch-on profile text. Index 2 is "Switch on profile".
    ''' </summary>
    Public Shared StrProfiloAccensione() As String = {"Profilo accensione", "Allumage profil", "Switch on profile", "Zündungsprofil", "Perfil de encendido"}

    ''' <summary>
    ''' This labels coordinates. StrLabelLong and StrLabelLat below name the two values.
    ''' </summary>
    Public Shared StrCoordinate() As String = {"Coordinate", "Coordonnées", "Coordinate", "Koordinaten", "Coordenadas"}
    ''' <summary>
    ''' This is the back command. Index 4 is "Atrás".
    ''' </summary>
    Public Shared StrCmdBack() As String = {"Indietro", "Retour", "Back", "Zurück", "Atrás"}
    ''' <summary>
    ''' The Spanish entry starts with three spaces inside the quotes, and they are part of that
    ''' text. The Italian entry is the single word "Archivio", while the other entries name an
    ''' archive of configurations.
    ''' </summary>
    Public Shared StrCmdArchivio() As String = {"Archivio", "Répertoire configurations", "Configurations", "Archiv der Konfigurationen", "   Archivo configuraciones"}
    ''' <summary>
    ''' This is the command text for the coordinates archive. Index 2 is "Coordinates archive".
    ''' </summary>
    Public Shared StrCmdArchivioCoordinate() As String = {"Archivio Coordinate", "Archives Coordonnées", "Coordinates archive", "Archiv Koordinaten", "Archivo Coordenadas"}
    ''' <summary>
    ''' The French and German entries end with "!", while the other three do not. The punctuation
    ''' belongs to each text.
    ''' </summary>
    Public Shared StrCmdUpdate() As String = {"Aggiorna USB", "Mise à jour !", "Update USB", "Aktualisieren!", "Actualizar"}

    ''' <summary>
    ''' Longitude and latitude labels, used with the degree and minute unit texts below.
    ''' </summary>
    Public Shared StrLabelLong() As String = {"Longitudine", "Longitude", "longitude", "Längengrad", "Longitud"}
    ''' <summary>
    ''' This labels latitude and goes with StrLabelLong. Both use the degree and minute unit texts
    ''' below.
    ''' </summary>
    Public Shared StrLabelLat() As String = {"Latitudine", "Latitude", "Latitude", "Breitengrad", "Latitud"}
    ''' <summary>
    ''' The UTC conversion label; StrLabelHours gives its unit text.
    ''' </summary>
    Public Shared StrLabelOffset() As String = {"Conversione a UTC", "Conversion en UTC", "Convertion to UTC", "Umwandlung in UTC", "Conversión a UTC"}
    ''' <summary>
    ''' This is the degree unit, written in lower case except for the German "Grad".
    ''' </summary>
    Public Shared StrLabelDegree() As String = {"gradi", "degrés", "degree", "Grad", "grados"}
    ''' <summary>
    ''' This is the minute unit. French and English are both "minutes", stored as separate elements.
    ''' </summary>
    Public Shared StrLabelMinutes() As String = {"minuti", "minutes", "minutes", "Minuten", "minutos"}
    ''' <summary>
    ''' This lower-case hours unit goes with StrLabelOffset. StrHours holds the capitalised form.
    ''' </summary>
    Public Shared StrLabelHours() As String = {"ore", "heures", "hours", "Stunden", "horas"}

    ''' <summary>
    ''' Paired with StrDallInizio; together the two texts name the end and the start of a span.
    ''' </summary>
    Public Shared StrFinoAltermine() As String = {"A termine", "À terme", "up to end", "Am Ende", "Para terminar"}
    ''' <summary>
    ''' This is the start counterpart of StrFinoAltermine, read with the same index. Index 2 is
    ''' "from beginning".
    ''' </summary>
    Public Shared StrDallInizio() As String = {"Dall'inizio", "Depuis le début", "from beginning", "Von Anfang an", "Desde el inicio"}

#End Region

    ''' <summary>
    ''' These arrays are Private, so Status is their only reader. Declaring them below the property
    ''' is fine, because all shared field initializers finish before any shared member of the class
    ''' is first used.
    ''' </summary>
    Private Shared StatusLanguageChoice() As String = {"Seleziona la lingua", "Sélectionner la langue", "Select the language", "Sprache auswählen", "Seleccionar idioma"}
    ''' <summary>
    ''' The status line for ST_SEARCH_DEVICE, read through Status.
    ''' </summary>
    Private Shared StatusSearchDevice() As String = {"Individuazione dispositivo", "Détection dispositif", "Device search", "Erkennung des Geräts", "Localización dispositivo"}
    ''' <summary>
    ''' The status line for ST_READ_DATA, read through Status.
    ''' </summary>
    Private Shared StatusReadData() As String = {"Recupero dati dal dispositivo", "Récupération données du dispositif", "Gathering data from the device", "Rückholung der Daten vom Gerät", "Recuperación datos del dispositivo"}
    ''' <summary>
    ''' The status line for ST_WRITE_DEFAULT, read through Status.
    ''' </summary>
    Private Shared StatusWriteDefault() As String = {"Aggiornamento dati sul dispositivo", "Mise à jour données sur le dispositif", "Device data updating", "Aktualisierung der Daten im Gerät", "Actualización datos en el dispositivo"}

End Class
