' Turns the form's editors into profile data and sun tables, and handles the tab, grid and
' context-menu events around them. ComposeDefault and ComposeStandardData fill Myprofiles and
' MyMappoint, flip the longitude and UTC-offset signs through InvertiCoordinateMAC, then call
' ComposeSunFiles. ComposeSunFiles passes MyMappoint to the unmanaged GetSunData and keeps every
' third day in MyDiff and MyDeltaFromSunset. ComposeProfiles reads the panel columns and trackbars
' of each of the four profile pages into Myprofiles. The grid handlers load or delete saved
' configuration files named by the row's id and type cells.
Imports System.Runtime.InteropServices
Imports CForms
Imports MultiTrackbar
Imports ralroTix
Imports PenProfiler.NativeMethods

Partial Public Class MainForm
    Inherits Form

    ''' <summary>
    ''' Builds the factory profiles for the current mode, then puts the Rome preset in MyMappoint
    ''' and recomputes the sun tables from it.
    ''' </summary>
    Private Sub ComposeDefault()

        Dim i As Integer

        If mode = UsbPenProfiler.ConfigType.STANDARD_PROFILE Then
            configName.ConfigName = "DEFAULT"
        End If


        ' Upper bound 3 gives four empty slots and drops any earlier profiles; slots left Nothing
        ' are skipped by ComposeProfiles.
        ReDim Myprofiles(3)

        If mode = UsbPenProfiler.ConfigType.STANDARD_PROFILE Then
            For i = 0 To 2
                ' costruzione valori di default
                Dim Myprofile As New ProfileFile
                ' One interval with zero durations and all six levels at 255 is a single
                ' full-level interval.
                Myprofile.IntervalNum = 1
                Myprofile.MinuteDuration(0) = 0
                Myprofile.MinuteDuration(1) = 0
                Myprofile.MinuteDuration(2) = 0
                Myprofile.MinuteDuration(3) = 0
                Myprofile.MinuteDuration(4) = 0

                Myprofile.DimmingValue(0) = 255
                Myprofile.DimmingValue(1) = 255
                Myprofile.DimmingValue(2) = 255
                Myprofile.DimmingValue(3) = 255
                Myprofile.DimmingValue(4) = 255
                Myprofile.DimmingValue(5) = 255

                Myprofiles(i) = Myprofile
            Next i


            ' When the loop ends i is 3, so this profile goes into the fourth slot. It has two
            ' intervals: the first duration is MAGIC_VALUE and only the first two levels are 255.
            Dim Myprofile10 As New ProfileFile
            Myprofile10.IntervalNum = 2
            Myprofile10.MinuteDuration(0) = DimPanelEdit.MAGIC_VALUE
            Myprofile10.MinuteDuration(1) = 0
            Myprofile10.MinuteDuration(2) = 0
            Myprofile10.MinuteDuration(3) = 0
            Myprofile10.MinuteDuration(4) = 0

            Myprofile10.DimmingValue(0) = 255
            Myprofile10.DimmingValue(1) = 255
            Myprofile10.DimmingValue(2) = 0
            Myprofile10.DimmingValue(3) = 0
            Myprofile10.DimmingValue(4) = 0
            Myprofile10.DimmingValue(5) = 0

            Myprofiles(i) = Myprofile10

        ElseIf mode = UsbPenProfiler.ConfigType.PROFILED_CLO Then
            ' In PROFILED_CLO mode only slot 0 gets a profile, the same single full-level interval
            ' as above; slots 1 to 3 stay Nothing.
            Dim myProfile As New ProfileFile()
            myProfile.IntervalNum = 1
            myProfile.MinuteDuration(0) = 0
            myProfile.MinuteDuration(1) = 0
            myProfile.MinuteDuration(2) = 0
            myProfile.MinuteDuration(3) = 0
            myProfile.MinuteDuration(4) = 0

            myProfile.DimmingValue(0) = 255
            myProfile.DimmingValue(1) = 255
            myProfile.DimmingValue(2) = 255
            myProfile.DimmingValue(3) = 255
            myProfile.DimmingValue(4) = 255
            myProfile.DimmingValue(5) = 255

            Myprofiles(0) = myProfile
        End If


        ' The preset's longitude and UTC offset are negated by the forced call below before the
        ' sun data is computed.
        MyMappoint = MappointFile.Rome()

        'Inversione coordinate MAC per mappatura corretta in modifica
        InvertiCoordinateMAC(True)
        ComposeSunFiles()

    End Sub

    ''' <summary>
    ''' Negates longitude and UTC offset, for example 12 and 1 become -12 and -1. A forced call
    ''' flips them every time and leaves CoordinateInvertite unchanged; only an unforced call
    ''' records the flip, so a second unforced call does nothing.
    ''' </summary>
    Private Sub InvertiCoordinateMAC(ByVal ForzaInversione As Boolean)

        If (Not CoordinateInvertite Or ForzaInversione) Then

            MyMappoint.LongitudeDegree = -MyMappoint.LongitudeDegree
            MyMappoint.OffsetToUTC = -MyMappoint.OffsetToUTC

            If Not ForzaInversione Then
                CoordinateInvertite = True
            End If

        End If

    End Sub


    ''' <summary>
    ''' Replaces the profile objects with fresh ones, refills them from the editors, rebuilds the
    ''' location from the spin boxes and recomputes the sun tables.
    ''' </summary>
    Private Sub ComposeStandardData()

        Dim p As Integer

        If mode = UsbPenProfiler.ConfigType.PROFILED_CLO Then
            Myprofiles(0) = New ProfileFile

        ElseIf mode = UsbPenProfiler.ConfigType.STANDARD_PROFILE Then
            ' Every slot of the current array is replaced, including slots that were Nothing, so
            ' ComposeProfiles then processes all of them.
            For p = 0 To Myprofiles.Length - 1
                Myprofiles(p) = New ProfileFile
            Next
        End If

        ComposeProfiles()

        ' The location is rebuilt from the spin boxes on every call, so earlier changes to
        ' MyMappoint are discarded, and every call flips its signs again.
        MyMappoint = New MappointFile
        MyMappoint.LatitudeDegree = Tlat_degree.Value
        MyMappoint.LatitudeMinutes = Tlat_minutes.Value

        MyMappoint.LongitudeDegree = Tlong_degree.Value
        MyMappoint.LongitudeMinutes = Tlong_minutes.Value
        MyMappoint.OffsetToUTC = Toffset.Value


        'Inversione coordinate MAC per mappatura corretta in modifica
        InvertiCoordinateMAC(True)

        ComposeSunFiles()

    End Sub

    ''' <summary>
    ''' For each non-empty profile slot, picks the source editor from the tab currently shown for
    ''' that slot and overwrites the interval count, levels and durations from its panels.
    ''' </summary>
    Private Sub ComposeProfiles()

        Dim row As Boolean
        Dim nextDim As DimPanelEdit

        Dim panelIndex As Integer

        Dim j As Integer

        Dim myFlowLayoutSX As FlowLayoutPanel
        Dim myFlowLayoutDX As FlowLayoutPanel

        Dim myCurrentPanel As DimPanel

        Dim trackbar As MultiTrackbar.Mtrackbar6

        ' Both branches below assign the flow panels and the trackbar for each j before using
        ' them, so these first values are only placeholders.
        panelIndex = 0

        myFlowLayoutSX = Flow1
        myFlowLayoutDX = FlowDx4b

        trackbar = Mtrackbar61

        For j = 0 To 3

            If Myprofiles(j) Is Nothing Then
                GoTo nextelement
            End If

            ' row is True when the slot's current tab is its "b" page, which uses a left and a
            ' right column of DimPanelEdit controls instead of a single column.
            row = False

            Select Case j
                Case 0
                    If _currTabPage(0) Is TabPage1b Then
                        row = True
                    End If

                Case 1
                    If _currTabPage(1) Is TabPage2b Then
                        row = True
                    End If

                Case 2
                    If _currTabPage(2) Is TabPage3b Then
                        row = True
                    End If

                Case 3
                    If _currTabPage(3) Is TabPage4b Then
                        row = True
                    End If
            End Select


            If row = False Then

                Select Case j
                    Case 0
                        myFlowLayoutSX = Flow1
                        trackbar = Mtrackbar61

                    Case 1
                        myFlowLayoutSX = Flow2
                        trackbar = Mtrackbar62

                    Case 2
                        myFlowLayoutSX = Flow3
                        trackbar = Mtrackbar63

                    Case 3
                        myFlowLayoutSX = Flow4
                        trackbar = Mtrackbar64

                End Select


                ' Counts only leading zero gaps. Gap1=0, Gap2=0 and Gap3≠0 gives 6-2=4. A nonzero
                ' Gap1 keeps 6 whatever the later gaps are, and all five gaps zero gives 1.
                Myprofiles(j).IntervalNum = 6
                If trackbar.Gap1 = 0 Then
                    Myprofiles(j).IntervalNum -= 1
                End If
                If (trackbar.Gap1 = 0) And (trackbar.Gap2 = 0) Then
                    Myprofiles(j).IntervalNum -= 1
                End If
                If (trackbar.Gap1 = 0) And (trackbar.Gap2 = 0) And (trackbar.Gap3 = 0) Then
                    Myprofiles(j).IntervalNum -= 1
                End If
                If (trackbar.Gap1 = 0) And (trackbar.Gap2 = 0) And (trackbar.Gap3 = 0) And (trackbar.Gap4 = 0) Then
                    Myprofiles(j).IntervalNum -= 1
                End If
                If (trackbar.Gap1 = 0) And (trackbar.Gap2 = 0) And (trackbar.Gap3 = 0) And (trackbar.Gap4 = 0) And (trackbar.Gap5 = 0) Then
                    Myprofiles(j).IntervalNum -= 1
                End If


                ' Clearing first means slots beyond the panel count end up 0, not values left over
                ' from an earlier call.
                For i = 0 To 5
                    Myprofiles(j).DimmingValue(i) = 0
                Next i

                For i = 0 To 4
                    Myprofiles(j).MinuteDuration(i) = 0
                Next i

                panelIndex = myFlowLayoutSX.Controls.Count - 1

                ' Panels are read from last control to first. With 3 controls, levels 0, 1 and 2
                ' come from controls 2, 1 and 0. The count must fit the six level slots cleared
                ' above.
                For c As Integer = 0 To myFlowLayoutSX.Controls.Count - 1

                    myCurrentPanel = myFlowLayoutSX.Controls(panelIndex)

                    Myprofiles(j).DimmingValue(c) = myCurrentPanel.MyValue

                    panelIndex -= 1

                Next c


                panelIndex = myFlowLayoutSX.Controls.Count - 1

                ' This loop runs one step fewer, so the first control gets no duration. With 3
                ' controls, durations 0 and 1 come from controls 2 and 1.
                For c As Integer = 0 To myFlowLayoutSX.Controls.Count - 2

                    myCurrentPanel = myFlowLayoutSX.Controls(panelIndex)

                    Myprofiles(j).MinuteDuration(c) = CType(myCurrentPanel.MyDuration, Int16)

                    panelIndex -= 1

                Next c


            Else
                Select Case j
                    Case 0
                        myFlowLayoutSX = FlowSX1b
                        myFlowLayoutDX = FlowDX1b

                    Case 1
                        myFlowLayoutSX = FlowSX2b
                        myFlowLayoutDX = FlowDX2b

                    Case 2
                        myFlowLayoutSX = FlowSX3b
                        myFlowLayoutDX = FlowDX3b

                    Case 3
                        myFlowLayoutSX = FlowSX4b
                        myFlowLayoutDX = FlowDx4b

                End Select


                ' Two left and three right controls give 5, then 133 after the 128 below. An empty
                ' pair is raised to 1 first.
                Myprofiles(j).IntervalNum = myFlowLayoutSX.Controls.Count + myFlowLayoutDX.Controls.Count

                If Myprofiles(j).IntervalNum < 1 Then
                    Myprofiles(j).IntervalNum = 1
                End If

                ' Adding 128 marks the count as coming from the two-column editor.
                Myprofiles(j).IntervalNum += 128


                For i = 0 To 5
                    Myprofiles(j).DimmingValue(i) = 0
                Next i

                For i = 0 To 4
                    Myprofiles(j).MinuteDuration(i) = 0
                Next i

                ' questo indice traguarda assieme le due colonne
                Dim indexFlow As Integer = 0

                ' In questa prima parte gestiamo la colonna di sinistra
                For c As Integer = myFlowLayoutSX.Controls.Count - 1 To 0 Step -1
                    nextDim = CType(myFlowLayoutSX.Controls(c), DimPanelEdit)

                    ' Left-column minutes are stored negated, but MAGIC_VALUE is kept unchanged so
                    ' it stays recognisable.
                    If nextDim.MyMinutesValue = DimPanelEdit.MAGIC_VALUE Then
                        Myprofiles(j).MinuteDuration(indexFlow) = DimPanelEdit.MAGIC_VALUE
                    Else
                        Myprofiles(j).MinuteDuration(indexFlow) = -nextDim.MyMinutesValue
                    End If

                    Myprofiles(j).DimmingValue(indexFlow) = nextDim.MyValue
                    indexFlow += 1

                Next c


                ' In questa seconda parte gestiamo la colonna di destra
                ' Lo saltiamo l'ultimo, che componiamo singolarmente
                For c As Integer = myFlowLayoutDX.Controls.Count - 1 To 1 Step -1
                    ' Right-column minutes are stored positive, continuing after the left column's
                    ' slots in the same arrays.
                    nextDim = CType(myFlowLayoutDX.Controls(c), DimPanelEdit)
                    Myprofiles(j).MinuteDuration(indexFlow) = nextDim.MyMinutesValue
                    Myprofiles(j).DimmingValue(indexFlow) = nextDim.MyValue
                    indexFlow += 1
                Next c

                ' Ultimo Slot IMPORTANTE DA SALVARE
                nextDim = CType(myFlowLayoutDX.Controls(0), DimPanelEdit)
                ' Control 0 of the right column supplies only a level, and its duration stays 0.
                ' The right column must contain at least one control, or Controls(0) throws. With
                ' 2 left and 3 right, slots 0 and 1 come from the left column, 2 and 3 from right
                ' controls 2 and 1, and level 4 from right control 0.
                Myprofiles(j).DimmingValue(indexFlow) = nextDim.MyValue

            End If

nextelement:

        Next

    End Sub

    ''' <summary>
    ''' Sizes the label to its text and centres it horizontally. With a parent 400 wide and text 100
    ''' wide, X becomes 150.
    ''' </summary>
    Private Sub LAdditionalInfo_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles LadditionalInfo.TextChanged

        With LadditionalInfo
            .Width = TextRenderer.MeasureText(.Text, .Font).Width
            .Location = New Point(CInt((.Parent.Width - .Width) / 2), .Location.Y)
        End With

    End Sub

    ''' <summary>
    ''' Gets a sunset and a sunrise value for each day from the unmanaged routine, then keeps one
    ''' sample every third day in MyDiff and MyDeltaFromSunset.
    ''' </summary>
    Public Sub ComposeSunFiles()

        Dim H_sunset(YEAR_DAYS - 1), H_sunrise(YEAR_DAYS - 1) As Integer
        Dim i, j As Integer


        ' preparazione memoria dati di ritorno
        Dim ptr_ss As IntPtr = Marshal.AllocHGlobal(366 * 4)
        ' Each buffer holds 366 four-byte integers, so YEAR_DAYS, the number of values copied out,
        ' must not exceed 366.
        Dim ptr_sr As IntPtr = Marshal.AllocHGlobal(366 * 4)

        ' Upper bound 121 gives 122 entries, matching the samples taken by the loop at the end.
        ReDim MyDiff(121)
        ReDim MyDeltaFromSunset(121)

        ' call della DLL unmanaged
        GetSunData(ptr_ss, ptr_sr, MyMappoint.LatitudeDegree, MyMappoint.LatitudeMinutes, MyMappoint.LongitudeDegree, MyMappoint.LongitudeMinutes, MyMappoint.OffsetToUTC)

        ' conversione risultati in array managed
        Marshal.Copy(ptr_ss, H_sunset, 0, YEAR_DAYS)
        ' The unmanaged buffers are freed right after copying, so later code reads only the
        ' managed arrays.
        Marshal.Copy(ptr_sr, H_sunrise, 0, YEAR_DAYS)

        Marshal.FreeHGlobal(ptr_ss)
        Marshal.FreeHGlobal(ptr_sr)


        ' CType to UInt16 throws OverflowException for a value below 0 or above 65535. Sunset
        ' values go to _diff and sunrise values go to _deltas.
        For i = 0 To H_sunset.Length - 1

            _diff(i) = CType(H_sunset(i), UInt16)

        Next

        For i = 0 To H_sunrise.Length - 1

            _deltas(i) = CType(H_sunrise(i), UInt16)

        Next

        j = 0
        ' i takes the values 0, 3, …, 363, which is 122 samples and exactly fills indices 0 to
        ' 121.
        For i = 0 To 365 Step 3
            MyDiff(j) = _diff(i)
            MyDeltaFromSunset(j) = _deltas(i)
            j += 1
        Next i

    End Sub

    ''' <summary>
    ''' Pushes MyMappoint into the spin boxes, the reverse of the reads in ComposeStandardData, with
    ''' whatever signs MyMappoint holds at that moment.
    ''' </summary>
    Private Sub LoadMappoint()

        Tlat_degree.Value = MyMappoint.LatitudeDegree
        Tlat_minutes.Value = MyMappoint.LatitudeMinutes

        Tlong_degree.Value = MyMappoint.LongitudeDegree
        Tlong_minutes.Value = MyMappoint.LongitudeMinutes

        Toffset.Value = MyMappoint.OffsetToUTC


    End Sub


    ''' <summary>
    ''' Prepares and shows the CLO parameter page: localised labels, the erase button, the OK state
    ''' and the hidden profile tab buttons.
    ''' </summary>
    Private Sub ShowCloInputParamsWindow()

        Dim save As Boolean = CBool(modificationEnabled)
        modificationEnabled = False
        modificationEnabled = save


        LadditionalInfo.Visible = False
        Label2.Text = LanguageStrings.StrCloParameterHeader1(LanguageStrings.CurrentLanguage)
        ' When a pen drive name is known, the erase button is shown and its caption ends with that
        ' name; otherwise the button is hidden.
        If penDrive.Name <> "" Then
            cloParamsEraseButton.Visible = True
            cloParamsEraseButton.Text = LanguageStrings.StrEraseClo(LanguageStrings.CurrentLanguage) + " " + penDrive.Name
        Else
            cloParamsEraseButton.Visible = False
            cloParamsEraseButton.Text = LanguageStrings.StrEraseClo(LanguageStrings.CurrentLanguage)
        End If


        cloParamsOkButton.Text = "Ok"
        cloParamsTable.CheckParameters()

        saveConfigButton.Visible = False


        cloParamsTable.ProductLineLabelTxt = LanguageStrings.StrProductLineLabel(LanguageStrings.CurrentLanguage)
        cloParamsTable.FluxLabelTxt = LanguageStrings.StrFluxLabel(LanguageStrings.CurrentLanguage)
        cloParamsTable.OpticLabelTxt = LanguageStrings.StrOpticLabel(LanguageStrings.CurrentLanguage)
        cloParamsTable.TColorLabelTxt = LanguageStrings.StrTColorLabel(LanguageStrings.CurrentLanguage)
        cloParamsTable.TAmbLabelTxt = LanguageStrings.StrTAmbLabel(LanguageStrings.CurrentLanguage)
        cloParamsTable.YearMaxLabelTxt = LanguageStrings.StrYearMaxLabel(LanguageStrings.CurrentLanguage)
        cloParamsTable.HDayLabelTxt = LanguageStrings.StrHDayLabel(LanguageStrings.CurrentLanguage)
        cloParamsTable.ManFactorLabelTxt = LanguageStrings.StrManFactorLabel(LanguageStrings.CurrentLanguage)
        cloParamsTable.IntervalLMFLabelTxt = LanguageStrings.StrLMFIntervalLabel(LanguageStrings.CurrentLanguage)
        cloParamsTable.Co2DescLabelTxt = LanguageStrings.StrCO2FactorLabel(LanguageStrings.CurrentLanguage)
        cloParamsTable.ProjectNameLabelTxt = LanguageStrings.StrProjectLabel(LanguageStrings.CurrentLanguage)
        cloParamsTable.DimmerationLabelTxt = LanguageStrings.StrDimmerationLabel(LanguageStrings.CurrentLanguage)

        cloParamsTable.HDayLabelTxtTag = LanguageStrings.StrHourDay(LanguageStrings.CurrentLanguage)
        cloParamsTable.HoursLabelTxtTag = LanguageStrings.StrHours(LanguageStrings.CurrentLanguage)
        cloParamsTable.YearLabelTxtTag = LanguageStrings.StrYear(LanguageStrings.CurrentLanguage)
        cloParamsTable.YesDimmerationTxt = LanguageStrings.StrYes(LanguageStrings.CurrentLanguage)
        cloParamsTable.NoDimmerationTxt = LanguageStrings.StrNo(LanguageStrings.CurrentLanguage)

        cloParamsTable.PreferredSolutionLabelTxt = LanguageStrings.StrPreferredSolutionLabel(LanguageStrings.CurrentLanguage)
        cloParamsTable.VoltageLabelTxt = LanguageStrings.StrVoltageLabel(LanguageStrings.CurrentLanguage)
        cloParamsTable.VoltageCheckBoxTxt = LanguageStrings.StrVoltageCheckBox(LanguageStrings.CurrentLanguage)

        cloParamsTable.HoursLabelTxt = LanguageStrings.StrSelectCloHoursLabel(LanguageStrings.CurrentLanguage)
        cloParamsTable.CurrPowerLabelTxt = LanguageStrings.StrCurrPowerLabel(LanguageStrings.CurrentLanguage)
        cloParamsTable.ProductCodeLabelTxt = LanguageStrings.StrProductCodeLabel(LanguageStrings.CurrentLanguage)
        cloParamsTable.MiLabelTxt = cloParamsTable.YearLabelTxtTag

        ' The OK button is enabled from a second CheckParameters call, made after all the label
        ' texts above are set.
        cloParamsOkButton.Enabled = cloParamsTable.CheckParameters()
        cloParamsOkButton.Visible = True

        Dim gButton As LordalorButton
        ' The profile tab buttons are hidden while the CLO parameter page is shown.
        For Each gButton In quanorexTabs
            gButton.Visible = False
        Next

        Lstatus.Text = LanguageStrings.StrCloMenuStatus(LanguageStrings.CurrentLanguage)

        toolstripLordalorButton.Visible = True
        TabControl1.SelectTab(cloInputParamsTabPage)
        Cursor = Cursors.Arrow

    End Sub

    ''' <summary>
    ''' Hides all nine profile pages, the single-column ones and the "b" ones.
    ''' </summary>
    Private Sub RibbonPanelsNotVisibles()
        TabPage1.Visible = False
        TabPage2.Visible = False
        TabPage3.Visible = False
        TabPage4.Visible = False
        TabPage5.Visible = False

        TabPage1b.Visible = False
        TabPage2b.Visible = False
        TabPage3b.Visible = False
        TabPage4b.Visible = False

    End Sub

    Private Sub UncheckQuanorexTabs()
        Dim bt1 As LordalorButton
        For Each bt1 In quanorexTabs
            bt1.Checked = False
        Next
    End Sub

    ''' <summary>
    ''' Tabs 1 to 4 pass their zero-based profile index to SelectProfileTab; tab 5 is handled
    ''' directly below.
    ''' </summary>
    Private Sub Tab1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles quanorexTab1.Click
        SelectProfileTab(0)
    End Sub

    Private Sub Tab2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles quanorexTab2.Click
        SelectProfileTab(1)
    End Sub

    Private Sub Tab3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles quanorexTab3.Click
        SelectProfileTab(2)
    End Sub

    Private Sub Tab4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles quanorexTab4.Click
        SelectProfileTab(3)
    End Sub

    ''' <summary>
    ''' Unchecks every tab button so that only tab 5 is shown as checked.
    ''' </summary>
    Private Sub Tab5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles quanorexTab5.Click
        UncheckQuanorexTabs()
        quanorexTab5.Checked = True
        dimProfilesTabControl.SelectTab(TabPage5)
    End Sub

    ''' <summary>
    ''' Loads the saved configuration for the double-clicked row. The file path is the type's
    ''' folder, then the row id, then CONF_EXT.
    ''' </summary>
    Private Sub D1_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dataGrid1.CellDoubleClick

        ' A negative row index means the header was clicked, so there is nothing to load.
        If e.RowIndex < 0 Then
            Return
        End If

        Dim configId As String = CStr(dataGrid1.Rows(e.RowIndex).Cells(0).Value)
        Dim configType As String = CStr(dataGrid1.Rows(e.RowIndex).Cells(1).Value)

        ' Only the exact text "Standard" selects standard mode; any other type text selects CLO.
        If configType = "Standard" Then
            mode = UsbPenProfiler.ConfigType.STANDARD_PROFILE
        Else
            mode = UsbPenProfiler.ConfigType.CLO
        End If

        If mode = UsbPenProfiler.ConfigType.STANDARD_PROFILE Then
            ' The CLO file is loaded only when IsCloMode returns True for the mode just set.
            LoadStdProfileFile(STD_SAVING_PATH & configId & CONF_EXT)
        ElseIf IsCloMode() Then
            LoadCloConfigFileDlg(CLO_SAVING_PATH & configId & CONF_EXT)
        End If

    End Sub

    ''' <summary>
    ''' On a right-click over a data row, opens the context menu and remembers and selects that row.
    ''' </summary>
    Private Sub D1_CellMouseDown(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles dataGrid1.CellMouseDown

        If e.RowIndex < 0 Then
            Return
        End If

        If e.Button <> MouseButtons.Right Then
            Return
        End If

        ContextMenuStrip1.Show(MousePosition)
        ' The stored index tells ContextMenuStrip1_Click which row's file to delete.
        D1SelectedRowIndex = e.RowIndex
        dataGrid1.Rows(e.RowIndex).Selected = True

    End Sub

    ''' <summary>
    ''' Deletes the configuration file of the remembered row and removes the row from the grid.
    ''' </summary>
    Private Sub ContextMenuStrip1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ContextMenuStrip1.Click

        Dim savingPath As String = Nothing

        ' The folder is chosen by the type text, "Standard" or "Streetware"; any other text leaves
        ' savingPath as Nothing.
        If dataGrid1.Rows(D1SelectedRowIndex).Cells(1).Value = "Standard" Then
            savingPath = STD_SAVING_PATH
        ElseIf dataGrid1.Rows(D1SelectedRowIndex).Cells(1).Value = "Streetware" Then
            savingPath = CLO_SAVING_PATH
        End If

        Try
            ' The row is removed only after Kill succeeds. On an IO or security exception the
            ' message is shown and the row stays.
            Kill(savingPath + dataGrid1.Rows(D1SelectedRowIndex).Cells(0).Value + CONF_EXT)
            dataGrid1.Rows.RemoveAt(D1SelectedRowIndex)
        Catch ex As System.IO.IOException
            MessageBox.Show(ex.Message, LanguageStrings.StrError(LanguageStrings.CurrentLanguage), MessageBoxButtons.OK, MessageBoxIcon.Hand)
        Catch ex As System.Security.SecurityException
            MessageBox.Show(ex.Message, LanguageStrings.StrError(LanguageStrings.CurrentLanguage), MessageBoxButtons.OK, MessageBoxIcon.Hand)
        End Try

    End Sub

End Class
