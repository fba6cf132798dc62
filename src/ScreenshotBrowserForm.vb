' Lists the image files in the folder named in MainForm's save-folder box and shows a preview and
' details for the selected one. LoadFileList fills FileListBox with FileInfo entries grouped by
' extension, selects the first entry and sets the localized captions. Each selection change runs
' ShowFileDetails, which reads size and dimensions through GflAx. Move and delete act on the file
' behind the current selection, then drop it from the list and select the previous entry. The
' window position is stored with SaveSetting on exit or close and restored on load, and the file
' and caption routines skip errors through On Error Resume Next.
Imports System.IO
Imports App.Settings

Public Class ScreenshotBrowserForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Details of the selected file, written by ShowFileDetails and read back when it builds
    ''' InfoLabel; Sz holds the size divided by 1024.
    ''' </summary>
    Dim Pic$, H$, W$, Exts$, Dat$
    Dim Sz!
    ''' <summary>
    ''' One Localizer serves every GetCaption call, and the language file is reloaded on each call,
    ''' so a language change on LanguageForm appears the next time captions are set.
    ''' </summary>
    Dim _localizer As Localizer = New Localizer
    Public Sub New()
        ' Этот вызов является обязательным для конструктора форм.
        InitializeComponent()
        ' Добавьте все инициализирующие действия после вызова InitializeComponent().

    End Sub

    ''' <summary>
    ''' Looks up caption number index in the "Browser" section of the language chosen on LanguageForm.
    ''' If loading or lookup fails, Resume Next returns Nothing.
    ''' </summary>
    Public Function GetCaption(ByVal index%) As String
        ' надстройка для приведения вкладок к единообразию )))
        On Error Resume Next

        _localizer.LoadLanguage(AppHost.Forms.LanguageForm.LanguageFileLabel.Text)
        GetCaption = _localizer.GetString("Browser", index.ToString)
    End Function

    Public Sub LoadFileList()
        On Error Resume Next
        Dim folder As DirectoryInfo
        Dim jpgFiles, bmpFiles, pngFiles, gifFiles, tifFiles, tgaFiles As FileInfo()
        Dim found As FileInfo

        FileListBox.Items.Clear()
        folder = New DirectoryInfo(AppHost.Forms.MainForm.SaveFolderTextBox.Text)

        ' GetFiles runs once per pattern, so entries are grouped by type in this order rather than
        ' sorted by name; the *.tif* pattern covers both .tif and .tiff.
        jpgFiles = folder.GetFiles("*.jpg")
        bmpFiles = folder.GetFiles("*.bmp")
        pngFiles = folder.GetFiles("*.png")
        gifFiles = folder.GetFiles("*.gif")
        tifFiles = folder.GetFiles("*.tif*")
        tgaFiles = folder.GetFiles("*.tga")

        For Each found In jpgFiles
            FileListBox.Items.Add(found)
        Next

        For Each found In bmpFiles
            FileListBox.Items.Add(found)
        Next

        For Each found In pngFiles
            FileListBox.Items.Add(found)
        Next

        For Each found In gifFiles
            FileListBox.Items.Add(found)
        Next

        For Each found In tifFiles
            FileListBox.Items.Add(found)
        Next

        For Each found In tgaFiles
            FileListBox.Items.Add(found)
        Next
        FileListBox.Refresh()

        ' After Clear the index is -1, so selecting 0 raises SelectedIndexChanged, which already
        ' runs ShowFileDetails, and the explicit call repeats it. On an empty folder the
        ' assignment fails and Resume Next moves on to the captions.
        FileListBox.SelectedIndex = 0
        ShowFileDetails()

        GC.Collect()
        ' Captions are set only after the list is filled; caption 2 is followed by the editor name
        ' taken from EditorForm.
        Me.Text = GetCaption(1)
        OpenInEditorButton.Text = GetCaption(2) & " " & AppHost.Forms.EditorForm.EditorNameTextBox.Text
        DeleteButton.Text = GetCaption(3)
        MoveButton.Text = GetCaption(4)
        ExitButton.Text = GetCaption(5)
        RefreshButton.Text = GetCaption(11)
        OpenFolderButton.Text = GetCaption(14)
    End Sub

    Private Sub FileListBox_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileListBox.DoubleClick
        On Error Resume Next
        ' Process.Start on a file path opens the file with the program associated with its type.
        System.Diagnostics.Process.Start(AppHost.Forms.MainForm.SaveFolderTextBox.Text & FileListBox.Text)
    End Sub
    Private Sub FileListBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileListBox.SelectedIndexChanged
        ShowFileDetails()
    End Sub
    Public Sub ShowFileDetails()
        On Error Resume Next
        Dim image As GflAx.GflAx

        PreviewPictureBox.ImageLocation = AppHost.Forms.MainForm.SaveFolderTextBox.Text & "\" & FileListBox.Text

        ' A file that fails to load shows no size or dimensions rather than the previous file's.
        Sz = 0
        H = ""
        W = ""
        image = New GflAx.GflAxClass
        image.LoadBitmap(AppHost.Forms.MainForm.SaveFolderTextBox.Text & FileListBox.Text)
        Pic = FileListBox.Text
        ' The size is divided by 1024 and rounded to three places, e.g. 150000 / 1024 =
        ' 146.484375, shown as 146.484.
        Sz = image.OriginalSize / 1024
        Sz = Math.Round(Sz, 3)
        Dat = FileIO.FileSystem.GetFileInfo(AppHost.Forms.MainForm.SaveFolderTextBox.Text & FileListBox.Text).LastWriteTime
        H = CStr(image.height)
        W = CStr(image.width)
        Exts = FileIO.FileSystem.GetFileInfo(AppHost.Forms.MainForm.SaveFolderTextBox.Text & FileListBox.Text).Extension
        ' Known extensions are replaced by a descriptive format name; any other extension is shown
        ' as returned.
        If Exts = ".jpg" Then
            Exts = "JPEG / JFIF (.jpg)"
        ElseIf Exts = ".png" Then
            Exts = "Portable Network Graphics (.png)"
        ElseIf Exts = ".gif" Then
            Exts = "CompuServe GIF (.gif)"
        ElseIf Exts = ".tif" Or Exts = ".tiff" Then
            Exts = "TIFF Revision 6 (.tif)"
        ElseIf Exts = ".bmp" Then
            Exts = "Windows Bitmap (.bmp)"
        ElseIf Exts = ".tga" Then
            Exts = "Truevision Targa (.tga)"
        End If

        ' Five lines: name, size, width x height, format and the number of files in the list. Each
        ' label comes from GetCaption, so building this text reloads the language file five times.
        InfoLabel.Text = Pic & vbCrLf & _
                     GetCaption(6) & " " & Sz.ToString & " " & GetCaption(7) & vbCrLf & _
                     GetCaption(8) & " " & W & "x" & H & " " & GetCaption(9) & vbCrLf & _
                     GetCaption(10) & " " & Exts & vbCrLf & _
                     GetCaption(12) & " " & FileListBox.Items.Count
    End Sub
    Private Sub MoveFile(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MoveButton.Click
        On Error Resume Next
        ' Nothing is moved when no entry is selected.
        If FileListBox.SelectedIndex >= 0 Then
            RenameFileDialog.FileName = AppHost.Forms.MainForm.SaveFolderTextBox.Text & FileListBox.Text
            ' RenameFileDialog starts at the current path, and any result other than Cancel moves
            ' the file to the chosen name, which may lie in another folder.
            If Not RenameFileDialog.ShowDialog() = DialogResult.Cancel Then
                FileIO.FileSystem.MoveFile(AppHost.Forms.MainForm.SaveFolderTextBox.Text & FileListBox.Text, RenameFileDialog.FileName)
                ' A file that was not moved stays in the list.
                If Err.Number <> 0 Then Exit Sub
                Dim index%
                ' The entry before the removed one is selected: with five items and index 3
                ' selected, index 2 follows. Removing index 0 gives -1, which the check below
                ' turns into 0.
                If FileListBox.Items.Count > 1 Then
                    index = FileListBox.SelectedIndex
                    FileListBox.Items.RemoveAt(FileListBox.SelectedIndex)
                    FileListBox.SelectedIndex = index - 1
                Else
                    ' Removing the only item leaves an empty list, so selecting 0 fails and Resume
                    ' Next skips it.
                    FileListBox.Items.RemoveAt(FileListBox.SelectedIndex)
                    FileListBox.SelectedIndex = 0
                End If
                If FileListBox.SelectedIndex < 0 Then FileListBox.SelectedIndex = 0
            End If
        End If
    End Sub
    Private Sub ExitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitButton.Click
        ' Position is saved only in the normal state, so a minimized or maximized window does not
        ' store its coordinates; it is saved here as well as in FormClosing.
        If WindowState = FormWindowState.Normal Then
            SaveSetting("AutoScreen", "Main", "BrowserX", Left)
            SaveSetting("AutoScreen", "Main", "BrowserY", Top)
        End If
        Me.Hide()
        Me.Dispose()
        GC.Collect()
    End Sub
    Private Sub OpenInEditorButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenInEditorButton.Click
        If FileIO.FileSystem.FileExists(AppHost.Forms.MainForm.SaveFolderTextBox.Text & "\" & FileListBox.Text) Then
            ' The file path is quoted so that names with spaces reach the editor as one argument,
            ' and Shell returns at once without waiting for the editor.
            Shell(AppHost.Forms.EditorForm.EditorPathTextBox.Text & " """ & AppHost.Forms.MainForm.SaveFolderTextBox.Text & "\" & FileListBox.Text & """", AppWinStyle.NormalFocus, False, -1)
        End If
    End Sub
    Private Sub DeleteFile(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteButton.Click
        On Error Resume Next
        ' This overload deletes the file permanently rather than sending it to the Recycle Bin.
        FileIO.FileSystem.DeleteFile(AppHost.Forms.MainForm.SaveFolderTextBox.Text & "\" & FileListBox.Text)
        ' A file that was not deleted stays in the list.
        If Err.Number <> 0 Then Exit Sub
        Dim index%
        ' Reselection follows the same rules as in MoveFile.
        If FileListBox.Items.Count > 1 Then
            index = FileListBox.SelectedIndex
            FileListBox.Items.RemoveAt(FileListBox.SelectedIndex)
            FileListBox.SelectedIndex = index - 1
        Else
            FileListBox.Items.RemoveAt(FileListBox.SelectedIndex)
            FileListBox.SelectedIndex = 0
        End If
        If FileListBox.SelectedIndex < 0 Then FileListBox.SelectedIndex = 0
    End Sub
    Private Sub ScreenshotBrowserForm_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If WindowState = FormWindowState.Normal Then
            SaveSetting("AutoScreen", "Main", "BrowserX", Left)
            SaveSetting("AutoScreen", "Main", "BrowserY", Top)
        End If
    End Sub
    Private Sub ScreenshotBrowserForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If WindowState = FormWindowState.Normal Then
            ' Values written by SaveSetting are read back, and the current location is the default
            ' when none was stored.
            Me.Left = GetSetting("AutoScreen", "Main", "BrowserX", Me.Location.X)
            Me.Top = GetSetting("AutoScreen", "Main", "BrowserY", Me.Location.Y)
        End If
    End Sub
    Private Sub RefreshButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshButton.Click
        ' The list is disabled while it is rebuilt, so the user cannot change the selection
        ' partway through.
        FileListBox.Enabled = False
        LoadFileList()
        FileListBox.Enabled = True
    End Sub
    Private Sub OpenFolderButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenFolderButton.Click
        ' Process.Start on a folder path opens it with the shell's default handler.
        System.Diagnostics.Process.Start(AppHost.Forms.MainForm.SaveFolderTextBox.Text)
    End Sub

End Class
