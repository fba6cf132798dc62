Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents Tray As System.Windows.Forms.NotifyIcon
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents TrayIdleIcon As System.Windows.Forms.NotifyIcon
    Friend WithEvents TrayBusyIcon As System.Windows.Forms.NotifyIcon
    Friend WithEvents LabelK As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents MenuDisable As System.Windows.Forms.MenuItem
    Friend WithEvents TrayOffIcon As System.Windows.Forms.NotifyIcon
    Friend WithEvents HueColorDialog As System.Windows.Forms.ColorDialog
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents HueColorBox As System.Windows.Forms.PictureBox
    Friend WithEvents HuePercentLabel As System.Windows.Forms.Label
    Friend WithEvents HueTrack As System.Windows.Forms.TrackBar
    Friend WithEvents HueCheck As System.Windows.Forms.CheckBox
    Friend WithEvents FocusRestorationCheck As System.Windows.Forms.CheckBox
    Friend WithEvents SaturationTrack As System.Windows.Forms.TrackBar
    Friend WithEvents SaturationCheck As System.Windows.Forms.CheckBox
    Friend WithEvents ContrastTrack As System.Windows.Forms.TrackBar
    Friend WithEvents ContrastCheck As System.Windows.Forms.CheckBox
    Friend WithEvents BrightnessTrack As System.Windows.Forms.TrackBar
    Friend WithEvents BrightnessCheck As System.Windows.Forms.CheckBox
    Friend WithEvents SharpenTrack As System.Windows.Forms.TrackBar
    Friend WithEvents EmbossCheck As System.Windows.Forms.CheckBox
    Friend WithEvents SmoothCheck As System.Windows.Forms.CheckBox
    Friend WithEvents NegativeCheck As System.Windows.Forms.CheckBox
    Friend WithEvents SharpenCheck As System.Windows.Forms.CheckBox
    Friend WithEvents SmoothTrack As System.Windows.Forms.TrackBar
    Friend WithEvents HideAtStartCheck As System.Windows.Forms.CheckBox
    Friend WithEvents HueColorButton As System.Windows.Forms.Button
    Friend WithEvents IntroLabel As System.Windows.Forms.Label
    Friend WithEvents VersionLabel As System.Windows.Forms.Label
    Friend WithEvents SiteLabel As System.Windows.Forms.Label
    Friend WithEvents MailLabel As System.Windows.Forms.Label
    Friend WithEvents SiteLink As System.Windows.Forms.LinkLabel
    Friend WithEvents MailLink As System.Windows.Forms.LinkLabel
#End Region

End Class
