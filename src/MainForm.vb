' Holds the state and Win32 declarations for a form that captures screen images and offers options
' for watermarks, corners, margins, language and hotkeys. The GDI declarations support the usual
' capture sequence: a screen DC from CreateDC, a memory DC and bitmap compatible with it,
' SelectObject to put the bitmap into the memory DC, BitBlt to copy pixels, then DeleteDC and
' DeleteObject to free them. The user32 declarations poll key states and read the foreground
' window's handle, title, class, rectangle and owning process, along with the cursor position.
' Integer fields keep the raw handles and sizes between those calls, and the Boolean fields track
' key and loading state.
Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form
    Private _screenImage As System.Drawing.Bitmap
    Private _offsetX As Integer
    Private _offsetY As Integer
    Friend WithEvents WatermarkDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents HistoryLink As System.Windows.Forms.LinkLabel
    Friend WithEvents LicenseLink As System.Windows.Forms.LinkLabel
    Friend WithEvents AboutLabel As System.Windows.Forms.Label
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents IcqTextBox As System.Windows.Forms.TextBox
    Friend WithEvents IcqLabel As System.Windows.Forms.Label
    Friend WithEvents LanguageButton As System.Windows.Forms.Button
    Friend WithEvents WatermarkGroup As System.Windows.Forms.GroupBox
    Friend WithEvents WatermarkBox As System.Windows.Forms.PictureBox
    Friend WithEvents WatermarkButton As System.Windows.Forms.Button
    Friend WithEvents WatermarkTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MarginLabel As System.Windows.Forms.Label
    Friend WithEvents MarginUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents CornerGroup As System.Windows.Forms.GroupBox
    Friend WithEvents RightDownRadio As System.Windows.Forms.RadioButton
    Friend WithEvents LeftDown As System.Windows.Forms.RadioButton
    Friend WithEvents RightUp As System.Windows.Forms.RadioButton
    Friend WithEvents LeftUp As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBox8 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TrackBar1 As System.Windows.Forms.TrackBar
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents DialED As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents CurSel As System.Windows.Forms.OpenFileDialog
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents CheckBox16 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox15 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox14 As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.TextBox
    Friend WithEvents Timer4 As System.Windows.Forms.Timer
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents CheckBox19 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox18 As System.Windows.Forms.CheckBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents CheckBox17 As System.Windows.Forms.CheckBox
    Friend WithEvents TrackBar2 As System.Windows.Forms.TrackBar
    Friend WithEvents CheckBox20 As System.Windows.Forms.CheckBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Private components As System.ComponentModel.IContainer
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents StartupTimer As System.Windows.Forms.Timer
    Friend WithEvents Folder1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Both this field and the flag below are Shared, so there is one of each per application, not
    ''' one per MainForm object.
    ''' </summary>
    Private Shared _defaultInstance As MainForm
    Private Shared _initializingDefaultInstance As Boolean
    Private _watermarkWidth As Integer
    Private _watermarkHeight As Integer
    Private _isCapturing As Boolean
    Private _lastFilePath As String
    Private _counter As Integer
    Private _fileSuffix As String
    Private _randomNumber As Integer
    Private _isLoaded As Boolean
    Private _tempPath As String
    Private _settingsPath As String
    Private _languageFile As String
    Private _translatedText As String
    Private _hotKey As Integer
    Private _soundFile As String
    Private _hideSettingLoaded As Boolean
    Private _fileNameTemplate As String
    Private _isLoading As Boolean
    Private _currentProcess As System.Diagnostics.Process
    Private _keyPressed As Boolean
    Private _ctrlPressed As Boolean
    Private _altPressed As Boolean
    Private _programName As String
    Private _captionText As String
    ''' <summary>
    ''' These hold GDI handles as returned by the declared functions. SelectObject returns the
    ''' object it replaced, and _previousObject is the field for that value. Selecting it back
    ''' before DeleteDC lets the captured bitmap be released with DeleteObject, since it is no
    ''' longer selected into a DC.
    ''' </summary>
    Private _screenDC As Integer
    Private _memoryDC As Integer
    Private _bitmapHandle As Integer
    Private _previousObject As Integer
    ''' <summary>
    ''' GetForegroundWindow returns this as an IntPtr, while the other window handle fields here are
    ''' Integer.
    ''' </summary>
    Private _foregroundWindow As IntPtr
    ''' <summary>
    ''' GetWindowThreadProcessId writes the owning process id here through its ByRef argument, and
    ''' its return value is the thread id, not the process id.
    ''' </summary>
    Private _processId As Integer
    Private _windowHandle As Integer
    ''' <summary>
    ''' The buffer holds exactly 100 characters, so any max-count argument passed with it to
    ''' GetWindowText or GetClassName should not exceed 100. The value copied back is the string
    ''' padded to that length, and _textLength keeps how many characters are real.
    ''' </summary>
    Private _textBuffer As New Microsoft.VisualBasic.Compatibility.VB6.FixedLengthString(100)
    Private _textLength As Integer
    ''' <summary>
    ''' GetWindowRect fills this with screen coordinates. Width and height are found by subtraction:
    ''' a window whose left edge is at 100 and right edge at 740 is 740 − 100 = 640 pixels wide.
    ''' </summary>
    Private _windowRect As Rect
    Private _windowWidth As Integer
    Private _windowHeight As Integer
    ''' <summary>
    ''' GetCursorPos fills this through its ByRef argument with the cursor position in screen
    ''' pixels.
    ''' </summary>
    Private _cursorPosition As Point2
    Private _cursorX As Integer
    Private _cursorY As Integer
    Private _regionLeft As Integer
    Private _regionTop As Integer
    Private _regionSize As Integer
    Private _activeWindowOnly As Boolean
    Private _versionNumber As String
    ''' <summary>
    ''' These are unsigned, so they can never hold a negative count.
    ''' </summary>
    Private _autoSeconds As UInteger
    Private _autoStopCount As UInteger
    Private _option1 As Boolean
    Private _option2 As Boolean
    Private _option3 As Boolean
    Private _option4 As Boolean
    Private _option5 As Boolean
    Private _option6 As Boolean
    Private _option7 As Boolean
    Private _option8 As Boolean
    ''' <summary>
    ''' These two start True, unlike the other flags, which default to False.
    ''' </summary>
    Private _ready As Boolean = True
    Private _languagesPending As Boolean = True
    ''' <summary>
    ''' These flags remember the pressed state of individual keys between polls. With
    ''' GetAsyncKeyState, a key is down when the most significant bit of the result is set, which
    ''' makes the returned Integer negative.
    ''' </summary>
    Private _altDown, _sDown, _printScreenDown, _ctrlDown, _leftAltDown, _f12Down, _altArmed As Boolean
    Private _initialized, _captureFinished As Boolean
    Private _screenWidth, _screenHeight, _apiResult, _windowLeft, _windowTop As Integer
    Private _previousHandle, _handleValue, _step, _elapsed As Integer
    Private _startupPath, _resizeWidth, _resizeHeight As String

    ''' <summary>
    ''' This sends one MCI command string to the Windows multimedia layer and returns nonzero on
    ''' success.
    ''' </summary>
    Private Declare Function mciExecute Lib "winmm.dll" (ByVal lpstrCommand As String) As Integer
    ''' <summary>
    ''' The ANSI alias is used, so the strings are marshalled as ANSI. Passing "DISPLAY" as the
    ''' driver name gives a DC covering the whole screen.
    ''' </summary>
    Private Declare Function CreateDC Lib "gdi32" Alias "CreateDCA" (ByVal lpDriverName As String, ByVal lpDeviceName As String, ByVal lpOutput As String, ByVal lpInitData As String) As Integer
    ''' <summary>
    ''' The memory DC starts with a 1×1 monochrome bitmap. A bitmap must be created compatible with
    ''' the screen DC, not with this DC, or the captured image comes out monochrome.
    ''' </summary>
    Private Declare Function CreateCompatibleDC Lib "GDI32" (ByVal hDC As Integer) As Integer
    Private Declare Function CreateCompatibleBitmap Lib "GDI32" (ByVal hDC As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer) As Integer
    ''' <summary>
    ''' The index selects which device capability is returned, such as its horizontal or vertical
    ''' resolution in pixels.
    ''' </summary>
    Private Declare Function GetDeviceCaps Lib "gdi32" (ByVal hdc As Integer, ByVal nIndex As Integer) As Integer
    Private Declare Function SelectObject Lib "GDI32" (ByVal hDC As Integer, ByVal hObject As Integer) As Integer
    ''' <summary>
    ''' BitBlt reads its arguments by position: destination DC, destination x, y, width and height,
    ''' then source DC and source x and y, then the raster operation code. It returns nonzero on
    ''' success.
    ''' </summary>
    Private Declare Function BitBlt Lib "GDI32" (ByVal srchDC As Integer, ByVal srcX As Integer, ByVal srcY As Integer, ByVal srcW As Integer, ByVal srcH As Integer, ByVal desthDC As Integer, ByVal destX As Integer, ByVal destY As Integer, ByVal op As Integer) As Integer
    Private Declare Function DeleteDC Lib "GDI32" (ByVal hDC As Integer) As Integer
    Private Declare Function DeleteObject Lib "GDI32" (ByVal hObj As Integer) As Integer
    ''' <summary>
    ''' The result reflects the key's physical state at the moment of the call, whichever window has
    ''' focus.
    ''' </summary>
    Private Declare Function GetAsyncKeyState Lib "user32" (ByVal vKey As Integer) As Integer
    ''' <summary>
    ''' It returns the number of characters copied, not counting the terminating null, or 0 on
    ''' failure.
    ''' </summary>
    Private Declare Function GetClassName Lib "user32" Alias "GetClassNameA" (ByVal hwnd As Integer, ByVal lpClassName As String, ByVal nMaxCount As Integer) As Integer
    Private Declare Function GetCursorPos Lib "user32" (ByRef lpPoint As Point2) As Integer
    Private Declare Function GetWindowRect Lib "user32" (ByVal hwnd As Integer, ByRef lpRect As Rect) As Integer
    ''' <summary>
    ''' It returns the length of the copied title, not counting the null, and 0 for a window with no
    ''' title or on failure.
    ''' </summary>
    Private Declare Function GetWindowText Lib "user32" Alias "GetWindowTextA" (ByVal hwnd As Integer, ByVal lpString As String, ByVal cch As Integer) As Integer
    Private Declare Function GetForegroundWindow Lib "user32" () As IntPtr
    Private Declare Function GetWindowThreadProcessId Lib "user32.dll" (ByVal hwnd As IntPtr, ByRef lpdwProcessId As Integer) As Integer
    ''' <summary>
    ''' This is Public, unlike the other declarations, so code outside the form can call it. It
    ''' returns the length of the short path. If the buffer is too small, it returns the size needed
    ''' instead, and it returns 0 on failure.
    ''' </summary>
    Public Declare Function GetShortPathName Lib "kernel32" Alias "GetShortPathNameA" (ByVal lpszLongPath As String, ByVal lpszShortPath As String, ByVal cchBuffer As Integer) As Integer
End Class
