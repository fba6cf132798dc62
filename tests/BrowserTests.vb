Imports System.Threading
Imports App.Settings

Public Class EditorTests
    ''' <summary>
    ''' The editor is reached twice, first through the tray menu item and then with the auto-edit
    ''' box ticked, where nothing is clicked between the shot and the check. Both times the test
    ''' reads the shot path back from a file named after the editor path with ".opened" appended.
    ''' </summary>
    <Fact>
    Public Sub TheLastShotOpensInTheChosenEditorFromTheTrayMenuAndAfterSavingWhenAsked()
        Dim main As MainForm = Ui.Main
        Dim editor As String = Ui.Editor()
        Run(Sub() AppHost.Forms.EditorForm.EditorPathTextBox.Text = editor)
        Dim shot As String = Assert.Single(Ui.Shoot("edit", 1, "Print"))
        Run(Sub() main.EditorMenuItem.PerformClick())
        Assert.True(WaitFor(Function() File.Exists(editor & ".opened")))
        ' The text read back is trimmed of its line end and has backslashes turned into slashes,
        ' so only the path itself is compared.
        Assert.Equal(shot, File.ReadAllText(editor & ".opened").Trim().Replace("\", "/"))
        ' The marker file is removed so that the second wait can only succeed on a file written
        ' after the auto-edit shot.
        File.Delete(editor & ".opened")
        ' The Finally unticks auto-edit again even when an assertion fails, so later shots do not
        ' open the editor.
        Run(Sub() AppHost.Forms.EditorForm.AutoEditCheck.Checked = True)
        Try
            shot = Assert.Single(Ui.Shoot("auto", 1, "Print"))
            Assert.True(WaitFor(Function() File.Exists(editor & ".opened")))
            Assert.Equal(shot, File.ReadAllText(editor & ".opened").Trim().Replace("\", "/"))
        Finally
            Run(Sub() AppHost.Forms.EditorForm.AutoEditCheck.Checked = False)
        End Try
    End Sub
End Class

Public Class BrowserTests
    ''' <summary>
    ''' A single browser instance is taken through listing, details, refresh, move, editor and exit,
    ''' and after exit a fresh one is opened from the tray.
    ''' </summary>
    <Fact>
    Public Sub TheTrayMenuBrowserListsDetailsRefreshesRenamesOpensInTheEditorAndOpensAgainAfterExit()
        Dim main As MainForm = Ui.Main
        Dim folder As String = FolderWith("b.png", "a.png")
        Dim editor As String = Ui.Editor()
        Run(Sub() AppHost.Forms.EditorForm.EditorPathTextBox.Text = editor)
        Dim browser As ScreenshotBrowserForm = Open(main, folder)
        Assert.Equal({"a.png", "b.png"}, Names(browser))
        Dim details As String = Run(Function() browser.InfoLabel.Text)
        Assert.Contains("a.png", details)
        ' The 30x20 size is the one passed to the picture call in FolderWith, which every file in
        ' this folder copies.
        Assert.Contains("30x20", details)
        Assert.Contains("Portable Network Graphics (.png)", details)
        Assert.Contains("Files in the folder: 2", details)
        File.Copy(Path.Combine(folder, "a.png"), Path.Combine(folder, "c.png"))
        Run(Sub() browser.RefreshButton.PerformClick())
        Assert.Equal({"a.png", "b.png", "c.png"}, Names(browser))
        ' Index 2 is c.png, the copy just added.
        Run(Sub() browser.FileListBox.SelectedIndex = 2)
        Ui.Post(Sub() browser.MoveButton.PerformClick())
        ' Answering the Save prompt with d.png moves c.png to d.png in the same folder.
        Assert.True(Ui.Answer("Save", "d.png"))
        Assert.True(File.Exists(Path.Combine(folder, "d.png")) AndAlso Not File.Exists(Path.Combine(folder, "c.png")))
        ' d.png now exists in the folder but is not listed, so a move drops the entry without
        ' reading the folder again.
        Assert.Equal({"a.png", "b.png"}, Names(browser))
        Run(Sub()
                ' After the move, index 1 is b.png, which is why the editor marker must end with
                ' b.png.
                browser.FileListBox.SelectedIndex = 1
                browser.OpenInEditorButton.PerformClick()
            End Sub)
        Assert.True(WaitFor(Function() File.Exists(editor & ".opened")))
        Assert.EndsWith("b.png", File.ReadAllText(editor & ".opened").Trim())
        Run(Sub() browser.ExitButton.PerformClick())
        Assert.True(Run(Function() browser.IsDisposed))
        Assert.True(Run(Function() Open(main, folder).Visible))
    End Sub

    ''' <summary>
    ''' The selection rule after a delete is traced on a, b, c, d. Deleting c at index 2 selects b,
    ''' and deleting a at index 0 selects index 0 of b, d. Two more deletes at index 0 then empty
    ''' both the folder and the list.
    ''' </summary>
    <Fact>
    Public Sub DeletingSelectsThePreviousFileOrTheFirst()
        Dim main As MainForm = Ui.Main
        Dim folder As String = FolderWith("a.png", "b.png", "c.png", "d.png")
        Dim browser As ScreenshotBrowserForm = Open(main, folder)
        Run(Sub()
                browser.FileListBox.SelectedIndex = 2
                browser.DeleteButton.PerformClick()
            End Sub)
        Assert.False(File.Exists(Path.Combine(folder, "c.png")))
        Assert.Equal("b.png", Run(Function() browser.FileListBox.Text))
        Run(Sub()
                browser.FileListBox.SelectedIndex = 0
                browser.DeleteButton.PerformClick()
            End Sub)
        Assert.Equal({"b.png", "d.png"}, Names(browser))
        Assert.Equal(0, Run(Function() browser.FileListBox.SelectedIndex))
        ' After b is deleted, d is the only file left and stays selected at index 0, so the next
        ' click deletes it.
        Run(Sub() browser.DeleteButton.PerformClick())
        Run(Sub() browser.DeleteButton.PerformClick())
        Assert.Empty(Directory.GetFiles(folder))
        Assert.Empty(Names(browser))
        ' The browser is also closed on an empty list.
        Run(Sub() browser.ExitButton.PerformClick())
    End Sub

    ''' <summary>
    ''' The same picture is copied under every name into the folder returned by Ui.NewFolder, so all
    ''' files share one size and one content.
    ''' </summary>
    Private Function FolderWith(ByVal ParamArray names() As String) As String
        Dim place As String = Ui.NewFolder()
        For Each name As String In names
            File.Copy(Ui.Picture(30, 20, Color.White, Color.Black), Path.Combine(place, name))
        Next
        Return place
    End Function

    ''' <summary>
    ''' Points the save folder there and opens the browser from the tray menu.
    ''' </summary>
    Private Function Open(ByVal main As MainForm, ByVal folder As String) As ScreenshotBrowserForm
        Run(Sub()
                ' A backslash is appended; NameAndFormatTests expects the folder button to leave
                ' the save folder in this same form.
                main.SaveFolderTextBox.Text = folder & "\"
                main.BrowserMenuItem.PerformClick()
            End Sub)
        Return Run(Function() AppHost.Forms.ScreenshotBrowserForm)
    End Function

    ''' <summary>
    ''' GetItemText reads each entry as the list shows it, in list order, so the result compares
    ''' directly with file names.
    ''' </summary>
    Private Function Names(ByVal browser As ScreenshotBrowserForm) As String()
        Return Run(Function()
                       Dim list As New List(Of String)
                       For Each item As Object In browser.FileListBox.Items
                           list.Add(browser.FileListBox.GetItemText(item))
                       Next
                       Return list.ToArray()
                   End Function)
    End Function
End Class

Public Class TrayTests
    ''' <summary>
    ''' The hide button must store the window position and leave the form hidden. The tray menu must
    ''' then reopen it, and toggle the hot keys off and on again.
    ''' </summary>
    <Fact>
    Public Sub HideThenTheTrayMenuOpensDisablesAndEnablesTheHotKeys()
        Dim main As MainForm = Ui.Main
        Run(Sub()
                main.RestoreWindow()
                main.Left = 123
                main.HideButton.PerformClick()
            End Sub)
        Assert.False(Run(Function() main.Visible))
        Assert.Equal("123", GetSetting("AutoScreen", "Main", "Left", ""))
        Run(Sub() main.OpenMenuItem.PerformClick())
        Assert.True(Run(Function() main.Visible))
        ' While disabled, the menu item reads "Enable", the tray shows the off icon and Print must
        ' produce no shot.
        Run(Sub() main.MenuDisable.PerformClick())
        Try
            Assert.Equal("Enable", Run(Function() main.MenuDisable.Text))
            Assert.Same(Run(Function() main.TrayOffIcon.Icon), Run(Function() main.Tray.Icon))
            Assert.Empty(Ui.Shoot("disabled", 0, "Print"))
        Finally
            ' The Finally enables the hot keys again so that a failed assertion does not leave
            ' later tests without shots.
            Run(Sub() main.MenuDisable.PerformClick())
        End Try
        Assert.Equal("Disable", Run(Function() main.MenuDisable.Text))
        ' The press made while disabled still counts at the first poll, as on Windows: let it pass.
        Thread.Sleep(1500)
        Assert.Single(Ui.Shoot("enabled", 1, "Print"))
    End Sub
End Class
