Imports Microsoft.Win32
Imports System.Globalization.CultureInfo
Imports Microsoft.VisualBasic.Compatibility
Imports GflAx
Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form
#Region " Member declarations "
    ''' <summary>
    ''' WithEvents lets Handles clauses attach to these fields, so renaming or removing one breaks
    ''' every handler that names it. InitializeComponent assigns them, and they stay Nothing until
    ''' the constructor has called it.
    ''' </summary>
    Friend WithEvents FirstRadio As System.Windows.Forms.RadioButton
    Friend WithEvents SecondRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ThirdRadio As System.Windows.Forms.RadioButton
    Friend WithEvents OptionCheck As System.Windows.Forms.CheckBox
    Friend WithEvents OptionGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ScrollTrack As System.Windows.Forms.TrackBar
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents ModeCombo As System.Windows.Forms.ComboBox
    Friend WithEvents ComboLabel As System.Windows.Forms.Label
    Friend WithEvents RunButton As System.Windows.Forms.Button
    Friend WithEvents PathTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PathLabel As System.Windows.Forms.Label
    Friend WithEvents NameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents NameLabel As System.Windows.Forms.Label
    Friend WithEvents SizeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents EnableCheck As System.Windows.Forms.CheckBox
    Friend WithEvents FilterTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FilterLabel As System.Windows.Forms.Label
    Friend WithEvents FileMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents OptionPanel As System.Windows.Forms.GroupBox
    Friend WithEvents OpenDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents BrowseButton As System.Windows.Forms.Button
    Friend WithEvents PreviewBox As System.Windows.Forms.PictureBox
    Friend WithEvents OutputTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ExportButton As System.Windows.Forms.Button
    Friend WithEvents ThumbBox As System.Windows.Forms.PictureBox
    Friend WithEvents SaveDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents HelpMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents EnableOption As System.Windows.Forms.CheckBox
    Friend WithEvents ShowCheck As System.Windows.Forms.CheckBox
    Friend WithEvents HideCheck As System.Windows.Forms.CheckBox
    Friend WithEvents LockCheck As System.Windows.Forms.CheckBox
    Friend WithEvents StatusTextBox As System.Windows.Forms.TextBox
    Friend WithEvents RefreshTimer As System.Windows.Forms.Timer
    Friend WithEvents CloseButton As System.Windows.Forms.Button
    Friend WithEvents InputTextBox As System.Windows.Forms.TextBox
    Friend WithEvents InfoLabel As System.Windows.Forms.Label
    Friend WithEvents IconBox As System.Windows.Forms.PictureBox
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents BannerBox As System.Windows.Forms.PictureBox
    Friend WithEvents DetailTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ApplyButton As System.Windows.Forms.Button
    Friend WithEvents AutoCheck As System.Windows.Forms.CheckBox
    Friend WithEvents ReadOnlyCheck As System.Windows.Forms.CheckBox
    Friend WithEvents HintLabel As System.Windows.Forms.Label
    Friend WithEvents ActiveCheck As System.Windows.Forms.CheckBox
    Friend WithEvents VolumeTrack As System.Windows.Forms.TrackBar
    Friend WithEvents MuteCheck As System.Windows.Forms.CheckBox
    Friend WithEvents CaptionLabel As System.Windows.Forms.Label
    Friend WithEvents ThumbnailBox As System.Windows.Forms.PictureBox

    ''' <summary>
    ''' One Random serves the form for its whole life. Instances created in quick succession can
    ''' share a time-based seed and produce the same values.
    ''' </summary>
    Dim _random As New Random
    Dim _translator As New Localizer
    Dim _imageControl As New GflAxClass
    Dim _f12Pressed As Boolean = True
    Dim _firstShow As Boolean = True
    Dim _settingsLoaded As Boolean = False
    Dim _canSave As Boolean = True
    Dim _isHidden As Boolean = False
    Dim _rotation As Integer = 0
    ''' <summary>
    ''' This always holds exactly 100 characters. Shorter text is padded with spaces and longer text
    ''' is cut, so trim it before showing or comparing it.
    ''' </summary>
    Dim _timeText As New VB6.FixedLengthString(100)
    Dim _shotNumber As Integer = 1
    Dim _threadActive As Boolean = False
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
        ' The first form that qualifies becomes the default instance, and later forms never
        ' replace it.
        If _defaultInstance Is Nothing Then
            If _initializingDefaultInstance Then
                _defaultInstance = Me
            Else
                Try
                    ' This branch applies only when this type declares the program's entry point.
                    ' If the assembly has no entry point, the lookup throws, the empty Catch
                    ' swallows it, and the form is not registered.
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
        ' Managed components are released only on the explicit Dispose path, because from the
        ' finalizer they may already be gone. The base call must still run on both paths.
        If disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If

        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents CancelActionButton As System.Windows.Forms.Button
    Friend WithEvents OkButton As System.Windows.Forms.Button
    Friend WithEvents HelpActionButton As System.Windows.Forms.Button
    Friend WithEvents PollTimer As System.Windows.Forms.Timer
    Friend WithEvents FolderDialog As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents RowContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents ViewMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents EditMenuItem As System.Windows.Forms.MenuItem
#End Region
End Class
