Imports App.Settings

Public Class StartTests
    ''' <summary>
    ''' On the first run, English must be the language offered and stored as a path ending in
    ''' English.lng, and the main form must then appear already translated.
    ''' </summary>
    <Fact>
    Public Sub FirstRunOffersEnglishThenShowsTheTranslatedMainForm()
        Dim main As MainForm = Ui.Main
        Assert.Equal("English", Ui.FirstRunChoice)
        Assert.EndsWith("English.lng", GetSetting("AutoScreen", "Main", "Language", ""))
        Assert.True(Ui.FirstRunShowedMain)
        Assert.Equal("Effects", Run(Function() main.TabControl1.TabPages(1).Text))
    End Sub
End Class

Public Class ChildTests
    <Fact>
    Public Sub LaterRunAppliesTheStoredLanguageShowsTheWindowWhenNotHiddenAndExitEndsIt()
        Dim main As MainForm = Ui.Main
        Run(Sub()
                main.HideAtStartCheck.Checked = False
                main.HideButton.PerformClick()
            End Sub)
        If GetSetting("AutoScreen", "Main", "Top", "") <> "" Then DeleteSetting("AutoScreen", "Main", "Top")
        Using second As Process = Child.Launch("ExitButton")
            Try
                Assert.True(WaitFor(Function() Child.Windows("from Sample Author") <> "", 20))
                Assert.Equal("", Child.Windows("Select the language"))
                Assert.True(second.WaitForExit(20000))
                Assert.NotEqual("", GetSetting("AutoScreen", "Main", "Top", ""))
            Finally
                If Not second.HasExited Then second.Kill()
                ' Hide-at-start is ticked again whatever the outcome.
                Run(Sub() main.HideAtStartCheck.Checked = True)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub TheTrayMenuExitEndsTheProgram()
        Using second As Process = Child.Launch("ExitMenuItem")
            Try
                Assert.True(second.WaitForExit(20000))
                Assert.Equal(0, second.ExitCode)
            Finally
                If Not second.HasExited Then second.Kill()
            End Try
        End Using
    End Sub
End Class
