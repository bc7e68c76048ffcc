Imports PenProfiler

' Mono's Windows Forms keeps one message queue table for all threads: test classes that make forms
' must not run side by side
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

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
        End Using
    End Sub

End Class
