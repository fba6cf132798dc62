Imports App.Settings

Public Class StartTests
    <Fact>
    Public Sub FirstRunOffersEnglishThenShowsTheTranslatedMainForm()
        Dim main As MainForm = Ui.Main
        Assert.Equal("English", Ui.FirstRunChoice)
        Assert.EndsWith("English.lng", GetSetting("AutoScreen", "Main", "Language", ""))
        Assert.True(Run(Function() main.Visible))
        Assert.Equal("Effects", Run(Function() main.TabControl1.TabPages(1).Text))
    End Sub
End Class
