' Drives the main form through its screens and pen-drive jobs. On each tick of TimerPhase, the
' handler turns the timer off and runs the block for the current Phase value. Screen phases switch
' the tab page, back-button mode, captions and currWindow, and hold back repainting until the end
' so the screen is redrawn once. Pen-drive phases start a read, erase or write, and show a busy
' warning when the drive call returns False. The save phase builds fileObjects from the shared
' profile, mappoint, additional-info and optimizer fields and can chain into PHASE_WRITE_DEFAULT
' through mustWriteOnPenDrive.
#Region "Imports"

Imports System.Resources.ResXResourceReader
Imports System.IO
Imports System.Data.OleDb
Imports System.Web
Imports System.Runtime.Serialization.Formatters
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Web.Services
Imports System.XML
Imports Microsoft.Win32
Imports System.Data
Imports ralroTix.UsbPenProfiler
Imports System.Windows.Forms
Imports System.Drawing.Drawing2D

Imports CForms
Imports ralroTix

#End Region

Partial Public Class MainForm
    Inherits Form

    Private Sub TimerPhase_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerPhase.Tick
        ' The timer is switched off before any work, so a phase runs once per tick. Nothing runs
        ' again until the timer is re-enabled from outside this handler.
        TimerPhase.Enabled = False
        Select Case Phase
            Case EnumPhase.PHASE_LANGUAGE_CHOICE
                ' WM_SETREDRAW with wParam 0 stops the form repainting while tabs and buttons
                ' change. The matching message with -1 (any nonzero value) turns drawing back on,
                ' and Refresh then paints the final state in one pass.
                SendMessage(Me.Handle.ToInt32, WM_SETREDRAW, 0, 0)
                ' The tab switch and back-button reset happen only when arriving from another
                ' window. Re-entering while already on the language window just updates the
                ' status.
                If (currWindow <> WindowEnum.LanguageWindow) Then
                    toolstripLordalorButton.Visible = False
                    TabControl1.SelectTab(languageTabPage)
                    backButtonMode = BackButtonModeEnum.None
                End If
                UpdateStatus(EnumStatus.ST_LANGUAGE_CHOICE)
                currWindow = WindowEnum.LanguageWindow
                SendMessage(Me.Handle.ToInt32, WM_SETREDRAW, -1, 0)
                Me.Refresh()
            Case EnumPhase.PHASE_READ_FILE
                ' ReadAsync returning True means the read was started. A False return is treated
                ' as a busy drive: the warning box is shown and the current window is re-enabled,
                ' so the user is not left with a disabled screen.
                If (penDrive.ReadAsync()) Then
                    modificationEnabled = False
                    UpdateStatus(EnumStatus.ST_READ_DATA)
                Else
                    ' The Using block disposes the modal box as soon as ShowDialog returns. The
                    ' same pattern repeats in the erase and write phases below.
                    Using busyDialog As QuanorexMessageBox = New QuanorexMessageBox
                        busyDialog.Msg = StrPenDriveBusy(CurrentLanguage)
                        busyDialog.Mode = QuanorexDialogMode.SimpleDialog
                        busyDialog.StartPosition = FormStartPosition.CenterParent
                        busyDialog.Header = StrWarning(CurrentLanguage)
                        busyDialog.ShowDialog(Me)
                    End Using

                    EnableCurrentWindow(True)
                End If
            Case EnumPhase.PHASE_SAVE_FILE
                ' This phase brackets its work with SuspendDrawing and ResumeDrawing instead of
                ' WM_SETREDRAW. Every way out, including the early exit for an existing file,
                ' calls ResumeDrawing so the form does not stay frozen.
                SuspendDrawing(Me)
                ' UpdateClickFlag selects the archive behaviour. NONE skips archive saving, and
                ' only the pen-drive follow-up below can run. SAVE asks a Yes/No question first.
                ' Any other value saves without asking.
                If UpdateClickFlag <> MainForm.SaveProfileOnArchiveMode.NONE Then
                    Dim go As Boolean = True

                    If UpdateClickFlag = MainForm.SaveProfileOnArchiveMode.SAVE Then
                        If MsgBox(StrSaveFile(CurrentLanguage), MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then
                            go = False
                        End If
                    End If

                    If go Then
                        ' The pending name becomes the current name before the existence check, so
                        ' it has already changed even when the save is refused.
                        configName.ConfigName = configName.ConfigNameToWrite

                        ' If a file with this name already exists, the phase stops here. The
                        ' pending pen-drive write is dropped and modification tracking is turned
                        ' off. UpdateClickFlag keeps its value because the reset at the end of the
                        ' block is skipped.
                        If FileAlreadyExist(configName.ConfigName) Then
                            EnableCurrentWindow(True)
                            mustWriteOnPenDrive = False
                            modificationEnabled = False
                            ResumeDrawing(Me)
                            Exit Sub
                        End If
                        ' MyAdditionalInfo is re-initialised before the dialog opens. In CLO
                        ' modes, city and address are prefilled from InputParam.
                        Dim form As FormAddInfo = New FormAddInfo()
                        MyAdditionalInfo.Init()
                        If IsCloMode() Then
                            form.City = InputParam.ProjectName
                            form.Address = InputParam.Indirizzo
                        End If

                        form.LadditionaInfo.Text = StrAdditionalInfo(CurrentLanguage)
                        form.Lcity.Text = StrCity(CurrentLanguage)
                        form.Laddress.Text = StrAddress(CurrentLanguage)
                        form.Lnote.Text = StrNote(CurrentLanguage)
                        form.StartPosition = FormStartPosition.CenterParent
                        ' Only Abort discards the dialog entry. Any other result, Cancel included,
                        ' copies the three text boxes into MyAdditionalInfo and, in CLO modes,
                        ' copies city and address back into InputParam.
                        If form.ShowDialog(Me) <> Windows.Forms.DialogResult.Abort Then
                            MyAdditionalInfo.City = form.Tcity.Text
                            MyAdditionalInfo.Address = form.Taddress.Text
                            MyAdditionalInfo.Note = form.Tnote.Text
                            If IsCloMode() Then
                                InputParam.ProjectName = form.City
                                InputParam.Indirizzo = form.Address
                            End If
                        End If
                        ' The dialog is not in a Using block, so it is disposed explicitly once
                        ' its fields have been read.
                        form.Dispose()
                        ' fileObjects is exactly the list handed to SaveFile, in this order: optimizer
                        ' request (CLO modes), first profile, the other three profiles (standard
                        ' only), mappoint, additional info. Code that reads these files back has
                        ' to follow the same order.
                        fileObjects.Clear()
                        If IsCloMode() Then
                            ' The optimizer request packs InputParam, Solution and TipoSave into
                            ' one object, which goes first in the list.
                            Dim optReq As New OptmizerSaveConfigRequest
                            optReq.OptmizerInput = InputParam
                            optReq.Solution = Solution
                            optReq.TipoSave = TipoSave
                            fileObjects.Add(optReq)
                        End If
                        ' Worked count: in STANDARD_PROFILE the profile part is four profiles,
                        ' then mappoint, then additional info, which makes six entries. In
                        ' PROFILED_CLO it is profile 0, mappoint and info, which makes three. Any
                        ' other mode adds none of these, so only the optimizer request can be
                        ' saved.
                        If mode = ConfigType.STANDARD_PROFILE Or mode = ConfigType.PROFILED_CLO Then
                            fileObjects.Add(Myprofiles(0))
                            If mode = ConfigType.STANDARD_PROFILE Then
                                fileObjects.Add(Myprofiles(1))
                                fileObjects.Add(Myprofiles(2))
                                fileObjects.Add(Myprofiles(3))
                            End If
                            fileObjects.Add(MyMappoint)
                            fileObjects.Add(MyAdditionalInfo)
                        End If

                        ' After SaveFile returns, the label shows the saved name and
                        ' ConfigModified is cleared.
                        SaveFile(configName.ConfigName, fileObjects)
                        LconfigName.Text = configName.ConfigName
                        ConfigModified = False
                    End If

                    ' The flag is reset so a later run of this phase without a new click does not
                    ' save the archive again.
                    UpdateClickFlag = SaveProfileOnArchiveMode.NONE
                End If
                ' The flag is cleared before chaining, so the pen-drive write is requested once.
                ' The window is disabled while PHASE_WRITE_DEFAULT runs, and that phase re-enables
                ' it itself if the drive is busy.
                If mustWriteOnPenDrive Then
                    mustWriteOnPenDrive = False
                    EnableCurrentWindow(False) ' disable current window
                    PhaseGo(EnumPhase.PHASE_WRITE_DEFAULT)
                Else
                    Me.Cursor = Cursors.Arrow
                End If
                ResumeDrawing(Me)

            Case EnumPhase.PHASE_SHOW_SELECTION_FORM
                ' Returns to mode selection with a clean state: nothing marked modified, no
                ' pending power calculation, and mode None. InitData runs before the tab is shown.
                SuspendDrawing(Me)
                ConfigModified = False
                calcCurrPower = False
                ' With mode set to None, PHASE_IMPORT_CONFIGURATION exits without changes until a
                ' mode is chosen.
                mode = ConfigType.None
                InitData()
                ' The back button is hidden while its caption and backButtonMode change, and it is
                ' shown again near the end of the case.
                toolstripLordalorButton.Visible = False
                toolstripLordalorButton.Text = StrBackToLanguageMenu(CurrentLanguage)
                TabControl1.SelectTab(selectModeTabPage)
                backButtonMode = BackButtonModeEnum.BackToLanguageMenu
                Lstatus.Text = StrSelectionFormStatus(CurrentLanguage)

                configName.Reset()
                LconfigName.Text = configName.ConfigName

                ' setFirstTab makes the next PHASE_SHOW_MANAGEMENT select profile tab 0 once.
                setFirstTab = True

                ' All six CLO configurations are released here. PHASE_SHOW_CLO_MENU rebuilds them,
                ' so later CLO phases depend on passing through the CLO menu before these fields
                ' are used again.
                cloConfig = Nothing
                cpiConfig = Nothing
                cpiBasicConfig = Nothing
                cloConfigEff = Nothing
                cpiConfigEff = Nothing
                cpiBasicConfigEff = Nothing

                SetQuanorexTabVisibleProperty(False)
                toolstripLordalorButton.Visible = True
                Me.Cursor = Cursors.Arrow
                currWindow = WindowEnum.ModeSelectionWindow
                ResumeDrawing(Me)

            Case EnumPhase.PHASE_IMPORT_CONFIGURATION
                'standard configuration
                SendMessage(Me.Handle.ToInt32, WM_SETREDRAW, 0, 0)
                ' mode is saved and restored around the grid filling, so this phase leaves it as
                ' it found it.
                Origmode = mode
                Dim path As String
                Dim dbFlag As Boolean
                ' The archive folder and back target follow the mode: the standard folder for
                ' STANDARD_PROFILE, and the CLO folder when IsCloMode is True. Any other mode
                ' leaves the sub here.
                If mode = ConfigType.STANDARD_PROFILE Then
                    path = STD_SAVING_PATH
                    dbFlag = False
                    backButtonMode = BackButtonModeEnum.BackToStandardProfileTab
                ElseIf IsCloMode() Then
                    path = CLO_SAVING_PATH
                    dbFlag = True
                    backButtonMode = BackButtonModeEnum.BackToCloMenuTab
                Else
                    Exit Sub
                End If

                ' The folder is created when missing, so the grid is filled from an existing,
                ' possibly empty, directory.
                If Not System.IO.Directory.Exists(path) Then
                    System.IO.Directory.CreateDirectory(path)
                End If
                toolstripLordalorButton.Visible = False
                SetQuanorexTabVisibleProperty(False)
                toolstripLordalorButton.Text = StrCmdBack(CurrentLanguage)
                LadditionalInfo.Text = StrCmdArchivio(CurrentLanguage)
                ' Centres the label in its parent: x = (parent width − label width) / 2. For a
                ' parent 801 wide and a label 200 wide, 601 / 2 = 300.5, which the implicit
                ' conversion to Integer rounds to even, giving 300.
                LadditionalInfo.Location = New Point((LadditionalInfo.Parent.Width - LadditionalInfo.Width) / 2, LadditionalInfo.Location.Y)
                ' The grid needs at least five columns, in this order: file name, type, city,
                ' address, note.
                dataGrid1.Columns(0).HeaderText = StrFilename(CurrentLanguage)
                dataGrid1.Columns(1).HeaderText = StrTipo(CurrentLanguage)
                dataGrid1.Columns(2).HeaderText = StrCity(CurrentLanguage)
                dataGrid1.Columns(3).HeaderText = StrAddress(CurrentLanguage)
                dataGrid1.Columns(4).HeaderText = StrNote(CurrentLanguage)
                Lstatus.Text = StrDoubleClick(CurrentLanguage)
                ' Old rows are cleared so reopening the archive does not list files twice.
                dataGrid1.Rows.Clear()
                If mode = ConfigType.STANDARD_PROFILE Then
                    mode = ConfigType.STANDARD_PROFILE
                    ' The first argument is a type label for the rows. The last argument is True
                    ' only for the CLO archive.
                    PopolateGrid("Standard", STD_SAVING_PATH, dataGrid1, False)
                ElseIf IsCloMode() Then
                    PopolateGrid("Streetware", CLO_SAVING_PATH, dataGrid1, True)
                End If

                mode = Origmode
                TabControl1.SelectTab(importConfigTabPage)
                LadditionalInfo.Visible = True
                toolstripLordalorButton.Visible = True
                currWindow = WindowEnum.ImportConfigurationWindow
                SendMessage(Me.Handle.ToInt32, WM_SETREDRAW, -1, 0)
                Me.Refresh()
            Case EnumPhase.PHASE_SHOW_CLO_MENU
                SendMessage(Me.Handle.ToInt32, WM_SETREDRAW, 0, 0)
                ' Starting the CLO menu with readCloFromPC False means the input-params phases
                ' send the back button to the new-configuration menu, unless the flag is set True
                ' before they run.
                readCloFromPC = False
                ConfigModified = False
                InitData()
                mode = ConfigType.CLO
                saveConfigButton.Visible = False
                toolstripLordalorButton.Visible = False
                LadditionalInfo.Visible = False
                backButtonMode = BackButtonModeEnum.BackToSelectionModeMenu

                toolstripLordalorButton.Text = StrBackToSelectModeMenu(CurrentLanguage)
                ' ManageLabelText receives both the label and the text, and its result is assigned
                ' back as the caption.
                cloMenuPCLabel.Text = ManageLabelText(cloMenuPCLabel, StrImportFromArchive(CurrentLanguage))
                cloMenuNewLabel.Text = ManageLabelText(cloMenuNewLabel, StrNewConfiguration(CurrentLanguage))
                Lstatus.Text = StrImportConfigMenu(CurrentLanguage)
                configName.Reset()
                LconfigName.Text = configName.ConfigName
                TabControl1.SelectTab(cloMenuTabPage)
                ' Six fresh configurations are built from the same dbVersion: eco and eff variants
                ' of CLO, CPI and CPI basic. The write phases below each send one of them.
                cloConfig = New CloConfiguration(dbVersion)
                cpiConfig = New CloConfiguration(dbVersion)
                cpiBasicConfig = New CloConfiguration(dbVersion)
                cloConfigEff = New CloConfiguration(dbVersion)
                cpiConfigEff = New CloConfiguration(dbVersion)
                cpiBasicConfigEff = New CloConfiguration(dbVersion)
                ' The unmatched-database flag is reset. The read-mode phase checks unmatchedDb
                ' before showing a power value.
                SetDbUnmatchedFlag(False)
                currWindow = WindowEnum.CloMenuWindow
                toolstripLordalorButton.Visible = True
                Me.Cursor = Cursors.Arrow
                SendMessage(Me.Handle.ToInt32, WM_SETREDRAW, -1, 0)
                Me.Refresh()

            Case EnumPhase.PHASE_SHOW_PRODUCT_CODE_SELECTION_MENU
                SendMessage(Me.Handle.ToInt32, WM_SETREDRAW, 0, 0)
                toolstripLordalorButton.Visible = False
                toolstripLordalorButton.Text = StrBackToConfManagerMenu(CurrentLanguage)

                ' Same identifier as CurrentLanguage, because Visual Basic ignores case. Indexes 0
                ' to 4 pick the button images. Any other value leaves the previous images in
                ' place.
                Select Case currentLanguage
                    Case 0 'IT
                        noProductCodeButton.BackgroundImage = My.Resources.findProduct_IT
                        withProductCodeButton.BackgroundImage = My.Resources.selectProductCode_IT
                    Case 1 'FR
                        noProductCodeButton.BackgroundImage = My.Resources.findProduct_FR
                        withProductCodeButton.BackgroundImage = My.Resources.selectProductCode_FR
                    Case 2 'EN
                        noProductCodeButton.BackgroundImage = My.Resources.findProduct_EN
                        withProductCodeButton.BackgroundImage = My.Resources.selectProductCode_EN
                    Case 3 'DE
                        noProductCodeButton.BackgroundImage = My.Resources.findProduct_DE
                        withProductCodeButton.BackgroundImage = My.Resources.selectProductCode_DE
                    Case 4 'ES
                        noProductCodeButton.BackgroundImage = My.Resources.findProduct_ES
                        withProductCodeButton.BackgroundImage = My.Resources.selectProductCode_ES
                End Select

                withProductCodeLabel.Text = ManageLabelText(withProductCodeLabel, StrWithProductCode(CurrentLanguage))
                noProductCodeLabel.Text = ManageLabelText(noProductCodeLabel, StrNoProductCode(CurrentLanguage))
                newConfigurationHeaderLabel.Text = StrNewConfigurationHeader(CurrentLanguage)

                TabControl1.SelectTab(productSelectionTabPage)
                ' Back from this menu leads to the CLO menu tab.
                backButtonMode = BackButtonModeEnum.BackToCloMenuTab

                toolstripLordalorButton.Visible = True

                currWindow = WindowEnum.ProductCodeSelectionWindow
                SendMessage(Me.Handle.ToInt32, WM_SETREDRAW, -1, 0)
                Me.Refresh()

            Case EnumPhase.PHASE_SHOW_CLO_PRODUCT_CODE_INPUT_PARAMS
                SendMessage(Me.Handle.ToInt32, WM_SETREDRAW, 0, 0)
                ' Insert-product mode. The back target depends on readCloFromPC: an imported
                ' configuration returns to the CLO menu, and a new one returns to the
                ' new-configuration menu.
                cloParamsTable.Mode = CloParametersPanelMode.InsertProductMode
                If readCloFromPC Then
                    backButtonMode = BackButtonModeEnum.BackToCloMenuTab
                Else
                    backButtonMode = BackButtonModeEnum.BackToCloNewConfigMenu
                End If
                toolstripLordalorButton.Visible = False
                toolstripLordalorButton.Text = StrBackToNewConfigurationMenu(CurrentLanguage)
                ShowCloInputParamsWindow()
                ' USB writing from the results table is offered in both edit modes and hidden in
                ' read mode.
                cloResultsTable.UsbButtonVisible = True
                toolstripLordalorButton.Visible = True
                currWindow = WindowEnum.CloParamsWindow
                ArrangeCloParamsPanelButton()
                SendMessage(Me.Handle.ToInt32, WM_SETREDRAW, -1, 0)
                Me.Refresh()
            Case EnumPhase.PHASE_SHOW_CLO_INPUT_PARAMS
                SendMessage(Me.Handle.ToInt32, WM_SETREDRAW, 0, 0)
                ' Same setup as the insert case, but in find-product mode.
                cloParamsTable.Mode = CloParametersPanelMode.FindProductMode
                If readCloFromPC Then
                    backButtonMode = BackButtonModeEnum.BackToCloMenuTab
                Else
                    backButtonMode = BackButtonModeEnum.BackToCloNewConfigMenu
                End If
                toolstripLordalorButton.Visible = False
                toolstripLordalorButton.Text = StrBackToNewConfigurationMenu(CurrentLanguage)

                ShowCloInputParamsWindow()
                cloResultsTable.UsbButtonVisible = True
                toolstripLordalorButton.Visible = True
                ArrangeCloParamsPanelButton()
                currWindow = WindowEnum.CloParamsWindow
                SendMessage(Me.Handle.ToInt32, WM_SETREDRAW, -1, 0)
                Me.Refresh()
            Case EnumPhase.PHASE_SHOW_CLO_INPUT_PARAMS_READ_MODE
                SendMessage(Me.Handle.ToInt32, WM_SETREDRAW, 0, 0)
                ' Read mode always goes back to the mode-selection menu, whatever readCloFromPC
                ' holds.
                cloParamsTable.Mode = CloParametersPanelMode.ReadMode
                backButtonMode = BackButtonModeEnum.BackToSelectionModeMenu
                toolstripLordalorButton.Visible = False
                toolstripLordalorButton.Text = StrBackToSelectModeMenu(CurrentLanguage)

                ShowCloInputParamsWindow()
                cloResultsTable.UsbButtonVisible = False
                toolstripLordalorButton.Visible = True
                cloParamsTable.SetLedHours(cloConfig.LedLifeTime)
                ' The current power is filled only when calcCurrPower was set. The flag is
                ' cleared, so the value is computed once per request.
                If calcCurrPower Then
                    calcCurrPower = False
                    If unmatchedDb Then
                        cloParamsTable.SetCurrPower(StrNoAvailable(CurrentLanguage))
                    Else
                        ' 8760 is 24 × 365. The LED life in hours becomes a whole-year index:
                        ' 60000 h / 8760 = 6.85, which floors to 6 and reads YearData(6).
                        Dim year As Integer = Math.Floor(cloConfig.LedLifeTime / 8760)
                        ' Only the first output entry is used. Math.Round rounds to even, so 12.5
                        ' shows as 12.
                        cloParamsTable.SetCurrPower(Convert.ToInt32(Math.Round(cloConfig.OutputData(0).YearData(year).NetworkPower)))
                    End If
                End If

                ArrangeCloParamsPanelButton()
                currWindow = WindowEnum.CloParamsWindow
                SendMessage(Me.Handle.ToInt32, WM_SETREDRAW, -1, 0)
                Me.Refresh()
            Case EnumPhase.PHASE_SHOW_CLO_RESULTS
                SendMessage(Me.Handle.ToInt32, WM_SETREDRAW, 0, 0)
                ' Captions and button states are set only when entering from another window. While
                ' already on the results window, only the status and the results are refreshed.
                If currWindow <> WindowEnum.CloResultWindow Then
                    toolstripLordalorButton.Enabled = True
                    toolstripLordalorButton.Visible = False
                    saveConfigButton.Enabled = True
                    saveConfigButton.Visible = False
                    toolstripLordalorButton.Text = StrBackToClo(CurrentLanguage)
                    cloResultsTable.Label1Txt = StrLineaHeader(CurrentLanguage)
                    cloResultsTable.Label2Txt = StrCodiceHeader(CurrentLanguage)
                    cloResultsTable.Label3Txt = StrStrategiaHeader(CurrentLanguage)
                    cloResultsTable.Label8Txt = StrProfiloHeader(CurrentLanguage)
                    cloResultsTable.Label12Txt = StrSoluzioneHeader(CurrentLanguage)
                    cloResultsTable.Label9Txt = StrPotenzaHeader(CurrentLanguage)
                    cloResultsTable.Label11Txt = StrConsumoHeader(CurrentLanguage)
                    cloResultsTable.Label5Txt = StrRisparmioHeader(CurrentLanguage)
                    cloResultsTable.Label6Txt = StrCO2SavingHeader(CurrentLanguage)
                    cloResultsTable.Label7Txt = StrSalvaHeader(CurrentLanguage)
                    cloResultsTable.Label10Txt = StrPenDriveHeader(CurrentLanguage)
                End If

                Lstatus.Text = StrCloShowResultsStatus(CurrentLanguage)
                ShowCloResults()
                If currWindow <> WindowEnum.CloResultWindow Then
                    backButtonMode = BackButtonModeEnum.BackToCloInputParamsMenu
                    saveConfigButton.Text = StrCmdSave(CurrentLanguage)
                    ' Every tab button in quanorexTabs is hidden on the results page, and the save
                    ' button takes their place.
                    For Each quanorexButton As LordalorButton In quanorexTabs
                        quanorexButton.Visible = False
                    Next
                    saveConfigButton.Visible = True
                    toolstripLordalorButton.Visible = True
                    TabControl1.SelectTab(cloResultsTabPage)
                End If
                currWindow = WindowEnum.CloResultWindow
                SendMessage(Me.Handle.ToInt32, WM_SETREDRAW, -1, 0)
                Me.Refresh()

            Case EnumPhase.PHASE_SHOW_MANAGEMENT
                SendMessage(Me.Handle.ToInt32, WM_SETREDRAW, 0, 0)
                UpdateStatus(EnumStatus.ST_MANAGEMENT)
                Label1.Text = ""
                Label6.Text = ""
                dimHelpLabel1.Visible = False
                dimHelpLabel2.Visible = False
                LadditionalInfo.Visible = False
                SetQuanorexTabVisibleProperty(False)
                toolstripLordalorButton.Visible = False
                ' Without a connected drive, the program id label is blanked and repainted at
                ' once.
                If penDrive.Status <> ConnectionStatus.Connected Then
                    LprogId.Text = ""
                    LprogId.Refresh()
                End If

                LoadMappoint()
                ' A default configuration is composed only when the current name is invalid. The
                ' four standard profiles are then loaded into indexes 0 to 3.
                If Not configName.IsValid Then         'if configname invalid   
                    ComposeDefault()
                End If
                LoadStandardProfileManagement(0)
                LoadStandardProfileManagement(1)
                LoadStandardProfileManagement(2)
                LoadStandardProfileManagement(3)

                If setFirstTab Then
                    setFirstTab = False
                    SelectProfileTab(0)
                End If

                cmdArchivio.Visible = True
                cmdBack.Visible = True
                cmdSave.Visible = True
                cmdUpdate.Visible = True
                ' Text is first set to a different value, so the final assignment is always a real
                ' change even when the caption already matches.
                cmdArchivio.Text = "dummy" : cmdArchivio.Text = StrCmdArchivio(CurrentLanguage)
                ' Kept False while the page is filled and shown, so loading values into the
                ' controls is not taken as user editing.
                modificationEnabled = False
                TabControl1.SelectTab(dimProfilesTabPage)
                SetQuanorexTabVisibleProperty(True)
                currWindow = WindowEnum.StandardProfileWindow
                SendMessage(Me.Handle.ToInt32, WM_SETREDRAW, -1, 0)
                Me.Refresh()
                ' Filled and shown: from here on the user's edits count as modifications.
                modificationEnabled = True
            Case EnumPhase.PHASE_SHOW_CLO_DIMMERATION
                SendMessage(Me.Handle.ToInt32, WM_SETREDRAW, 0, 0)
                ' The same localized header goes on both labels, and the help tooltips are
                ' attached even though the help labels stay hidden.
                Label1.Text = StrCloDimmerationHeader(CurrentLanguage)
                Label6.Text = StrCloDimmerationHeader(CurrentLanguage)
                ToolTip1.SetToolTip(dimHelpLabel1, StrCloDimHelp(CurrentLanguage))
                ToolTip1.SetToolTip(dimHelpLabel2, StrCloDimHelp(CurrentLanguage))
                dimHelpLabel1.Visible = False
                dimHelpLabel2.Visible = False
                toolstripLordalorButton.Visible = False
                SetQuanorexTabVisibleProperty(False)
                If penDrive.Status <> ConnectionStatus.Connected Then
                    LprogId.Text = ""
                    LprogId.Refresh()
                End If
                currWindow = WindowEnum.CloProfileWindow
                ' Unlike the management phase, defaults are composed from CheckValidProfiles
                ' before LoadMappoint, and only profile 0 is loaded.
                If Not CheckValidProfiles() Then
                    ComposeDefault()
                End If
                LoadMappoint()
                LoadStreetwareProfileManagement(0)
                cmdArchivio.Visible = True
                cmdBack.Visible = False
                cmdSave.Visible = False
                cmdUpdate.Visible = False
                ' The archive button becomes the confirm button, with the same forced text change
                ' as in the management phase. The other three command buttons are hidden.
                cmdArchivio.Text = "dummy" : cmdArchivio.Text = "Ok"
                backButtonMode = BackButtonModeEnum.BackToCloInputParamsMenu
                toolstripLordalorButton.Text = StrBackToClo(CurrentLanguage)
                SelectProfileTab(0)
                ' Only tab buttons 1 and 5 are shown for CLO dimming.
                quanorexTab1.Visible = True
                quanorexTab2.Visible = False
                quanorexTab3.Visible = False
                quanorexTab4.Visible = False
                quanorexTab5.Visible = True
                toolstripLordalorButton.Visible = True
                TabControl1.SelectTab(dimProfilesTabPage)
                ' Modification tracking stays off after this phase, unlike PHASE_SHOW_MANAGEMENT,
                ' which turns it on after its refresh.
                modificationEnabled = False
                SendMessage(Me.Handle.ToInt32, WM_SETREDRAW, -1, 0)
                Me.Refresh()

            Case EnumPhase.PHASE_ERASE_CLO
                ' On success only the status text changes. A busy drive gets the same warning and
                ' re-enable as the read phase.
                If penDrive.Erase() Then
                    Lstatus.Text = StrErase(CurrentLanguage)
                Else
                    Using busyDialog As QuanorexMessageBox = New QuanorexMessageBox
                        busyDialog.Msg = StrPenDriveBusy(CurrentLanguage)
                        busyDialog.Mode = QuanorexDialogMode.SimpleDialog
                        busyDialog.StartPosition = FormStartPosition.CenterParent
                        busyDialog.Header = StrWarning(CurrentLanguage)
                        busyDialog.ShowDialog(Me)
                    End Using
                    EnableCurrentWindow(True)
                End If

            Case EnumPhase.PHASE_WRITE_DEFAULT
                ' The default write sends cloConfig with its project name unchanged. The final
                ' True is passed the same way by every write phase here.
                If penDrive.WriteAsync(configName.ConfigNameToWrite, Myprofiles, MyMappoint, MyDiff, MyDeltaFromSunset, cloConfig, selectedCloResultIndex, mode, True) Then
                    UpdateStatus(EnumStatus.ST_WRITE_DEFAULT)
                Else
                    Using busyDialog As QuanorexMessageBox = New QuanorexMessageBox
                        busyDialog.Msg = StrPenDriveBusy(CurrentLanguage)
                        busyDialog.Mode = QuanorexDialogMode.SimpleDialog
                        busyDialog.StartPosition = FormStartPosition.CenterParent
                        busyDialog.Header = StrWarning(CurrentLanguage)
                        busyDialog.ShowDialog(Me)
                    End Using
                    EnableCurrentWindow(True)
                End If
            Case EnumPhase.PHASE_WRITE_CLO_ECO
                ' Each ECO and EFF write first stores the result of ProjectNameToWriteUSB back
                ' into the configuration, so the converted name stays in that object after the
                ' write. Every write phase reports ST_WRITE_DEFAULT.
                cloConfig.ProjectName = ProjectNameToWriteUSB(cloConfig.ProjectName)
                If penDrive.WriteAsync(configName.ConfigNameToWrite, Myprofiles, MyMappoint, MyDiff, MyDeltaFromSunset, cloConfig, selectedCloResultIndex, mode, True) Then
                    UpdateStatus(EnumStatus.ST_WRITE_DEFAULT)
                Else
                    Using busyDialog As QuanorexMessageBox = New QuanorexMessageBox
                        busyDialog.Msg = StrPenDriveBusy(CurrentLanguage)
                        busyDialog.Mode = QuanorexDialogMode.SimpleDialog
                        busyDialog.StartPosition = FormStartPosition.CenterParent
                        busyDialog.Header = StrWarning(CurrentLanguage)
                        busyDialog.ShowDialog(Me)
                    End Using
                    EnableCurrentWindow(True)
                End If
            Case EnumPhase.PHASE_WRITE_CPI_ECO
                ' Same as the CLO eco write, but with cpiConfig.
                cpiConfig.ProjectName = ProjectNameToWriteUSB(cpiConfig.ProjectName)
                If penDrive.WriteAsync(configName.ConfigNameToWrite, Myprofiles, MyMappoint, MyDiff, MyDeltaFromSunset, cpiConfig, selectedCloResultIndex, mode, True) Then
                    UpdateStatus(EnumStatus.ST_WRITE_DEFAULT)
                Else
                    Using busyDialog As QuanorexMessageBox = New QuanorexMessageBox
                        busyDialog.Msg = StrPenDriveBusy(CurrentLanguage)
                        busyDialog.Mode = QuanorexDialogMode.SimpleDialog
                        busyDialog.StartPosition = FormStartPosition.CenterParent
                        busyDialog.Header = StrWarning(CurrentLanguage)
                        busyDialog.ShowDialog(Me)
                    End Using
                    EnableCurrentWindow(True)
                End If
            Case EnumPhase.PHASE_WRITE_CLO_EFF
                ' Uses the eff variant of the CLO configuration.
                cloConfigEff.ProjectName = ProjectNameToWriteUSB(cloConfigEff.ProjectName)
                If penDrive.WriteAsync(configName.ConfigNameToWrite, Myprofiles, MyMappoint, MyDiff, MyDeltaFromSunset, cloConfigEff, selectedCloResultIndex, mode, True) Then
                    UpdateStatus(EnumStatus.ST_WRITE_DEFAULT)
                Else
                    Using busyDialog As QuanorexMessageBox = New QuanorexMessageBox
                        busyDialog.Msg = StrPenDriveBusy(CurrentLanguage)
                        busyDialog.Mode = QuanorexDialogMode.SimpleDialog
                        busyDialog.StartPosition = FormStartPosition.CenterParent
                        busyDialog.Header = StrWarning(CurrentLanguage)
                        busyDialog.ShowDialog(Me)
                    End Using
                    EnableCurrentWindow(True)
                End If
            Case EnumPhase.PHASE_WRITE_CPI_EFF
                ' Uses the eff variant of the CPI configuration. Profiles, mappoint and the
                ' selected result index are the same shared fields in every write.
                cpiConfigEff.ProjectName = ProjectNameToWriteUSB(cpiConfigEff.ProjectName)
                If penDrive.WriteAsync(configName.ConfigNameToWrite, Myprofiles, MyMappoint, MyDiff, MyDeltaFromSunset, cpiConfigEff, selectedCloResultIndex, mode, True) Then
                    UpdateStatus(EnumStatus.ST_WRITE_DEFAULT)
                Else
                    Using busyDialog As QuanorexMessageBox = New QuanorexMessageBox
                        busyDialog.Msg = StrPenDriveBusy(CurrentLanguage)
                        busyDialog.Mode = QuanorexDialogMode.SimpleDialog
                        busyDialog.StartPosition = FormStartPosition.CenterParent
                        busyDialog.Header = StrWarning(CurrentLanguage)
                        busyDialog.ShowDialog(Me)
                    End Using
                    EnableCurrentWindow(True)
                End If
        End Select

    End Sub

End Class
