Imports System.Collections
Imports System.Collections.Generic
Imports System.IO
Imports System.Linq
Imports System.Reflection
Imports PenProfiler
Imports ralroTix

''' <summary>
''' Standard-mode jobs through MainForm's own code: the default configuration, profiles composed
''' from the trackbar and the midnight columns, tabs, coordinates, the archive, the pen's write,
''' read and plug; then the rules they rest on (key filters, FormSave's name, pen compatibility).
''' </summary>
<Collection("Program")>
Public Class StandardJobTests

    ''' <summary>
    ''' Drives MainForm through standard-mode jobs as a user would, calling its private handlers by
    ''' reflection, and checks the resulting profiles, sun tables, archive files, pen files and
    ''' input rules. GetField, SetField and CallMethod reach non-public members and are reused by
    ''' the other test classes; Phase parses names of MainForm's private nested EnumPhase; and Pump
    ''' runs the message loop until a condition holds or ten seconds pass, so the form's timers and
    ''' events get a chance to run. StandardForm sets the PenFolder setting before it builds a form,
    ''' waits for the idle status and, when a pen is given, for that pen's id, then presses the
    ''' standard-mode button. Pen folders are fresh temporary directories holding a usbpen.id file
    ''' that gives the name and capabilities. Flags finds instance members of any visibility, but
    ''' not Shared ones.
    ''' </summary>
    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public

    Friend Shared Function GetField(ByVal o As Object, ByVal name As String) As Object
        ' A field is tried first and a property second; a name matching neither makes GetProperty
        ' return Nothing, and the call then fails the test with a NullReferenceException.
        Dim fi As FieldInfo = o.GetType().GetField(name, Flags)
        If fi IsNot Nothing Then Return fi.GetValue(o)
        Return o.GetType().GetProperty(name, Flags).GetValue(o, Nothing)
    End Function

    Friend Shared Sub SetField(ByVal o As Object, ByVal name As String, ByVal value As Object)
        ' Only fields are handled; when the target is a structure, the value passed must be the
        ' whole boxed structure (see SetConfigNameToWrite).
        o.GetType().GetField(name, Flags).SetValue(o, value)
    End Sub

    Friend Shared Function CallMethod(ByVal o As Object, ByVal name As String, ByVal ParamArray args As Object()) As Object
        Try
            Return o.GetType().GetMethod(name, Flags).Invoke(o, args)
        Catch ex As TargetInvocationException
            ' Reflection wraps whatever the handler throws, so the inner exception is rethrown so
            ' that Assert.Throws and the test output see the handler's own exception type.
            Throw ex.InnerException
        End Try
    End Function

    Friend Shared Function Phase(ByVal name As String) As Object
        ' Enum.Parse is case-sensitive by default, so an unknown phase name throws an
        ' ArgumentException before anything runs.
        Return [Enum].Parse(GetType(MainForm).GetNestedType("EnumPhase", BindingFlags.NonPublic), name)
    End Function

    Friend Shared Sub Pump(ByVal done As Func(Of Boolean))
        ' Pump never fails on its own when the ten seconds run out; the assertions that follow
        ' report the timeout. VB's And evaluates done() on every pass, and the 10 ms sleep keeps
        ' the loop from spinning.
        Dim until As DateTime = DateTime.Now.AddSeconds(10)
        Do While Not done() And DateTime.Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        ' One last DoEvents after the condition holds handles the messages posted in the same
        ' step.
        Application.DoEvents()
    End Sub

    Friend Shared Function TempDir() As String
        ' The GUID in "N" format, 32 hex digits, gives every call its own directory, so tests and
        ' repeated runs do not share files; the directories are not deleted here.
        Dim dir As String = Path.Combine(Path.GetTempPath(), "StandardJobTests_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Return dir
    End Function

    ''' <summary>A stand-in pen folder with the given capabilities.</summary>
    Friend Shared Function PenDir(ByVal clo As Boolean, ByVal midnight As Boolean) As String
        Dim dir As String = TempDir()
        ' clo and midnight are written as yes or no from the two flags; the name TEST-PEN is what
        ' StandardForm waits to see in LprogId.
        File.WriteAllLines(Path.Combine(dir, "usbpen.id"), {"name=TEST-PEN", "clo=" & If(clo, "yes", "no"), "midnight=" & If(midnight, "yes", "no")})
        Return dir
    End Function

    ''' <summary>A MainForm as the program makes it, on the given pen folder (none: an empty one),
    ''' taken to standard mode with the mode button's own handler.</summary>
    Private Shared Function StandardForm(Optional ByVal pen As String = Nothing) As MainForm
        ' With no pen, the setting points at a "nopen" subfolder that is never created, so no pen
        ' can be found. The setting lives on the shared Default instance and stays set for later
        ' tests.
        Global.PenProfiler.My.MySettings.Default("PenFolder") = If(pen, Path.Combine(TempDir(), "nopen"))
        Dim f As New MainForm()
        f.Show()
        ' Waits for the idle status text and, with a pen, for the id read from usbpen.id, so the
        ' mode switch only starts once start-up has finished.
        Pump(Function() f.Lstatus.Text = LanguageStrings.Status)
        If pen IsNot Nothing Then Pump(Function() f.LprogId.Text = "TEST-PEN")
        CallMethod(f, "SelectStandardModeButton_Click", f, EventArgs.Empty)
        Pump(Function() f.TabControl1.SelectedTab Is f.dimProfilesTabPage)
        Return f
    End Function

    Private Shared Function Profiles(ByVal f As MainForm) As ProfileFile()
        ' Myprofiles holds the four profiles the editor composes into, at indices 0 to 3.
        Return DirectCast(GetField(f, "Myprofiles"), ProfileFile())
    End Function

    ''' <summary>
    ''' Only the given elements are copied; the rest of MinuteDuration and DimmingValue keep
    ''' ProfileFile's own initial values. For example, Profile(3, {60, 120}, {200, 150, 100}) is
    ''' level 200 for 60 minutes, 150 for 120, then 100 to the end.
    ''' </summary>
    Private Shared Function Profile(ByVal intervals As Byte, ByVal minutes As Short(), ByVal levels As Byte()) As ProfileFile
        Dim p As New ProfileFile()
        p.IntervalNum = intervals
        Array.Copy(minutes, p.MinuteDuration, minutes.Length)
        Array.Copy(levels, p.DimmingValue, levels.Length)
        Return p
    End Function

    Private Shared Sub AssertSameProfile(ByVal expected As ProfileFile, ByVal actual As ProfileFile)
        ' Loading into the editor keeps the midnight bit out of the count (MinuteDuration(0) < 0 marks it)
        Assert.Equal(expected.IntervalNum And &H7F, actual.IntervalNum And &H7F)
        ' The whole arrays are compared, unused trailing slots included, so a compose that leaves
        ' old values behind fails.
        Assert.Equal(expected.MinuteDuration, actual.MinuteDuration)
        Assert.Equal(expected.DimmingValue, actual.DimmingValue)
    End Sub

    Private Shared Sub SetConfigNameToWrite(ByVal f As MainForm, ByVal name As String)
        ' configName is a structure: GetField returns a boxed copy, SetValue changes that box, and
        ' SetField writes the box back. Without that last step the form's own field would keep its
        ' old name.
        Dim cn As ValueType = DirectCast(GetField(f, "configName"), ValueType)
        cn.GetType().GetField("_configNameToWrite", Flags).SetValue(cn, name)
        SetField(f, "configName", cn)
    End Sub

    ' --- Jobs ---

    <Fact>
    Public Sub StandardMode_ShowsTheDefaultConfigurationAtRome()
        Using f As MainForm = StandardForm()
            Assert.Equal("DEFAULT", f.LconfigName.Text)
            ' Each count is converted to Integer so that xUnit compares arrays of the same element
            ' type; 1, 1, 1, 2 are the counts of the four default profiles.
            Assert.Equal({1, 1, 1, 2}, Array.ConvertAll(Profiles(f), Function(p) CInt(p.IntervalNum)))
            ' The fourth profile is the midnight one and opens on its two-column page
            Assert.Same(f.TabPage4b, DirectCast(GetField(f, "_currTabPage"), TabPage())(3))
            ' The order is latitude degrees and minutes, longitude degrees and minutes, then UTC
            ' offset: Rome at 41°54', 12°29', offset 1.
            Assert.Equal({41, 54, 12, 29, 1}, {CInt(f.Tlat_degree.Value), CInt(f.Tlat_minutes.Value), CInt(f.Tlong_degree.Value), CInt(f.Tlong_minutes.Value), CInt(f.Toffset.Value)})
        End Using
    End Sub

    <Fact>
    Public Sub TrackbarProfile_LoadsIntoPanels_AndComposesBack()
        Using f As MainForm = StandardForm()
            Dim p As ProfileFile = Profile(3, {60, 120}, {200, 150, 100})
            ' A clone goes to the form, so the later change to p's DimmingValue(1) reaches only
            ' the expected profile.
            Profiles(f)(1) = p.DeepClone()
            ' Profile index 1 is shown in Flow2.
            f.LoadStandardProfileManagement(1)
            ' One panel per non-zero share: the two timed levels and the one up to the end
            Assert.Equal(3, f.Flow2.Controls.Count)

            ' The panel's own "-" lowers its level by one percent
            Dim middle As DimPanel = DirectCast(f.Flow2.Controls(1), DimPanel)
            CallMethod(middle, "Ldown_MouseUp", middle, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
            p.DimmingValue(1) = CByte(middle.MyValue)
            ' Levels are stored from 0 to 255 and shown in percent: 150 is 58.8%, rounded to 59,
            ' and one step down is 58%, so 255 × 58 / 100 = 147.9, which rounds to 148.
            Assert.Equal(Math.Round(255 * (Math.Round(150 * 100 / 255) - 1) / 100), middle.MyValue)

            ' ComposeProfiles reads every panel back into Myprofiles, which is then compared field
            ' by field with p.
            CallMethod(f, "ComposeProfiles")
            AssertSameProfile(p, Profiles(f)(1))
        End Using
    End Sub

    <Fact>
    Public Sub MidnightProfile_AddsAndRemovesPanels_AndComposesBothColumns()
        Using f As MainForm = StandardForm()
            f.midnightCheckBox1.Checked = True
            ' The box is checked first because calling the handler does not tick it; the handler
            ' then moves profile 1 to its two-column page 1b.
            CallMethod(f, "MidnightCheckBox1_Click", f.midnightCheckBox1, EventArgs.Empty)
            Assert.Same(f.TabPage1b, f.dimProfilesTabControl.SelectedTab)

            ' Two left panels and one right panel are added, and the second panel of each column
            ' is then given minutes (and, on the left, a level of 128).
            CallMethod(f, "AddSx_Click", f.AddSx1b, EventArgs.Empty)
            CallMethod(f, "AddSx_Click", f.AddSx1b, EventArgs.Empty)
            CallMethod(f, "AddDx_Click", f.addDx1b, EventArgs.Empty)
            Dim left As DimPanelEdit = DirectCast(f.FlowSX1b.Controls(1), DimPanelEdit)
            left.MyMinutesValue = 30
            left.MyValue = 128
            DirectCast(f.FlowDX1b.Controls(1), DimPanelEdit).MyMinutesValue = 45
            ' The newest left panel is removed; the fixed ones can not be
            CallMethod(f, "DimPanelEdit1_MyRemovedSx", f.FlowSX1b.Controls(0), EventArgs.Empty)
            Assert.Equal(2, f.FlowSX1b.Controls.Count)

            CallMethod(f, "ComposeProfiles")
            ' The expected result is 132, that is the midnight bit 128 plus four levels; after the
            ' MAGIC_VALUE entry, the left column's 30 minutes is stored negated and the right
            ' column's 45 as is; the 128 level is second and the rest stay at 255.
            AssertSameProfile(Profile(128 + 4, {DimPanelEdit.MAGIC_VALUE, -30, 45}, {255, 128, 255, 255}), Profiles(f)(0))
        End Using
    End Sub

    <Fact>
    Public Sub SwitchingProfileTabs_KeepsEachProfilesPanels()
        Using f As MainForm = StandardForm()
            f.midnightCheckBox1.Checked = True
            CallMethod(f, "MidnightCheckBox1_Click", f.midnightCheckBox1, EventArgs.Empty)
            CallMethod(f, "AddSx_Click", f.AddSx1b, EventArgs.Empty)
            ' Profile 4 is the midnight one, so its tab opens on page 4b; coming back must restore
            ' page 1b, the tab's checked state and the extra left panel.
            CallMethod(f, "Tab4_Click", f.quanorexTab4, EventArgs.Empty)
            Assert.Same(f.TabPage4b, f.dimProfilesTabControl.SelectedTab)
            CallMethod(f, "Tab1_Click", f.quanorexTab1, EventArgs.Empty)

            Assert.Same(f.TabPage1b, f.dimProfilesTabControl.SelectedTab)
            Assert.True(f.quanorexTab1.Checked)
            Assert.Equal(2, f.FlowSX1b.Controls.Count)
        End Using
    End Sub

    <Fact>
    Public Sub Coordinates_SunTablesFollowTheSpinBoxes()
        Using f As MainForm = StandardForm()
            ' Rome on 1 January: about nine hours of daylight
            Assert.InRange(CInt(f.GetMyDiff(0)), 520, 580)
            ' South and West are entered as negative degrees and the offset as -3.
            f.Tlat_degree.Value = -34 : f.Tlat_minutes.Value = 36
            f.Tlong_degree.Value = -58 : f.Tlong_minutes.Value = 23
            f.Toffset.Value = -3
            ' ComposeStandardData rebuilds the sun tables from the new spin-box values before they
            ' are read.
            CallMethod(f, "ComposeStandardData")
            ' Buenos Aires is in its summer
            Assert.InRange(CInt(f.GetMyDiff(0)), 840, 900)
            ' The daylight table has 122 samples, the same MAX_SAMPLES that ShowTables prints for
            ' it.
            Assert.Equal(122, f.GetMyDiff.Length)
        End Using
    End Sub

    <Fact>
    Public Sub CoordinatesArchive_OneTabPerFile_ChoosingAPlaceGivesItsValues()
        ' The Coordinates folder next to the test binaries gives one tab per .xml file, which the
        ' tab count is checked against.
        Dim folder As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Coordinates")
        Using fc As New FormCoordinate(folder)
            fc.LoadFiles()
            Dim tabs As TabControl = fc.LL1.TabControl1
            Assert.Equal(Directory.GetFiles(folder, "*.xml").Length, tabs.TabPages.Count)

            Dim places As Control = tabs.TabPages.Cast(Of TabPage).First(Function(t) t.Text = "Argentina").Controls(0)
            Dim ba As LatLongItem = places.Controls.Cast(Of LatLongItem).First(Function(i) i.MyItem = "Buenos Aires")
            ' The click must close the dialog with OK and return the place as strings in the same
            ' order and signs as the spin boxes: -34, 36, -58, 23, -3.
            fc.LL1.Clicked(ba, Nothing)

            Assert.Equal(DialogResult.OK, fc.DialogResult)
            Assert.Equal({"-34", "36", "-58", "23", "-3"}, {fc.latdegree, fc.latseconds, fc.longdegree, fc.longseconds, fc.UTCvalue})
        End Using
    End Sub

    <Fact>
    Public Sub Archive_SavedFileLoadsBackAndAppearsInTheGrid_DeleteRemovesIt()
        Dim dir As String = TempDir()
        Using f As MainForm = StandardForm()
            ' Archive files are redirected into a fresh directory, so the grid later lists only
            ' this test's file.
            SetField(f, "STD_SAVING_PATH", dir & Path.DirectorySeparatorChar)
            ' As SaveProfileOnArchive: the data composed from the editor, then the file
            CallMethod(f, "ComposeStandardData")
            ' Profile 3 becomes two levels, 255 for 90 minutes then 128, which is why Flow3 must
            ' show two panels after the reload.
            Profiles(f)(2) = Profile(2, {90}, {255, 128})
            ' The saved payload: the four profiles, then the map point and the additional info, in
            ' this order.
            Dim saved As Object() = {Profiles(f)(0), Profiles(f)(1), Profiles(f)(2), Profiles(f)(3), GetField(f, "MyMappoint"), GetField(f, "MyAdditionalInfo")}
            CallMethod(f, "SaveFile", "Night", New ArrayList(saved))
            Assert.True(File.Exists(Path.Combine(dir, "Night.xml")))

            ' ComposeDefault resets the editor first, so only a real load can bring back the name
            ' "Night" and the saved profiles.
            CallMethod(f, "ComposeDefault")
            CallMethod(f, "LoadStdProfileFile", Path.Combine(dir, "Night.xml"))
            Pump(Function() f.LconfigName.Text = "Night" And f.Flow3.Controls.Count = 2)
            For i As Integer = 0 To 3
                AssertSameProfile(DirectCast(saved(i), ProfileFile), Profiles(f)(i))
            Next
            ' The coordinates come back as Rome's because the saved map point was the default one.
            Assert.Equal({41, 54, 12, 29, 1}, {CInt(f.Tlat_degree.Value), CInt(f.Tlat_minutes.Value), CInt(f.Tlong_degree.Value), CInt(f.Tlong_minutes.Value), CInt(f.Toffset.Value)})

            ' The archive page lists it; Delete on its row removes file and row
            CallMethod(f, "CmdArchivio_Click", f.cmdArchivio, EventArgs.Empty)
            Pump(Function() f.TabControl1.SelectedTab Is f.importConfigTabPage)
            ' Row 0 holds the file's name and its type "Standard".
            Assert.Equal({"Night", "Standard"}, {CStr(f.dataGrid1.Rows(0).Cells(0).Value), CStr(f.dataGrid1.Rows(0).Cells(1).Value)})
            ' The selected row index is set directly in place of a mouse selection; the context
            ' menu's Delete then removes both the file and the row.
            SetField(f, "D1SelectedRowIndex", 0)
            CallMethod(f, "ContextMenuStrip1_Click", f.ContextMenuStrip1, EventArgs.Empty)
            Assert.False(File.Exists(Path.Combine(dir, "Night.xml")))
            Assert.Equal(0, f.dataGrid1.Rows.Count)

            ' Back from the archive page reaches the profiles page
            CallMethod(f, "ToolstripLordalorButton_Click", f.toolstripLordalorButton, EventArgs.Empty)
            Pump(Function() f.TabControl1.SelectedTab Is f.dimProfilesTabPage)
            Assert.Same(f.dimProfilesTabPage, f.TabControl1.SelectedTab)
        End Using
    End Sub

    <Fact>
    Public Sub Pen_WritePhaseVerifies_AndReadPhaseShowsThePensConfiguration()
        Dim pen As String = PenDir(True, True)
        Using f As MainForm = StandardForm(pen)
            Profiles(f)(1) = Profile(2, {120}, {255, 100})
            ' The four profiles are cloned before the write, so ComposeDefault cannot change the
            ' expected values.
            Dim written As ProfileFile() = Array.ConvertAll(Profiles(f), Function(p) DirectCast(p.DeepClone(), ProfileFile))
            SetConfigNameToWrite(f, "ONPEN")
            Dim statusWhenVerifying As String = Nothing
            Dim drive As UsbPenProfiler = DirectCast(GetField(f, "penDrive"), UsbPenProfiler)
            ' The handler records the status text at the moment verification starts, which must be
            ' the verify text in the current language.
            AddHandler drive.WriteVerifying, Sub() statusWhenVerifying = f.Lstatus.Text
            CallMethod(f, "PhaseGo", Phase("PHASE_WRITE_DEFAULT"))
            ' The wait ends only once verification was seen and the status has returned to idle,
            ' meaning the whole write has finished.
            Pump(Function() statusWhenVerifying IsNot Nothing And f.Lstatus.Text = LanguageStrings.Status)
            Assert.Equal(LanguageStrings.StrVerify(LanguageStrings.CurrentLanguage), statusWhenVerifying)
            Assert.True(File.Exists(Path.Combine(pen, "usbpen.cfg")))

            CallMethod(f, "ComposeDefault")
            ' The read runs after a reset to the default, so a read that did nothing would leave
            ' "DEFAULT" and fail the name check. Profile 1 has two levels, hence two panels in
            ' Flow2.
            CallMethod(f, "PhaseGo", Phase("PHASE_READ_FILE"))
            Pump(Function() f.LconfigName.Text = "ONPEN" And f.Flow2.Controls.Count = 2)
            Assert.Equal("TEST-PEN", f.LprogId.Text)
            For i As Integer = 0 To 3
                AssertSameProfile(written(i), Profiles(f)(i))
            Next
        End Using
    End Sub

    ''' <summary>Update USB as the user clicks it: after an edit, with a new name, the profile is
    ''' saved (with the additional-info dialog) before the pen is written; again with the same name and
    ''' no edit, the pen is written directly. Both writes store the place with the same signs.</summary>
    <Fact>
    Public Sub UpdateUsb_AfterAnEditSavesUnderTheNewName_ThenWritesDirectly_WithTheSameSigns()
        Dim pen As String = PenDir(True, True)
        Dim dir As String = TempDir()
        Dim cfg As String = Path.Combine(pen, "usbpen.cfg")
        ' DialogAnswers closes each modal dialog with OK or Yes and gives the save dialog the name
        ' LONDON_B.
        Using f As MainForm = StandardForm(pen), answers As New DialogAnswers("LONDON_B")
            SetField(f, "STD_SAVING_PATH", dir & Path.DirectorySeparatorChar)
            Dim first As DimPanel = DirectCast(f.Flow1.Controls(0), DimPanel)
            ' Lowering the first panel's level is the edit that makes the first Update save the
            ' profile before writing the pen.
            CallMethod(first, "Ldown_MouseUp", first, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
            Dim signs As New List(Of Integer())

            ' The first pass expects the save, a Yes/No question and the additional-info dialog;
            ' the second expects only the save dialog. usbpen.cfg is deleted before each pass, so
            ' its presence proves that pass wrote the pen.
            For Each expectedDialogs As String() In {New String() {"FormSave", "MessageBoxForm", "FormAddInfo"}, New String() {"FormSave"}}
                If File.Exists(cfg) Then File.Delete(cfg)
                answers.Answered.Clear()
                CallMethod(f, "Handler_cmdUpdateClick", f.cmdUpdate, EventArgs.Empty)
                Pump(Function() File.Exists(cfg) And f.Lstatus.Text = LanguageStrings.Status)
                Assert.True(File.Exists(cfg), "pen not written")
                Assert.Equal(expectedDialogs, answers.Answered.ToArray())
                Dim m As MappointFile = DirectCast(GetField(f, "MyMappoint"), MappointFile)
                ' Each pass records longitude degrees, the UTC offset and the first daylight
                ' value, so the two writes can be compared.
                signs.Add({m.LongitudeDegree, m.OffsetToUTC, f.GetMyDiff(0)})
            Next

            Assert.True(File.Exists(Path.Combine(dir, "LONDON_B.xml")), String.Join(",", Directory.GetFiles(dir)))
            Assert.Equal("LONDON_B", f.LconfigName.Text)
            ' Rome, stored as the sun tables expect it
            Assert.Equal(-12, signs(0)(0))
            Assert.Equal(-1, signs(0)(1))
            ' The second write stores the same values, so the signs are not flipped a second time.
            Assert.Equal(signs(0), signs(1))
        End Using
    End Sub

    <Fact>
    Public Sub Pen_UnplugDisablesUpdate_PluggingOneWithoutMidnightHidesTheBoxes()
        Dim pen As String = PenDir(True, True)
        Using f As MainForm = StandardForm(pen)
            Assert.True(f.cmdUpdate.Enabled)
            ' Moving the folder away acts as unplugging: the form must notice on its own, disable
            ' Update and clear the id.
            Directory.Move(pen, pen & ".off")
            Pump(Function() Not f.cmdUpdate.Enabled)
            Assert.False(f.cmdUpdate.Enabled)
            Assert.Equal("", f.LprogId.Text)

            ' The id is rewritten inside the moved folder before it is moved back, so the pen that
            ' returns has neither CLO nor midnight mode.
            File.WriteAllLines(Path.Combine(pen & ".off", "usbpen.id"), {"name=TEST-PEN", "clo=no", "midnight=no"})
            Directory.Move(pen & ".off", pen)
            Pump(Function() f.cmdUpdate.Enabled)
            Assert.True(f.cmdUpdate.Enabled)
            Assert.False(f.midnightCheckBox1.Visible)
            ' Without CLO mode no panel goes below the minimum level
            Assert.Equal(2, DirectCast(f.Flow1.Controls(0), DimPanel).MinValue)
        End Using
    End Sub

    <Fact>
    Public Sub ShowTables_WritesLocationAndBothSunTablesAsCArrays()
        Using f As MainForm = StandardForm()
            Using t As New FormShowTables()
                ' ShowTables fills the text box T with the location and both tables written as C
                ' arrays.
                t.ShowTables(f)
                Dim text As String = t.T.Text
                Assert.Contains("Latitudine   : 41  minutes: 54", text)
                Assert.Contains("#define MAX_SAMPLES 122", text)
                Assert.Contains("#define MAX_SAMPLES 366", text)
                ' Entries 121 and 365 are the last of 122 and 366, each followed by the "};" that
                ' closes its array.
                Assert.Contains(", " & f.GetMyDiff(121).ToString() & "};", text)
                Assert.Contains(", " & f.Deltas(365).ToString() & "};", text)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub BackgroundPaint_ReleasesTheBitmapOfThePaintBefore()
        ' The form is never shown; CreateGraphics creates its handle and gives the paint something
        ' to draw on.
        Using f As New MainForm(), g As Drawing.Graphics = f.CreateGraphics()
            CallMethod(f, "OnPaintBackground", New PaintEventArgs(g, f.ClientRectangle))
            Dim first As Drawing.Bitmap = GetField(f, "offScreenBmp")
            CallMethod(f, "OnPaintBackground", New PaintEventArgs(g, f.ClientRectangle))

            ' Each paint creates a new offScreenBmp and disposes the previous one, which then
            ' throws ArgumentException on Width.
            Assert.NotSame(first, GetField(f, "offScreenBmp"))
            Assert.Throws(Of ArgumentException)(Function() first.Width)
        End Using
    End Sub

    ' --- Rules ---

    <Fact>
    Public Sub CoordinateKeyFilters_LimitSignAndLength()
        Using f As New MainForm()
            ' Each case is handler, current text, key pressed and whether the key must be
            ' suppressed; for example, a fourth digit after "123" is refused, and Back on "-12" in
            ' the offset box is allowed.
            Dim cases = {("Handler_TlatMinutesKeyPress", "", Keys.OemMinus, True),
                         ("Handler_TlatMinutesKeyPress", "12", Keys.D3, False),
                         ("Handler_TlatMinutesKeyPress", "123", Keys.D4, True),
                         ("Handler_TlatDegreeKeyPress", "-12", Keys.D3, False),
                         ("Handler_TlatDegreeKeyPress", "123", Keys.D4, True),
                         ("Handler_TlongDegreeKeyPress", "-1", Keys.OemMinus, True),
                         ("Handler_ToffsetKeyPress", "12", Keys.D3, True),
                         ("Handler_ToffsetKeyPress", "-12", Keys.Back, False)}
            For Each c In cases
                ' The wide -999 to 999 range keeps the control from clamping the text under test.
                Using nud As New NumericUpDown With {.Minimum = -999, .Maximum = 999}
                    nud.Text = c.Item2
                    Dim e As New KeyEventArgs(c.Item3)
                    CallMethod(f, c.Item1, nud, e)
                    ' The failure message names the handler, the text and the key, so a failing
                    ' case can be found.
                    Assert.True(c.Item4 = e.SuppressKeyPress, c.Item1 & " """ & c.Item2 & """ + " & c.Item3.ToString())
                End Using
            Next
        End Using
    End Sub

    <Fact>
    Public Sub FormSaveName_CutToTwelve_InvalidCharacterDisablesOk()
        ' Text longer than twelve characters is cut: "BuenosAiresNight" keeps its first twelve,
        ' "BuenosAiresN".
        Using fs As New FormSave(UsbPenProfiler.ConfigType.STANDARD_PROFILE, False)
            fs.Text = "BuenosAiresNight"
            Assert.Equal("BuenosAiresN", fs.Text)
            Assert.True(DirectCast(GetField(fs, "cmdOk"), LordalorButton).Enabled)
            ' A "/" disables OK, and a valid name enables it again.
            fs.Text = "a/b"
            Assert.False(DirectCast(GetField(fs, "cmdOk"), LordalorButton).Enabled)
            fs.Text = "ab"
            Assert.True(DirectCast(GetField(fs, "cmdOk"), LordalorButton).Enabled)
        End Using
    End Sub

    ''' <summary>The default configuration on each kind of pen: the fourth profile alone is a
    ''' midnight one and no level in use is 0, so every kind accepts it; a level 0 in use is
    ''' refused by the pens lacking CLO or midnight mode.</summary>
    <Theory>
    <InlineData(True, True)>
    <InlineData(False, True)>
    <InlineData(True, False)>
    Public Sub PenCompatibility_OfTheDefault_AndOfALevelZero(ByVal clo As Boolean, ByVal midnight As Boolean)
        Using f As MainForm = StandardForm(PenDir(clo, midnight))
            ' The default configuration must pass the check on each kind of pen listed above.
            Assert.True(CBool(CallMethod(f, "CheckPenCompatibility")))

            ' MinValue is lowered first so the panel can hold level 0.
            DirectCast(f.Flow1.Controls(0), DimPanel).MinValue = 0
            DirectCast(f.Flow1.Controls(0), DimPanel).MyValue = 0
            ' Only a pen with both CLO and midnight mode accepts a level 0 in use.
            Assert.Equal(clo And midnight, CBool(CallMethod(f, "CheckPenCompatibility")))
        End Using
    End Sub

End Class
