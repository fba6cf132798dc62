Imports App.Settings

Public Class LanguageTests
    ''' <summary>
    ''' Three places are checked after switching back to English: the tab page, the tray menu item
    ''' and the title of the editor settings form. This shows that the change reaches every form and
    ''' not only the one holding the picker.
    ''' </summary>
    <Fact>
    Public Sub ThePickerListsEachLanguageFileAndTheChosenOneTranslatesTheForms()
        Dim main As MainForm = Ui.Main
        Try
            Dim names() As String = Choose(main, "Test language")
            Assert.Contains("English", names)
            Assert.Contains("Test language", names)
            Assert.Equal("Test effects", Run(Function() main.TabControl1.TabPages(1).Text))
            ' The stored value is a path to the chosen .lng file, not the display name.
            Assert.EndsWith("Test.lng", GetSetting("AutoScreen", "Main", "Language", ""))
        Finally
            Choose(main, "English")
        End Try
        Assert.Equal("Effects", Run(Function() main.TabControl1.TabPages(1).Text))
        Assert.Equal("Disable", Run(Function() main.MenuDisable.Text))
        Assert.Equal("Settings", Run(Function() AppHost.Forms.EditorForm.Text))
    End Sub

    ''' <summary>
    ''' Opens the picker with the language button, chooses the name and presses OK; hands back the
    ''' names it listed.
    ''' </summary>
    Private Function Choose(ByVal main As MainForm, ByVal name As String) As String()
        ' The picker instance is fetched before the button is clicked, and that same instance is
        ' read and driven afterwards.
        Dim picker As LanguageForm = Run(Function() AppHost.Forms.LanguageForm)
        Run(Sub() Ui.Click(main.LanguageButton, 2))
        Return Run(Function()
                       Dim names As New List(Of String)
                       ' All listed names are collected before one is selected, so the returned
                       ' array is the full list as offered.
                       For Each item As Object In picker.LanguageList.Items
                           names.Add(item.ToString())
                       Next
                       picker.LanguageList.SelectedItem = name
                       picker.OkButton.PerformClick()
                       Return names.ToArray()
                   End Function)
    End Function

    <Fact>
    Public Sub LookupsFailOnAMissingFileOrKeyAndTheFormKeepsItsLastText()
        Dim words As New Localizer
        Assert.ThrowsAny(Of IOException)(Sub() words.LoadLanguage(Path.Combine(Application.StartupPath, "Missing.lng")))
        words.LoadLanguage(Path.Combine(Application.StartupPath, "English.lng"))
        Assert.Equal("Exit", words.GetString("Menu", "5"))
        Assert.Throws(Of KeyNotFoundException)(Function() words.GetString("Menu", "99"))
        Dim main As MainForm = Ui.Main
        Assert.Equal("Hide", Run(Function() main.GetResourceText("Buttons", 4)))
        Assert.Equal("Hide", Run(Function() main.GetResourceText("Buttons", 99)))
    End Sub

    <Fact>
    Public Sub TheTemplateHelpButtonShowsItsMessage()
        Dim main As MainForm = Ui.Main
        Ui.Post(Sub() Ui.Click(main.TemplateHelpButton, 0))
        ' The pattern is anchored, so the window title must be exactly "Help".
        Assert.True(Ui.Answer("^Help$"))
    End Sub
End Class
