' Handles the results table, language choice, USB write and erase events, and profile validation
' for the main form. Result rows are tied to data through the parallel lists cloResultIndex and
' cloResultTypeAlg, indexed by the row of the clicked embedded control. Those lists select an
' entry in one of six configurations: CLO, CPI and standard, each in an ECO and an EFF variant.
' Changing the language or the status re-runs MakeTranslations so every caption follows
' CurrentLanguage. The two Check functions gate writing: the profile set must be complete for the
' current mode, and the configuration must fit what the pen drive supports.
Imports ralroTix
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Resources
Imports ralroTix.UsbPenProfiler
Imports System.Threading
Imports System.Runtime.InteropServices

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Moves focus away from the USB button to the results table as soon as the button receives it.
    ''' </summary>
    Private Sub bUSB_GotFocus(ByVal sender As Object, ByVal e As EventArgs)
        Me.cloResultsTable.Focus()
    End Sub

    Private Sub ShowProductCodeCatalogue_Click(sender As Object, e As EventArgs)

        Dim prdCode As String = ""

        ' The row of the clicked link label indexes both parallel lists, so the index and the
        ' algorithm tag describe the same result row.
        Dim cloIndex = cloResultIndex(cloResultsTable.ListView1.FindEmbeddedControlRowIndex(DirectCast(sender, LinkLabel)))
        Dim cloTypeAlg = cloResultTypeAlg(cloResultsTable.ListView1.FindEmbeddedControlRowIndex(DirectCast(sender, LinkLabel)))


        ' Selects which of the six configurations holds the result. An unknown tag leaves prdCode
        ' empty, so the link ends with the language segment only.
        If cloTypeAlg = "CLO_ECO" Then
            prdCode = cloConfig.OutputData(cloIndex).ralroTixProductCode.ToString()
        ElseIf cloTypeAlg = "CPI_ECO" Then
            prdCode = cpiConfig.OutputData(cloIndex).ralroTixProductCode.ToString()
        ElseIf cloTypeAlg = "STANDARD_ECO" Then
            ' Standard results keep only the first four characters of the product code. A shorter
            ' code makes Substring throw ArgumentOutOfRangeException.
            prdcode = cpiBasicConfig.OutputData(cloIndex).ralroTixProductCode.ToString().Substring(0,4)
        elseIf cloTypeAlg = "CPI_EFF" Then
            prdCode = cpiConfigEff.OutputData(cloIndex).ralroTixProductCode.ToString()
        elseIf cloTypeAlg = "CLO_EFF" Then
            prdCode = cloConfigEff.OutputData(cloIndex).ralroTixProductCode.ToString()
        elseIf cloTypeAlg = "STANDARD_EFF" Then
            prdcode = cpiBasicConfigEff.OutputData(cloIndex).ralroTixProductCode.ToString().Substring(0,4)
        End If

        ' Defaults to "en" for any CurrentLanguage value not listed below.
        Dim language As String = "en"

        Select Case CurrentLanguage
            Case LanguageChoice.Italian
                language = "it"
            Case LanguageChoice.French
                language = "fr"
            Case LanguageChoice.English
                language = "en"
            Case LanguageChoice.German
                language = "de"
            Case LanguageChoice.Spanish
                language = "es"
        End Select


        Dim link As String = "http://products.example/" + language + "/" + prdCode

        ' Opens the product page, built from the two-letter language code and the product code,
        ' through the system's default handler.
        Process.Start(link)
    End Sub


    ''' <summary>
    ''' Switches the tab page shown in the tab control. CloMenuWindow currently changes nothing.
    ''' </summary>
    Private Sub ShowWindow(ByVal window As WindowEnum)
        Select Case window
            Case WindowEnum.LanguageWindow
                toolstripLordalorButton.Visible = False
                TabControl1.SelectTab(languageTabPage)

            Case WindowEnum.ModeSelectionWindow
                TabControl1.SelectTab(selectModeTabPage)

                ' The toolbar button stays hidden while its text and mode change, then is shown
                ' once everything is set.
                toolstripLordalorButton.Visible = False
                backButtonMode = BackButtonModeEnum.BackToLanguageMenu

                toolstripLordalorButton.Text = StrBackToLanguageMenu(CurrentLanguage)
                Lstatus.Text = StrSelectionFormStatus(CurrentLanguage)
                ' Reset must run before ConfigName is read, so the label shows the freshly
                ' generated name.
                configName.Reset()          ' reset the auto-generated config name
                LconfigName.Text = configName.ConfigName

                toolstripLordalorButton.Visible = True

            Case WindowEnum.CloMenuWindow

        End Select
    End Sub


    ''' <summary>
    ''' Each WriteXOnUsb handler stores the result index of the clicked button's row before calling
    ''' DoCmdUpdate with its type tag. The field therefore holds that row's index when the update
    ''' runs. Only IndexOutOfRangeException is caught and reported in the current language; other
    ''' exceptions propagate.
    ''' </summary>
    Private Sub WriteCloOnUsb(sender As Object, e As EventArgs)
        Try
            selectedCloResultIndex = cloResultIndex(cloResultsTable.ListView1.FindEmbeddedControlRowIndex(DirectCast(sender, Button)))
            DoCmdUpdate("CLO")
        Catch ex As IndexOutOfRangeException
            MessageBox.Show(ex.Message, StrError(CurrentLanguage), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub WriteCloEcoOnUsb(sender As Object, e As EventArgs)
        Try
            selectedCloResultIndex = cloResultIndex(cloResultsTable.ListView1.FindEmbeddedControlRowIndex(DirectCast(sender, Button)))
            DoCmdUpdate("CLO_ECO")
        Catch ex As IndexOutOfRangeException
            MessageBox.Show(ex.Message, StrError(CurrentLanguage), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub WriteCpiEcoOnUsb(sender As Object, e As EventArgs)
        Try
            selectedCloResultIndex = cloResultIndex(cloResultsTable.ListView1.FindEmbeddedControlRowIndex(DirectCast(sender, Button)))
            DoCmdUpdate("CPI_ECO")
        Catch ex As IndexOutOfRangeException
            MessageBox.Show(ex.Message, StrError(CurrentLanguage), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub WriteCloEffOnUsb(sender As Object, e As EventArgs)
        Try
            selectedCloResultIndex = cloResultIndex(cloResultsTable.ListView1.FindEmbeddedControlRowIndex(DirectCast(sender, Button)))
            DoCmdUpdate("CLO_EFF")
        Catch ex As IndexOutOfRangeException
            MessageBox.Show(ex.Message, StrError(CurrentLanguage), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub WriteCpiEffOnUsb(sender As Object, e As EventArgs)
        Try
            selectedCloResultIndex = cloResultIndex(cloResultsTable.ListView1.FindEmbeddedControlRowIndex(DirectCast(sender, Button)))
            DoCmdUpdate("CPI_EFF")
        Catch ex As IndexOutOfRangeException
            MessageBox.Show(ex.Message, StrError(CurrentLanguage), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' Re-lays out the bottom buttons whenever one of their captions changes, because the width may
    ''' change with the text.
    ''' </summary>
    Private Sub DimProfilesButtons_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmdUpdate.TextChanged, cmdSave.TextChanged, cmdBack.TextChanged, cmdArchivio.TextChanged
        If Me.mode = ConfigType.STANDARD_PROFILE Then
            Dim Parent As Control = cmdUpdate.Parent
            ' A 15-pixel margin is kept at each side, and the free space is split into three equal
            ' gaps. Example: a 500-pixel parent with four 100-pixel buttons gives (500-30-400)/3 =
            ' 23.33, stored as 23. The buttons then sit at x = 15, 138, 261 and 384, ending at
            ' 484.
            Dim margin As Integer = (Parent.Width - 30 - (cmdBack.Width + cmdArchivio.Width + cmdUpdate.Width + cmdSave.Width)) / 3
            cmdBack.Location = New Point(15, cmdBack.Location.Y)
            cmdArchivio.Location = New Point(cmdBack.Location.X + cmdBack.Width + margin, cmdArchivio.Location.Y)
            cmdSave.Location = New Point(cmdArchivio.Location.X + cmdArchivio.Width + margin, cmdSave.Location.Y)
            cmdUpdate.Location = New Point(cmdSave.Location.X + cmdSave.Width + margin, cmdUpdate.Location.Y)
        ElseIf Me.IsCloMode() Then
            ' In CLO modes only the archive button is placed, centered horizontally in its parent.
            cmdArchivio.Location = New Point((cmdArchivio.Parent.Width - cmdArchivio.Width) / 2, cmdArchivio.Location.Y)
        End If
    End Sub

    Private Sub CloParamsTable_DimmerationSelected(ByVal sender As Object, ByVal e As BooleanFieldSelectedEventArgs) Handles cloParamsTable.DimmerationSelected
        If Me.mode <> ConfigType.None Then
            'If the mode is not none setCurrentMode to CloMode (to reload everything)
            Me.mode = If(cloParamsTable.Dimmeration = True, ConfigType.PROFILED_CLO, ConfigType.Clo)
        End If
        ' The OK button follows the table's parameter check on every dimming change.
        cloParamsOkButton.Enabled = cloParamsTable.CheckParameters
        ConfigModified = True
    End Sub

    ''' <summary>
    ''' Copies the selected maintenance factor into all six configurations, keeping them consistent.
    ''' The table is then given cloConfig.MF, read after LMF has been set.
    ''' </summary>
    Private Sub CloParamsTable_ManFactor(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cloParamsTable.ManFactorSelected
        ConfigModified = True
        cloConfig.LMF = cloParamsTable.SelectedLmf
        cpiConfig.LMF = cloParamsTable.SelectedLmf
        cpiBasicConfig.LMF = cloParamsTable.SelectedLmf

        cloConfigEff.LMF = cloParamsTable.SelectedLmf
        cpiConfigEff.LMF = cloParamsTable.SelectedLmf
        cpiBasicConfigEff.LMF = cloParamsTable.SelectedLmf
        cloParamsTable.SetMF(cloConfig.MF)

        cloParamsOkButton.Enabled = cloParamsTable.CheckParameters
    End Sub

    ''' <summary>
    ''' Both CLO panel buttons are rearranged whenever either caption changes. cloParamsOkButton is
    ''' also handled by cmdSearch_TextChanged, so both handlers run for it.
    ''' </summary>
    Private Sub CloParamsPanelLordalorButton_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cloParamsOkButton.TextChanged, cloParamsEraseButton.TextChanged
        ArrangeCloParamsPanelButton()
    End Sub

    Private Sub cmdSearch_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSearch.TextChanged, cloParamsOkButton.TextChanged
        Dim btn As LordalorButton = DirectCast(sender, LordalorButton)

        If btn Is Nothing Then
            Exit Sub
        End If

        ' Centers the sender horizontally in its parent and keeps its vertical position.
        btn.Location = New Point((btn.Parent.Width - btn.Width) / 2, btn.Location.Y)
    End Sub
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As EventArgs)
        Me.Visible = True
    End Sub
    Private Sub Form1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim Retour As Integer
        ' Releasing mouse capture and then sending a non-client left-button-down on the caption
        ' area makes Windows treat the drag as a title-bar drag, so the borderless form can be
        ' moved with the mouse.
        NativeMethods.ReleaseCapture()
        Retour = NativeMethods.SendMessage(Me.Handle, NativeMethods.WM_NCLBUTTONDOWN, NativeMethods.HTCAPTION, 0)
        If Retour <> 0 Then
        End If
    End Sub


    ' Translations
    ' ------------
    Public Sub MakeTranslations()

        ' Every caption is taken from a string table indexed by CurrentLanguage, so this must run
        ' again after each language change.
        Me.quanorexTab5.Text = StrCoordinate(CurrentLanguage)
        For i As Integer = 0 To Me.midnightCheckBoxes.Length - 1
            Me.midnightCheckBoxes(i).Text = StrProfiloSpeciale(CurrentLanguage)
        Next
        Me.cmdBack.Text = StrCmdBack(CurrentLanguage)
        Me.cmdArchivio.Text = StrCmdArchivio(CurrentLanguage)
        Me.cmdUpdate.Text = StrCmdUpdate(CurrentLanguage)
        Me.cmdSave.Text = StrCmdSave(CurrentLanguage)

        Me.Llong.Text = StrLabelLong(CurrentLanguage)
        Me.Llat.Text = StrLabelLat(CurrentLanguage)
        Me.Loffset.Text = StrLabelOffset(CurrentLanguage)
        Me.Ldegree.Text = StrLabelDegree(CurrentLanguage)
        Me.Lminutes.Text = StrLabelMinutes(CurrentLanguage)
        Me.Lhours.Text = StrLabelHours(CurrentLanguage)
        Me.cmdCity.Text = StrCmdArchivioCoordinate(CurrentLanguage)
        Me.Label7.Text = StrLabel7(CurrentLanguage)
        Me.Label8.Text = StrLabel8(CurrentLanguage)
        Me.Label9.Text = StrLabel9(CurrentLanguage)
        Me.Label10.Text = StrLabel10(CurrentLanguage)
        Me.DimPanel1.MyTitle = StrFinoAltermine(CurrentLanguage)
        Me.DimPanel2.MyTitle = StrFinoAltermine(CurrentLanguage)
        Me.DimPanel3.MyTitle = StrFinoAltermine(CurrentLanguage)
        Me.DimPanel4.MyTitle = StrFinoAltermine(CurrentLanguage)
        Me.DimPanelEdit2_1b.MyTitle = StrFinoAltermine(CurrentLanguage)
        Me.DimPanelEdit2_2b.MyTitle = StrFinoAltermine(CurrentLanguage)
        Me.DimPanelEdit2_3b.MyTitle = StrFinoAltermine(CurrentLanguage)
        Me.DimPanelEdit1.MyTitle = StrFinoAltermine(CurrentLanguage)
        Me.DimPanelEdit1_1b.MyTitle = StrDallInizio(CurrentLanguage)
        Me.DimPanelEdit1_2b.MyTitle = StrDallInizio(CurrentLanguage)
        Me.DimPanelEdit1_3b.MyTitle = StrDallInizio(CurrentLanguage)
        Me.DimPanelEdit2.MyTitle = StrDallInizio(CurrentLanguage)
        ' DisableMinChanges is set to True on all eight edit panels each time translations run,
        ' not only once.
        Me.DimPanelEdit2_1b.DisableMinChanges = True
        Me.DimPanelEdit2_2b.DisableMinChanges = True
        Me.DimPanelEdit2_3b.DisableMinChanges = True
        Me.DimPanelEdit1.DisableMinChanges = True
        Me.DimPanelEdit1_1b.DisableMinChanges = True
        Me.DimPanelEdit1_2b.DisableMinChanges = True
        Me.DimPanelEdit1_3b.DisableMinChanges = True
        Me.DimPanelEdit2.DisableMinChanges = True
        Me.cmdSearch.Text = "Ok"

        Me.Lstatus.Text = LanguageStrings.Status

    End Sub
    ''' <summary>
    ''' Clears the border highlight from all five language buttons before one of them is highlighted
    ''' again.
    ''' </summary>
    Public Sub ButtonLanguageNeutri()
        Me.cmdIta.OuterBorderColor = Color.Transparent
        Me.cmdIta.InnerBorderColor = Color.Transparent
        Me.cmdEng.OuterBorderColor = Color.Transparent
        Me.cmdEng.InnerBorderColor = Color.Transparent
        Me.cmdFra.OuterBorderColor = Color.Transparent
        Me.cmdFra.InnerBorderColor = Color.Transparent
        Me.cmdSpa.OuterBorderColor = Color.Transparent
        Me.cmdSpa.InnerBorderColor = Color.Transparent
        Me.cmdGer.OuterBorderColor = Color.Transparent
        Me.cmdGer.InnerBorderColor = Color.Transparent
    End Sub
    ''' <summary>
    ''' sender is used late-bound: its border properties are set, and its Tag becomes
    ''' CurrentLanguage, so each language button's Tag must hold a LanguageChoice value.
    ''' </summary>
    Private Sub cmdLanguage_Click(ByVal sender As Object, ByVal e As EventArgs)


        ButtonLanguageNeutri()
        sender.OuterBorderColor = Color.DarkGray
        sender.InnerBorderColor = Color.Silver
        CurrentLanguage = sender.tag

        ' German swaps the vertical positions of Label7/Label8 and Label10/Label9 (for example,
        ' Label7 moves from 84 to 139). Every other language restores the default positions.
        If sender Is Me.cmdGer Then
            Me.Label7.Location = New Point(Me.Label7.Location.X, 139)
            Me.Label8.Location = New Point(Me.Label8.Location.X, 84)
            Me.Label10.Location = New Point(Me.Label10.Location.X, 139)
            Me.Label9.Location = New Point(Me.Label9.Location.X, 74)
        Else
            Me.Label7.Location = New Point(Me.Label7.Location.X, 84)
            Me.Label8.Location = New Point(Me.Label8.Location.X, 139)
            Me.Label10.Location = New Point(Me.Label10.Location.X, 84)
            Me.Label9.Location = New Point(Me.Label9.Location.X, 129)
        End If
        MakeTranslations()

    End Sub
    ''' <summary>
    ''' CurrentStatus is stored before MakeTranslations rebuilds all captions, including Lstatus.
    ''' </summary>
    Public Sub UpdateStatus(ByVal status_id As EnumStatus)

        CurrentStatus = status_id
        MakeTranslations()

    End Sub
    ''' <summary>
    ''' Centers the profile tabs in the toolstrip panel. The total width is the tab widths plus one
    ''' MINUTE_GRANA gap between neighbours. Example: four 80-pixel tabs give 320 + 3 gaps, and x is
    ''' half of what remains of the panel width. CLO modes lay out only tab 1 and the coordinates
    ''' tab.
    ''' </summary>
    Private Sub ArrangeQuanorexTabs()
        Dim width As Integer = 0
        If mode = ConfigType.STANDARD_PROFILE Then
            For Each b As LordalorButton In quanorexTabs
                width += b.Width + MINUTE_GRANA
            Next

            'Remove trailing margin
            width = width - MINUTE_GRANA
            Dim x As Integer = (Me.toolStripPanel.Width - width) / 2
            Dim point As Integer = 0
            For Each b As LordalorButton In quanorexTabs
                b.Location = New Point(x + point, 1)
                point += b.Width + MINUTE_GRANA
            Next
        ElseIf mode = ConfigType.Clo Or mode = ConfigType.PROFILED_CLO Then
            width = quanorexTab1.Width + MINUTE_GRANA + quanorexTab5.Width
            Dim x As Integer = (Me.toolStripPanel.Width - width) / 2

            quanorexTab1.Location = New Point(x, 1)
            quanorexTab5.Location = New Point(x + quanorexTab1.Width + MINUTE_GRANA, 1)
        End If
    End Sub

    Private Sub cmdSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSearch.Click

        ' The first click only starts the asynchronous update check and disables the window, then
        ' returns. Any later click moves the form on.
        If first Then
            first = False
            Me.Lstatus.Text = StrWaitingServerConnection(CurrentLanguage)
            Me.EnableCurrentWindow(False)

            ' Recupera aggiornamenti dal server
            updateManager.ManageUpdateAsync(appVersion)

            Exit Sub
        End If


        If Me.Phase = EnumPhase.PHASE_LANGUAGE_CHOICE Then

            ' Now ok to show selection form
            PhaseGo(EnumPhase.PHASE_SHOW_SELECTION_FORM)

            ' Tab captions are set before ArrangeQuanorexTabs, because the layout depends on each
            ' tab's current width.
            quanorexTab1.Text = StrProfilo(CurrentLanguage) + " (1:3)"
            quanorexTab2.Text = StrProfilo(CurrentLanguage) + " (2:3)"
            quanorexTab3.Text = StrProfilo(CurrentLanguage) + " (1:4)"
            quanorexTab4.Text = StrProfilo(CurrentLanguage) + " (2:4)"
            quanorexTab5.Text = StrCoordinate(CurrentLanguage)
            ArrangeQuanorexTabs()
        Else
            PanelLanguage.Visible = False
            cmdSearch.Enabled = False
            Cursor.Current = Cursors.WaitCursor
            PhaseGo(EnumPhase.PHASE_SHOW_SELECTION_FORM)
        End If
    End Sub
    Private Sub Handler_UsbPenProfilerWriteVerifying(ByVal sender As Object, ByVal e As EventArgs)
        Lstatus.Text = StrVerify(CurrentLanguage)
        ' Update forces an immediate repaint, so the verify message appears while the write work
        ' continues.
        Lstatus.Update()
    End Sub

    Private Sub Handler_UsbPenProfilerEraseDone(ByVal sender As Object, ByVal e As EventArgs)
        ' Waits one second on the calling thread before resetting state. LedLifeTime is set to -1
        ' and the window is re-enabled.
        Thread.Sleep(1000)
        unmatchedDb = False
        cloConfig.LedLifeTime = -1
        EnableCurrentWindow(True)
        ' The next phase follows the CLO panel mode. Any other mode leaves the phase unchanged.
        Select Case cloParamsTable.Mode

            Case CloParametersPanelMode.FindProductMode
                PhaseGo(EnumPhase.PHASE_SHOW_CLO_INPUT_PARAMS)

            Case CloParametersPanelMode.InsertProductMode
                PhaseGo(EnumPhase.PHASE_SHOW_CLO_PRODUCT_CODE_INPUT_PARAMS)

            Case CloParametersPanelMode.ReadMode
                PhaseGo(EnumPhase.PHASE_SHOW_CLO_INPUT_PARAMS_READ_MODE)

        End Select
    End Sub

    Private Sub Handler_UsbPenProfilerWriteDone(ByVal sender As Object, ByVal e As EventArgs)

        Thread.Sleep(1000)
        ' After a write, the current-power flag is cleared and the status text is restored for the
        ' active mode before the window is re-enabled.
        Me.calcCurrPower = False
        If (mode = ConfigType.STANDARD_PROFILE) Then
            UpdateStatus(EnumStatus.ST_MANAGEMENT)
        Else
            If Me.IsCloMode Then
                Me.Lstatus.Text = LanguageStrings.StrCloMenuStatus(CurrentLanguage)
            End If
        End If
        EnableCurrentWindow(True)

    End Sub

    ''' <summary>
    ''' False sets the minimum of every dimming panel to 2 and True sets it to 0. Each control in
    ''' flows must be a DimPanel, and each one in flowsDXb and flowsSXb a DimPanelEdit, or the cast
    ''' throws.
    ''' </summary>
    Private Sub SetDimmingPanelsMinimumValue(ByVal flagVal As Boolean)

        Dim min As Integer = 0
        If flagVal = False Then min = 2

        For Each flow As FlowLayoutPanel In Me.flows
            For i As Integer = 0 To flow.Controls.Count - 1
                Dim dimPanelControl As DimPanel = CType(flow.Controls(i), DimPanel)
                dimPanelControl.MinValue = min
            Next
        Next
        For Each flow As FlowLayoutPanel In Me.flowsDXb
            For i As Integer = 0 To flow.Controls.Count - 1
                Dim dimPanelControl As DimPanelEdit = CType(flow.Controls(i), DimPanelEdit)
                dimPanelControl.MinValue = min
            Next
        Next
        For Each flow As FlowLayoutPanel In Me.flowsSXb
            For i As Integer = 0 To flow.Controls.Count - 1
                Dim dimPanelControl As DimPanelEdit = CType(flow.Controls(i), DimPanelEdit)
                dimPanelControl.MinValue = min
            Next
        Next
    End Sub

    ''' <summary>
    ''' Returns False when the configuration needs a feature the pen drive lacks. Without midnight
    ''' mode, CLO modes are rejected. A standard profile passes only when checkbox 3 alone is
    ''' checked and no interval dims to zero. With midnight mode but no CLO support, CLO modes are
    ''' rejected, and standard profiles fail on any zero dimming value.
    ''' </summary>
    Private Function CheckPenCompatibility() As Boolean

        Dim flagRet As Boolean = True

        If Me.penDrive.MidnightModeEnabled = False Then

            If Me.IsCloMode = True Then

                flagRet = False

            ElseIf Me.mode = ConfigType.STANDARD_PROFILE Then

                If midnightCheckBoxes(0).Checked = False And _
                        midnightCheckBoxes(1).Checked = False And _
                        midnightCheckBoxes(2).Checked = False And _
                        midnightCheckBoxes(3).Checked = True Then

                    'Setta nei profili lo spegnimento come "all'alba" della notte successiva
                    ComposeProfiles()
                    For Each prof As ProfileFile In Me.myProfiles
                        ' IntervalNum is masked with &H7F, so only its low seven bits count
                        ' intervals, giving 0 to 127. Example: &H85 yields 5 intervals.
                        For j As Integer = 0 To (prof.IntervalNum And &H7F) - 1
                            If prof.DimmingValue(j) = 0.0 Then
                                flagRet = False
                                Exit For
                            Else
                                ' Exit For leaves only the inner loop. The outer loop keeps going,
                                ' but flagRet stays False once it has been cleared.
                                If flagRet = False Then Exit For
                            End If
                        Next

                    Next

                Else
                    flagRet = False
                End If

            End If
        ElseIf Not Me.penDrive.CloModeEnabled Then

            If Me.IsCloMode = True Then

                flagRet = False

            ElseIf Me.mode = ConfigType.STANDARD_PROFILE Then

                ' Without CLO support, a Guzzini configuration is rejected if any profile holds a
                ' zero dimming value in any of its intervals.
                ComposeProfiles()

                For Each prof As ProfileFile In myProfiles
                    For j As Integer = 0 To (prof.IntervalNum And &H7F) - 1

                        If prof.DimmingValue(j) = 0.0 Then
                            flagRet = False
                            Exit For
                        End If

                    Next
                    ' Stops scanning the remaining profiles once one has failed.
                    If flagRet = False Then Exit For
                Next

            End If

        End If

        Return flagRet

    End Function

    ''' <summary>
    ''' Requires a mode, exactly four profile slots, and non-null map point, difference and
    ''' sunset-delta data. STANDARD_PROFILE needs all four profiles. PROFILED_CLO needs slot 0
    ''' filled, while Clo needs slot 0 empty. Other modes only need the array checks.
    ''' </summary>
    Private Function CheckValidProfiles() As Boolean

        If Me.mode = ConfigType.None Then
            Return False
        End If

        If Me.myProfiles Is Nothing Then
            Return False
        End If

        If Me.myProfiles.Length <> 4 Then
            Return False
        End If

        If Me.myMappoint Is Nothing Then
            Return False
        End If

        If Me.myDiff Is Nothing Then
            Return False
        End If

        If Me.myDeltaFromSunset Is Nothing Then
            Return False
        End If

        For i As Integer = 0 To Me.myProfiles.Length - 1

            If Me.myProfiles(i) Is Nothing And Me.mode = ConfigType.STANDARD_PROFILE Then
                Return False
            ElseIf i = 0 And Me.myProfiles(i) Is Nothing And Me.mode = ConfigType.PROFILED_CLO Then
                Return False
            ElseIf i = 0 And Not Me.myProfiles(i) Is Nothing And Me.mode = ConfigType.Clo Then
                Return False
            End If

        Next

        Return True

    End Function

End Class
