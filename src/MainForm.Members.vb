' Declares the form's controls and its state fields, and gives the steps for building and
' disposing the form. The constructor may record this instance as the shared default instance
' before it builds the controls. Dispose releases the designer's component container and then lets
' the base form dispose itself. Declaring the controls WithEvents lets handlers elsewhere in the
' class bind to them through Handles clauses.
Imports Microsoft.Win32
Imports System.Globalization.CultureInfo
Imports Microsoft.VisualBasic.Compatibility
Imports GflAx
Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form
#Region " Member declarations "
    ''' <summary>
    ''' For a WithEvents field, VB detaches the Handles-clause handlers from the old object and
    ''' attaches them to the new one each time the field is reassigned.
    ''' </summary>
    Friend WithEvents LeftDownRadio As System.Windows.Forms.RadioButton
    Friend WithEvents RightUpRadio As System.Windows.Forms.RadioButton
    Friend WithEvents LeftUpRadio As System.Windows.Forms.RadioButton
    Friend WithEvents WatermarkCheck As System.Windows.Forms.CheckBox
    Friend WithEvents SaveGroup As System.Windows.Forms.GroupBox
    Friend WithEvents JpegQualityTrack As System.Windows.Forms.TrackBar
    Friend WithEvents JpegQualityLabel As System.Windows.Forms.Label
    Friend WithEvents FormatCombo As System.Windows.Forms.ComboBox
    Friend WithEvents FormatLabel As System.Windows.Forms.Label
    Friend WithEvents BrowseFolderButton As System.Windows.Forms.Button
    Friend WithEvents SaveFolderTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SaveFolderLabel As System.Windows.Forms.Label
    Friend WithEvents ResizeHeightTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ResizeTimesLabel As System.Windows.Forms.Label
    Friend WithEvents ResizeWidthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ResizeCheck As System.Windows.Forms.CheckBox
    Friend WithEvents PrefixTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PrefixLabel As System.Windows.Forms.Label
    Friend WithEvents EditorMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ProgramGroup As System.Windows.Forms.GroupBox
    Friend WithEvents EditorDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TemplateHelpButton As System.Windows.Forms.Button
    Friend WithEvents LogoBox As System.Windows.Forms.PictureBox
    Friend WithEvents CursorTextBox As System.Windows.Forms.TextBox
    Friend WithEvents CursorButton As System.Windows.Forms.Button
    Friend WithEvents CursorBox As System.Windows.Forms.PictureBox
    Friend WithEvents CursorDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents BrowserMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents CursorCheck As System.Windows.Forms.CheckBox
    Friend WithEvents AltSCheck As System.Windows.Forms.CheckBox
    Friend WithEvents AutoStartCheck As System.Windows.Forms.CheckBox
    Friend WithEvents F12Check As System.Windows.Forms.CheckBox
    Friend WithEvents LanguageTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AutoShotTimer As System.Windows.Forms.Timer
    Friend WithEvents TimedShotsButton As System.Windows.Forms.Button
    Friend WithEvents JabberTextBox As System.Windows.Forms.TextBox
    Friend WithEvents JabberLabel As System.Windows.Forms.Label
    Friend WithEvents JabberIconBox As System.Windows.Forms.PictureBox
    Friend WithEvents MsnLabel As System.Windows.Forms.Label
    Friend WithEvents BannerBox As System.Windows.Forms.PictureBox
    Friend WithEvents MsnTextBox As System.Windows.Forms.TextBox
    Friend WithEvents EditorButton As System.Windows.Forms.Button
    Friend WithEvents ClipboardCheck As System.Windows.Forms.CheckBox
    Friend WithEvents FileCheck As System.Windows.Forms.CheckBox
    Friend WithEvents LeftSeparatorLabel As System.Windows.Forms.Label
    Friend WithEvents PercentCheck As System.Windows.Forms.CheckBox
    Friend WithEvents PercentTrack As System.Windows.Forms.TrackBar
    Friend WithEvents AllMonitorsCheck As System.Windows.Forms.CheckBox
    Friend WithEvents RightSeparatorLabel As System.Windows.Forms.Label
    Friend WithEvents IcqIconBox As System.Windows.Forms.PictureBox

    Dim _random As New Random
    Dim _translator As New Localizer
    ''' <summary>
    ''' These New initializers run as part of construction, after MyBase.New and before
    ''' InitializeComponent. So the Localizer and GflAxClass objects already exist when the controls
    ''' are created.
    ''' </summary>
    Dim _imageControl As New GflAxClass
    Dim _f12Pressed As Boolean = True
    Dim _firstShow As Boolean = True
    Dim _settingsLoaded As Boolean = False
    Dim _canSave As Boolean = True
    Dim _isHidden As Boolean = False
    Dim _rotation As Integer = 0
    ''' <summary>
    ''' A FixedLengthString(100) always holds exactly 100 characters. Shorter assignments are padded
    ''' with spaces and longer ones are truncated, so a reader of its Value may need to trim it.
    ''' </summary>
    Dim _timeText As New VB6.FixedLengthString(100)
    Dim _shotNumber As Integer = 1
    Dim _threadActive As Boolean = False
    ''' <summary>
    ''' Unlike _shotNumber, which starts at 1, this counter starts at 0 and is unsigned, so it can
    ''' never hold a negative value.
    ''' </summary>
    Dim _shotCount As UInteger = 0
    Dim _autoStopEnabled As Boolean = False
    Dim _playSounds As Boolean = False
    Dim _running As Boolean = False
    Dim _delayPending As Boolean = False
    Dim _isClosing As Boolean = False
    Dim _minimizeToTray As Boolean = True
#End Region
#Region " App.Start "
    Public Sub New()
        MyBase.New()
        ' Only the first qualifying instance becomes the default. Any later form leaves the
        ' existing default untouched.
        If _defaultInstance Is Nothing Then
            If _initializingDefaultInstance Then
                _defaultInstance = Me
            Else
                Try
                    ' The comparison succeeds only when this exact form type declares the startup
                    ' method. If the executing assembly has no entry point, EntryPoint is Nothing.
                    ' The resulting exception is swallowed by the empty Catch, so no default
                    ' instance is set.
                    If System.Reflection.Assembly.GetExecutingAssembly().EntryPoint.DeclaringType Is Me.GetType() Then
                        _defaultInstance = Me
                    End If
                Catch
                End Try
            End If
        End If
        InitializeComponent()
    End Sub
#End Region
#Region "Now i need to Dispose my Form !!!"
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose. On the finalizer path,
        ' where disposing is False, they are skipped.
        If disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If

        ' The base call runs whether disposing is True or False, so the base form always gets to
        ' release its window handle and other resources.
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents HelpFileButton As System.Windows.Forms.Button
    Friend WithEvents HideButton As System.Windows.Forms.Button
    Friend WithEvents ExitButton As System.Windows.Forms.Button
    ''' <summary>
    ''' PollTimer and AutoShotTimer are Windows Forms timers. Their Tick events run on the UI
    ''' thread, so handlers can touch these controls directly without marshalling.
    ''' </summary>
    Friend WithEvents PollTimer As System.Windows.Forms.Timer
    Friend WithEvents FolderDialog As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents TrayMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents OpenMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ExitMenuItem As System.Windows.Forms.MenuItem
#End Region
End Class
