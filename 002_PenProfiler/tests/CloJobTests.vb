Imports System.Collections
Imports System.Collections.Generic
Imports System.IO
Imports System.Linq
Imports PenProfiler
Imports PenProfiler.Tests.StandardJobTests
Imports ralroTix

''' <summary>
''' CLO jobs through MainForm's own code: a configuration saved by SaveFile loads back through
''' LoadCloConfigFileDlg, the results' consumption factor for a dimming profile, and the catalogue
''' link of the efficient rows.
''' </summary>
<Collection("Program")>
Public Class CloJobTests

    Private Shared ReadOnly LineIds As UShort() = {101, 102}

    ''' <summary>The product code of a solution: C(LO) or P (CPI), line, E(conomic) or F (efficient);
    ''' STANDARD codes carry the power factor after their four characters.</summary>
    Private Shared Function Code(ByVal type As String, ByVal line As UShort, ByVal economic As Boolean) As String
        If type = "STANDARD" Then Return "S" & line & " (0.95)"
        Return If(type = "CLO", "C", "P") & line & If(economic, "E", "F")
    End Function

    ''' <summary>An optimizer answer for two lines: six solutions per line.</summary>
    Private Shared Function OptimizerAnswer() As OptmizerSaveConfigRequest
        Dim req As New OptmizerRequest With {
            .ProjectName = "Via Roma", .Indirizzo = "Via Roma 12", .ProductCode = "",
            .Lines = {"101-Street S", "102-Street M"}, .ProductLines = {"101-Street S", "102-Street M"},
            .Flux = 6000, .TColor = 4000, .TAmb = 25, .HDay = 12, .YearMax = 10, .LMF = 0.8, .MF_Anni = 10,
            .c02Constant = 0.5, .Enec = 230, .OpticID = "1", .OpticDesc = "Asymmetric road", .dbVersion = New Version(2, 3)}
        Dim sols As New List(Of OptmizerSolution)
        For Each line As UShort In LineIds
            For Each economic As Boolean In {True, False}
                For Each type As String In {"CLO", "CPI", "STANDARD"}
                    Dim data As New CloOutData With {.ProductLineID = line, .OpticID = 1, .KC02 = 0.5,
                        .ralroTixProductCode = Code(type, line, economic), .CloConsumption = 2000, .NoCloConsumption = 2500}
                    data.YearData(1).YearHours = 4380
                    sols.Add(New OptmizerSolution With {.TypeCalculation = type, .Economic = economic, .Efficient = Not economic,
                        .ProductLineID = line, .myOutputData = {data}})
                Next
            Next
        Next
        Return New OptmizerSaveConfigRequest With {.OptmizerInput = req, .Solution = sols.ToArray(), .TipoSave = 1}
    End Function

    ''' <summary>Saves the answer with the program's SaveFile into a temporary archive and loads it
    ''' back through LoadCloConfigFileDlg.</summary>
    Private Shared Sub SaveAndLoad(ByVal f As MainForm, ByVal dir As String)
        Dim answer As OptmizerSaveConfigRequest = OptimizerAnswer()
        ' As entering the CLO menu does (PHASE_SHOW_CLO_MENU)
        CallMethod(f, "InitData")
        SetField(f, "CLO_SAVING_PATH", dir & Path.DirectorySeparatorChar)
        SetField(f, "mode", UsbPenProfiler.ConfigType.CLO)
        SetField(f, "InputParam", answer.OptmizerInput)
        SetField(f, "Solution", answer.Solution)
        SetField(f, "TipoSave", CStr(answer.TipoSave))
        CallMethod(f, "SaveFile", "roundtrip", New ArrayList From {answer})
        SetField(f, "InputParam", Nothing)
        SetField(f, "Solution", Nothing)
        CallMethod(f, "LoadCloConfigFileDlg", Path.Combine(dir, "roundtrip.xml"))
    End Sub

    <Fact>
    Public Sub SavedCloFile_LoadsBackWithTheSixConfigurations()
        Dim dir As String = TempDir()
        Using f As New MainForm()
            SaveAndLoad(f, dir)

            Assert.True(File.Exists(Path.Combine(dir, "roundtrip.xml")))
            Dim expected = {("cloConfig", "CLO", True), ("cloConfigEff", "CLO", False), ("cpiConfig", "CPI", True),
                            ("cpiConfigEff", "CPI", False), ("cpiBasicConfig", "STANDARD", True), ("cpiBasicConfigEff", "STANDARD", False)}
            For Each ex In expected
                Dim c As CloConfiguration = GetField(f, ex.Item1)
                Assert.Equal(ex.Item2 <> "CLO", c.CPI)
                Assert.Equal(ex.Item3, c.Economic)
                Assert.Equal("Via Roma", c.ProjectName)
                Assert.Equal(CUShort(6000), c.Flux)
                Assert.Equal(2, c.OutputData.Length)
                For i As Integer = 0 To 1
                    Assert.Equal(Code(ex.Item2, LineIds(i), ex.Item3), c.OutputData(i).ralroTixProductCode)
                Next
            Next
            Assert.Equal("Via Roma", f.cloParamsTable.ProjectName)
        End Using
        Directory.Delete(dir, True)
    End Sub

    Private Shared Function Profile(ByVal durations As Short(), ByVal levels As Byte()) As ProfileFile
        Dim p As New ProfileFile With {.IntervalNum = CByte(levels.Length)}
        durations.CopyTo(p.MinuteDuration, 0)
        levels.CopyTo(p.DimmingValue, 0)
        Return p
    End Function

    Private Shared Function NightOf(ByVal yearHours As Integer) As CloOutData
        Dim data As New CloOutData
        data.YearData(1).YearHours = yearHours
        Return data
    End Function

    ''' <summary>The efficient CLO row of the first line goes to the pen with that line and its own
    ''' currents, and the pen read back shows that line, also as its row of the results.</summary>
    <Fact>
    Public Sub CloRowOfTheFirstLine_IsWrittenWithThatLine_AndReadsBackAsIt()
        Global.PenProfiler.My.MySettings.Default("PenFolder") = PenDir(True, True)
        Using f As New MainForm()
            f.Show()
            Pump(Function() f.LprogId.Text = "TEST-PEN")
            SaveAndLoad(f, TempDir())
            Dim chosen As CloOutData = DirectCast(GetField(f, "cloConfigEff"), CloConfiguration).OutputData(0)
            chosen.YearData(3).Current = 777
            SetField(f, "selectedCloResultIndex", 0)
            CallMethod(f, "PhaseGo", Phase("PHASE_WRITE_CLO_EFF"))
            Pump(Function() f.Lstatus.Text = LanguageStrings.StrCloMenuStatus(LanguageStrings.CurrentLanguage))

            SetField(f, "dbVersion", New Version(2, 3))
            CallMethod(f, "PhaseGo", Phase("PHASE_READ_FILE"))
            Pump(Function() f.TabControl1.SelectedTab Is f.cloInputParamsTabPage)
            Dim read As CloConfiguration = GetField(f, "cloConfigEff")
            Assert.Equal(LineIds(0), read.ProductLineID)
            Assert.Equal(CUShort(777), read.OutputData(0).YearData(3).Current)
            Assert.Equal(LineIds(0), DirectCast(GetField(f, "cloConfig"), CloConfiguration).ProductLineID)
            CallMethod(f, "PhaseGo", Phase("PHASE_SHOW_CLO_RESULTS"))
            Pump(Function() f.TabControl1.SelectedTab Is f.cloResultsTabPage)
            Assert.Equal(1, f.cloResultsTable.ListView1.Items.Count)
        End Using
    End Sub

    ''' <summary>A dimmed configuration edited in the dimming editor (a level and the place) and saved
    ''' from the results opens from the archive with the edited profile and place, not the
    ''' optimizer's.</summary>
    <Fact>
    Public Sub EditedDimmedCloConfiguration_OpensFromTheArchiveAsSaved()
        Dim dir As String = TempDir()
        Using f As New MainForm(), answers As New DialogAnswers("corso50")
            f.Show()
            Dim answer As OptmizerSaveConfigRequest = OptimizerAnswer()
            answer.OptmizerInput.Dimmeration = True
            answer.OptmizerInput.myProfileFile = Profile({120, 300}, {255, 153, 64})
            answer.OptmizerInput.MyMappoint = MappointFile.Rome()
            answer.OptmizerInput.MyMappoint.LongitudeDegree = 12
            answer.OptmizerInput.MyMappoint.OffsetToUTC = 1
            ' The import file as the optimizer writes it: request, profile, place with its signs inverted, additional info
            CallMethod(f, "InitData")
            SetField(f, "CLO_SAVING_PATH", dir & Path.DirectorySeparatorChar)
            SetField(f, "mode", UsbPenProfiler.ConfigType.CLO)
            CallMethod(f, "SaveFile", "import", New ArrayList From {answer, answer.OptmizerInput.myProfileFile, MappointFile.Rome(), New AdditionalInfo})
            CallMethod(f, "LoadCloConfigFileDlg", Path.Combine(dir, "import.xml"))

            CallMethod(f, "PhaseGo", Phase("PHASE_SHOW_CLO_DIMMERATION"))
            Pump(Function() f.TabControl1.SelectedTab Is f.dimProfilesTabPage)
            Dim second As DimPanel = DirectCast(f.Flow1.Controls(1), DimPanel)
            CallMethod(second, "Ldown_MouseUp", second, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
            Dim level As Byte = CByte(second.MyValue)
            f.Tlat_degree.Value = 45 : f.Tlat_minutes.Value = 28 : f.Tlong_degree.Value = 9 : f.Tlong_minutes.Value = 11
            CallMethod(f, "CmdArchivio_Click", f.cmdArchivio, EventArgs.Empty)
            Pump(Function() f.TabControl1.SelectedTab Is f.cloResultsTabPage)
            CallMethod(f, "SaveProfileOnArchive")
            Pump(Function() File.Exists(Path.Combine(dir, "corso50.xml")))

            CallMethod(f, "LoadCloConfigFileDlg", Path.Combine(dir, "corso50.xml"))
            CallMethod(f, "PhaseGo", Phase("PHASE_SHOW_CLO_DIMMERATION"))
            Pump(Function() f.TabControl1.SelectedTab Is f.dimProfilesTabPage And f.Flow1.Controls.Count = 3)
            Assert.Equal(New Byte() {255, level, 64}, DirectCast(GetField(f, "Myprofiles"), ProfileFile())(0).DimmingValue.Take(3).ToArray())
            Assert.Equal(level, DirectCast(f.Flow1.Controls(1), DimPanel).MyValue)
            Assert.Equal({45, 28, 9, 11, 1}, {CInt(f.Tlat_degree.Value), CInt(f.Tlat_minutes.Value), CInt(f.Tlong_degree.Value), CInt(f.Tlong_minutes.Value), CInt(f.Toffset.Value)})
        End Using
        Directory.Delete(dir, True)
    End Sub

    <Fact>
    Public Sub DimmingProfile_GivesTheTimeWeightedMeanLevel()
        Using f As New MainForm()
            SetField(f, "cloConfig", New CloConfiguration With {.Dimmeration = True})
            ' 120 min at 100 %, 300 min at 50 %, the rest of a 600-minute night (3650 h a year) at 25 %
            SetField(f, "Myprofiles", {Profile({120, 300}, {255, 128, 64})})

            Assert.Equal(0.525, CDbl(CallMethod(f, "CalcCloDimmerationConsumption", NightOf(3650))), 6)
        End Using
    End Sub

    <Fact>
    Public Sub SunRelativeProfile_FollowsSunsetOfEachSampledDay()
        Using f As New MainForm()
            SetField(f, "cloConfig", New CloConfiguration With {.Dimmeration = True})
            SetField(f, "MyMappoint", MappointFile.Rome())
            ' Full power from sunset to midnight, then 50 % for the rest of a 720-minute night
            SetField(f, "Myprofiles", {Profile({-1}, {255, 128})})

            Dim c As Double = CallMethod(f, "CalcCloDimmerationConsumption", NightOf(4380))

            Dim toMidnight As UShort() = f.GetMyDeltaFromSunset
            Assert.Equal(122, toMidnight.Length)
            Dim expected As Double = 0
            For Each u As UShort In toMidnight
                expected += (100.0 * u + 50.0 * (720 - u)) / 72000
            Next
            expected /= toMidnight.Length
            Assert.Equal(expected, c, 6)
            ' Rome: 252 to 438 minutes from sunset to midnight over the year
            Assert.InRange(c, 0.5 + 252 / 1440.0, 0.5 + 438 / 1440.0)
        End Using
    End Sub

    <Fact>
    Public Sub SunRelativeProfile_FirstIntervalPastTheNight_IsCutToTheNight()
        Using f As New MainForm()
            SetField(f, "cloConfig", New CloConfiguration With {.Dimmeration = True})
            SetField(f, "MyMappoint", MappointFile.Rome())
            ' A 164-minute night (1000 h a year) ends before midnight every day: full power all of it
            SetField(f, "Myprofiles", {Profile({-1}, {255, 128})})

            Assert.Equal(1.0, CDbl(CallMethod(f, "CalcCloDimmerationConsumption", NightOf(1000))), 6)
        End Using
    End Sub

    ''' <summary>The dimming editor lays out each profile by its own midnight flag, not the first one's.</summary>
    <Fact>
    Public Sub DimmingEditor_LaysOutEachProfileByItsOwnMidnightFlag()
        Using f As New MainForm()
            f.Show()
            SetField(f, "Myprofiles", {Profile({-1}, {255, 128}), Profile({60, 120}, {200, 150, 100}), Profile({}, {255}), Profile({}, {255})})
            f.LoadStreetwareProfileManagement(0)
            f.LoadStreetwareProfileManagement(1)

            Assert.Equal(3, f.Flow2.Controls.Count)
        End Using
    End Sub

    <Fact>
    Public Sub CatalogueLinkOfEachEfficientRow_NamesItsOwnProduct()
        ' Mono opens the address by running a program found on PATH under that name: a recorder
        ' there notes which address was opened.
        Dim dir As String = TempDir()
        Dim opened As String = Path.Combine(dir, "opened.txt")
        Dim site As String = Path.Combine(dir, "http:", "products.example", "en")
        Directory.CreateDirectory(site)
        For Each line As UShort In LineIds
            For Each type As String In {"CLO", "CPI"}
                Dim recorder As String = Path.Combine(site, Code(type, line, False))
                File.WriteAllText(recorder, "#!/bin/sh" & vbLf & "basename ""$0"" >> '" & opened & "'" & vbLf)
                Diagnostics.Process.Start("chmod", "+x """ & recorder & """").WaitForExit()
            Next
        Next
        Dim oldPath As String = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", dir & Path.PathSeparator & oldPath)
        LanguageStrings.CurrentLanguage = LanguageChoice.English
        Try
            Using f As New MainForm()
                SaveAndLoad(f, dir)
                CallMethod(f, "ShowCloResults")
                Dim types As ArrayList = GetField(f, "cloResultTypeAlg")
                Dim indexes As ArrayList = GetField(f, "cloResultIndex")
                Dim checkedRows As Integer = 0
                For row As Integer = 0 To types.Count - 1
                    If types(row) = "CLO_EFF" Or types(row) = "CPI_EFF" Then
                        If File.Exists(opened) Then File.Delete(opened)
                        CallMethod(f, "ShowProductCodeCatalogue_Click", f.cloResultsTable.GetProductCodeLinkLabel(row), EventArgs.Empty)
                        Dim until As DateTime = DateTime.Now.AddSeconds(10)
                        Do While Not File.Exists(opened) And DateTime.Now < until
                            Threading.Thread.Sleep(50)
                        Loop
                        Threading.Thread.Sleep(100)
                        Assert.Equal({Code(CStr(types(row)).Substring(0, 3), LineIds(indexes(row)), False)}, File.ReadAllLines(opened))
                        checkedRows += 1
                    End If
                Next
                Assert.Equal(4, checkedRows)
            End Using
        Finally
            Environment.SetEnvironmentVariable("PATH", oldPath)
            Directory.Delete(dir, True)
        End Try
    End Sub

    <Fact>
    Public Sub ResultRowControls_JoinTheListOnceItsPageIsShown()
        ' Added to the list while its page was hidden, the links and USB buttons lay beneath the
        ' list's items under Mono; placed on every idle while hidden, the page stayed blank.
        Using f As New Form(), tabs As New CForms.CTabControl()
            Dim other As New TabPage(), results As New TabPage()
            tabs.Controls.Add(other)
            tabs.Controls.Add(results)
            tabs.HideTabPages = True
            Dim table As New CloResultsTable With {.Dock = DockStyle.Fill}
            results.Controls.Add(table)
            f.Controls.Add(tabs)
            f.Show()
            table.Add({"Street S", "C101E", "CLO", "-", "lm/price", "56", "2713", "19.57%", "350", ""})
            Application.RaiseIdle(EventArgs.Empty)
            Assert.Null(table.GetProductCodeLinkLabel(0).Parent)

            tabs.SelectTab(results)
            Application.RaiseIdle(EventArgs.Empty)
            Assert.Same(table.ListView1, table.GetProductCodeLinkLabel(0).Parent)
            Assert.Same(table.ListView1, table.GetUsbButtonControl(0).Parent)
            Assert.True(table.GetUsbButtonControl(0).Visible)
        End Using
    End Sub

End Class
