' Captures the screen or the foreground window on a hotkey, applies the checked image filters, and
' writes the result to a file, the clipboard or both. It also loads every option from the
' application's registry settings. PollHotkeys runs on each PollTimer tick and reads key states.
' From them it calls TakeScreenshot, StartTimedShots or StopTimedShots, or injects a PrintScreen
' keystroke. TakeScreenshot calls CaptureScreen for the pixels and CaptureActiveWindowInfo for the
' window bounds, then hands the image to _imageControl for filters, format, watermark and output.
' LoadSettings reads the options, enables PollTimer and calls LoadLanguages, which fills the lists
' that FetchTranslation and GetResourceText read.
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
    ''' Replaces the shared instance without any disposed check, so a later GetInstance call still
    ''' recreates it if this one gets disposed.
    ''' </summary>
    Public Shared Sub SetInstance(ByVal instance As MainForm)
        _defaultInstance = instance
    End Sub

    ''' <summary>
    ''' Fills the shared window fields for the current foreground window: cursor position, caption,
    ''' bounds as left/top/width/height, and the executable module name. With On Error Resume Next,
    ''' a failing step leaves its field at its previous value and the remaining steps still run. The
    ''' result is always "1", and args is not read.
    ''' </summary>
    Private Function CaptureActiveWindowInfo(ByVal args() As Object) As String
        On Error Resume Next
        GetCursorPos(_cursorPosition)
        _windowHandle = CType(GetForegroundWindow(), Integer)
        _previousHandle = _windowHandle
        _handleValue = CInt(Hex(_windowHandle))
        ' GetWindowText returns the copied length, so Left trims the fixed buffer to the real
        ' caption; a 12-character title gives _textLength 12 and a 12-character _captionText.
        _textLength = GetWindowText(_windowHandle, _textBuffer.Value, 100)
        _captionText = Strings.Left(_textBuffer.Value, _textLength)
        ' _textLength is reused here for the class name, which stays only in _textBuffer;
        ' _captionText was already taken from the buffer above.
        _textLength = GetClassName(_windowHandle, _textBuffer.Value, 100)
        GetWindowRect(_windowHandle, _windowRect)
        ' Size comes from the rectangle edges: a window from (100,50) to (900,650) gives 800 by
        ' 600, which TakeScreenshot later passes to Crop.
        _windowWidth = _windowRect.Right - _windowRect.Left
        _windowHeight = _windowRect.Bottom - _windowRect.Top
        _windowLeft = _windowRect.Left
        _windowTop = _windowRect.Top
        _foregroundWindow = GetForegroundWindow
        _processId = 0
        GetWindowThreadProcessId(_foregroundWindow, _processId)
        ' MainModule can throw for processes this one cannot inspect. _programName then keeps
        ' its old value.
        _programName = System.Diagnostics.Process.GetProcessById(_processId).MainModule.ModuleName
        Return "1"
    End Function

    Public Function GetResourceText(ByVal section As String, ByVal index As Integer) As String
        FetchTranslation(section, index)
        Return _translatedText
    End Function

    ''' <summary>
    ''' Copies the display into _screenImage through GDI. A compatible bitmap is selected into a
    ''' memory DC and BitBlt copies the whole screen into it. The bitmap is selected back out and
    ''' both DCs are deleted. Image.FromHbitmap then makes a managed copy, so the GDI bitmap can be
    ''' deleted. In all-monitor mode the method does nothing, because TakeScreenshot imports from
    ''' the clipboard instead.
    ''' </summary>
    Protected Sub CaptureScreen()
        On Error Resume Next
        If AllMonitorsCheck.Checked = True Then
            Exit Sub
        End If
        _screenDC = CreateDC("DISPLAY", "", "", "")
        _memoryDC = CreateCompatibleDC(_screenDC)
        ' The display's width and height are read from the screen DC and size both the bitmap and
        ' the copy.
        _screenWidth = GetDeviceCaps(_screenDC, 8)
        _screenHeight = GetDeviceCaps(_screenDC, 10)
        _bitmapHandle = CreateCompatibleBitmap(_screenDC, _screenWidth, _screenHeight)
        _previousObject = SelectObject(_memoryDC, _bitmapHandle)
        _apiResult = BitBlt(_memoryDC, 0, 0, _screenWidth, _screenHeight, _screenDC, 0, 0, &HCC0020)
        ' Selecting the previous object back detaches the bitmap from the memory DC before that DC
        ' is deleted; SelectObject returns the bitmap, so _bitmapHandle still names the same one.
        _bitmapHandle = SelectObject(_memoryDC, _previousObject)
        _apiResult = DeleteDC(_screenDC)
        _apiResult = DeleteDC(_memoryDC)
        _screenImage = Image.FromHbitmap(New System.IntPtr(_bitmapHandle))
        DeleteObject(_bitmapHandle)
    End Sub

    ''' <summary>
    ''' Runs one capture in a fixed order: grab, window info, cursor, crop, filters, resize, format,
    ''' file name, watermark, output, then release. _ready is False from just after the grab until
    ''' the end, which makes PollHotkeys skip new single shots meanwhile. Errors are ignored step by
    ''' step, so one failing filter does not stop the save.
    ''' </summary>
    Public Sub TakeScreenshot()
        On Error Resume Next
        ' Only full-screen shots call WaitOneSecond before grabbing; active-window shots grab at
        ' once.
        If _activeWindowOnly = False Then
            WaitOneSecond()
        End If
        CaptureScreen()
        ' Window bounds are read right after the screen grab, so the later Crop uses the window
        ' position from the same moment.
        CaptureActiveWindowInfo(New Object(-1) {})
        _ready = False
        Tray.Icon = TrayBusyIcon.Icon
        ' In all-monitor mode the image is taken from the clipboard, which holds the system's
        ' PrintScreen copy; otherwise the GDI copy from CaptureScreen is converted to an IPicture.
        If AllMonitorsCheck.Checked = True Then
            _imageControl.ImportFromClipboard()
        Else
            _imageControl.SetPicture(Compatibility.VB6.Support.ImageToIPicture(_screenImage))
        End If

        If CursorCheck.Checked = True Then
            ' The cursor image is drawn at screen coordinates on the full image, before any crop.
            _imageControl.DrawImage(CursorDialog.FileName, _cursorPosition.X, _cursorPosition.Y)
        End If
        ' Cropping only happens for single active-window shots: never while AutoShotTimer runs,
        ' and never in all-monitor mode, where the clipboard image is kept whole.
        If _activeWindowOnly = True And AutoShotTimer.Enabled = False Then
            If AllMonitorsCheck.Checked = True Then
            Else
                _imageControl.Crop(_windowLeft, _windowTop, _windowWidth, _windowHeight)
            End If
        End If
        ' Filters run in this fixed order, each on the previous result, so sharpening always
        ' happens before blur, colour changes and resizing.
        If SharpenCheck.Checked = True Then
            _imageControl.Sharpen(SharpenTrack.Value)
        End If
        If SmoothCheck.Checked = True Then
            _imageControl.GaussianBlur(SmoothTrack.Value)
        End If
        If NegativeCheck.Checked = True Then
            _imageControl.Negative()
        End If
        If EmbossCheck.Checked = True Then
            _imageControl.Emboss()
        End If
        If SaturationCheck.Checked = True Then
            _imageControl.saturation(SaturationTrack.Value)
        End If
        If FocusRestorationCheck.Checked = True Then
            _imageControl.FocusRestoration()
        End If
        If HueCheck.Checked = True Then
            ' The tint colour is packed by RGB with red in the low byte; pure green (0,255,0)
            ' gives 65280.
            _imageControl.Sepia(HueTrack.Value, Convert.ToUInt32(RGB(HueColorDialog.Color.R, HueColorDialog.Color.G, HueColorDialog.Color.B)))
        End If
        If BrightnessCheck.Checked = True Then
            _imageControl.brightness(BrightnessTrack.Value)
        End If
        If ContrastCheck.Checked = True Then
            _imageControl.contrast(ContrastTrack.Value)
        End If
        If PercentCheck.Checked = True Then
            ' Scales both sides by the percentage: 1920x1080 at 50 gives 960x540. The fixed-size
            ' resize below runs afterwards and overrides this when both are checked.
            _imageControl.Resize(CInt(_imageControl.width * PercentTrack.Value / 100), CInt(_imageControl.height * PercentTrack.Value / 100))
        End If
        If ResizeCheck.Checked = True Then
            On Error Resume Next
            ' Two one-digit boxes pass this check; if one box is empty, CInt fails and the error
            ' handler skips the resize.
            If Len(ResizeWidthTextBox.Text) + Len(ResizeHeightTextBox.Text) >= 2 Then
                _imageControl.Resize(CInt(ResizeWidthTextBox.Text), CInt(ResizeHeightTextBox.Text))
            End If
        End If

        ' Maps the combo index to _imageControl's format code and the file suffix; combo order and
        ' codes differ, so index 1 is PNG with code 3. Only JPEG sets a quality, and an index
        ' outside 0 to 5 keeps the previous format and suffix.
        Select Case FormatCombo.SelectedIndex
            Case 0
                _imageControl.SaveFormat = 1
                _imageControl.SaveJPEGQuality = JpegQualityTrack.Value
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
        ' Called only after _fileSuffix is chosen for this shot; _lastFilePath, read below for
        ' saving and the editor, is not assigned anywhere in this method.
        BuildFileName()
        ' The watermark is drawn only when its file exists, at the first checked corner in the
        ' order top-left, bottom-left, top-right, bottom-right; with no corner checked, none is
        ' drawn.
        If WatermarkCheck.Checked = True Then
            If System.IO.File.Exists(WatermarkDialog.FileName) = True Then
                If LeftUpRadio.Checked = True Then
                    DrawWatermarkTopLeft()
                Else
                    If LeftDownRadio.Checked = True Then
                        DrawWatermarkBottomLeft()
                    Else
                        If RightUpRadio.Checked = True Then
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
        If FileCheck.Checked = True Then
            _imageControl.SaveBitmap(_lastFilePath.ToString)
        End If
        If ClipboardCheck.Checked = True Then
            _imageControl.ExportToClipboard()
        End If
        ' The bitmap is freed whichever outputs were chosen, and the tray icon then returns to
        ' idle.
        _imageControl.FreeBitmap()
        Tray.Icon = TrayIdleIcon.Icon
        EditorMenuItem.Enabled = True
        If FileCheck.Checked = True Then
            If My.Forms.EditorForm.AutoEditCheck.Checked = True Then
                On Error Resume Next
                ' The file path is wrapped in quotes so a name with spaces stays one argument; the
                ' editor path before it is passed as typed.
                Shell(My.Forms.EditorForm.EditorPathTextBox.Text & " """ & _lastFilePath & """", AppWinStyle.NormalFocus)
            End If
        End If
        ' _captureFinished and _ready are set last, so the tool only reads as idle after saving
        ' and the editor launch.
        GC.Collect()
        _captureFinished = True
        _ready = True
    End Sub

    ''' <summary>
    ''' Reads each option from the registry settings, writes some back, creates the save folder and
    ''' counts its files into _shotNumber. Most reads fall back to the control's current value, so a
    ''' missing key keeps the designer value. _settingsLoaded makes later calls return at once. With
    ''' On Error Resume Next, a bad stored value skips only its own line.
    ''' </summary>
    Public Sub LoadSettings()
        On Error Resume Next
        Dim runKey As RegistryKey
        If _settingsLoaded = True Then
            Exit Sub
        End If
        _initialized = False
        _isLoaded = False
        _lastFilePath = ""
        JpegQualityTrack.Value = CInt(GetSetting("AutoScreen", "Main", "Jpeg", "90"))
        ' A stored quality of 0 is raised to 1, so the slider never holds 0 after loading.
        If JpegQualityTrack.Value = 0 Then
            JpegQualityTrack.Value = 1
        End If
        JpegQualityLabel.Text = "Качество Jpeg-изображения: " & CStr(JpegQualityTrack.Value) & "%"
        ResizeCheck.Checked = CBool(GetSetting("AutoScreen", "Filters", "Resize", CStr(ResizeCheck.Checked)))
        PrefixTextBox.Text = GetSetting("AutoScreen", "Main", "Prefix", PrefixTextBox.Text)
        ResizeWidthTextBox.Text = GetSetting("AutoScreen", "Filters", "ResizeX", "1024")
        ResizeHeightTextBox.Text = GetSetting("AutoScreen", "Filters", "ResizeY", "768")
        _resizeWidth = ResizeWidthTextBox.Text
        _resizeHeight = ResizeHeightTextBox.Text
        ResizeWidthTextBox.ReadOnly = False
        ResizeHeightTextBox.ReadOnly = False
        SharpenCheck.Checked = CBool(GetSetting("AutoScreen", "Filters", "Sharpen", CStr(SharpenCheck.Checked)))
        SharpenTrack.Value = CInt(GetSetting("AutoScreen", "Filters", "SharpenV", CStr(SharpenTrack.Value)))
        SmoothCheck.Checked = CBool(GetSetting("AutoScreen", "Filters", "Smooth", CStr(SmoothCheck.Checked)))
        SmoothTrack.Value = CInt(GetSetting("AutoScreen", "Filters", "SmoothV", CStr(SmoothTrack.Value)))
        NegativeCheck.Checked = CBool(GetSetting("AutoScreen", "Filters", "Negative", CStr(NegativeCheck.Checked)))
        EmbossCheck.Checked = CBool(GetSetting("AutoScreen", "Filters", "Emboss", CStr(EmbossCheck.Checked)))
        BrightnessCheck.Checked = CBool(GetSetting("AutoScreen", "Filters", "Brightness", CStr(BrightnessCheck.Checked)))
        BrightnessTrack.Value = CInt(GetSetting("AutoScreen", "Filters", "BrightnessVal", CStr(BrightnessTrack.Value)))
        ContrastCheck.Checked = CBool(GetSetting("AutoScreen", "Filters", "Contrast", CStr(ContrastCheck.Checked)))
        ContrastTrack.Value = CInt(GetSetting("AutoScreen", "Filters", "ContrastVal", CStr(ContrastTrack.Value)))
        SaturationCheck.Checked = CBool(GetSetting("AutoScreen", "Filters", "Saturation", CStr(SaturationCheck.Checked)))
        SaturationTrack.Value = CInt(GetSetting("AutoScreen", "Filters", "SaturationVal", CStr(SaturationTrack.Value)))
        FocusRestorationCheck.Checked = CBool(GetSetting("AutoScreen", "Filters", "FocusRestoration", CStr(FocusRestorationCheck.Checked)))
        HueCheck.Checked = CBool(GetSetting("AutoScreen", "Filters", "Hue", CStr(HueCheck.Checked)))
        HueTrack.Value = CInt(GetSetting("AutoScreen", "Filters", "HueVal", CStr(HueTrack.Value)))
        HueColorDialog.Color = Color.FromArgb(255, CInt(GetSetting("AutoScreen", "Filters", "HueR", "0")), CInt(GetSetting("AutoScreen", "Filters", "HueG", "255")), CInt(GetSetting("AutoScreen", "Filters", "HueB", "0")))
        HueColorBox.BackColor = HueColorDialog.Color
        F12Check.Checked = CBool(GetSetting("AutoScreen", "Main", "F12", CStr(F12Check.Checked)))
        CursorCheck.Checked = CBool(GetSetting("AutoScreen", "Main", "CursorC", CStr(CursorCheck.Checked)))
        FormatCombo.SelectedIndex = CInt(GetSetting("AutoScreen", "Main", "Format", "0"))
        ' FRun1 defaults to "1". On first run the flag is cleared and the executable path is added
        ' to the current user's Run key. Later runs only read that entry, and a value longer than
        ' two characters ticks AutoStartCheck.
        If GetSetting("AutoScreen", "Main", "FRun1", "1") = "1" Then
            SaveSetting("AutoScreen", "Main", "FRun1", "0")
            runKey = Registry.CurrentUser.CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Run")
            runKey.SetValue("AutoScreen", Application.ExecutablePath)
        Else
            runKey = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)
            If Len(CStr(runKey.GetValue("AutoScreen"))) > 2 Then
                AutoStartCheck.Checked = True
            Else
                AutoStartCheck.Checked = False
            End If
        End If
        ' Both branches leave runKey open, so it is closed once here.
        runKey.Close()
        runKey = Nothing
        _isLoaded = True
        BrowseFolderButton.Top = SaveFolderTextBox.Top
        BrowseFolderButton.Height = SaveFolderTextBox.Height
        PrefixTextBox.Text = GetSetting("AutoScreen", "Main", "Prefix", PrefixTextBox.Text)
        SaveFolderTextBox.Text = GetSetting("AutoScreen", "Main", "Patch", System.Environment.GetFolderPath(Environment.SpecialFolder.MyPictures) & "\AutoScreen screenshots\")
        ' The save folder always ends with a backslash so file names can be appended directly;
        ' "D:\Shots" becomes "D:\Shots\" and is stored back.
        If GetChar(SaveFolderTextBox.Text, Len(SaveFolderTextBox.Text)) <> "\" Then
            ' The shared default instance gets the same fix, in case this form is not that
            ' instance.
            GetInstance().SaveFolderTextBox.Text = SaveFolderTextBox.Text & "\"
            SaveFolderTextBox.Text = SaveFolderTextBox.Text & "\"
            SaveSetting("AutoScreen", "Main", "Patch", SaveFolderTextBox.Text)
        End If

        _step = 1
        _captureFinished = True
        _elapsed = 0
        _counter = 0
        _initialized = True
        _startupPath = Application.StartupPath
        ' Unless started from the system folder, the stored watermark path is reset to
        ' watermark1.png in the startup folder on every load, before WatermarkDialog reads it
        ' below.
        If _startupPath <> System.Environment.SystemDirectory Then
            SaveSetting("AutoScreen", "Main", "Watermark", _startupPath & "\watermark1.png")
        End If
        ' With no stored language, the language form opens with English preselected for a choice;
        ' otherwise the stored file is applied directly.
        If GetSetting("AutoScreen", "Main", "Language", "") = vbNullString Then
            LoadLanguages()
            On Error Resume Next
            My.Forms.LanguageForm.LanguageList.SelectedItem = "English"
            My.Forms.LanguageForm.Show()
            My.Forms.LanguageForm.Focus()
            My.Forms.LanguageForm.Activate()
        Else
            LoadLanguages()
            My.Forms.LanguageForm.LanguageFileLabel.Text = GetSetting("AutoScreen", "Main", "Language", "")
            _languageFile = My.Forms.LanguageForm.LanguageFileLabel.Text
            ApplyLanguage()
        End If
        AltSCheck.Checked = CBool(GetSetting("AutoScreen", "Main", "A4Tech", CStr(AltSCheck.Checked)))
        PollTimer.Enabled = True
        _hideSettingLoaded = False
        ' While HideAtStartCheck is loaded from settings, its stored value is not written back.
        HideAtStartCheck.Checked = CBool(GetSetting("AutoScreen", "Main", "Hide", "True"))
        _hideSettingLoaded = True
        If HideAtStartCheck.Checked = False Then
            StartupTimer.Enabled = True
            StartupTimer.Start()
        End If
        LeftUpRadio.Checked = CBool(GetSetting("AutoScreen", "Main", "LeftUp", CStr(LeftUpRadio.Checked)))
        RightUpRadio.Checked = CBool(GetSetting("AutoScreen", "Main", "RightUp", CStr(RightUpRadio.Checked)))
        LeftDownRadio.Checked = CBool(GetSetting("AutoScreen", "Main", "LeftDown", CStr(LeftDownRadio.Checked)))
        RightDownRadio.Checked = CBool(GetSetting("AutoScreen", "Main", "RightDown", CStr(RightDownRadio.Checked)))
        MarginUpDown.Value = CDec(GetSetting("AutoScreen", "Main", "WaterMarkLeft", CStr(MarginUpDown.Value)))
        WatermarkCheck.Checked = CBool(GetSetting("AutoScreen", "Main", "WaterEnabled", CStr(WatermarkCheck.Checked)))
        WatermarkDialog.FileName = GetSetting("AutoScreen", "Main", "Watermark", System.Environment.CurrentDirectory & "\watermark.png")
        LoadWatermarkImage()
15:
        ' A stored cursor path that exists is kept. Otherwise, if arrow1.png exists in the startup
        ' folder, that path is stored and the block reruns, now finding it. If neither file
        ' exists, no preview is set, so the block runs at most twice.
        CursorDialog.FileName = GetSetting("AutoScreen", "Main", "Cursor", Application.StartupPath & "\arrow1.png")
        CursorTextBox.Text = CursorDialog.FileName
        If FileIO.FileSystem.FileExists(CursorDialog.FileName) = True Then
            CursorBox.ImageLocation = CursorDialog.FileName
            SaveSetting("AutoScreen", "Main", "Cursor", CursorDialog.FileName)
        Else
            If FileIO.FileSystem.FileExists(Application.StartupPath & "\arrow1.png") = True Then
                SaveSetting("AutoScreen", "Main", "Cursor", Application.StartupPath & "\arrow1.png")
                GoTo 15
            End If
        End If
        WatermarkTextBox.Text = WatermarkDialog.FileName
        ' The save folder is created when missing, so counting its files below and saving later
        ' have a folder to work with.
        If System.IO.Directory.Exists(SaveFolderTextBox.Text) = False Then
            System.IO.Directory.CreateDirectory(SaveFolderTextBox.Text)
        End If
        _settingsLoaded = True
        ' Numbering starts from the count of files already in the folder: 7 files give 7, and an
        ' empty folder gives 1.
        _shotNumber = FileIO.FileSystem.GetDirectoryInfo(SaveFolderTextBox.Text).GetFiles.Length
        If _shotNumber = 0 Then
            _shotNumber = 1
        End If

        My.Forms.EditorForm.EditorPathTextBox.Text = GetSetting("AutoScreen", "Editor", "Path", My.Forms.EditorForm.EditorPathTextBox.Text)
        My.Forms.EditorForm.EditorNameTextBox.Text = GetSetting("AutoScreen", "Editor", "Name", My.Forms.EditorForm.EditorNameTextBox.Text)
        My.Forms.EditorForm.AutoEditCheck.Checked = CBool(GetSetting("AutoScreen", "Main", "AutoED", CStr(My.Forms.EditorForm.AutoEditCheck.Checked)))
        FileCheck.Checked = CBool(GetSetting("AutoScreen", "Main", "SFile", CStr(FileCheck.Checked)))
        ClipboardCheck.Checked = CBool(GetSetting("AutoScreen", "Main", "SClipboard", CStr(ClipboardCheck.Checked)))
        PercentTrack.Value = CInt(GetSetting("AutoScreen", "Main", "PercRes", CStr(PercentTrack.Value)))
        ' The caption is the translated text plus the value; a value of 50 gives that text
        ' followed by " 50%".
        PercentCheck.Text = GetResourceText("Effects", 13) & " " & PercentTrack.Value.ToString & "%"
        PercentCheck.Checked = CBool(GetSetting("AutoScreen", "Main", "PercResEn", CStr(PercentCheck.Checked)))
        AllMonitorsCheck.Checked = CBool(GetSetting("AutoScreen", "Main", "OtherMonitors", CStr(AllMonitorsCheck.Checked)))
        ReadTimedShotSettings()
    End Sub

    ''' <summary>
    ''' Runs once while _languagesPending is True. Each .lng file under the startup folder, searched
    ''' recursively, adds one combo entry at the same index, named by its own About/7 text.
    ''' Afterwards _languageFile is left at the last file scanned.
    ''' </summary>
    Public Sub LoadLanguages()
        If _languagesPending = False Then
            Exit Sub
        End If
        Dim index As Integer
        ' GetFiles is called once for the count and again for each entry, so every iteration
        ' rescans the folder tree; indexes line up only while each scan returns the same order.
        For index = 0 To FileIO.FileSystem.GetFiles(_startupPath, FileIO.SearchOption.SearchAllSubDirectories, "*.lng").Count - 1
            My.Forms.LanguageForm.LanguageFilesList.Items.Add(FileIO.FileSystem.GetFiles(_startupPath, FileIO.SearchOption.SearchAllSubDirectories, "*.lng")(index))
        Next
        ' _languageFile is switched to each file in turn, so FetchTranslation reads that file's
        ' own name text.
        For index = 0 To My.Forms.LanguageForm.LanguageFilesList.Items.Count - 1
            _languageFile = My.Forms.LanguageForm.LanguageFilesList.Items(index).ToString
            FetchTranslation("About", 7)
            My.Forms.LanguageForm.LanguageList.Items.Insert(index, _translatedText)
        Next
        _languagesPending = False
    End Sub

    ''' <summary>
    ''' Saves the window position and the resize size, hides the tray icon and ends the process with
    ''' End. A minimized or maximized window is hidden and set back to Normal first, so Top and Left
    ''' record the normal-state position.
    ''' </summary>
    Private Sub SaveAndExit(ByVal sender As Object, ByVal e As EventArgs) Handles ExitButton.Click
        If Me.WindowState = FormWindowState.Normal Then
            SaveSetting("AutoScreen", "Main", "Top", Me.Top)
            SaveSetting("AutoScreen", "Main", "Left", Me.Left)
        Else
            Me.Visible = False
            WindowState = FormWindowState.Normal
            SaveSetting("AutoScreen", "Main", "Top", Me.Top)
            SaveSetting("AutoScreen", "Main", "Left", Me.Left)
        End If

        SaveSetting("AutoScreen", "Filters", "ResizeX", ResizeWidthTextBox.Text)
        SaveSetting("AutoScreen", "Filters", "ResizeY", ResizeHeightTextBox.Text)
        ' The tray icon is hidden before End, which stops the process at once.
        Tray.Visible = False
        End
    End Sub

    ''' <summary>
    ''' The JPEG quality controls are enabled only for index 0, which is JPEG in TakeScreenshot's
    ''' mapping. The index is stored at once, and this also runs when LoadSettings sets the combo.
    ''' </summary>
    Private Sub OnFormatChanged(ByVal sender As Object, ByVal e As EventArgs) Handles FormatCombo.SelectedIndexChanged
        If FormatCombo.SelectedIndex <> 0 Then
            JpegQualityLabel.Enabled = False
            JpegQualityTrack.Enabled = False
        Else
            JpegQualityLabel.Enabled = True
            JpegQualityTrack.Enabled = True
        End If
        SaveSetting("AutoScreen", "Main", "Format", CStr(FormatCombo.SelectedIndex))
    End Sub

    ''' <summary>
    ''' Any non-zero key state counts as pressed; only zero means up.
    ''' </summary>
    Private Function IsKeyPressed(ByVal value As Integer) As Boolean
        If value <> 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Each tick reads six key states, then picks one action. Ctrl+PrintScreen starts or stops
    ''' timed shots, and PrintScreen alone takes a single shot. F12 or left Alt+S injects a
    ''' PrintScreen keystroke and polls again at once. Holding Alt with the hotkey sets
    ''' _activeWindowOnly for active-window mode.
    ''' </summary>
    Private Sub PollHotkeys(ByVal sender As Object, ByVal e As EventArgs) Handles PollTimer.Tick
1:
        _altDown = IsKeyPressed(GetAsyncKeyState(Keys.Menu))
        _sDown = IsKeyPressed(GetAsyncKeyState(Keys.S))
        _printScreenDown = IsKeyPressed(GetAsyncKeyState(Keys.PrintScreen))
        _ctrlDown = IsKeyPressed(GetAsyncKeyState(Keys.ControlKey))
        _leftAltDown = IsKeyPressed(GetAsyncKeyState(Keys.LMenu))
        _f12Down = IsKeyPressed(GetAsyncKeyState(Keys.F12))
        ' After an Alt+S press, _altArmed is False, so Alt is ignored for one poll. The injected
        ' PrintScreen then takes a full-screen shot even though left Alt is still held.
        If _altArmed = False Then
            _altDown = False
            _altArmed = True
        End If
        ' While _delayPending is False, a tick only reads keys and returns, delaying any action by
        ' one tick.
        If _delayPending = False Then
            _delayPending = True
            Exit Sub
        End If

        ' Ctrl+PrintScreen toggles between StartTimedShots and StopTimedShots depending on _running.
        ' The two-second wait gives time to release the keys before the next poll.
        If _running = False And _ctrlDown = True Then
            If _printScreenDown = True Then
                _activeWindowOnly = _altDown
                StartTimedShots()
                WaitTwoSeconds()
            Else
                ' Ctrl held without PrintScreen jumps to the single-shot branch, where F12 or
                ' Alt+S can still fire.
                GoTo 10
            End If
        ElseIf _running = True And _ctrlDown = True AndAlso _printScreenDown = True Then
            _activeWindowOnly = _altDown
            StopTimedShots()
            WaitTwoSeconds()
        Else
10:         If _ready = True And _running = False Then
                If _printScreenDown = True Then
                    _activeWindowOnly = _altDown
                    TakeScreenshot()
                Else
                    If F12Check.Checked = True AndAlso _f12Down = True Then
                        _activeWindowOnly = _altDown
                        If _altDown = True Then
                            SendAltPrintScreen()
                        Else
                            SendPrintScreen()
                        End If
                        ' GoTo 1 polls again immediately instead of waiting for the next tick.
                        GoTo 1
                    ElseIf AltSCheck.Checked = True AndAlso (_leftAltDown And _sDown) Then
                        _altArmed = False
                        SendPrintScreen()
                        GoTo 1
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub SendPrintScreen()
        ' A press followed by a release; the second call differs only in its flag value.
        NativeMethods.keybd_event(Keys.PrintScreen, 0, 0, 0)
        NativeMethods.keybd_event(Keys.PrintScreen, 0, 2, 0)
    End Sub

    Private Sub SendAltPrintScreen()
        ' Alt goes down before PrintScreen and up after it, so the system sees Alt+PrintScreen,
        ' its active-window variant.
        NativeMethods.keybd_event(Keys.Menu, 0, 0, 0)
        NativeMethods.keybd_event(Keys.PrintScreen, 0, 0, 0)
        NativeMethods.keybd_event(Keys.PrintScreen, 0, 2, 0)
        NativeMethods.keybd_event(Keys.Menu, 0, 2, 0)
    End Sub
    ''' <summary>
    ''' A chosen folder gets a trailing backslash and is saved. _shotNumber is recounted from the
    ''' folder's files even when the dialog is cancelled, with 0 files giving 1.
    ''' </summary>
    Private Sub OnBrowseFolderClick(ByVal sender As Object, ByVal e As EventArgs) Handles BrowseFolderButton.Click
        FolderDialog.SelectedPath = SaveFolderTextBox.Text
        If FolderDialog.ShowDialog() = DialogResult.OK Then
            SaveFolderTextBox.Text = FolderDialog.SelectedPath
            If GetChar(SaveFolderTextBox.Text, Len(SaveFolderTextBox.Text)) <> "\" Then
                SaveFolderTextBox.Text = SaveFolderTextBox.Text + "\"
            End If
            SaveSetting("AutoScreen", "Main", "Patch", SaveFolderTextBox.Text)
        End If
        _shotNumber = FileIO.FileSystem.GetDirectoryInfo(SaveFolderTextBox.Text).GetFiles.Length
        If _shotNumber = 0 Then
            _shotNumber = 1
        End If
    End Sub
    ''' <summary>
    ''' Each change is stored at once under the same key that LoadSettings reads.
    ''' </summary>
    Private Sub OnSharpenValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles SharpenTrack.ValueChanged
        SaveSetting("AutoScreen", "Filters", "SharpenV", CStr(SharpenTrack.Value))
    End Sub
    Private Sub OnSmoothChanged(ByVal sender As Object, ByVal e As EventArgs) Handles SmoothCheck.CheckedChanged
        SaveSetting("AutoScreen", "Filters", "Smooth", CStr(SmoothCheck.Checked))
    End Sub
    Private Sub OnSmoothValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles SmoothTrack.ValueChanged
        SaveSetting("AutoScreen", "Filters", "SmoothV", CStr(SmoothTrack.Value))
    End Sub

End Class
