' Event handlers and layout helpers for the main window: they react to user clicks, to tab-page
' resizes and to the USB pen's connect, disconnect, read and error events, and they move the form
' between screens by calling PhaseGo. Pen events and buttons share form state: mode,
' modificationEnabled, Myprofiles, the CLO configuration objects and backButtonMode. Any operation
' that reaches the pen first disables the current window, and the Connected, ReadDone or Error
' handler later enables it again. Resize handlers place controls by hand, centring them or pinning
' them at fixed pixel margins.
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form


#Region "GUI Handlers"


#Region "Paint"

    ''' <summary>
    ''' Paints the status strip by hand: a solid fill with the form's gray color, then a one-pixel
    ''' light grey line along the top edge, from x = 0 to the panel width, that sets it apart from
    ''' the content above.
    ''' </summary>
    Private Sub Handler_StatusStripPanelPaintBackground(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles statusStripPanel.Paint

        Using b As New SolidBrush(quanorexGrayColor)
            e.Graphics.FillRectangle(b, statusStripPanel.DisplayRectangle)
        End Using

        Using p As New Pen(Color.FromArgb(200, 200, 200))
            e.Graphics.DrawLine(p, New Point(0, 0), New Point(statusStripPanel.DisplayRectangle.Width, 0))
        End Using

    End Sub
#End Region

#Region "Profiles"

#Region "Select Profile Tab"

    ''' <summary>
    ''' The four midnight checkboxes map to profile tab indexes 0 to 3, the same order as the
    ''' midnightCheckBoxes array used in the pen Connected handler.
    ''' </summary>
    Private Sub MidnightCheckBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles midnightCheckBox1.Click
        ManageProfileTabSwitch(0)
    End Sub

    Private Sub MidnightCheckBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles midnightCheckBox2.Click
        ManageProfileTabSwitch(1)
    End Sub

    Private Sub MidnightCheckBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles midnightCheckBox3.Click
        ManageProfileTabSwitch(2)
    End Sub

    Private Sub MidnightCheckBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles midnightCheckBox4.Click
        ManageProfileTabSwitch(3)
    End Sub

#End Region

#End Region

#Region "Files"

    ''' <summary>
    ''' Returns the files in path whose names end with any of the '|'-separated extensions in
    ''' searchPattern, merged and sorted. For example ".txt|.csv" runs two searches, "*.txt" and
    ''' "*.csv", and the combined list is sorted as strings. A file that matches more than one
    ''' pattern is added once per match.
    ''' </summary>
    Public Shared Function GetFiles(ByVal path As String, ByVal searchPattern As String, ByVal currSearchOption As System.IO.SearchOption) As String()
        Dim fileList As List(Of String)
        Dim extensions As String()
        Dim extension As String

        ' Each piece gets a leading "*", so the pattern pieces must be suffixes such as ".xml",
        ' not full wildcards.
        extensions = searchPattern.Split("|"c)
        fileList = New List(Of String)

        For Each extension In extensions
            fileList.AddRange(System.IO.Directory.GetFiles(path, "*" & extension, currSearchOption))
        Next

        ' Sorting puts results from separate extension searches into a single ordered list instead
        ' of grouping them by extension.
        fileList.Sort()
        Return fileList.ToArray()
    End Function

#End Region

#Region "Enable"


    ''' <summary>
    ''' A request to enable succeeds only while the pen reports Connected, so callers can pass True
    ''' without checking the connection themselves. Passing False always disables every control
    ''' touched here.
    ''' </summary>
    Private Sub EnablePenDriveController(ByVal flag As Boolean)
        flag = flag And penDrive.Status = ralroTix.UsbPenProfiler.ConnectionStatus.Connected

        cmdUpdate.Enabled = flag

        EnablePenButton(flag)

        ' The CLO-specific controls also need the pen to support CLO mode. Both operands of And
        ' are always evaluated.
        cloResultsTable.UsbButtonEnabled = flag And penDrive.CloModeEnabled
        cloParamsEraseButton.Enabled = flag And penDrive.CloModeEnabled

    End Sub



#End Region

#Region "US Led Marrone"
    ''' <summary>
    ''' The setter refreshes the version label as Major.Minor, for example 2.5 gives "2.5", and the
    ''' product label. If appVersion is not set yet it returns before storing the value, so the
    ''' getter keeps returning the old value.
    ''' </summary>
    Private Property Evvanix() As Boolean

        Set(ByVal value As Boolean)
            If appVersion Is Nothing Then Return

            versionLabel.Text = appVersion.Major & "." & appVersion.Minor

            _evvanix = value
            Lver.Text = ralroTix.AssemblyInfo.AssemblyProduct
        End Set
        Get
            Return _evvanix
        End Get

    End Property


#End Region

#End Region

#Region "Membri Statici"

#Region "GUI Handler"
#Region "GUI Handler - Paint"

    Private Sub Handler_TabControl1SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub


    ''' <summary>
    ''' Keeps the header horizontally centred in its parent each time its text changes, using the
    ''' measured width of the rendered text. For example, a parent 600 wide and text 200 wide place
    ''' the label at x = 200, with Y unchanged.
    ''' </summary>
    Private Sub NewConfigurationHeaderLabel_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles newConfigurationHeaderLabel.TextChanged
        'Centre the label
        With CType(sender, Label)
            .Location = New Point((.Parent.Width - TextRenderer.MeasureText(.Text, .Font).Width) / 2, .Location.Y)
        End With
    End Sub

#Region "Resize"

    ''' <summary>
    ''' The layout is skipped when both width and height are zero. CBool of a nonzero Integer is
    ''' True, so the layout runs as soon as either dimension is nonzero.
    ''' </summary>
    Private Sub CloInputParamsTabPage_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        With CType(sender, Control)
            If CBool(.Width) Or CBool(.Height) Then


                ' Buttons are arranged first, then cloParamsTable is centred horizontally in the
                ' tab page, keeping its Y.
                ArrangeCloParamsPanelButton()

                cloParamsTable.Location = New Point((.Width - cloParamsTable.Width) / 2, cloParamsTable.Location.Y)

            End If
        End With
    End Sub

    ''' <summary>
    ''' Centres the two buttons as a group with an 80-pixel gap between them, and puts each caption
    ''' 30 pixels below its button. With two 200-wide buttons on a 1000-wide page the group is 480
    ''' wide, startX is 260 and the second button lands at 260 + 280 = 540.
    ''' </summary>
    Private Sub ProductSelectionTabPage_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        With CType(sender, Control)
            Dim myWidth As Integer = withProductCodeButton.Width + noProductCodeButton.Width + 80
            ' Dividing with / gives a Double that is rounded when stored in an Integer, so an odd
            ' remainder such as 260.5 becomes 260 by banker's rounding.
            Dim startX As Integer = (.Width - myWidth) / 2

            ' From here myWidth is reused as the running offset from startX, not as the group
            ' width.
            myWidth = 0

            withProductCodeButton.Location = New Point(startX + myWidth, withProductCodeButton.Location.Y)
            myWidth = myWidth + withProductCodeButton.Width + 80
            noProductCodeButton.Location = New Point(startX + myWidth, noProductCodeButton.Location.Y)

            withProductCodeLabel.Location = New Point(withProductCodeButton.Location.X, withProductCodeButton.Location.Y + withProductCodeButton.Height + 30)
            noProductCodeLabel.Location = New Point(noProductCodeButton.Location.X, noProductCodeButton.Location.Y + noProductCodeButton.Height + 30)
        End With
    End Sub
    ''' <summary>
    ''' The left group is pinned 50 pixels from the left edge and the right group 50 pixels from the
    ''' right edge, so only the right group moves when the page width changes. For example, Panel2
    ''' 100 wide puts standardModeButton at 170, and if that button is 200 wide cloModeButton goes
    ''' to 170 + 250 = 420.
    ''' </summary>
    Private Sub SelectModeTabPage_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        With CType(sender, Control)

            Dim buttonX As Integer

            Panel2.Location = New Point(50, Panel2.Location.Y)
            buttonX = 50 + Panel2.Width + 20
            standardModeButton.Location = New Point(buttonX, standardModeButton.Location.Y)
            ' Label7 and Label10 sit 5 pixels left of their buttons, while Label8 and Label9 align
            ' exactly with theirs.
            Label7.Location = New Point(buttonX - 5, Label7.Location.Y)
            Label8.Location = New Point(buttonX, Label8.Location.Y)

            buttonX = buttonX + (50 + standardModeButton.Width)
            cloModeButton.Location = New Point(buttonX, cloModeButton.Location.Y)


            ' On a 1000-wide page with a 150-wide penButton the button goes to x = 850, and a
            ' 100-wide Panel3 then sits at 850 - 120 = 730.
            buttonX = .Width - 50 - penButton.Width
            penButton.Location = New Point(buttonX, penButton.Location.Y)
            Label9.Location = New Point(buttonX, Label9.Location.Y)
            Label10.Location = New Point(buttonX - 5, Label10.Location.Y)


            buttonX = buttonX - (20 + Panel3.Width)
            Panel3.Location = New Point(buttonX, Panel3.Location.Y)

        End With
    End Sub


#End Region


#End Region
#End Region
#Region "GUI Handler - Paint"

    ''' <summary>
    ''' Centres the info label and splits the grid width between its five columns by percentage. For
    ''' a grid 1000 wide, columns 0, 2 and 3 get 150, 200 and 300 pixels. Column 1 gets MINUTE_GRANA
    ''' percent of the width.
    ''' </summary>
    Private Sub ImportConfigTabPage_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs)
        LadditionalInfo.Location = New System.Drawing.Point((LadditionalInfo.Parent.Width - LadditionalInfo.Width) / 2, LadditionalInfo.Location.Y)
        dataGrid1.Columns(0).Width = (dataGrid1.Width * 15) / 100
        dataGrid1.Columns(1).Width = (dataGrid1.Width * MINUTE_GRANA) / 100
        dataGrid1.Columns(2).Width = (dataGrid1.Width * 20) / 100
        dataGrid1.Columns(3).Width = (dataGrid1.Width * 30) / 100
        ' The last column takes whatever width is left after the other four, so the columns fill
        ' the grid exactly even after rounding.
        dataGrid1.Columns(4).Width = dataGrid1.Width - dataGrid1.Columns(0).Width - dataGrid1.Columns(1).Width - dataGrid1.Columns(2).Width - dataGrid1.Columns(3).Width
    End Sub
    ''' <summary>
    ''' Centres three buttons with 80-pixel gaps, ordered left to right as web, new and PC, with
    ''' each caption 30 pixels below its button. With three 150-wide buttons on a 1000-wide page the
    ''' group is 610 wide, startX is 195 and the buttons land at 195, 425 and 655.
    ''' </summary>
    Private Sub CloMenuTabPage_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        With CType(sender, Control)
            Dim myWidth As Integer = cloMenuPCButton.Width + cloMenuNewButton.Width + cloMenuWebButton.Width + 160
            Dim startX As Integer = (sender.Width - myWidth) / 2

            myWidth = 0

            cloMenuWebButton.Location = New Point(startX + myWidth, cloMenuWebButton.Location.Y)
            myWidth = myWidth + cloMenuWebButton.Width + 80

            cloMenuNewButton.Location = New Point(startX + myWidth, cloMenuNewButton.Location.Y)
            myWidth = myWidth + cloMenuNewButton.Width + 80

            cloMenuPCButton.Location = New Point(startX + myWidth, cloMenuPCButton.Location.Y)

            cloMenuWebLabel.Location = New Point(cloMenuWebButton.Location.X, cloMenuWebButton.Location.Y + cloMenuWebButton.Height + 30)
            cloMenuPCLabel.Location = New Point(cloMenuPCButton.Location.X, cloMenuPCButton.Location.Y + cloMenuPCButton.Height + 30)
            cloMenuNewLabel.Location = New Point(cloMenuNewButton.Location.X, cloMenuNewButton.Location.Y + cloMenuNewButton.Height + 30)

        End With
    End Sub

    ''' <summary>
    ''' Centres every direct child of the language page horizontally and leaves each one's Y
    ''' unchanged.
    ''' </summary>
    Private Sub LanguageTabPage_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ctrl As Control
        With CType(sender, Control)
            For Each ctrl In .Controls
                ctrl.Location = New Point((.Width - ctrl.Width) / 2, ctrl.Location.Y)
            Next
        End With
    End Sub

#End Region
#Region "GUI Handler - UsbProfiler"

    ''' <summary>
    ''' Drawing of the profile tab control is suspended at the start and resumed at the end, around
    ''' the batch of visibility and state changes. Any early exit added here must still reach the
    ''' resume call.
    ''' </summary>
    Private Sub Handler_UsbPenProfilerDisconnected(ByVal sender As Object, ByVal e As System.EventArgs)
        NativeMethods.SuspendDrawing(dimProfilesTabControl)
        Dim i As Integer

        ' With no pen attached, all midnight checkboxes are shown again and the CLO mode button is
        ' enabled, undoing the limits the Connected handler set from the pen's capabilities.
        For i = 0 To midnightCheckBoxes.Length - 1
            midnightCheckBoxes(i).Visible = True
            midnightCheckBoxes(i).Enabled = True
        Next

        EnableCloModeButton(True)
        SetDimmingPanelsMinimumValue(True)

        ' Passing False disables the pen controls whatever the connection status is.
        EnablePenDriveController(False)
        LprogId.Text = penDrive.Name

        NativeMethods.ResumeDrawing(dimProfilesTabControl)

    End Sub

    ''' <summary>
    ''' Each known error code shows a localized error dialog modally, then clears
    ''' modificationEnabled and re-enables the window that was disabled while the pen operation ran.
    ''' For a code not listed here nothing happens, so the window stays in whatever enabled state it
    ''' had.
    ''' </summary>
    Private Sub Handler_UsbPenProfilerError(ByVal sender As Object, ByVal e As ralroTix.UsbPenProfiler.ErrorEventArgs)
        Select Case e.Code

            Case ralroTix.UsbPenProfiler.ErrorCodes.PortOpenError

                Using msg As New QuanorexMessageBox
                    msg.Mode = QuanorexDialogMode.SimpleDialog
                    msg.Header = LanguageStrings.StrError(LanguageStrings.CurrentLanguage)
                    msg.Msg = LanguageStrings.StrUnableToOpenCom(LanguageStrings.CurrentLanguage)
                    msg.MyShowDialog(Me)
                End Using

                modificationEnabled = False
                EnableCurrentWindow(True)

            Case ralroTix.UsbPenProfiler.ErrorCodes.CommunicationError

                Using msg As New QuanorexMessageBox
                    msg.Mode = QuanorexDialogMode.SimpleDialog
                    msg.Header = LanguageStrings.StrError(LanguageStrings.CurrentLanguage)
                    msg.Msg = LanguageStrings.StrUsbCommunicationError(LanguageStrings.CurrentLanguage)
                    msg.MyShowDialog(Me)
                End Using

                modificationEnabled = False
                EnableCurrentWindow(True)

            Case ralroTix.UsbPenProfiler.ErrorCodes.EraseError

                Using msg As New QuanorexMessageBox
                    msg.Header = LanguageStrings.StrError(LanguageStrings.CurrentLanguage)
                    msg.Msg = LanguageStrings.StrEraseError(LanguageStrings.CurrentLanguage)
                    msg.StartPosition = FormStartPosition.CenterParent
                    msg.Mode = QuanorexDialogMode.SimpleDialog
                    msg.MyShowDialog(Me)
                End Using

                modificationEnabled = False
                EnableCurrentWindow(True)

            Case ralroTix.UsbPenProfiler.ErrorCodes.DataNotValid

                Using msg As New QuanorexMessageBox
                    msg.Header = LanguageStrings.StrError(LanguageStrings.CurrentLanguage)
                    msg.Msg = LanguageStrings.StrDataNotValid(LanguageStrings.CurrentLanguage)
                    msg.StartPosition = FormStartPosition.CenterParent
                    msg.Mode = QuanorexDialogMode.SimpleDialog
                    msg.MyShowDialog(Me)
                    modificationEnabled = False
                    EnableCurrentWindow(True)
                End Using

            Case ralroTix.UsbPenProfiler.ErrorCodes.WriteFromUsbError

                Using msg As New QuanorexMessageBox
                    msg.Mode = QuanorexDialogMode.SimpleDialog
                    msg.StartPosition = FormStartPosition.CenterParent
                    msg.Header = LanguageStrings.StrError(LanguageStrings.CurrentLanguage)
                    msg.Msg = LanguageStrings.StrWriteError(LanguageStrings.CurrentLanguage)
                    msg.MyShowDialog(Me)
                End Using
                ' A write failure in CLO mode also returns to the CLO results screen, so the user
                ' can retry from the data they had.
                modificationEnabled = False

                EnableCurrentWindow(True)
                If Me.IsCloMode Then Me.PhaseGo(EnumPhase.PHASE_SHOW_CLO_RESULTS)

            Case ralroTix.UsbPenProfiler.ErrorCodes.ReadFromUsbError

                Using msg As New QuanorexMessageBox
                    msg.Mode = QuanorexDialogMode.SimpleDialog
                    msg.StartPosition = FormStartPosition.CenterParent
                    msg.Header = LanguageStrings.StrError(LanguageStrings.CurrentLanguage)
                    msg.Msg = LanguageStrings.StrReadError(LanguageStrings.CurrentLanguage)
                    msg.MyShowDialog(Me)
                End Using
                modificationEnabled = False
                EnableCurrentWindow(True)

            Case ralroTix.UsbPenProfiler.ErrorCodes.TypeError

                Using msg As New QuanorexMessageBox
                    msg.Header = LanguageStrings.StrError(LanguageStrings.CurrentLanguage)
                    msg.Msg = LanguageStrings.StrTypeError(LanguageStrings.CurrentLanguage)
                    msg.StartPosition = FormStartPosition.CenterParent
                    msg.Mode = QuanorexDialogMode.SimpleDialog
                    msg.MyShowDialog(Me)
                End Using

                ' After a type error the program label is refreshed from the pen's current name.
                LprogId.Text = penDrive.Name
                modificationEnabled = False
                EnableCurrentWindow(True)

            Case ralroTix.UsbPenProfiler.ErrorCodes.InvalidFileFromPen

                Using msg As New QuanorexMessageBox
                    msg.Header = LanguageStrings.StrError(LanguageStrings.CurrentLanguage)
                    msg.Msg = LanguageStrings.StrInvalidFileFromUsb(LanguageStrings.CurrentLanguage)
                    msg.StartPosition = FormStartPosition.CenterParent
                    msg.Mode = QuanorexDialogMode.SimpleDialog
                    msg.MyShowDialog(Me)
                End Using

                modificationEnabled = False
                EnableCurrentWindow(True)

        End Select
    End Sub

    ''' <summary>
    ''' Runs after a pen finishes connecting. It adapts the UI to the pen's capabilities, falls back
    ''' when the loaded configuration does not fit the pen, then re-enables the window that the
    ''' Connecting handler disabled.
    ''' </summary>
    Private Sub Handler_UsbPenProfilerConnected(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not penDrive.CloModeEnabled Then EnableCloModeButton(False)
        LprogId.Text = penDrive.Name
        Dim i As Integer, shouldCheck As Boolean

        ' Midnight checkboxes are both shown and enabled only when the pen supports midnight mode.
        For i = 0 To midnightCheckBoxes.Length - 1
            midnightCheckBoxes(i).Visible = penDrive.MidnightModeEnabled
            midnightCheckBoxes(i).Enabled = penDrive.MidnightModeEnabled
        Next

        ' When the current standard profile does not fit the pen, the user is told, the form
        ' resets to defaults and the management screen is shown. In CLO mode the form instead
        ' returns to mode selection. In any other mode no fallback runs and the dimming panel
        ' minimum is not updated.
        If Not CheckPenCompatibility() Then
            If mode = ralroTix.UsbPenProfiler.ConfigType.STANDARD_PROFILE Then
                Using myMsgBox As New QuanorexMessageBox
                    myMsgBox.Header = ""
                    myMsgBox.Msg = LanguageStrings.StrProfileNotCompatible(LanguageStrings.CurrentLanguage)
                    myMsgBox.Mode = QuanorexDialogMode.SimpleDialog
                    myMsgBox.ShowDialog(Me)
                End Using

                SetDimmingPanelsMinimumValue(penDrive.CloModeEnabled)

                ComposeDefault()

                ' On the standard profile window only the last checkbox is forced on: with four
                ' boxes, shouldCheck is True only for index 3. ManageProfileTabSwitch runs only
                ' for boxes whose state actually changed.
                For i = 0 To midnightCheckBoxes.Length - 1
                    If currWindow = WindowEnum.StandardProfileWindow Then
                        shouldCheck = i = midnightCheckBoxes.Length - 1
                        If midnightCheckBoxes(i).Checked <> shouldCheck Then
                            midnightCheckBoxes(i).Checked = shouldCheck
                            ManageProfileTabSwitch(i)
                        End If
                    End If

                Next

                PhaseGo(EnumPhase.PHASE_SHOW_MANAGEMENT)

            ElseIf IsCloMode() Then
                Using myMsgBox As New QuanorexMessageBox
                    myMsgBox.Header = ""
                    myMsgBox.Msg = LanguageStrings.StrCloNotAvailable(LanguageStrings.CurrentLanguage)
                    myMsgBox.Mode = QuanorexDialogMode.SimpleDialog
                    myMsgBox.ShowDialog(Me)
                End Using

                SetDimmingPanelsMinimumValue(penDrive.CloModeEnabled)


                PhaseGo(EnumPhase.PHASE_SHOW_SELECTION_FORM)

            End If

        Else
            SetDimmingPanelsMinimumValue(penDrive.CloModeEnabled)

        End If


        ' Both calls run on every path, including after the fallback screens, so the window is
        ' never left disabled after a connection.
        EnableCurrentWindow(True)

        EnablePenDriveController(True)


    End Sub

    ''' <summary>
    ''' Disables the window while the pen connects. The Connected or Error handler enables it again.
    ''' </summary>
    Private Sub Handler_UsbPenProfilerConnecting(ByVal sender As Object, ByVal e As System.EventArgs)
        EnableCurrentWindow(False)
    End Sub

    ''' <summary>
    ''' Copies the data read from the pen into form state, then opens the screen that matches the
    ''' loaded configuration type. Coordinate inversion is reset to False before the type-specific
    ''' branch.
    ''' </summary>
    Private Sub Handler_UsbPenProfilerReadDone(ByVal Sender As Object, ByVal e As System.EventArgs)
        configName.ConfigName = penDrive.ConfigName
        LconfigName.Text = configName.ConfigName

        Myprofiles = penDrive.Profiles
        MyMappoint = penDrive.Mappoint
        MyDiff = penDrive.Diff
        MyDeltaFromSunset = penDrive.Deltas
        mode = penDrive.LoadedConfigType
        CoordinateInvertite = False

        ' Reading CLO data needs a database version. Without one every copied value is discarded,
        ' the profiles become a fresh four-slot array (indexes 0 to 3) and the handler exits after
        ' re-enabling the window.
        If IsCloMode() AndAlso dbVersion Is Nothing Then
            Using myMsgBox As New QuanorexMessageBox
                myMsgBox.Header = LanguageStrings.StrError(LanguageStrings.CurrentLanguage)
                myMsgBox.Mode = QuanorexDialogMode.SimpleDialog
                myMsgBox.Msg = LanguageStrings.StrUnableToParseCloData(LanguageStrings.CurrentLanguage)
                myMsgBox.MyShowDialog(Me)
            End Using
            configName.ConfigName = ""
            LconfigName.Text = configName.ConfigName
            MyDiff = Nothing
            MyDeltaFromSunset = Nothing
            mode = Nothing
            Myprofiles = New ralroTix.ProfileFile(3) {}
            MyMappoint = Nothing
            cloConfig = Nothing
            cpiConfig = Nothing
            cpiBasicConfig = Nothing
            cloConfigEff = Nothing
            cpiConfigEff = Nothing
            cpiBasicConfigEff = Nothing
            EnableCurrentWindow(True)
            Exit Sub

        End If


        If mode = ralroTix.UsbPenProfiler.ConfigType.STANDARD_PROFILE Then
            InvertiCoordinateMAC(True)
            modificationEnabled = False
            PhaseGo(EnumPhase.PHASE_SHOW_MANAGEMENT)


        ElseIf IsCloMode() Then
            ' Six configurations are prepared: cloConfig comes from the pen with its OutputData
            ' cleared, and five are new ones built from dbVersion. Each slot gets fixed CPI and
            ' Economic flags.
            cloPanelMode = CloParametersPanelMode.ReadMode
            InvertiCoordinateMAC(True)
            Try
                InputParam = Nothing
                InputParam = New OptmizerRequest
                cloConfig = penDrive.CloConfig
                cloConfig.OutputData = Nothing
                cpiConfig = New ralroTix.CloConfiguration(dbVersion)
                cpiBasicConfig = New ralroTix.CloConfiguration(dbVersion)
                cloConfigEff = New ralroTix.CloConfiguration(dbVersion)
                cpiConfigEff = New ralroTix.CloConfiguration(dbVersion)
                cpiBasicConfigEff = New ralroTix.CloConfiguration(dbVersion)
                cloConfig.CPI = False
                cpiConfig.CPI = True
                cpiBasicConfig.CPI = True
                cloConfig.Economic = True
                cpiConfig.Economic = True
                cpiBasicConfig.Economic = True
                cloConfigEff.CPI = False
                cpiConfigEff.CPI = True
                cpiBasicConfigEff.CPI = True
                cloConfigEff.Economic = False
                cpiConfigEff.Economic = False
                cpiBasicConfigEff.Economic = False
                ' The pen's configuration then replaces the slot that matches its own flags:
                ' Economic and CPI go to cpiConfig, Economic only to cloConfig, CPI only to
                ' cpiConfigEff, and neither to cloConfigEff. The two basic slots always stay new.
                If penDrive.CloConfig.Economic Then
                    If penDrive.CloConfig.CPI Then
                        cpiConfig = penDrive.CloConfig

                    Else
                        cloConfig = penDrive.CloConfig
                    End If
                Else
                    If penDrive.CloConfig.CPI Then
                        cpiConfigEff = penDrive.CloConfig

                    Else
                        cloConfigEff = penDrive.CloConfig
                    End If

                End If

                LoadCloConfiguration()
                modificationEnabled = False
                PhaseGo(EnumPhase.PHASE_SHOW_CLO_INPUT_PARAMS_READ_MODE)
            Catch ex As UnmatchedDbVersionException
                modificationEnabled = False
                configName.ConfigName = ""
                LconfigName.Text = configName.ConfigName
                mode = Nothing
            End Try

        End If
        EnableCurrentWindow(True)


    End Sub


#End Region
#Region "GUI Handler - User Interaction"
    ''' <summary>
    ''' The border is drawn only while the form is at its reference size mySize. The off-screen
    ''' bitmap is rebuilt on each such paint, and the previous one is disposed first.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
        MyBase.OnPaintBackground(e)

        If Me.Width = mySize.Width And Me.Height = mySize.Height Then
            If Not offScreenBmp Is Nothing Then
                offScreenBmp.Dispose()
            End If
            offScreenBmp = New Bitmap(Me.Width, Me.Height, Imaging.PixelFormat.Format32bppPArgb)

            ' create new graphics from buffer
            Using offscreen As Graphics = Graphics.FromImage(offScreenBmp)

                ' Width and height minus one keep the right and bottom edges inside the form. At
                ' 800 wide the vertical edges fall at x = 0 and x = 799.
                e.Graphics.DrawRectangle(Pens.Black, New Rectangle(New Point(0), New Size(Me.Width - 1, Me.Height - 1)))

            End Using

            e.Graphics.DrawImage(offScreenBmp, 0, 0)
        End If

    End Sub

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        MyBase.OnResize(e)
        ' Refresh forces an immediate full repaint, so the background border is redrawn at the new
        ' size instead of leaving stale edges.
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Entering standard mode: Back returns to mode selection, editing starts off, and the default
    ''' profiles are composed before the config name label and management screen are shown.
    ''' </summary>
    Private Sub SelectStandardModeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles standardModeButton.Click
        backButtonMode = BackButtonModeEnum.BackToSelectionModeMenu
        mode = ralroTix.UsbPenProfiler.ConfigType.STANDARD_PROFILE
        modificationEnabled = False

        ComposeDefault()

        LconfigName.Text = configName.ConfigName
        PhaseGo(EnumPhase.PHASE_SHOW_MANAGEMENT)
    End Sub

    Private Sub SelectCloModeButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cloModeButton.Click
        Cursor = Cursors.WaitCursor
        PhaseGo(EnumPhase.PHASE_SHOW_CLO_MENU)
    End Sub

    ''' <summary>
    ''' The window stays disabled while the pen file is read. The ReadDone or Error handler enables
    ''' it again.
    ''' </summary>
    Private Sub CloMenuPenButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles penButton.Click
        Cursor = Cursors.WaitCursor
        EnableCurrentWindow(False)

        PhaseGo(EnumPhase.PHASE_READ_FILE)
    End Sub

    Private Sub cloMenuWebButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cloMenuWebButton.Click
        ' Opens the web page with the system's default handler. Any failure, such as no browser
        ' being registered, is ignored.
        Try
            System.Diagnostics.Process.Start("http://streetware.example/")
        Catch
            ' Nothing to do   
        End Try

    End Sub
    Private Sub CloMenuNewButton_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        PhaseGo(EnumPhase.PHASE_SHOW_PRODUCT_CODE_SELECTION_MENU)
    End Sub

    ''' <summary>
    ''' Starts a new CLO configuration that is found by product code. It clears the parameter table,
    ''' marks the configuration unmodified, composes defaults and builds a new configuration from
    ''' dbVersion.
    ''' </summary>
    Private Sub WithProductCodeButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles withProductCodeButton.Click
        Cursor = Cursors.WaitCursor

        cloParamsTable.Clear()
        ConfigModified = False

        ComposeDefault()

        cloConfig = New ralroTix.CloConfiguration(dbVersion)

        PhaseGo(EnumPhase.PHASE_SHOW_CLO_PRODUCT_CODE_INPUT_PARAMS)

        Cursor = Cursors.Arrow
    End Sub

    ''' <summary>
    ''' Same reset as the product-code path, and it also re-initializes the profiles and gives the
    ''' parameter table a product list built from productLines so the user can pick a product.
    ''' </summary>
    Private Sub NoProductCodeButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles noProductCodeButton.Click
        Cursor = Cursors.WaitCursor
        cloParamsTable.Clear()
        Myprofiles.Initialize()
        ConfigModified = False

        ComposeDefault()

        cloConfig = New ralroTix.CloConfiguration(dbVersion)
        cloParamsTable.Products = New ralroTix.CDictionary(Of UInt16, String)(productLines)
        PhaseGo(EnumPhase.PHASE_SHOW_CLO_INPUT_PARAMS)
        Cursor = Cursors.Arrow
    End Sub

    ''' <summary>
    ''' Back hides itself and then goes to the screen stored in backButtonMode. If that value
    ''' matches no case, the button is still hidden and the screen stays the same.
    ''' </summary>
    Private Sub ToolstripLordalorButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles toolstripLordalorButton.Click
        toolstripLordalorButton.Visible = False
        Select Case backButtonMode
            Case BackButtonModeEnum.BackToLanguageMenu
                PhaseGo(EnumPhase.PHASE_LANGUAGE_CHOICE)

            Case BackButtonModeEnum.BackToSelectionModeMenu
                PhaseGo(EnumPhase.PHASE_SHOW_SELECTION_FORM)

            Case BackButtonModeEnum.BackToCloInputParamsMenu
                ' For the CLO input parameters, the table's current mode picks which of the three
                ' parameter screens to return to.
                If cloParamsTable.Mode = CloParametersPanelMode.FindProductMode Then
                    PhaseGo(EnumPhase.PHASE_SHOW_CLO_INPUT_PARAMS)
                ElseIf cloParamsTable.Mode = CloParametersPanelMode.InsertProductMode Then
                    PhaseGo(EnumPhase.PHASE_SHOW_CLO_PRODUCT_CODE_INPUT_PARAMS)
                ElseIf cloParamsTable.Mode = CloParametersPanelMode.ReadMode Then
                    PhaseGo(EnumPhase.PHASE_SHOW_CLO_INPUT_PARAMS_READ_MODE)
                End If

            Case BackButtonModeEnum.BackToCloNewConfigMenu
                PhaseGo(EnumPhase.PHASE_SHOW_PRODUCT_CODE_SELECTION_MENU)


            Case BackButtonModeEnum.BackToStandardProfileTab
                modificationEnabled = False
                PhaseGo(EnumPhase.PHASE_SHOW_MANAGEMENT)
            Case BackButtonModeEnum.BackToConfigManagerMenu
                PhaseGo(EnumPhase.PHASE_SHOW_SELECTION_FORM)
            Case BackButtonModeEnum.BackToCloMenuTab
                PhaseGo(EnumPhase.PHASE_SHOW_CLO_MENU)

        End Select
    End Sub

    Private Sub cloParametersOkLordalorButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cloParamsOkButton.Click
        Cursor = Cursors.WaitCursor

        ' Focus moves to the OK button before cloParamsTable is read, so any editor inside the
        ' table has lost focus first.
        cloParamsOkButton.Focus()
        ' A dimming configuration goes to the dimming screen with editing turned off. Otherwise
        ' the CLO results are shown.
        If cloParamsTable.Dimmeration Then
            modificationEnabled = False
            PhaseGo(EnumPhase.PHASE_SHOW_CLO_DIMMERATION)
        Else
            PhaseGo(EnumPhase.PHASE_SHOW_CLO_RESULTS)
        End If
        Cursor = Cursors.Arrow
    End Sub


    ''' <summary>
    ''' Importing from the PC sets CLO mode and records that the configuration comes from the PC
    ''' before the import screen opens.
    ''' </summary>
    Private Sub CloMenuPCButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cloMenuPCButton.Click
        mode = ralroTix.UsbPenProfiler.ConfigType.CLO
        readCloFromPC = True
        PhaseGo(EnumPhase.PHASE_IMPORT_CONFIGURATION)
    End Sub
#End Region
#End Region

End Class
