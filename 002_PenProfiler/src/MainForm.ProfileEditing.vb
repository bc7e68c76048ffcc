' Handles the profile-editing screen of the main form: laying out the CLO parameter page,
' switching between profile tabs, adding and removing dimming editors, limiting what can be typed
' into the coordinate boxes, and starting save or write operations. Edits never touch the pen
' directly: handlers set ConfigModified, and the save and update paths read that flag to pick the
' next phase. Every long-running action is started with PhaseGo, usually after
' EnableCurrentWindow(False) so the user cannot fire a second action meanwhile. The save dialog
' from ShowSaveForm supplies the configuration name, and in CLO mode it also supplies the LED
' lifetime.
Option Explicit On

Imports System
Imports System.Threading
Imports System.IO
Imports System.Math
Imports ralroTix.UsbPenProfiler
Imports ralroTix
Imports System.Collections.Generic
Imports System.Windows.Forms

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form




    ''' <summary>
    ''' Places the Erase and Ok buttons on one row at a fixed height of 470, using the table's left
    ''' offset as the margin on both sides and half the leftover width as the gap after the erase
    ''' button.
    ''' </summary>
    Private Sub ArrangeCloParamsPanelButton()

        Dim y As Integer = 0
        y = 470
        Dim Xf As Integer = cloParamsTable.Location.X
        ' The erase button width is counted twice in the total. Worked example: page 600, Xf 20,
        ' both buttons 150 gives (600 - 40 - 450) / 2 = 55. The result of "/" is a Double that is
        ' rounded when assigned to the Integer.
        Dim gap As Integer = (cloInputParamsTabPage.Width - Xf * 2 - (cloParamsEraseButton.Width * 2 + cloParamsOkButton.Width)) / 2
        cloParamsEraseButton.Location = New Point(Xf, y)
        cloParamsOkButton.Location = New Point(cloParamsEraseButton.Location.X + cloParamsEraseButton.Width + gap, y)

    End Sub

    ''' <summary>
    ''' Fires only for Label2, so the sender is Label2. It shrinks or grows the label to its
    ''' measured text width and then centres it.
    ''' </summary>
    Private Sub ArrangeCloHeaderLabel(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.TextChanged

        Using g As Graphics = Me.CreateGraphics

            Dim lbl As Control = DirectCast(sender, Control)
            Dim textSize As SizeF = TextRenderer.MeasureText(lbl.Text, lbl.Font)

            ' The width comes from TextRenderer, while the height stays at the label's preferred
            ' height, so only the horizontal size follows the text.
            lbl.Size = New Size(textSize.ToSize.Width, lbl.PreferredSize.Height)

        End Using

        ' Centres the label horizontally on the tab page. Example: page width 500 and label width
        ' 200 give x = 150. The vertical position is left unchanged.
        Dim x As Integer = (cloInputParamsTabPage.Width - Label2.Width) / 2
        Label2.Location = New Point(x, Label2.Location.Y)

    End Sub
    ''' <summary>
    ''' Asks for confirmation before the erase phase starts. Any result other than OK leaves without
    ''' changing anything.
    ''' </summary>
    Private Sub CloParamsEraseButton_Click(sender As System.Object, e As System.EventArgs) Handles cloParamsEraseButton.Click

        Using quanorexMB As QuanorexMessageBox = New QuanorexMessageBox()
            quanorexMB.Mode = QuanorexDialogMode.EraseClo
            quanorexMB.Header = LanguageStrings.StrWarning(LanguageStrings.CurrentLanguage)
            quanorexMB.Msg = LanguageStrings.StrEraseCloMsg(LanguageStrings.CurrentLanguage)
            quanorexMB.Button1Text = "Ok"
            quanorexMB.Button2Text = LanguageStrings.StrCancel(LanguageStrings.CurrentLanguage)

            ' Returning inside the Using block still disposes the message box.
            If (quanorexMB.ShowDialog(Me) <> Windows.Forms.DialogResult.OK) Then Return

        End Using

        ' tutti i bottoni vengono disabilitati con questo comando
        EnableCurrentWindow(False)
        PhaseGo(EnumPhase.PHASE_ERASE_CLO)

    End Sub

    ''' <summary>
    ''' Shows or hides every button in quanorexTabs at once.
    ''' </summary>
    Private Sub SetQuanorexTabVisibleProperty(ByVal flag As Boolean)

        For Each b As LordalorButton In quanorexTabs

            b.Visible = flag

        Next b

    End Sub

    ''' <summary>
    ''' Enables or disables every button in quanorexTabs at once.
    ''' </summary>
    Private Sub SetQuanorexTabEnableProperty(ByVal flag As Boolean)

        For Each b As LordalorButton In quanorexTabs

            b.Enabled = flag

        Next b

    End Sub

    ''' <summary>
    ''' Makes tab index the checked one, shows its page, moves that index's midnight checkbox onto
    ''' the page, and sets the caption from the checkbox state and the mode. Index is expected to be
    ''' 0 to 3.
    ''' </summary>
    Private Sub SelectProfileTab(ByVal index As Integer)

        ' Drawing stays suspended for both containers until the end, so the caption and layout
        ' changes appear as one repaint.
        NativeMethods.SuspendDrawing(toolStripPanel)
        NativeMethods.SuspendDrawing(dimProfilesTabControl)

        Dim subcaption As String = ""
        ' Only tab 0 uses this suffix. In the CLO profile window it has no suffix, while tabs 1 to
        ' 3 always carry their fixed suffixes.
        If currWindow <> WindowEnum.CloProfileWindow Then subcaption = " (1:3)"

        UncheckQuanorexTabs()
        quanorexTabs(index).Checked = True
        dimProfilesTabControl.SelectTab(_currTabPage(index))
        ' Each checkbox is reparented to its own page, so it is visible only while its tab is
        ' selected.
        midnightCheckBoxes(index).Parent = _currTabPage(index)

        Dim profileName As String
        ' A checked midnight box always gives the special-profile name. Otherwise CLO modes get
        ' the power-on profile name and other modes the plain profile name.
        If Not midnightCheckBoxes(index).Checked Then
            If IsCloMode() Then
                profileName = LanguageStrings.StrProfiloAccensione(LanguageStrings.CurrentLanguage)
            Else
                profileName = LanguageStrings.StrProfilo(LanguageStrings.CurrentLanguage)
            End If
        Else
            profileName = LanguageStrings.StrProfiloSpeciale(LanguageStrings.CurrentLanguage)
        End If
        Select Case index
            Case 0
                ' Text is assigned only when it differs, so reselecting a tab does not raise a
                ' needless text change or repaint on the button.
                If Not quanorexTabs(index).Text.Equals(profileName & subcaption) Then
                    quanorexTabs(index).Text = profileName & subcaption
                End If
            Case 1
                If Not quanorexTabs(index).Text.Equals(profileName & " (2:3)") Then
                    quanorexTabs(index).Text = profileName & " (2:3)"
                End If
            Case 2
                If Not quanorexTabs(index).Text.Equals(profileName & " (1:4)") Then
                    quanorexTabs(index).Text = profileName & " (1:4)"
                End If
            Case 3
                If Not quanorexTabs(index).Text.Equals(profileName & " (2:4)") Then
                    quanorexTabs(index).Text = profileName & " (2:4)"
                End If
        End Select

        ' Layout runs after the caption update because the new text can change the button widths.
        ArrangeQuanorexTabs()

        NativeMethods.ResumeDrawing(toolStripPanel)
        NativeMethods.ResumeDrawing(dimProfilesTabControl)


    End Sub


    ''' <summary>
    ''' Any value or minutes change in any of the fixed editors only marks the configuration as
    ''' modified. Nothing is stored here.
    ''' </summary>
    Private Sub DimPanelEdit_Changed(sender As Object, e As NumericFieldSelectedEventArgs) _
        Handles DimPanelEdit2_1b.MyMinutesValueChanged, DimPanelEdit2_1b.MyValueChanged,
                DimPanelEdit1_1b.MyMinutesValueChanged, DimPanelEdit1_1b.MyValueChanged,
                DimPanelEdit2_2b.MyMinutesValueChanged, DimPanelEdit2_2b.MyValueChanged,
                DimPanelEdit1_2b.MyMinutesValueChanged, DimPanelEdit1_2b.MyValueChanged,
                DimPanelEdit2_3b.MyMinutesValueChanged, DimPanelEdit2_3b.MyValueChanged,
                DimPanelEdit1_3b.MyMinutesValueChanged, DimPanelEdit1_3b.MyValueChanged,
                DimPanelEdit1.MyMinutesValueChanged, DimPanelEdit1.MyValueChanged,
                DimPanelEdit2.MyMinutesValueChanged, DimPanelEdit2.MyValueChanged
        ConfigModified = True
    End Sub

    ''' <summary>
    ''' Copies the changed panel value into PreviuosDim, with the row chosen by the parent flow
    ''' (Flow1 to Flow4 give 0 to 3) and the column by the panel's Tag (0 to 5). Example: a panel in
    ''' Flow3 with Tag 2 writes PreviuosDim(2)(2).
    ''' </summary>
    Private Sub DimPanel1_MyValueChanged(ByVal sender As Object, ByVal e As NumericFieldSelectedEventArgs) _
        Handles DimPanel1.MyValueChanged, DimPanel2.MyValueChanged, DimPanel3.MyValueChanged, DimPanel4.MyValueChanged
        Dim dim_panel As DimPanel = DirectCast(sender, DimPanel)
        Dim index As Integer
        ' A parent that is none of the four flows leaves index at 0, so the value goes into the
        ' first row.
        Select Case dim_panel.Parent.Name
            Case Flow1.Name
                index = 0
            Case Flow2.Name
                index = 1
            Case Flow3.Name
                index = 2
            Case Flow4.Name
                index = 3
        End Select
        ' A Tag outside 0 to 5 stores nothing, but the configuration is still marked modified
        ' below.
        Select Case dim_panel.Tag
            Case 0
                PreviuosDim(index)(0) = dim_panel.MyValue
            Case 1
                PreviuosDim(index)(1) = dim_panel.MyValue
            Case 2
                PreviuosDim(index)(2) = dim_panel.MyValue
            Case 3
                PreviuosDim(index)(3) = dim_panel.MyValue
            Case 4
                PreviuosDim(index)(4) = dim_panel.MyValue
            Case 5
                PreviuosDim(index)(5) = dim_panel.MyValue
        End Select
        ConfigModified = True
    End Sub

    ''' <summary>
    ''' Works as a one-shot timer: it turns itself off before refreshing, so Flow1 is repainted once
    ''' per start of the timer.
    ''' </summary>
    Private Sub TimerRefreshFlow1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerRefreshFlow1.Tick
        TimerRefreshFlow1.Enabled = False
        Flow1.Refresh()
    End Sub


    Private Sub CmdBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBack.Click
        PhaseGo(EnumPhase.PHASE_SHOW_SELECTION_FORM)
    End Sub


    ''' <summary>
    ''' Adds an editor to the left-hand list of the tab page that holds the clicked button. If the
    ''' parent name matches no tab, the first page's list is used.
    ''' </summary>
    Private Sub AddSx_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim dimPanel As DimPanelEdit
        Dim flow As FlowLayoutPanel
        flow = Me.FlowSX1b
        ' The late-bound sender.parent.name lookup works only because late binding is allowed;
        ' sender must be a control with a named parent.
        If sender.parent.name = "TabPage1b" Then flow = Me.FlowSX1b
        If sender.parent.name = "TabPage2b" Then flow = Me.FlowSX2b
        If sender.parent.name = "TabPage3b" Then flow = Me.FlowSX3b
        If sender.parent.name = "TabPage4b" Then flow = Me.FlowSX4b
        If flow.Controls.Count >= 4 Then
            Beep()
            Return
        End If
        ' solo 3 dx e sx
        If flow.Controls.Count + flow.Controls.Count >= 6 Then
            Beep()
            Return
        End If
        dimPanel = New DimPanelEdit
        dimPanel.Size = New Size(110, 87)
        ' Outside CLO mode new editors cannot go below 2. In CLO mode the editor's own minimum
        ' applies.
        If Not penDrive.CloModeEnabled Then dimPanel.MinValue = 2
        ' The new editor gets the same change handler as the fixed editors, plus the left-side
        ' removal handler.
        AddHandler dimPanel.MyRemoved, AddressOf Me.DimPanelEdit1_MyRemovedSx
        AddHandler dimPanel.MyValueChanged, AddressOf Me.DimPanelEdit_Changed
        AddHandler dimPanel.MyMinutesValueChanged, AddressOf Me.DimPanelEdit_Changed
        flow.Controls.Add(dimPanel)
        ' Left-side editors are moved to the front of the list, while right-side editors are
        ' appended at the end.
        flow.Controls.SetChildIndex(dimPanel, 0)
        ConfigModified = True

    End Sub

    ''' <summary>
    ''' Counterpart of AddSx_Click for the right-hand lists, with the same three-editor limit and
    ''' default list.
    ''' </summary>
    Private Sub AddDx_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim dimPanel As DimPanelEdit
        Dim flow As FlowLayoutPanel
        flow = Me.FlowDX1b
        If sender.parent.name = "TabPage1b" Then flow = Me.FlowDX1b
        If sender.parent.name = "TabPage2b" Then flow = Me.FlowDX2b
        If sender.parent.name = "TabPage3b" Then flow = Me.FlowDX3b
        If sender.parent.name = "TabPage4b" Then flow = Me.FlowDx4b
        If flow.Controls.Count >= 4 Then
            Beep()
            Return
        End If
        ' solo 3 dx e sx
        If flow.Controls.Count + flow.Controls.Count >= 6 Then
            Beep()
            Return
        End If
        dimPanel = New DimPanelEdit
        dimPanel.Size = New Size(110, 87)
        If Not penDrive.CloModeEnabled Then dimPanel.MinValue = 2
        AddHandler dimPanel.MyRemoved, AddressOf Me.DimPanelEdit1_MyRemovedDx
        AddHandler dimPanel.MyValueChanged, AddressOf Me.DimPanelEdit_Changed
        AddHandler dimPanel.MyMinutesValueChanged, AddressOf Me.DimPanelEdit_Changed
        flow.Controls.Add(dimPanel)
        ConfigModified = True

    End Sub


    ''' <summary>
    ''' Removes a left-side editor from its list but refuses, with a beep, when it is the last one.
    ''' The sender's parent must be a FlowLayoutPanel or the cast throws.
    ''' </summary>
    Private Sub DimPanelEdit1_MyRemovedSx(ByVal sender As DimPanelEdit, e As EventArgs)
        Dim dimpanels As FlowLayoutPanel = DirectCast(sender.Parent, FlowLayoutPanel)
        ' un dimpanel lo devo lasciare per forza, altrimenti
        ' non avrei nulla su cui agire
        If dimpanels.Controls.Count <= 1 Then
            Beep()
            Return
        End If
        dimpanels.Controls.Remove(sender)
        ConfigModified = True
    End Sub

    ''' <summary>
    ''' Same rule as the left-side removal: a list never drops below one editor.
    ''' </summary>
    Private Sub DimPanelEdit1_MyRemovedDx(sender As DimPanelEdit, e As EventArgs)
        Dim dimpanels As FlowLayoutPanel = DirectCast(sender.Parent, FlowLayoutPanel)
        ' un dimpanel lo devo lasciare per forza, altrimenti
        ' non avrei nulla su cui agire
        If dimpanels.Controls.Count <= 1 Then
            Beep()
            Return
        End If
        dimpanels.Controls.Remove(sender)
        ConfigModified = True
    End Sub


    ''' <summary>
    ''' Limits the offset box to an optional leading minus and two digits, for example "-12" or
    ''' "12". Backspace, Delete and the arrow keys always pass.
    ''' </summary>
    Private Sub Handler_ToffsetKeyPress(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Toffset.KeyDown

        Dim flag As Boolean = False
        Dim nud As NumericUpDown = DirectCast(sender, NumericUpDown)

        ' Key value 189 is the minus key on the main keyboard. A second minus is blocked when the
        ' text already starts with one. With empty text the key drops to the branch below, where
        ' the length checks fail, so the key passes.
        If (e.KeyValue = 189) And (nud.Text.Length > 0) Then

            If nud.Text(0) = "-" Then

                e.SuppressKeyPress = True
                e.Handled = True

            End If

        ElseIf Not (e.KeyData = Keys.Back _
            Or e.KeyData = Keys.Delete _
            Or e.KeyData = Keys.Left _
            Or e.KeyData = Keys.Right) Then

            ' Three characters with a leading minus means the signed value is full.
            If nud.Text.Length >= 3 AndAlso nud.Text(0) = "-" Then

                flag = True
                e.SuppressKeyPress = True
                e.Handled = True

            End If

            ' Two characters without a minus means the unsigned value is full. The flag keeps a
            ' key already blocked by the signed case from being checked a second time.
            If Not flag And nud.Text.Length >= 2 AndAlso nud.Text(0) <> "-" Then

                e.SuppressKeyPress = True
                e.Handled = True

            End If

        End If

    End Sub

    ''' <summary>
    ''' Same scheme as the offset box but one digit longer: up to three digits, with or without a
    ''' leading minus, for example "-123".
    ''' </summary>
    Private Sub Handler_TlatDegreeKeyPress(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Tlat_degree.KeyDown

        Dim flag As Boolean = False
        Dim nud As NumericUpDown = DirectCast(sender, NumericUpDown)

        If (e.KeyValue = 189) And nud.Text.Length > 0 Then

            If nud.Text(0) = "-" Then

                e.SuppressKeyPress = True
                e.Handled = True

            End If

        ElseIf Not (e.KeyData = Keys.Back _
            Or e.KeyData = Keys.Delete _
            Or e.KeyData = Keys.Left _
            Or e.KeyData = Keys.Right) Then

            If nud.Text.Length >= 4 AndAlso nud.Text(0) = "-" Then

                flag = True
                e.SuppressKeyPress = True
                e.Handled = True

            End If

            If Not flag And nud.Text.Length >= 3 AndAlso nud.Text(0) <> "-" Then

                e.SuppressKeyPress = True
                e.Handled = True

            End If

        End If

    End Sub

    ''' <summary>
    ''' Same limits as the latitude degrees box: an optional leading minus and at most three digits.
    ''' </summary>
    Private Sub Handler_TlongDegreeKeyPress(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Tlong_degree.KeyDown

        Dim flag As Boolean = False
        Dim nud As NumericUpDown = DirectCast(sender, NumericUpDown)

        If (e.KeyValue = 189) And (nud.Text.Length > 0) Then

            If nud.Text(0) = "-" Then

                e.SuppressKeyPress = True
                e.Handled = True

            End If

        ElseIf Not (e.KeyData = Keys.Back _
            Or e.KeyData = Keys.Delete _
            Or e.KeyData = Keys.Left _
            Or e.KeyData = Keys.Right) Then

            If nud.Text.Length >= 4 AndAlso nud.Text(0) = "-" Then

                flag = True
                e.SuppressKeyPress = True
                e.Handled = True

            End If

            If Not flag And nud.Text.Length >= 3 AndAlso nud.Text(0) <> "-" Then

                e.SuppressKeyPress = True
                e.Handled = True

            End If

        End If

    End Sub

    ''' <summary>
    ''' Minutes cannot be negative, so the minus key is always blocked. Any other key except the
    ''' four editing keys is blocked once three characters are present.
    ''' </summary>
    Private Sub Handler_TlatMinutesKeyPress(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Tlat_minutes.KeyDown

        Dim flag As Boolean = False
        Dim nud As NumericUpDown = DirectCast(sender, NumericUpDown)
        If (e.KeyValue = 189) Then
            e.SuppressKeyPress = True
            e.Handled = True
            Return
        End If
        If Not (e.KeyData = Keys.Back _
            Or e.KeyData = Keys.Delete _
            Or e.KeyData = Keys.Left _
            Or e.KeyData = Keys.Right) Then

            If nud.Text.Length >= 3 Then

                flag = True
                e.SuppressKeyPress = True
                e.Handled = True

            End If

        End If

    End Sub

    ''' <summary>
    ''' Same rules as the latitude minutes box: no minus and at most three characters.
    ''' </summary>
    Private Sub Handler_TlongMinutesKeyPress(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Tlong_minutes.KeyDown

        Dim flag As Boolean = False
        Dim nud As NumericUpDown = DirectCast(sender, NumericUpDown)
        If (e.KeyValue = 189) Then
            e.SuppressKeyPress = True
            e.Handled = True
            Return
        End If

        If Not (e.KeyData = Keys.Back _
            Or e.KeyData = Keys.Delete _
            Or e.KeyData = Keys.Left _
            Or e.KeyData = Keys.Right) Then

            If nud.Text.Length >= 3 Then

                flag = True
                e.SuppressKeyPress = True
                e.Handled = True

            End If

        End If

    End Sub


    ''' <summary>
    ''' Both save buttons share one path that saves to the archive only.
    ''' </summary>
    Private Sub Handler_cmdSaveClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click, saveConfigButton.Click
        Me.SaveProfileOnArchive()
    End Sub


    ''' <summary>
    ''' Saves the profile to the archive only. An empty name from the dialog means the user
    ''' cancelled, and nothing happens.
    ''' </summary>
    Private Sub SaveProfileOnArchive()

        Dim str As String = Me.ShowSaveForm(False)
        If Not (String.IsNullOrEmpty(str)) Then
            ' The flag is set before the phase starts so the save phase can tell this save apart
            ' from the one started by DoCmdUpdate.
            UpdateClickFlag = SaveProfileOnArchiveMode.SAVE_AUTOMATIC
            System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
            configName.ConfigNameToWrite = str
            ' Standard profiles must be composed from the editors before saving, or the file would
            ' not hold the current edits.
            If mode = UsbPenProfiler.ConfigType.STANDARD_PROFILE Then ComposeStandardData()
            ' non scrivere su penna
            ' vai a salvare e preparati a solo leggere
            PhaseGo(EnumPhase.PHASE_SAVE_FILE)
        End If

    End Sub


    Private Sub Handler_cmdUpdateClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click
        DoCmdUpdate("STANDARD")
    End Sub

    ''' <summary>
    ''' Shows the save dialog and returns the chosen name, or an empty string on cancel or an empty
    ''' name. The dialog gets the LED lifetime field only when writing to the pen in CLO mode.
    ''' </summary>
    Private Function ShowSaveForm(ByVal toUsbPen As Boolean) As String

        Dim ret As String = ""
        Dim fd As FormSave = New FormSave(mode, IsCloMode() And toUsbPen)
        If configName.IsValid Then
            fd.Text = configName.ConfigName
        Else
            ' Without a valid current name, the default is PEN_ followed by the two-digit day, the
            ' two-digit month and the last two digits of the year, joined by underscores.
            fd.Text = "PEN_" & Now.Day.ToString("00") & "_" & Now.Month.ToString("00") & "_" & Now.Year.ToString.Substring(2)
        End If
        If fd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If String.IsNullOrEmpty(fd.Text) Then
                Beep()
            Else
                ' appena registro, setto il nuovo campo
                If IsCloMode() Then
                    cloConfig.LedLifeTime = fd.Hours
                    cloConfigEff.LedLifeTime = fd.Hours
                    cpiConfig.LedLifeTime = fd.Hours
                    cpiConfigEff.LedLifeTime = fd.Hours
                    cpiBasicConfig.LedLifeTime = fd.Hours
                    cpiBasicConfigEff.LedLifeTime = fd.Hours
                End If
                ret = fd.Text
            End If
        End If
        fd.Dispose()

        Return ret

    End Function

    Private Function IsCloMode() As Boolean
        ' Only CLO and PROFILED_CLO count as CLO. Every other type is handled as non-CLO.
        Return mode = ConfigType.CLO Or mode = ConfigType.PROFILED_CLO
    End Function

    ''' <summary>
    ''' Saves and then writes to the pen. type_alg picks the write phase used when nothing has
    ''' changed.
    ''' </summary>
    Private Sub DoCmdUpdate(ByVal type_alg As String)


        Dim str As String = Me.ShowSaveForm(True)
        If Not (String.IsNullOrEmpty(str)) Then
            ' Choosing a name different from the current one counts as a change even without
            ' edits, which sends the flow through the file save.
            If str <> configName.ConfigName Then
                ConfigModified = True
            End If
        Else
            Return
        End If

        configName.ConfigNameToWrite = str

        If mode = UsbPenProfiler.ConfigType.STANDARD_PROFILE Then ComposeStandardData()

        ' deve scrivere il file sul disco
        ' scrivere sulla penna
        ' tornare a dormire
        If ConfigModified Then
            mustWriteOnPenDrive = True
            PhaseGo(EnumPhase.PHASE_SAVE_FILE)
        Else
            EnableCurrentWindow(False)
            If type_alg = "STANDARD" Then PhaseGo(EnumPhase.PHASE_WRITE_DEFAULT)
            If type_alg = "CLO_ECO" Then PhaseGo(EnumPhase.PHASE_WRITE_CLO_ECO)
            If type_alg = "CPI_ECO" Then PhaseGo(EnumPhase.PHASE_WRITE_CPI_ECO)
            If type_alg = "CLO_EFF" Then PhaseGo(EnumPhase.PHASE_WRITE_CLO_EFF)
            If type_alg = "CPI_EFF" Then PhaseGo(EnumPhase.PHASE_WRITE_CPI_EFF)
        End If
        ' This flag is set after the phase call, unlike in SaveProfileOnArchive, where it is set
        ' before.
        UpdateClickFlag = SaveProfileOnArchiveMode.SAVE

    End Sub


    ''' <summary>
    ''' Returns True only when the file already exists and the user answers No to overwriting it. A
    ''' missing file or a Yes answer gives False.
    ''' </summary>
    Private Function FileAlreadyExist(ByVal filename As String) As Boolean

        Dim path As String

        If mode = UsbPenProfiler.ConfigType.STANDARD_PROFILE Then
            path = STD_SAVING_PATH
        ElseIf Me.IsCloMode Then
            path = CLO_SAVING_PATH
        End If

        ' This line decides the folder: CLO modes use CLO_SAVING_PATH and every other mode uses
        ' STD_SAVING_PATH.
        path = If(IsCloMode(), CLO_SAVING_PATH, STD_SAVING_PATH)

        ' Creates the folder on first use, so the existence check below never fails for a missing
        ' directory.
        If Not Directory.Exists(path) Then Directory.CreateDirectory(path)

        ' MsgBox può tornare Yes(default), No
        If File.Exists(path & filename & CONF_EXT) _
                Then If MsgBox(LanguageStrings.StrFileDuplication(LanguageStrings.CurrentLanguage), MsgBoxStyle.YesNo) = MsgBoxResult.No Then Return True
        Return False

    End Function

End Class
