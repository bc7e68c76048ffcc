' Builds and keeps in step the per-profile dimming editors of the main form: four
' trackbar/flow-panel pairs, each on its own tab page, plus alternate "b" tab pages that hold two
' flows of editable panels. The two Load methods read one stored profile into the shared arrays
' dimmer_value, MinuteDuration, temp_minute_duration and PreviuosDim(index), choose the normal or
' the alternate layout, then fill either the trackbar gaps or the edit panels. Mtrackbar_Scrolling
' later reads PreviuosDim(index) to seed any panel it creates, so a Load call for that profile
' must come first. The remaining handlers only change button borders and focus in the side menu.
Option Explicit On 
Imports System.Security.Cryptography
Imports CForms

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Keeps the DimPanels in a trackbar's flow in step with its gaps: child 0 is never touched,
    ''' and children 1 to 5 belong to gap5, gap4, gap3, gap2 and gap1 in that order. A panel is
    ''' created when its gap becomes non-zero, retitled when it already exists, and removed when its
    ''' gap is zero. gap6 is not read.
    ''' </summary>
    Private Sub Mtrackbar_Scrolling(ByVal sender As MultiTrackbar.Mtrackbar6, ByVal gap1 As Integer, ByVal gap2 As Integer, ByVal gap3 As Integer, ByVal gap4 As Integer, ByVal gap5 As Integer, ByVal gap6 As Integer)
        Dim f As Windows.Forms.FlowLayoutPanel
        Dim t As Windows.Forms.TabPage
        Dim count As Integer = 0
        Dim p1 As DimPanel
        Dim p2 As DimPanel
        Dim p3 As DimPanel
        Dim p4 As DimPanel
        Dim p5 As DimPanel
        Dim p6 As DimPanel
        Dim p7 As DimPanel
        Dim p8 As DimPanel
        Dim p9 As DimPanel
        Dim p10 As DimPanel


        ' Scroll events raised while phase is PHASE_NONE leave the panels and ConfigModified
        ' untouched.
        If phase = EnumPhase.PHASE_NONE Then
            Exit Sub
        End If

        f = Flow1
        t = TabPage1
        count = 0
        ' The sender's Name picks the flow, the tab page and the PreviuosDim row; an unlisted name
        ' falls back to the first trackbar's controls and row 0.
        Select Case CType(sender, Control).Name
            Case "Mtrackbar61"
                f = Flow1
                t = TabPage1
                count = 0
            Case "Mtrackbar62"
                f = Flow2
                t = TabPage2
                count = 1
            Case "Mtrackbar63"
                f = Flow3
                t = TabPage3
                count = 2
            Case "Mtrackbar64"
                f = Flow4
                t = TabPage4
                count = 3
        End Select
        ' Any zero gap that lies after a non-zero one is raised to 1, so the non-zero gaps always
        ' form one run ending at gap5. Example: only gap1=4 gives gap2=1, then gap5, gap4 and gap3
        ' become 1 as well. The order of these tests matters, because the later ones rely on gaps
        ' that the earlier ones have already raised.
        If ((gap5 = 0) And (gap4 <> 0)) Then gap5 = 1
        If ((gap4 = 0) And (gap3 <> 0)) Then gap4 = 1
        If ((gap3 = 0) And (gap2 <> 0)) Then gap3 = 1
        If ((gap2 = 0) And (gap1 <> 0)) Then gap2 = 1
        If ((gap5 = 0) And (gap3 <> 0)) Then gap5 = 1
        If ((gap5 = 0) And (gap2 <> 0)) Then gap5 = 1
        If ((gap5 = 0) And (gap1 <> 0)) Then gap5 = 1
        If ((gap4 = 0) And (gap2 <> 0)) Then gap4 = 1
        If ((gap4 = 0) And (gap1 <> 0)) Then gap4 = 1
        If ((gap3 = 0) And (gap1 <> 0)) Then gap3 = 1

        ' Because the non-zero gaps form a contiguous run from gap5, the panels are added in child
        ' order 1, 2, 3…, and the Count tests (< 2, < 3, …) line up with the index each new panel
        ' is given.
        If gap5 <> 0 Then
            If f.Controls.Count < 2 Then
                p1 = New DimPanel
                p1.Size = New Size(110, 69)
                ' Outside CLO mode the lowest dimming value a panel accepts is 2.
                If (Not penDrive.CloModeEnabled) Then
                    p1.MinValue = 2
                End If
                ' The title and duration are the gap count times MINUTE_GRANA; the Tag records the
                ' panel's slot.
                p1.MyTitle = CType(gap5 * MINUTE_GRANA, String) & " min"
                p1.Tag = 1
                ' A new panel takes the value that the last Load call stored for this slot, or -1
                ' if that slot had no interval.
                p1.MyValue = PreviuosDim(count)(1)
                p1.MyDuration = (gap5 * MINUTE_GRANA)
                AddHandler p1.MyValueChanged, AddressOf DimPanel1_MyValueChanged
                f.Controls.Add(p1)
                t.Refresh()
            Else
                ' An existing child at this index is cast to DimPanel, so only DimPanels may sit
                ' in the flow.
                p2 = CType(f.Controls.Item(1), DimPanel)
                p2.MyTitle = CType(gap5 * MINUTE_GRANA, String) & " min"
                p2.MyDuration = (gap5 * MINUTE_GRANA)
            End If
        End If


        If gap4 <> 0 Then
            If f.Controls.Count < 3 Then
                p3 = New DimPanel
                p3.Size = New Size(110, 69)
                If (Not penDrive.CloModeEnabled) Then
                    p3.MinValue = 2
                End If
                p3.MyTitle = CType(gap4 * MINUTE_GRANA, String) & " min"
                p3.Tag = 2
                p3.MyValue = PreviuosDim(count)(2)
                p3.MyDuration = (gap4 * MINUTE_GRANA)
                AddHandler p3.MyValueChanged, AddressOf DimPanel1_MyValueChanged
                f.Controls.Add(p3)
                t.Refresh()
            Else
                p4 = CType(f.Controls.Item(2), DimPanel)
                p4.MyTitle = CType(gap4 * MINUTE_GRANA, String) & " min"
                p4.MyDuration = (gap4 * MINUTE_GRANA)
            End If
        End If


        If gap3 <> 0 Then
            If f.Controls.Count < 4 Then
                p5 = New DimPanel
                p5.Size = New Size(110, 69)
                If (Not penDrive.CloModeEnabled) Then
                    p5.MinValue = 2
                End If
                p5.MyTitle = CType(gap3 * MINUTE_GRANA, String) & " min"
                p5.Tag = 3
                p5.MyValue = PreviuosDim(count)(3)
                p5.MyDuration = (gap3 * MINUTE_GRANA)
                AddHandler p5.MyValueChanged, AddressOf DimPanel1_MyValueChanged
                f.Controls.Add(p5)
                t.Refresh()
            Else
                p6 = CType(f.Controls.Item(3), DimPanel)
                p6.MyTitle = CType(gap3 * MINUTE_GRANA, String) & " min"
                p6.MyDuration = (gap3 * MINUTE_GRANA)
            End If
        End If

        If gap2 <> 0 Then
            If f.Controls.Count < 5 Then
                p7 = New DimPanel
                p7.Size = New Size(110, 69)
                If (Not penDrive.CloModeEnabled) Then
                    p7.MinValue = 2
                End If
                p7.MyTitle = CType(gap2 * MINUTE_GRANA, String) & " min"
                p7.Tag = 4
                p7.MyValue = PreviuosDim(count)(4)
                p7.MyDuration = (gap2 * MINUTE_GRANA)
                AddHandler p7.MyValueChanged, AddressOf DimPanel1_MyValueChanged
                f.Controls.Add(p7)
                t.Refresh()
            Else
                p8 = CType(f.Controls.Item(4), DimPanel)
                p8.MyTitle = CType(gap2 * MINUTE_GRANA, String) & " min"
                p8.MyDuration = (gap2 * MINUTE_GRANA)
            End If
        End If

        If gap1 <> 0 Then
            If f.Controls.Count < 6 Then
                p9 = New DimPanel
                p9.Size = New Size(110, 69)
                If (Not penDrive.CloModeEnabled) Then
                    p9.MinValue = 2
                End If
                p9.MyTitle = CType(gap1 * MINUTE_GRANA, String) & " min"
                p9.Tag = 5
                p9.MyValue = PreviuosDim(count)(5)
                p9.MyDuration = (gap1 * MINUTE_GRANA)
                AddHandler p9.MyValueChanged, AddressOf DimPanel1_MyValueChanged
                f.Controls.Add(p9)
                t.Refresh()
            Else
                p10 = CType(f.Controls.Item(5), DimPanel)
                p10.MyTitle = CType(gap1 * MINUTE_GRANA, String) & " min"
                p10.MyDuration = (gap1 * MINUTE_GRANA)
            End If
        End If

        ' Removal goes from index 5 down to 1. Each RemoveAt therefore runs before any lower index
        ' moves, and the panel that goes is the one bound to the zeroed gap.
        If gap1 = 0 Then
            If f.Controls.Count > 5 Then
                f.Controls.RemoveAt(5)
                t.Refresh()
            End If
        End If
        If gap2 = 0 Then
            If f.Controls.Count > 4 Then
                f.Controls.RemoveAt(4)
                t.Refresh()
            End If
        End If
        If gap3 = 0 Then
            If f.Controls.Count > 3 Then
                f.Controls.RemoveAt(3)
                t.Refresh()
            End If
        End If
        If gap4 = 0 Then
            If f.Controls.Count > 2 Then
                f.Controls.RemoveAt(2)
                t.Refresh()
            End If
        End If
        If gap5 = 0 Then
            If f.Controls.Count > 1 Then
                f.Controls.RemoveAt(1)
                t.Refresh()
            End If
        End If
        ' Any processed scroll marks the configuration as changed, even when no panel was added or
        ' removed.
        ConfigModified = True
    End Sub


    'Pulsanti del menu laterale, quando faccio il mouse over premo il contorno si ingrandisce
    Private Sub MenuButton_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles noProductCodeButton.MouseEnter, withProductCodeButton.MouseEnter, cloModeButton.MouseEnter, cloMenuNewButton.MouseEnter, cloMenuPCButton.MouseEnter, cloMenuWebButton.MouseEnter, standardModeButton.MouseEnter, penButton.MouseEnter
        ' The implicit conversion from sender throws if this handler is ever wired to something
        ' other than a Button.
        Dim mouseOverButton As Windows.Forms.Button = sender
        mouseOverButton.FlatAppearance.BorderSize = 2
    End Sub

    Private Sub MenuButton_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles noProductCodeButton.MouseLeave, withProductCodeButton.MouseLeave, cloModeButton.MouseLeave, cloMenuNewButton.MouseLeave, cloMenuPCButton.MouseLeave, cloMenuWebButton.MouseLeave, standardModeButton.MouseLeave, penButton.MouseLeave
        Dim mouseOverButton As Windows.Forms.Button = sender
        ' Resets the border to the normal width of 1 that MouseEnter widened.
        mouseOverButton.FlatAppearance.BorderSize = 1
    End Sub


    ''' <summary>
    ''' Focus goes straight back to the button's container, so these menu buttons never keep the
    ''' keyboard focus; penButton is not in this list and keeps focus normally.
    ''' </summary>
    Private Sub MenuButton_Focus(ByVal sender As Object, ByVal e As System.EventArgs) Handles withProductCodeButton.GotFocus, noProductCodeButton.GotFocus, cloModeButton.GotFocus, cloMenuNewButton.GotFocus, cloMenuPCButton.GotFocus, cloMenuWebButton.GotFocus, standardModeButton.GotFocus
        Dim mouseOverButton As Windows.Forms.Button = sender
        mouseOverButton.Parent.Focus()
    End Sub

    ''' <summary>
    ''' Loads profile index (0 to 3) into the editor for the standard pen. A negative first duration
    ''' selects the alternate "b" layout with two flows of DimPanelEdit; otherwise the trackbar gaps
    ''' and the existing DimPanels are set. The Finally block reapplies the panel minimum even if
    ''' loading throws.
    ''' </summary>
    Public Sub LoadStandardProfileManagement(ByVal index As Integer)
        Dim k As Integer
        Dim y As Integer
        Dim i As Integer
        Dim panelFlow As Windows.Forms.FlowLayoutPanel
        Dim changeFlow As Windows.Forms.FlowLayoutPanel
        Dim mytrackbar1 As MultiTrackbar.Mtrackbar6
        Dim gap6 As Integer
        Dim DimPE As DimPanelEdit
        Dim DimPE2 As DimPanelEdit
        Dim DimPE3 As DimPanelEdit
        Dim DimPE4 As DimPanelEdit
        Dim pDim As DimPanel
        Dim secondProfile As Boolean = False
        Dim subcaption As String = ""

        Try
            ' The ratio suffix for tab 1 is dropped only in the CLO profile window; tabs 2 to 4
            ' always carry theirs.
            If currWindow <> WindowEnum.CloProfileWindow Then
                subcaption = " (1:3)"
            End If
            ' A negative first duration marks the profile as the alternate kind. The choice here
            ' sets which tab page is current, whether the midnight box is checked, and the tab
            ' caption.
            If ((Myprofiles(index).MinuteDuration(0) < 0)) Then
                Select Case index
                    Case 0
                        _currTabPage(0) = TabPage1b
                        midnightCheckBoxes(0).Checked = True
                        midnightCheckBoxes(0).Visible = True
                        AddSx1b.Visible = True
                        addDx1b.Visible = True
                        quanorexTab1.Text = LanguageStrings.StrProfiloSpeciale(LanguageStrings.CurrentLanguage) & subcaption
                    Case 1
                        _currTabPage(1) = TabPage2b
                        midnightCheckBoxes(1).Checked = True
                        quanorexTab2.Text = LanguageStrings.StrProfiloSpeciale(LanguageStrings.CurrentLanguage) & " (2:3)"
                    Case 2
                        _currTabPage(2) = TabPage3b
                        midnightCheckBoxes(2).Checked = True
                        quanorexTab3.Text = LanguageStrings.StrProfiloSpeciale(LanguageStrings.CurrentLanguage) & " (1:4)"
                    Case 3
                        _currTabPage(3) = TabPage4b
                        midnightCheckBoxes(3).Checked = True
                        quanorexTab4.Text = LanguageStrings.StrProfiloSpeciale(LanguageStrings.CurrentLanguage) & " (2:4)"
                End Select
                ' Bit 7 of the stored IntervalNum is cleared, so num_intervals below is only the
                ' interval count. This branch is the only place that strips it.
                Myprofiles(index).IntervalNum = Myprofiles(index).IntervalNum And &H7F
            Else
                Select Case index
                    Case 0
                        _currTabPage(0) = TabPage1
                        midnightCheckBoxes(0).Checked = False
                        midnightCheckBoxes(0).Visible = True
                        AddSx1b.Visible = True
                        addDx1b.Visible = True
                        quanorexTab1.Text = LanguageStrings.StrProfilo(LanguageStrings.CurrentLanguage) & subcaption
                    Case 1
                        _currTabPage(1) = TabPage2
                        midnightCheckBoxes(1).Checked = False
                        quanorexTab2.Text = LanguageStrings.StrProfilo(LanguageStrings.CurrentLanguage) & " (2:3)"
                    Case 2
                        _currTabPage(2) = TabPage3
                        midnightCheckBoxes(2).Checked = False
                        quanorexTab3.Text = LanguageStrings.StrProfilo(LanguageStrings.CurrentLanguage) & " (1:4)"
                    Case 3
                        _currTabPage(3) = TabPage4
                        midnightCheckBoxes(3).Checked = False
                        quanorexTab4.Text = LanguageStrings.StrProfilo(LanguageStrings.CurrentLanguage) & " (2:4)"
                End Select
            End If
            ' This must run after _currTabPage is set, because that field holds the page this
            ' profile now shows.
            ArrangeQuanorexTabs()
            num_intervals = Myprofiles(index).IntervalNum
            ' Dimming values past the interval count are set to -1, so stale values from an
            ' earlier profile cannot leak into the panels.
            For i = 0 To 5
                If i < num_intervals Then
                    dimmer_value(i) = Myprofiles(index).DimmingValue(i)
                Else
                    dimmer_value(i) = -1
                End If
            Next
            For i = 0 To 4
                MinuteDuration(i) = Myprofiles(index).MinuteDuration(i)
            Next
            ' The num_intervals-1 durations are right-aligned in temp_minute_duration(0..4).
            ' Example: with 4 intervals and durations a, b, c, slots 0 and 1 become 0, and the
            ' loop exits with i=2. The next loop then writes a, b, c into slots 2, 3, 4.
            For i = 0 To (6 - num_intervals - 1)
                temp_minute_duration(i) = 0
            Next
            ' i still holds its exit value from the previous For loop, which is the first slot to
            ' fill; with 6 intervals that loop runs zero times and i stays 0.
            k = 0
            For y = i To 4
                temp_minute_duration(y) = MinuteDuration(k)
                k = k + 1
            Next
            If MinuteDuration(0) < 0 Then
                secondProfile = True
            End If
            ' The row is rebuilt with six slots, all -1, so any slot without an interval reads as
            ' -1 when Mtrackbar_Scrolling later creates a panel for it.
            ReDim PreviuosDim(index)(5)
            For i = 0 To 5
                PreviuosDim(index)(i) = -1
            Next
            y = 0
            ' In the alternate layout the values keep their stored order. In the normal layout
            ' they are reversed, so slot 0 holds the last interval: values d0, d1, d2 give d2, d1,
            ' d0, -1, -1, -1.
            If (secondProfile) Then
                For i = 0 To 5
                    PreviuosDim(index)(y) = dimmer_value(i)
                    y = y + 1
                Next
            Else
                For i = num_intervals - 1 To 0 Step -1
                    PreviuosDim(index)(y) = dimmer_value(i)
                    y = y + 1
                Next
            End If
            ' These defaults cover an index outside 0 to 3. In the alternate layout mytrackbar1 is
            ' never used.
            mytrackbar1 = Mtrackbar61
            panelFlow = Flow1
            changeFlow = Flow1
            Select Case index
                Case 0
                    If (Not secondProfile) Then
                        mytrackbar1 = Mtrackbar61
                        panelFlow = Flow1
                    Else
                        panelFlow = FlowSX1b
                        changeFlow = FlowDX1b
                    End If
                Case 1
                    If (Not secondProfile) Then
                        mytrackbar1 = Mtrackbar62
                        panelFlow = Flow2
                    Else
                        panelFlow = FlowSX2b
                        changeFlow = FlowDX2b
                    End If
                Case 2
                    If (Not secondProfile) Then
                        mytrackbar1 = Mtrackbar63
                        panelFlow = Flow3
                    Else
                        panelFlow = FlowSX3b
                        changeFlow = FlowDX3b
                    End If
                Case 3
                    If (Not secondProfile) Then
                        mytrackbar1 = Mtrackbar64
                        panelFlow = Flow4
                    Else
                        panelFlow = FlowSX4b
                        changeFlow = FlowDx4b
                    End If
            End Select

            ' Both flows are cleared and rebuilt. changeFlow opens with a fixed "until the end"
            ' panel holding the last interval's value. panelFlow gets a fixed "from the start"
            ' panel holding the first value, with MAGIC_VALUE as its minutes.
            If (secondProfile) Then
                panelFlow.Controls.Clear()
                changeFlow.Controls.Clear()
                DimPE2 = New DimPanelEdit
                DimPE2.Size = New Size(110, 87)
                DimPE2.MyTitle = LanguageStrings.StrFinoAltermine(LanguageStrings.CurrentLanguage)
                DimPE2.MyValue = dimmer_value(num_intervals - 1)
                DimPE2.DisableRemove()
                DimPE2.DisableMinChanges = True
                changeFlow.Controls.Add(DimPE2)
                AddHandler DimPE2.MyValueChanged, AddressOf DimPanelEdit_Changed
                AddHandler DimPE2.MyMinutesValueChanged, AddressOf DimPanelEdit_Changed

                DimPE3 = New DimPanelEdit
                DimPE3.Size = New Size(110, 87)
                DimPE3.MyTitle = LanguageStrings.StrDallInizio(LanguageStrings.CurrentLanguage)
                DimPE3.MyValue = Me.dimmer_value(0)
                DimPE3.MyMinutesValue = DimPanelEdit.MAGIC_VALUE
                DimPE3.DisableRemove()
                DimPE3.DisableMinChanges = True
                panelFlow.Controls.Add(DimPE3)
                AddHandler DimPE3.MyValueChanged, AddressOf DimPanelEdit_Changed
                AddHandler DimPE3.MyMinutesValueChanged, AddressOf DimPanelEdit_Changed

                ' y starts at 1 because dimmer_value(0) already went to the "from the start"
                ' panel. Each panel created in this loop, in either flow, takes the next value.
                y = 1
                For i = 0 To num_intervals - 2
                    ' A duration below MAGIC_VALUE adds a panel to panelFlow, and a positive
                    ' duration adds one to changeFlow. A duration that meets both tests adds one
                    ' to each, using two dimming values.
                    If (MinuteDuration(i) < DimPanelEdit.MAGIC_VALUE) Then
                        DimPE = New DimPanelEdit
                        DimPE.Size = New Size(110, 87)
                        If (Not penDrive.CloModeEnabled) Then
                            DimPE.MinValue = 2
                        End If
                        DimPE.MyMinutesValue = MinuteDuration(i)
                        AddHandler DimPE.MyRemoved, AddressOf DimPanelEdit1_MyRemovedSx
                        AddHandler DimPE.MyValueChanged, AddressOf DimPanelEdit_Changed
                        AddHandler DimPE.MyMinutesValueChanged, AddressOf DimPanelEdit_Changed
                        panelFlow.Controls.Add(DimPE)
                        ' Each new left panel moves to index 0, so the fixed "from the start"
                        ' panel ends up last and the latest duration comes first.
                        panelFlow.Controls.SetChildIndex(DimPE, 0)
                        DimPE.MyValue = dimmer_value(y)
                        y = y + 1
                    End If
                    If (MinuteDuration(i) > 0) Then
                        DimPE4 = New DimPanelEdit
                        DimPE4.Size = New Size(110, 87)
                        If (Not penDrive.CloModeEnabled) Then
                            DimPE4.MinValue = 2
                        End If
                        DimPE4.MyMinutesValue = MinuteDuration(i)
                        AddHandler DimPE4.MyRemoved, AddressOf DimPanelEdit1_MyRemovedDx
                        AddHandler DimPE4.MyValueChanged, AddressOf DimPanelEdit_Changed
                        AddHandler DimPE4.MyMinutesValueChanged, AddressOf DimPanelEdit_Changed
                        changeFlow.Controls.Add(DimPE4)
                        ' Index 1 keeps the fixed "until the end" panel at the front and places
                        ' each newer right panel just after it.
                        changeFlow.Controls.SetChildIndex(DimPE4, 1)
                        DimPE4.MyValue = dimmer_value(y)
                        y = y + 1
                    End If
                Next
            Else
                ' The trackbar spans 100 units of 10 duration units each. Gap6 is whatever remains
                ' of 1000 after the five durations, clamped at 0. The Double quotient is rounded
                ' to the nearest integer, with ties to even.
                gap6 = (1000 - temp_minute_duration(0) - temp_minute_duration(1) - temp_minute_duration(2) - temp_minute_duration(3) - temp_minute_duration(4)) / 10
                If (gap6 < 0) Then
                    gap6 = 0
                End If
                mytrackbar1.Gap6 = gap6
                ' Slot 4 (the last duration loaded) goes to Gap5, and so on down to Gap2. Example:
                ' with temp = 0, 0, 300, 200, 100 the gaps are Gap6=40, Gap5=10, Gap4=20, Gap3=30
                ' and Gap2=0.
                mytrackbar1.Gap5 = temp_minute_duration(4) / 10
                mytrackbar1.Gap4 = temp_minute_duration(3) / 10
                mytrackbar1.Gap3 = temp_minute_duration(2) / 10
                mytrackbar1.Gap2 = temp_minute_duration(1) / 10
                ' Gap1 takes the rest, so the six gaps add up to 100; in the example above it is
                ' 0.
                mytrackbar1.Gap1 = 100 - mytrackbar1.Gap6 - mytrackbar1.Gap5 - mytrackbar1.Gap4 - mytrackbar1.Gap3 - mytrackbar1.Gap2
                ' Only the panels already in the flow are updated, so this relies on Count being
                ' at most 6 and on every child being a DimPanel. Panel i shows PreviuosDim slot i.
                For i = 0 To panelFlow.Controls.Count - 1
                    pDim = CType(panelFlow.Controls.Item(i), DimPanel)
                    pDim.MyValue = PreviuosDim(index)(i)
                    If (i <> 0) Then
                        ' Panel i gets temp slot 5-i, the same slot that feeds the gap it belongs
                        ' to in Mtrackbar_Scrolling. In the example, panel 1 gets 100 and panel 3
                        ' gets 300.
                        pDim.MyDuration = temp_minute_duration(5 - i)
                    End If
                Next
            End If
        Finally
            ' This runs on every exit path, so the minimum set by CLO mode always covers the
            ' panels this call just created.
            SetDimmingPanelsMinimumValue(penDrive.CloModeEnabled)
        End Try

    End Sub


    ''' <summary>
    ''' Works like LoadStandardProfileManagement for the streetware pen, with these differences. The
    ''' alternate layout is also chosen when IntervalNum is 128 + 6, and the stored IntervalNum is
    ''' never changed. Durations are rewritten for that layout. Every edit panel is made
    ''' non-removable, and the midnight box and add buttons of the first profile are hidden.
    ''' </summary>
    Public Sub LoadStreetwareProfileManagement(ByVal index As Integer)
        Dim k As Integer
        Dim y As Integer
        Dim i As Integer
        Dim panelFlow As Windows.Forms.FlowLayoutPanel
        Dim changeFlow As Windows.Forms.FlowLayoutPanel
        Dim mytrackbar1 As MultiTrackbar.Mtrackbar6
        Dim gap6 As Integer
        Dim DimPE As DimPanelEdit
        Dim DimPE2 As DimPanelEdit
        Dim DimPE3 As DimPanelEdit
        Dim DimPE4 As DimPanelEdit
        Dim pDim As DimPanel
        Dim secondProfile As Boolean = False
        Dim subcaption As String = ""

        Try
            If currWindow <> WindowEnum.CloProfileWindow Then
                subcaption = " (1:3)"
            End If
            ' Either the bit-7 flag with exactly six intervals or a negative first duration
            ' selects the alternate layout.
            If Myprofiles(index).IntervalNum = (128 + 6) Or Myprofiles(index).MinuteDuration(0) < 0 Then
                Select Case index
                    Case 0
                        _currTabPage(0) = TabPage1b
                        midnightCheckBoxes(0).Checked = True
                        ' For profile 0 the user cannot toggle the layout or add panels here,
                        ' unlike in the standard loader.
                        midnightCheckBoxes(0).Visible = False
                        AddSx1b.Visible = False
                        addDx1b.Visible = False
                        quanorexTab1.Text = LanguageStrings.StrProfiloSpeciale(LanguageStrings.CurrentLanguage) & subcaption
                    Case 1
                        _currTabPage(1) = TabPage2b
                        midnightCheckBoxes(1).Checked = True
                        quanorexTab2.Text = LanguageStrings.StrProfiloSpeciale(LanguageStrings.CurrentLanguage) & " (2:3)"
                    Case 2
                        _currTabPage(2) = TabPage3b
                        midnightCheckBoxes(2).Checked = True
                        quanorexTab3.Text = LanguageStrings.StrProfiloSpeciale(LanguageStrings.CurrentLanguage) & " (1:4)"
                    Case 3
                        _currTabPage(3) = TabPage4b
                        midnightCheckBoxes(3).Checked = True
                        quanorexTab4.Text = LanguageStrings.StrProfiloSpeciale(LanguageStrings.CurrentLanguage) & " (2:4)"
                End Select
            Else
                Select Case index
                    Case 0
                        _currTabPage(0) = TabPage1
                        midnightCheckBoxes(0).Checked = False
                        midnightCheckBoxes(0).Visible = False
                        ' In the normal layout the first profile gets the switch-on caption rather
                        ' than the plain profile caption.
                        quanorexTab1.Text = LanguageStrings.StrProfiloAccensione(LanguageStrings.CurrentLanguage) & subcaption
                    Case 1
                        _currTabPage(1) = TabPage2
                        midnightCheckBoxes(1).Checked = False
                        quanorexTab2.Text = LanguageStrings.StrProfilo(LanguageStrings.CurrentLanguage) & " (2:3)"
                    Case 2
                        _currTabPage(2) = TabPage3
                        midnightCheckBoxes(2).Checked = False
                        quanorexTab3.Text = LanguageStrings.StrProfilo(LanguageStrings.CurrentLanguage) & " (1:4)"
                    Case 3
                        _currTabPage(3) = TabPage4
                        midnightCheckBoxes(3).Checked = False
                        quanorexTab4.Text = LanguageStrings.StrProfilo(LanguageStrings.CurrentLanguage) & " (2:4)"
                End Select
            End If
            ArrangeQuanorexTabs()
            ' The layout is chosen from this profile's midnight checkbox, as it stands after the
            ' branch above.
            If midnightCheckBoxes(index).Checked Then
                secondProfile = True
            End If
            ' Only the low seven bits count as intervals, so 128 + 6 gives 6.
            num_intervals = Myprofiles(index).IntervalNum And &H7F
            For i = 0 To 5
                If i < num_intervals Then
                    dimmer_value(i) = Myprofiles(index).DimmingValue(i)
                Else
                    dimmer_value(i) = -1
                End If
            Next
            ' Slot 0 becomes MAGIC_VALUE, so it fails the "below MAGIC_VALUE" test and never gets
            ' a left panel. Slots 1 and 2 are forced to zero or less, so they never pass the
            ' "positive" test for the right flow. Example: stored durations 30, 40, -20, 50, 60
            ' become MAGIC_VALUE, -40, -20, 50, 60.
            If secondProfile Then
                MinuteDuration(0) = DimPanelEdit.MAGIC_VALUE
                For i = 1 To 4
                    If i < 3 And secondProfile Then
                        If Myprofiles(index).MinuteDuration(i) < 0 Then
                            MinuteDuration(i) = Myprofiles(index).MinuteDuration(i)
                        Else
                            MinuteDuration(i) = -Myprofiles(index).MinuteDuration(i)
                        End If
                    Else
                        MinuteDuration(i) = Myprofiles(index).MinuteDuration(i)
                    End If
                Next
            Else
                For i = 0 To 4
                    MinuteDuration(i) = Myprofiles(index).MinuteDuration(i)
                Next
            End If
            ' The same right-alignment into temp_minute_duration as in the standard loader, using
            ' the rewritten durations.
            For i = 0 To (6 - num_intervals - 1)
                temp_minute_duration(i) = 0
            Next
            k = 0
            For y = i To 4
                temp_minute_duration(y) = MinuteDuration(k)
                k = k + 1
            Next
            ReDim PreviuosDim(index)(5)
            For i = 0 To 5
                PreviuosDim(index)(i) = -1
            Next
            y = 0
            If (secondProfile) Then
                For i = 0 To 5
                    PreviuosDim(index)(y) = dimmer_value(i)
                    y = y + 1
                Next
            Else
                For i = num_intervals - 1 To 0 Step -1
                    PreviuosDim(index)(y) = dimmer_value(i)
                    y = y + 1
                Next
            End If
            mytrackbar1 = Mtrackbar61
            panelFlow = Flow1
            changeFlow = Flow1
            Select Case index
                Case 0
                    If (Not secondProfile) Then
                        mytrackbar1 = Mtrackbar61
                        panelFlow = Flow1
                    Else
                        panelFlow = FlowSX1b
                        changeFlow = FlowDX1b
                    End If
                Case 1
                    If (Not secondProfile) Then
                        mytrackbar1 = Mtrackbar62
                        panelFlow = Flow2
                    Else
                        panelFlow = FlowSX2b
                        changeFlow = FlowDX2b
                    End If
                Case 2
                    If (Not secondProfile) Then
                        mytrackbar1 = Mtrackbar63
                        panelFlow = Flow3
                    Else
                        panelFlow = FlowSX3b
                        changeFlow = FlowDX3b
                    End If
                Case 3
                    If (Not secondProfile) Then
                        mytrackbar1 = Mtrackbar64
                        panelFlow = Flow4
                    Else
                        panelFlow = FlowSX4b
                        changeFlow = FlowDx4b
                    End If
            End Select

            ' The flows are rebuilt as in the standard loader, but every panel here calls
            ' DisableRemove, so the MyRemoved handlers attached below cannot be triggered from
            ' these panels.
            If (secondProfile) Then
                panelFlow.Controls.Clear()
                changeFlow.Controls.Clear()
                DimPE2 = New DimPanelEdit
                DimPE2.Size = New Size(110, 87)
                DimPE2.MyTitle = LanguageStrings.StrFinoAltermine(LanguageStrings.CurrentLanguage)
                DimPE2.MyValue = Me.dimmer_value(num_intervals - 1)
                DimPE2.DisableRemove()
                DimPE2.DisableMinChanges = True
                changeFlow.Controls.Add(DimPE2)
                AddHandler DimPE2.MyValueChanged, AddressOf DimPanelEdit_Changed
                AddHandler DimPE2.MyMinutesValueChanged, AddressOf DimPanelEdit_Changed

                DimPE3 = New DimPanelEdit
                DimPE3.Size = New Size(110, 87)
                DimPE3.MyTitle = LanguageStrings.StrDallInizio(LanguageStrings.CurrentLanguage)
                DimPE3.MyValue = Me.dimmer_value(0)
                DimPE3.MyMinutesValue = DimPanelEdit.MAGIC_VALUE
                DimPE3.DisableRemove()
                DimPE3.DisableMinChanges = True
                panelFlow.Controls.Add(DimPE3)
                AddHandler DimPE3.MyValueChanged, AddressOf DimPanelEdit_Changed
                AddHandler DimPE3.MyMinutesValueChanged, AddressOf DimPanelEdit_Changed

                y = 1
                For i = 0 To num_intervals - 2
                    If (MinuteDuration(i) < DimPanelEdit.MAGIC_VALUE) Then
                        DimPE = New DimPanelEdit
                        DimPE.Size = New Size(110, 87)
                        If (Not penDrive.CloModeEnabled) Then
                            DimPE.MinValue = 2
                        End If
                        DimPE.MyMinutesValue = MinuteDuration(i)
                        DimPE.DisableRemove()
                        AddHandler DimPE.MyRemoved, AddressOf DimPanelEdit1_MyRemovedSx
                        AddHandler DimPE.MyValueChanged, AddressOf DimPanelEdit_Changed
                        AddHandler DimPE.MyMinutesValueChanged, AddressOf DimPanelEdit_Changed
                        panelFlow.Controls.Add(DimPE)
                        panelFlow.Controls.SetChildIndex(DimPE, 0)
                        DimPE.MyValue = dimmer_value(y)
                        y = y + 1
                    End If
                    If (MinuteDuration(i) > 0) Then
                        DimPE4 = New DimPanelEdit
                        DimPE4.Size = New Size(110, 87)
                        If (Not penDrive.CloModeEnabled) Then
                            DimPE4.MinValue = 2
                        End If
                        DimPE4.MyMinutesValue = MinuteDuration(i)
                        DimPE4.DisableRemove()
                        AddHandler DimPE4.MyRemoved, AddressOf DimPanelEdit1_MyRemovedDx
                        AddHandler DimPE4.MyValueChanged, AddressOf DimPanelEdit_Changed
                        AddHandler DimPE4.MyMinutesValueChanged, AddressOf DimPanelEdit_Changed
                        changeFlow.Controls.Add(DimPE4)
                        changeFlow.Controls.SetChildIndex(DimPE4, 1)
                        DimPE4.MyValue = dimmer_value(y)
                        y = y + 1
                    End If
                Next
            Else
                ' The gaps and the DimPanel update follow the same arithmetic as the normal layout
                ' of the standard loader.
                gap6 = (1000 - temp_minute_duration(0) - temp_minute_duration(1) - temp_minute_duration(2) - temp_minute_duration(3) - temp_minute_duration(4)) / 10
                If (gap6 < 0) Then
                    gap6 = 0
                End If
                mytrackbar1.Gap6 = gap6
                mytrackbar1.Gap5 = temp_minute_duration(4) / 10
                mytrackbar1.Gap4 = temp_minute_duration(3) / 10
                mytrackbar1.Gap3 = temp_minute_duration(2) / 10
                mytrackbar1.Gap2 = temp_minute_duration(1) / 10
                mytrackbar1.Gap1 = 100 - mytrackbar1.Gap6 - mytrackbar1.Gap5 - mytrackbar1.Gap4 - mytrackbar1.Gap3 - mytrackbar1.Gap2
                For i = 0 To panelFlow.Controls.Count - 1
                    pDim = CType(panelFlow.Controls.Item(i), DimPanel)
                    pDim.MyValue = PreviuosDim(index)(i)
                    If (i <> 0) Then
                        pDim.MyDuration = temp_minute_duration(5 - i)
                    End If
                Next
            End If
        Finally
            ' The CLO-mode minimum is reapplied on every exit, as in the standard loader.
            SetDimmingPanelsMinimumValue(penDrive.CloModeEnabled)
        End Try

    End Sub

    Private Sub Handler_Test(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdArchivio.LocationChanged, cloParamsOkButton.LocationChanged

    End Sub

End Class
