Imports System.Drawing.Imaging
Imports Microsoft
Imports System.ComponentModel

Imports System.Runtime.Serialization.Formatters
Imports System.IO
Imports System.Security.Permissions
Imports Microsoft.Win32
Imports Microsoft.VisualBasic.Compatibility
Imports System.Runtime.InteropServices.Marshal

Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Recreates the form when none exists or the last one was disposed. _initializingDefaultInstance is
    ''' True only while the constructor runs.
    ''' </summary>
    Public Shared Function GetInstance() As MainForm
        If _defaultInstance Is Nothing OrElse _defaultInstance.IsDisposed Then
            _initializingDefaultInstance = True
            _defaultInstance = New MainForm
            _initializingDefaultInstance = False
        End If
        Return _defaultInstance
    End Function

    ''' <summary>
    ''' Replaces the stored instance without disposing the old one. Passing Nothing makes the next
    ''' GetInstance build a new form.
    ''' </summary>
    Public Shared Sub SetInstance(ByVal Val As MainForm)
        _defaultInstance = Val
    End Sub


    ''' <summary>
    ''' Under On Error Resume Next, a failing step leaves the later fields holding their previous
    ''' values. The args are ignored and the result is always "1".
    ''' </summary>
    Private Function CaptureActiveWindowInfo(ByVal args() As Object) As String
        On Error Resume Next
        GetCursorPos(_cursorPosition)
        _windowHandle = CType(GetForegroundWindow(), Integer)
        _previousHandle = _windowHandle
        _handleValue = CInt(Hex(_windowHandle))
        _textLength = GetWindowText(_windowHandle, _textBuffer.Value, 100)
        ' Trims the buffer to the length GetWindowText reported. At most 100 characters are read.
        _captionText = Strings.Left(_textBuffer.Value, _textLength)
        _textLength = GetClassName(_windowHandle, _textBuffer.Value, 100)
        GetWindowRect(_windowHandle, _windowRect)
        ' For example, Left 100 and Right 900 give a width of 800.
        _windowWidth = CInt(CStr(_windowRect.Right - _windowRect.Left))
        _windowHeight = CInt(CStr(_windowRect.Bottom - _windowRect.Top))
        _windowLeft = CInt(CStr(_windowRect.Left))
        _windowTop = CInt(CStr(_windowRect.Top))
        _foregroundWindow = GetForegroundWindow
        _processId = 0
        GetWindowThreadProcessId(_foregroundWindow, _processId)
        ' MainModule can throw for processes this one cannot inspect. _extensionText then keeps
        ' its old value.
        _extensionText = System.Diagnostics.Process.GetProcessById(CInt(_processId)).MainModule.ModuleName
        Return CStr(1)
    End Function

    ''' <summary>
    ''' The result is passed through the shared _translatedText field, so two overlapping calls
    ''' would overwrite each other.
    ''' </summary>
    Public Function GetResourceText(ByVal min As String, ByVal paxta As Integer) As String
        FetchTranslation(min, CInt(paxta.ToString))
        Return _translatedText
    End Function

    Protected Sub CaptureScreen()
        On Error Resume Next
        ' In this mode nothing is grabbed through GDI. TakeScreenshot reads the clipboard instead.
        If MuteCheck.Checked = True Then
            Exit Sub
        End If
        _screenDC = CreateDC("DISPLAY", "", "", "")
        _memoryDC = CreateCompatibleDC(_screenDC)
        ' 8 and 10 are HORZRES and VERTRES, the pixel width and height of the display DC.
        _screenWidth = GetDeviceCaps(_screenDC, 8)
        _screenHeight = GetDeviceCaps(_screenDC, 10)
        _bitmapHandle = CreateCompatibleBitmap(_screenDC, _screenWidth, _screenHeight)
        ' The bitmap must be selected back out of the memory DC before the DCs are deleted and
        ' before FromHbitmap reads it. The second SelectObject returns the bitmap handle again.
        _previousObject = SelectObject(_memoryDC, _bitmapHandle)
        ' &HCC0020 is SRCCOPY, a plain pixel copy from the screen into the memory bitmap.
        _apiResult = BitBlt(_memoryDC, 0, 0, _screenWidth, _screenHeight, _screenDC, 0, 0, &HCC0020)
        _bitmapHandle = SelectObject(_memoryDC, _previousObject)
        _apiResult = DeleteDC(_screenDC)
        _apiResult = DeleteDC(_memoryDC)
        ' FromHbitmap builds a separate GDI+ bitmap, so the GDI handle is deleted right after.
        _screenImage = Image.FromHbitmap(New System.IntPtr(_bitmapHandle))
        DeleteObject(_bitmapHandle)
50:
    End Sub

    ''' <summary>
    ''' The order of steps is fixed. First capture, then cursor overlay, crop, filters in a set
    ''' order, percentage resize, then fixed resize, then format and file name, and the watermark
    ''' last so it is not scaled. A full-screen shot waits one second first. An active-window shot
    ''' does not.
    ''' </summary>
    Public Sub TakeScreenshot()
        On Error Resume Next
        If _activeWindowOnly = False Then
            WaitOneSecond()
        End If
        CaptureScreen()
        CaptureActiveWindowInfo(New Object(-1) {})
        ' While _ready is False, PollHotkeys starts no new shot. It is set back only at the end of
        ' this method.
        _ready = False
        Tray.Icon = Image2.Icon
        If MuteCheck.Checked = True Then
            _imageControl.ImportFromClipboard()
        Else
            _imageControl.SetPicture(Compatibility.VB6.Support.ImageToIPicture(CType(_screenImage, Image)))
        End If

L0:

100:
        If EnableOption.Checked = True Then
            ' The cursor image is drawn at the position recorded by CaptureActiveWindowInfo, which
            ' is read after the screen grab.
            _imageControl.DrawImage(SaveDialog.FileName, _cursorPosition.X, _cursorPosition.Y)
        End If
        ' The crop uses the window rectangle in screen coordinates. An image taken from the
        ' clipboard is never cropped.
        If _activeWindowOnly = True And RefreshTimer.Enabled = False Then
            If MuteCheck.Checked = True Then
            Else
                _imageControl.Crop(_windowLeft, _windowTop, _windowWidth, _windowHeight)
            End If
        End If
        If CheckBox4.Checked = True Then
            _imageControl.Sharpen(TrackBar3.Value)
        End If
        If CheckBox5.Checked = True Then
            _imageControl.GaussianBlur(TrackBar4.Value)
        End If
        If CheckBox6.Checked = True Then
            _imageControl.Negative()
        End If
        If CheckBox7.Checked = True Then
            _imageControl.Emboss()
        End If
        If CheckBox11.Checked = True Then
            _imageControl.saturation(TrackBar7.Value)
        End If
        If CheckBox12.Checked = True Then
            _imageControl.FocusRestoration()
        End If
        If CheckBox13.Checked = True Then
            ' RGB packs R + G*256 + B*65536, so pure green (0,255,0) gives 65280.
            _imageControl.Sepia(TrackBar8.Value, Convert.ToUInt32(RGB(ColorD.Color.R, ColorD.Color.G, ColorD.Color.B)))
        End If
        If CheckBox9.Checked = True Then
            _imageControl.brightness(TrackBar5.Value)
        End If
        If CheckBox10.Checked = True Then
            _imageControl.contrast(TrackBar6.Value)
        End If
        If ActiveCheck.Checked = True Then
            ' The sizes are scaled by a percentage. For example, 1920x1080 at 50% gives 960x540.
            _imageControl.Resize(CInt(_imageControl.width * VolumeTrack.Value / 100), CInt(_imageControl.height * VolumeTrack.Value / 100))
        End If
        If EnableCheck.Checked = True Then
            On Error Resume Next
            If Len(SizeTextBox.Text) + Len(NameTextBox.Text) >= 2 Then
                ' Width comes from the size box and height from the name box. When both resizes
                ' are enabled, this one sets the final size.
                _imageControl.Resize(CInt(SizeTextBox.Text), CInt(NameTextBox.Text))
            End If
        End If

        ' Combo index to format: 0 jpg, 1 png, 2 tga, 3 tif, 4 bmp, 5 gif. Any other index keeps
        ' the previous format and suffix. Only JPEG takes the quality slider.
        Select Case ModeCombo.SelectedIndex
            Case 0
                _imageControl.SaveFormat = 1
                _imageControl.SaveJPEGQuality = ScrollTrack.Value
                _fileSuffix = ".jpg"
            Case 4
                _imageControl.SaveFormat = 4
                _fileSuffix = ".bmp"
            Case 2
                _imageControl.SaveFormat = 6
                _fileSuffix = ".tga"
            Case 3
                _imageControl.SaveFormat = 5
                _fileSuffix = ".tif"
            Case 1
                _imageControl.SaveFormat = 3
                _fileSuffix = ".png"
            Case 5
                _imageControl.SaveFormat = 2
                _fileSuffix = ".gif"
        End Select
        BuildFileName()
        ' Nothing is drawn unless the watermark file exists. Radios are tested in a fixed order
        ' and the first checked one wins. With none checked, no watermark is drawn.
        If OptionCheck.Checked = True Then
            If System.IO.File.Exists(OpenFileDialog1.FileName) = True Then
                If ThirdRadio.Checked = True Then
                    DrawWatermarkTopLeft()
                Else
                    If FirstRadio.Checked = True Then
                        DrawWatermarkBottomLeft()
                    Else
                        If SecondRadio.Checked = True Then
                            DrawWatermarkTopRight()
                        Else
                            If RightDownRadio.Checked = True Then
                                DrawWatermarkBottomRight()
                            End If
                        End If
                    End If
                End If
            End If
        End If
390:
        If ReadOnlyCheck.Checked = True Then
            _imageControl.SaveBitmap(_lastFilePath.ToString)
        End If
        ' Saving and clipboard export are independent, and both can happen. FreeBitmap runs after
        ' both.
        If AutoCheck.Checked = True Then
            _imageControl.ExportToClipboard()
        End If
        _imageControl.FreeBitmap()
        Tray.Icon = Image1.Icon
        FileMenuItem.Enabled = True
        ' The editor is launched only when a file was saved, since it opens _lastFilePath. That
        ' path is quoted so spaces survive.
        If ReadOnlyCheck.Checked = True Then
            If My.Forms.EditorForm.AutoEditCheck.Checked = True Then
                On Error Resume Next
                Shell(My.Forms.EditorForm.EditorPathTextBox.Text & " """ & _lastFilePath & """", AppWinStyle.NormalFocus)
            End If
        End If
400:
        GC.Collect()
        _captureFinished = True
410:
        ' Setting _ready again re-enables hotkey shots.
        _ready = True
    End Sub

    ''' <summary>
    ''' Runs once, after which _settingsLoaded is set. Under On Error Resume Next a failing read
    ''' leaves that control at its current value. GetSetting and SaveSetting use the per-user VB
    ''' program-settings registry area.
    ''' </summary>
    Public Sub LoadSettings2()
        On Error Resume Next
        Dim setin As String, osa As RegistryKey
        Dim soat As Integer
        If _settingsLoaded = True Then
            Exit Sub
        End If
        _initialized = False
        _isLoaded = False
        _lastFilePath = ""
        ScrollTrack.Value = CInt(GetSetting("AutoScreen", "Main", "Jpeg", "90"))
        ' A stored quality of 0 is raised to 1.
        If ScrollTrack.Value = 0 Then
            ScrollTrack.Value = 1
        End If
        StatusLabel.Text = "Качество Jpeg-изображения: " & CStr(ScrollTrack.Value) & "%"
        EnableCheck.Checked = CBool(GetSetting("AutoScreen", "Filters", "Resize", CStr(EnableCheck.Checked)))
        FilterTextBox.Text = CStr(GetSetting("AutoScreen", "Main", "Prefix", FilterTextBox.Text))
        SizeTextBox.Text = CStr(GetSetting("AutoScreen", "Filters", "ResizeX", "1024"))
        NameTextBox.Text = CStr(GetSetting("AutoScreen", "Filters", "ResizeY", "768"))
        _resizeWidth = SizeTextBox.Text
        _resizeHeight = NameTextBox.Text
        SizeTextBox.ReadOnly = False
        NameTextBox.ReadOnly = False
        CheckBox4.Checked = CBool(GetSetting("AutoScreen", "Filters", "Sharpen", CStr(CheckBox4.Checked)))
        TrackBar3.Value = CInt(GetSetting("AutoScreen", "Filters", "SharpenV", CStr(TrackBar3.Value)))
        CheckBox5.Checked = CBool(GetSetting("AutoScreen", "Filters", "Smooth", CStr(CheckBox5.Checked)))
        TrackBar4.Value = CInt(GetSetting("AutoScreen", "Filters", "SmoothV", CStr(TrackBar4.Value)))
        CheckBox6.Checked = CBool(GetSetting("AutoScreen", "Filters", "Negative", CStr(CheckBox6.Checked)))
        CheckBox7.Checked = CBool(GetSetting("AutoScreen", "Filters", "Emboss", CStr(CheckBox7.Checked)))
        CheckBox9.Checked = CBool(GetSetting("AutoScreen", "Filters", "Brightness", CStr(CheckBox9.Checked)))
        TrackBar5.Value = CInt(GetSetting("AutoScreen", "Filters", "BrightnessVal", CStr(TrackBar5.Value)))
        CheckBox10.Checked = CBool(GetSetting("AutoScreen", "Filters", "Contrast", CStr(CheckBox10.Checked)))
        TrackBar6.Value = CInt(GetSetting("AutoScreen", "Filters", "ContrastVal", CStr(TrackBar6.Value)))
        CheckBox11.Checked = CBool(GetSetting("AutoScreen", "Filters", "Saturation", CStr(CheckBox11.Checked)))
        TrackBar7.Value = CInt(GetSetting("AutoScreen", "Filters", "SaturationVal", CStr(TrackBar7.Value)))
        CheckBox12.Checked = CBool(GetSetting("AutoScreen", "Filters", "FocusRestoration", CStr(CheckBox12.Checked)))
        CheckBox13.Checked = CBool(GetSetting("AutoScreen", "Filters", "Hue", CStr(CheckBox13.Checked)))
        TrackBar8.Value = CInt(GetSetting("AutoScreen", "Filters", "HueVal", CStr(TrackBar8.Value)))
        ColorD.Color = Color.FromArgb(255, CInt(GetSetting("AutoScreen", "Filters", "HueR", "0")), CInt(GetSetting("AutoScreen", "Filters", "HueG", "255")), CInt(GetSetting("AutoScreen", "Filters", "HueB", "0")))
        PictureBox2.BackColor = ColorD.Color
        LockCheck.Checked = CBool(GetSetting("AutoScreen", "Main", "F12", CStr(LockCheck.Checked)))
        EnableOption.Checked = CBool(GetSetting("AutoScreen", "Main", "CursorC", CStr(EnableOption.Checked)))
        ModeCombo.SelectedIndex = CInt(GetSetting("AutoScreen", "Main", "Format", "0"))
        ' FRun1 defaults to "1", so only the first run writes the Run entry and then flips the
        ' flag. Later runs only reflect whether that entry still exists.
        If GetSetting("AutoScreen", "Main", "FRun1", "1") = "1" Then
            SaveSetting("AutoScreen", "Main", "FRun1", "0")
            osa = Registry.CurrentUser.CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Run")
            osa.SetValue("AutoScreen", Application.ExecutablePath)
        Else
            osa = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)
            ' A missing value gives an empty string here and counts as off.
            If Len(CStr(osa.GetValue("AutoScreen"))) > 2 Then
                HideCheck.Checked = True
            Else
                HideCheck.Checked = False
            End If
        End If
10:
        osa.Close()
        osa = Nothing
        _isLoaded = True
        RunButton.Top = PathTextBox.Top
        RunButton.Height = PathTextBox.Height
        FilterTextBox.Text = CStr(GetSetting("AutoScreen", "Main", "Prefix", FilterTextBox.Text))
        PathTextBox.Text = CStr(GetSetting("AutoScreen", "Main", "Patch", System.Environment.GetFolderPath(Environment.SpecialFolder.MyPictures).ToString & "\AutoScreen screenshots\"))
        If GetChar(PathTextBox.Text, Len(PathTextBox.Text)) <> "\" Then
            GetInstance().PathTextBox.Text = PathTextBox.Text & "\"
            PathTextBox.Text = PathTextBox.Text & "\"
            SaveSetting("AutoScreen", "Main", "Patch", PathTextBox.Text)
        End If

        soat = 0
        setin = vbNullString
        _step = 1
        _captureFinished = True
        _elapsed = 0
        _counter = 0
        _initialized = True
        _startupPath = Application.StartupPath.ToString
        ' This runs on every load, so whenever the app runs outside the system directory the
        ' Watermark value read further down is always this startup-folder path.
        If _startupPath <> System.Environment.SystemDirectory Then
            SaveSetting("AutoScreen", "Main", "Watermark", _startupPath & "\watermark1.png")
        End If
12:
        ' With no stored language, the picker opens with English preselected. Otherwise the stored
        ' language is applied directly.
        If GetSetting("AutoScreen", "Main", "Language", "") = vbNullString Then
            LoadLanguages()
            On Error Resume Next
            My.Forms.LanguageForm.ListBox1.SelectedItem = "English"
            My.Forms.LanguageForm.Show()
            My.Forms.LanguageForm.Focus()
            My.Forms.LanguageForm.Activate()
        Else
            LoadLanguages()
            My.Forms.LanguageForm.Label2.Text = CStr(GetSetting("AutoScreen", "Main", "Language", ""))
            _languageName = My.Forms.LanguageForm.Label2.Text
            ApplyLanguage()
        End If
        ShowCheck.Checked = CBool(GetSetting("AutoScreen", "Main", "A4Tech", CStr(ShowCheck.Checked)))
        PollTimer.Enabled = True
        _hideOnStart = False
        ' _hideOnStart is False only while CheckBox2 is loaded from settings.
        CheckBox2.Checked = CBool(GetSetting("AutoScreen", "Main", "Hide", "True"))
        _hideOnStart = True
        If CheckBox2.Checked = False Then
            ClockTimer.Enabled = True
            ClockTimer.Start()
        End If
        ThirdRadio.Checked = CBool(GetSetting("AutoScreen", "Main", "LeftUp", CStr(ThirdRadio.Checked)))
        SecondRadio.Checked = CBool(GetSetting("AutoScreen", "Main", "RightUp", CStr(SecondRadio.Checked)))
        FirstRadio.Checked = CBool(GetSetting("AutoScreen", "Main", "LeftDown", CStr(FirstRadio.Checked)))
        RightDownRadio.Checked = CBool(GetSetting("AutoScreen", "Main", "RightDown", CStr(RightDownRadio.Checked)))
        MarginUpDown.Value = CDec(GetSetting("AutoScreen", "Main", "WaterMarkLeft", CStr(MarginUpDown.Value)))
        OptionCheck.Checked = CBool(GetSetting("AutoScreen", "Main", "WaterEnabled", CStr(OptionCheck.Checked)))
        OpenFileDialog1.FileName = CStr(GetSetting("AutoScreen", "Main", "Watermark", System.Environment.CurrentDirectory.ToString & "\watermark.png"))
        LoadWatermarkImage()
15:
        ' If the stored cursor image is missing but arrow1.png exists, the default is stored and
        ' this block is read again. The second pass finds the file, so it does not loop. If
        ' neither exists, the block falls through.
        SaveDialog.FileName = CStr(GetSetting("AutoScreen", "Main", "Cursor", Application.StartupPath & "\arrow1.png"))
        OutputTextBox.Text = SaveDialog.FileName
        If FileIO.FileSystem.FileExists(SaveDialog.FileName) = True Then
            ThumbBox.ImageLocation = SaveDialog.FileName
            SaveSetting("AutoScreen", "Main", "Cursor", SaveDialog.FileName)
        Else
            If FileIO.FileSystem.FileExists(Application.StartupPath & "\arrow1.png") = True Then
                SaveSetting("AutoScreen", "Main", "Cursor", Application.StartupPath & "\arrow1.png")
                GoTo 15
            End If
        End If
        WatermarkTextBox.Text = OpenFileDialog1.FileName
        If System.IO.Directory.Exists(PathTextBox.Text.ToString) = False Then
            System.IO.Directory.CreateDirectory(PathTextBox.Text.ToString)
        End If
        _settingsLoaded = True
        ' Numbering starts from the count of files already in the folder, with a minimum of 1. For
        ' example, 5 files give 5, while 0 or 1 files both give 1.
        _shotNumber = FileIO.FileSystem.GetDirectoryInfo(PathTextBox.Text.ToString).GetFiles.Length
        If _shotNumber = 0 Then
            _shotNumber = 1
        End If

        My.Forms.EditorForm.EditorPathTextBox.Text = CStr(GetSetting("AutoScreen", "Editor", "Path", My.Forms.EditorForm.EditorPathTextBox.Text))
        My.Forms.EditorForm.EditorNameTextBox.Text = CStr(GetSetting("AutoScreen", "Editor", "Name", My.Forms.EditorForm.EditorNameTextBox.Text))
        My.Forms.EditorForm.AutoEditCheck.Checked = CBool(GetSetting("AutoScreen", "Main", "AutoED", CStr(My.Forms.EditorForm.AutoEditCheck.Checked)))
        ReadOnlyCheck.Checked = CBool(GetSetting("AutoScreen", "Main", "SFile", CStr(ReadOnlyCheck.Checked)))
        AutoCheck.Checked = CBool(GetSetting("AutoScreen", "Main", "SClipboard", CStr(AutoCheck.Checked)))
        VolumeTrack.Value = CInt(GetSetting("AutoScreen", "Main", "PercRes", CStr(VolumeTrack.Value)))
        ActiveCheck.Text = GetResourceText("Effects", 13) & " " & VolumeTrack.Value.ToString & "%"
        ActiveCheck.Checked = CBool(GetSetting("AutoScreen", "Main", "PercResEn", CStr(ActiveCheck.Checked)))
        MuteCheck.Checked = CBool(GetSetting("AutoScreen", "Main", "OtherMonitors", CStr(MuteCheck.Checked)))
        LoadSettings()
    End Sub

    ''' <summary>
    ''' Runs once while _languagesPending is True. Each .lng file under the startup folder, searched
    ''' recursively, adds one combo entry at the same index, named by its own About/7 text.
    ''' Afterwards _languageName is left at the last file scanned.
    ''' </summary>
    Public Sub LoadLanguages()
        If _languagesPending = False Then
            Exit Sub
        End If
        Dim soat As Integer = 0
        For soat = 0 To CInt(FileIO.FileSystem.GetFiles(_startupPath, FileIO.SearchOption.SearchAllSubDirectories, "*.lng").Count - 1)
            My.Forms.LanguageForm.ListBox2.Items.Add(FileIO.FileSystem.GetFiles(_startupPath, FileIO.SearchOption.SearchAllSubDirectories, "*.lng")(soat))
        Next
        soat = 0
        For soat = 0 To CInt(My.Forms.LanguageForm.ListBox2.Items.Count - 1)
            _languageName = My.Forms.LanguageForm.ListBox2.Items(soat).ToString
            FetchTranslation("About", 7)
            My.Forms.LanguageForm.ListBox1.Items.Insert(soat, _translatedText)
        Next
        _languagesPending = False
    End Sub

    ''' <summary>
    ''' This saves the position and resize values, hides the tray icon, and then End stops the
    ''' process at once without further form events. The icon is hidden first because End skips its
    ''' disposal.
    ''' </summary>
    Private Sub OnMainFormResize(ByVal openi As Object, ByVal oso As EventArgs) Handles HelpActionButton.Click
        If Me.WindowState = FormWindowState.Normal Then
            SaveSetting("AutoScreen", "Main", "Top", Me.Top)
            SaveSetting("AutoScreen", "Main", "Left", Me.Left)
        Else
            ' A minimized window reports off-screen coordinates, so the window is restored to
            ' Normal before Top and Left are saved.
            Me.Visible = False
            WindowState = FormWindowState.Normal
            SaveSetting("AutoScreen", "Main", "Top", Me.Top)
            SaveSetting("AutoScreen", "Main", "Left", Me.Left)
        End If

        SaveSetting("AutoScreen", "Filters", "ResizeX", SizeTextBox.Text)
        SaveSetting("AutoScreen", "Filters", "ResizeY", NameTextBox.Text)
        Tray.Visible = False
        End
    End Sub

    ''' <summary>
    ''' The quality label and slider are enabled only for JPEG, index 0.
    ''' </summary>
    Private Sub OnFormatChanged(ByVal openi As Object, ByVal oso As EventArgs) Handles ModeCombo.SelectedIndexChanged
        If ModeCombo.SelectedIndex <> 0 Then
            StatusLabel.Enabled = False
            ScrollTrack.Enabled = False
        Else
            StatusLabel.Enabled = True
            ScrollTrack.Enabled = True
        End If
        SaveSetting("AutoScreen", "Main", "Format", CStr(ModeCombo.SelectedIndex))
    End Sub

    ''' <summary>
    ''' Any nonzero GetAsyncKeyState result counts, including the low bit, so a key tapped between
    ''' two polls also reads as pressed.
    ''' </summary>
    Private Function IsKeyPressed(ByVal value As Integer) As Boolean
        If value <> 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub PollHotkeys(ByVal naxi As Object, ByVal mav As EventArgs) Handles PollTimer.Tick
1:
        _altDown = IsKeyPressed(GetAsyncKeyState(Keys.Menu))
        _sDown = IsKeyPressed(GetAsyncKeyState(Keys.S))
        _printScreenDown = IsKeyPressed(GetAsyncKeyState(Keys.PrintScreen))
        _ctrlDown = IsKeyPressed(GetAsyncKeyState(Keys.ControlKey))
        _leftAltDown = IsKeyPressed(GetAsyncKeyState(Keys.LMenu))
        _f12Down = IsKeyPressed(GetAsyncKeyState(Keys.F12))
        If _altArmed = False Then
            _altDown = False
            _altArmed = True
        End If
        ' The first poll after _delayPending is cleared only re-arms the flag and reads no
        ' hotkeys.
        If _delayPending = False Then
            _delayPending = True
            Exit Sub
        End If

        ' Ctrl+PrintScreen toggles between Start2 and Stop2 depending on _running. The two-second
        ' wait gives time to release the keys before the next poll.
        If _running = False And _ctrlDown = True Then
            If _printScreenDown = True Then
                _activeWindowOnly = _altDown
                Start2()
                WaitTwoSeconds()
            Else
                ' If Ctrl is held without PrintScreen, control falls through to the single-shot
                ' checks.
                GoTo 10
            End If
        ElseIf _running = True And _ctrlDown = True AndAlso _printScreenDown = True Then
            _activeWindowOnly = _altDown
            Stop2()
            WaitTwoSeconds()
        Else
10:         If _ready = True And _running = False Then
                If _printScreenDown = True Then
                    _activeWindowOnly = _altDown
                    TakeScreenshot()
                Else
                    If LockCheck.Checked = True AndAlso _f12Down = True Then
                        _activeWindowOnly = _altDown
                        If _altDown = True Then
                            SendAltPrintScreen()
                        Else
                            SendPrintScreen()
                        End If
                        ' Re-polls at once so the injected key can be read as a PrintScreen press
                        ' and handled by the PrintScreen branch in the same tick.
                        GoTo 1
                    ElseIf ShowCheck.Checked = True AndAlso (_leftAltDown And _sDown) Then
                        ' Clearing _altArmed forces Alt off on the next poll, so the injected
                        ' PrintScreen takes a full-screen shot even though Left Alt is still held.
                        _altArmed = False
                        SendPrintScreen()
                        GoTo 1
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub SendPrintScreen()
        ' Flag 2 is KEYEVENTF_KEYUP, so each key is pressed and then released.
        NativeMethods.keybd_event(Keys.PrintScreen, 0, 0, 0)
        NativeMethods.keybd_event(Keys.PrintScreen, 0, 2, 0)
    End Sub

    ''' <summary>
    ''' Alt is held around PrintScreen and released last.
    ''' </summary>
    Private Sub SendAltPrintScreen()
        NativeMethods.keybd_event(Keys.Menu, 0, 0, 0)
        NativeMethods.keybd_event(Keys.PrintScreen, 0, 0, 0)
        NativeMethods.keybd_event(Keys.PrintScreen, 0, 2, 0)
        NativeMethods.keybd_event(Keys.Menu, 0, 2, 0)
    End Sub
    Private Sub OnBrowseFolderClick(ByVal openi As Object, ByVal oso As EventArgs) Handles RunButton.Click
        FolderDialog.SelectedPath = PathTextBox.Text
        If FolderDialog.ShowDialog() = DialogResult.OK Then
            PathTextBox.Text = FolderDialog.SelectedPath
            If GetChar(PathTextBox.Text, Len(PathTextBox.Text)) <> "\" Then
                PathTextBox.Text = PathTextBox.Text + "\"
            End If
            SaveSetting("AutoScreen", "Main", "Patch", PathTextBox.Text)
        End If
        ' The shot number is recounted even when the dialog is cancelled.
        _shotNumber = FileIO.FileSystem.GetDirectoryInfo(PathTextBox.Text.ToString).GetFiles.Length
        If _shotNumber = 0 Then
            _shotNumber = 1
        End If
    End Sub
    Private Sub OnSharpenValueChanged(ByVal openi As Object, ByVal oso As EventArgs) Handles TrackBar3.ValueChanged
        SaveSetting("AutoScreen", "Filters", "SharpenV", CStr(TrackBar3.Value))
    End Sub
    Private Sub OnSmoothChanged(ByVal openi As Object, ByVal oso As EventArgs) Handles CheckBox5.CheckedChanged
        SaveSetting("AutoScreen", "Filters", "Smooth", CStr(CheckBox5.Checked))
    End Sub
    Private Sub OnSmoothValueChanged(ByVal openi As Object, ByVal oso As EventArgs) Handles TrackBar4.ValueChanged
        SaveSetting("AutoScreen", "Filters", "SmoothV", CStr(TrackBar4.Value))
    End Sub

End Class
