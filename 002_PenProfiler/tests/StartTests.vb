Imports PenProfiler

' Mono's Windows Forms keeps one message queue table for all threads: test classes that make forms
' must not run side by side
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>The program is the process's entry assembly, whose name and version MainForm's header
''' shows (ralroTix.AssemblyInfo). xunit's test domain has no entry assembly until an assembly's
''' Main has run in it: this fixture runs the tests' own empty one, once, before the tests that
''' make a MainForm.</summary>
Public Class ProgramEntry
    Public Sub New()
        If Reflection.Assembly.GetEntryAssembly() Is Nothing Then AppDomain.CurrentDomain.ExecuteAssembly(GetType(ProgramEntry).Assembly.Location)
    End Sub

    Public Shared Sub Main()
    End Sub
End Class

<CollectionDefinition("Program")>
Public Class ProgramCollection
    Implements ICollectionFixture(Of ProgramEntry)
End Class

<Collection("Program")>
Public Class StartTests

    <Fact>
    Public Sub NewMainForm_AfterFirstPhase_ShowsLanguagePage()
        Using f As New MainForm()
            f.Show()
            ' The first phase runs on TimerPhase's first tick
            Dim until As DateTime = DateTime.Now.AddSeconds(10)
            Do While f.Lstatus.Text <> LanguageStrings.Status And DateTime.Now < until
                Application.DoEvents()
                Threading.Thread.Sleep(10)
            Loop

            Assert.Same(f.languageTabPage, f.TabControl1.SelectedTab)
            Assert.Equal(LanguageStrings.EnumStatus.ST_LANGUAGE_CHOICE, LanguageStrings.CurrentStatus)
            Assert.Equal(LanguageStrings.Status, f.Lstatus.Text)
            Assert.Equal(5, f.PanelLanguage.Controls.Count)
            ' The header shows the program's version and the product name
            Dim version As Version = GetType(MainForm).Assembly.GetName().Version
            Assert.Equal(version.Major & "." & version.Minor, f.versionLabel.Text)
            Assert.Equal(ralroTix.AssemblyInfo.AssemblyProduct, f.Lver.Text)
        End Using
    End Sub

End Class
