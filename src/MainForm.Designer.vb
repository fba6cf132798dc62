Option Strict On
Option Explicit On

Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.HelpFileButton = New System.Windows.Forms.Button
        Me.HideButton = New System.Windows.Forms.Button
        Me.ExitButton = New System.Windows.Forms.Button
        Me.PollTimer = New System.Windows.Forms.Timer(Me.components)
        Me.FolderDialog = New System.Windows.Forms.FolderBrowserDialog()
        Me.Tray = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.TrayMenu = New System.Windows.Forms.ContextMenu()
        Me.OpenMenuItem = New System.Windows.Forms.MenuItem()
        Me.BrowserMenuItem = New System.Windows.Forms.MenuItem
        Me.EditorMenuItem = New System.Windows.Forms.MenuItem()
        Me.MenuDisable = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem()
        Me.ExitMenuItem = New System.Windows.Forms.MenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TrayIdleIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.TrayBusyIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.LabelK = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.TrayOffIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.HueColorDialog = New System.Windows.Forms.ColorDialog()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.SaveGroup = New System.Windows.Forms.GroupBox()
        Me.TemplateHelpButton = New System.Windows.Forms.Button
        Me.PrefixTextBox = New System.Windows.Forms.TextBox
        Me.PrefixLabel = New System.Windows.Forms.Label
        Me.JpegQualityTrack = New System.Windows.Forms.TrackBar()
        Me.JpegQualityLabel = New System.Windows.Forms.Label
        Me.FormatCombo = New System.Windows.Forms.ComboBox()
        Me.FormatLabel = New System.Windows.Forms.Label
        Me.BrowseFolderButton = New System.Windows.Forms.Button
        Me.SaveFolderTextBox = New System.Windows.Forms.TextBox
        Me.SaveFolderLabel = New System.Windows.Forms.Label
        Me.WatermarkGroup = New System.Windows.Forms.GroupBox()
        Me.WatermarkBox = New System.Windows.Forms.PictureBox
        Me.WatermarkButton = New System.Windows.Forms.Button
        Me.WatermarkTextBox = New System.Windows.Forms.TextBox
        Me.MarginLabel = New System.Windows.Forms.Label
        Me.MarginUpDown = New System.Windows.Forms.NumericUpDown
        Me.CornerGroup = New System.Windows.Forms.GroupBox()
        Me.RightDownRadio = New System.Windows.Forms.RadioButton
        Me.LeftDownRadio = New System.Windows.Forms.RadioButton
        Me.RightUpRadio = New System.Windows.Forms.RadioButton
        Me.LeftUpRadio = New System.Windows.Forms.RadioButton
        Me.WatermarkCheck = New System.Windows.Forms.CheckBox
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.PercentTrack = New System.Windows.Forms.TrackBar()
        Me.PercentCheck = New System.Windows.Forms.CheckBox
        Me.ResizeHeightTextBox = New System.Windows.Forms.TextBox
        Me.ResizeTimesLabel = New System.Windows.Forms.Label
        Me.ResizeWidthTextBox = New System.Windows.Forms.TextBox
        Me.ResizeCheck = New System.Windows.Forms.CheckBox
        Me.HueColorBox = New System.Windows.Forms.PictureBox
        Me.HueColorButton = New System.Windows.Forms.Button
        Me.HuePercentLabel = New System.Windows.Forms.Label
        Me.HueTrack = New System.Windows.Forms.TrackBar()
        Me.HueCheck = New System.Windows.Forms.CheckBox
        Me.FocusRestorationCheck = New System.Windows.Forms.CheckBox
        Me.SaturationTrack = New System.Windows.Forms.TrackBar()
        Me.SaturationCheck = New System.Windows.Forms.CheckBox
        Me.ContrastTrack = New System.Windows.Forms.TrackBar()
        Me.ContrastCheck = New System.Windows.Forms.CheckBox
        Me.BrightnessTrack = New System.Windows.Forms.TrackBar()
        Me.BrightnessCheck = New System.Windows.Forms.CheckBox
        Me.SharpenTrack = New System.Windows.Forms.TrackBar()
        Me.EmbossCheck = New System.Windows.Forms.CheckBox
        Me.SmoothCheck = New System.Windows.Forms.CheckBox
        Me.NegativeCheck = New System.Windows.Forms.CheckBox
        Me.SharpenCheck = New System.Windows.Forms.CheckBox
        Me.SmoothTrack = New System.Windows.Forms.TrackBar()
        Me.RightSeparatorLabel = New System.Windows.Forms.Label
        Me.LeftSeparatorLabel = New System.Windows.Forms.Label
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.EditorButton = New System.Windows.Forms.Button
        Me.TimedShotsButton = New System.Windows.Forms.Button
        Me.ProgramGroup = New System.Windows.Forms.GroupBox()
        Me.AllMonitorsCheck = New System.Windows.Forms.CheckBox
        Me.ClipboardCheck = New System.Windows.Forms.CheckBox
        Me.FileCheck = New System.Windows.Forms.CheckBox
        Me.CursorBox = New System.Windows.Forms.PictureBox
        Me.CursorButton = New System.Windows.Forms.Button
        Me.CursorTextBox = New System.Windows.Forms.TextBox
        Me.CursorCheck = New System.Windows.Forms.CheckBox
        Me.LanguageButton = New System.Windows.Forms.Button
        Me.AltSCheck = New System.Windows.Forms.CheckBox
        Me.AutoStartCheck = New System.Windows.Forms.CheckBox
        Me.F12Check = New System.Windows.Forms.CheckBox
        Me.HideAtStartCheck = New System.Windows.Forms.CheckBox
        Me.LanguageTextBox = New System.Windows.Forms.TextBox
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.MsnLabel = New System.Windows.Forms.Label
        Me.BannerBox = New System.Windows.Forms.PictureBox
        Me.MsnTextBox = New System.Windows.Forms.TextBox
        Me.JabberIconBox = New System.Windows.Forms.PictureBox
        Me.JabberTextBox = New System.Windows.Forms.TextBox
        Me.JabberLabel = New System.Windows.Forms.Label
        Me.IcqIconBox = New System.Windows.Forms.PictureBox
        Me.IcqLabel = New System.Windows.Forms.Label
        Me.IcqTextBox = New System.Windows.Forms.TextBox
        Me.LicenseLink = New System.Windows.Forms.LinkLabel
        Me.HistoryLink = New System.Windows.Forms.LinkLabel
        Me.MailLink = New System.Windows.Forms.LinkLabel
        Me.SiteLink = New System.Windows.Forms.LinkLabel
        Me.MailLabel = New System.Windows.Forms.Label
        Me.SiteLabel = New System.Windows.Forms.Label
        Me.VersionLabel = New System.Windows.Forms.Label
        Me.LogoBox = New System.Windows.Forms.PictureBox
        Me.AboutLabel = New System.Windows.Forms.Label
        Me.IntroLabel = New System.Windows.Forms.Label
        Me.WatermarkDialog = New System.Windows.Forms.OpenFileDialog
        Me.StartupTimer = New System.Windows.Forms.Timer(Me.components)
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.EditorDialog = New System.Windows.Forms.OpenFileDialog
        Me.CursorDialog = New System.Windows.Forms.OpenFileDialog
        Me.AutoShotTimer = New System.Windows.Forms.Timer(Me.components)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.SaveGroup.SuspendLayout()
        CType(Me.JpegQualityTrack, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.WatermarkGroup.SuspendLayout()
        CType(Me.WatermarkBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MarginUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CornerGroup.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.PercentTrack, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HueColorBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HueTrack, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SaturationTrack, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ContrastTrack, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BrightnessTrack, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SharpenTrack, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SmoothTrack, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.ProgramGroup.SuspendLayout()
        CType(Me.CursorBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.BannerBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JabberIconBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IcqIconBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LogoBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'HelpFileButton
        '
        Me.HelpFileButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HelpFileButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.HelpFileButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.HelpFileButton.Location = New System.Drawing.Point(4, 332)
        Me.HelpFileButton.Name = "Button4"
        Me.HelpFileButton.Size = New System.Drawing.Size(76, 24)
        Me.HelpFileButton.TabIndex = 2
        Me.HelpFileButton.Text = "Справка"
        '
        'HideButton
        '
        Me.HideButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HideButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.HideButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.HideButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.HideButton.Location = New System.Drawing.Point(383, 332)
        Me.HideButton.Name = "Button5"
        Me.HideButton.Size = New System.Drawing.Size(76, 24)
        Me.HideButton.TabIndex = 0
        Me.HideButton.Text = "Скрыть"
        '
        'ExitButton
        '
        Me.ExitButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ExitButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ExitButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ExitButton.Location = New System.Drawing.Point(301, 332)
        Me.ExitButton.Name = "Button6"
        Me.ExitButton.Size = New System.Drawing.Size(76, 24)
        Me.ExitButton.TabIndex = 1
        Me.ExitButton.Text = "Выход"
        '
        'PollTimer
        '
        Me.PollTimer.Interval = 15
        '
        'FolderDialog
        '
        Me.FolderDialog.Description = "Folder for saving pictures"
        '
        'Tray
        '
        Me.Tray.ContextMenu = Me.TrayMenu
        Me.Tray.Text = "AutoScreen .NET"
        '
        'TrayMenu
        '
        Me.TrayMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.OpenMenuItem, Me.BrowserMenuItem, Me.EditorMenuItem, Me.MenuDisable, Me.MenuItem4, Me.ExitMenuItem})
        '
        'OpenMenuItem
        '
        Me.OpenMenuItem.Index = 0
        Me.OpenMenuItem.Text = "Открыть AutoScreen"
        '
        'BrowserMenuItem
        '
        Me.BrowserMenuItem.Index = 1
        Me.BrowserMenuItem.Text = "Обзор скриншотов"
        '
        'EditorMenuItem
        '
        Me.EditorMenuItem.Enabled = False
        Me.EditorMenuItem.Index = 2
        Me.EditorMenuItem.Text = "Открыть в редакторе"
        '
        'MenuDisable
        '
        Me.MenuDisable.Index = 3
        Me.MenuDisable.Text = "Отключить"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 4
        Me.MenuItem4.Text = "-"
        '
        'ExitMenuItem
        '
        Me.ExitMenuItem.Index = 5
        Me.ExitMenuItem.Text = "Выход"
        '
        'TrayIdleIcon
        '
        Me.TrayIdleIcon.Icon = CType(resources.GetObject("Image1.Icon"), System.Drawing.Icon)
        Me.TrayIdleIcon.Text = "NotifyIcon1"
        '
        'TrayBusyIcon
        '
        Me.TrayBusyIcon.Icon = CType(resources.GetObject("Image2.Icon"), System.Drawing.Icon)
        Me.TrayBusyIcon.Text = "NotifyIcon2"
        '
        'LabelK
        '
        Me.LabelK.BackColor = System.Drawing.Color.Transparent
        Me.LabelK.ForeColor = System.Drawing.Color.Transparent
        Me.LabelK.Location = New System.Drawing.Point(263, 359)
        Me.LabelK.Name = "LabelK"
        Me.LabelK.Size = New System.Drawing.Size(56, 16)
        Me.LabelK.TabIndex = 15
        Me.LabelK.Text = """"
        Me.LabelK.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.ErrorImage = Nothing
        Me.PictureBox1.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.PictureBox1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.PictureBox1.InitialImage = Nothing
        Me.PictureBox1.Location = New System.Drawing.Point(271, 328)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(72, 56)
        Me.PictureBox1.TabIndex = 14
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'TrayOffIcon
        '
        Me.TrayOffIcon.Icon = CType(resources.GetObject("Image3.Icon"), System.Drawing.Icon)
        Me.TrayOffIcon.Text = "NotifyIcon3"
        '
        'HueColorDialog
        '
        Me.HueColorDialog.Color = System.Drawing.Color.Lime
        Me.HueColorDialog.FullOpen = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(4, 5)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(457, 282)
        Me.TabControl1.TabIndex = 25
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Transparent
        Me.TabPage1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.TabPage1.Controls.Add(Me.SaveGroup)
        Me.TabPage1.Controls.Add(Me.WatermarkGroup)
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(449, 255)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Настройки изображения"
        '
        'SaveGroup
        '
        Me.SaveGroup.Controls.Add(Me.TemplateHelpButton)
        Me.SaveGroup.Controls.Add(Me.PrefixTextBox)
        Me.SaveGroup.Controls.Add(Me.PrefixLabel)
        Me.SaveGroup.Controls.Add(Me.JpegQualityTrack)
        Me.SaveGroup.Controls.Add(Me.JpegQualityLabel)
        Me.SaveGroup.Controls.Add(Me.FormatCombo)
        Me.SaveGroup.Controls.Add(Me.FormatLabel)
        Me.SaveGroup.Controls.Add(Me.BrowseFolderButton)
        Me.SaveGroup.Controls.Add(Me.SaveFolderTextBox)
        Me.SaveGroup.Controls.Add(Me.SaveFolderLabel)
        Me.SaveGroup.Location = New System.Drawing.Point(3, 3)
        Me.SaveGroup.Name = "GroupBox3"
        Me.SaveGroup.Size = New System.Drawing.Size(441, 140)
        Me.SaveGroup.TabIndex = 43
        Me.SaveGroup.TabStop = False
        Me.SaveGroup.Text = "Сохранение"
        '
        'TemplateHelpButton
        '
        Me.TemplateHelpButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.TemplateHelpButton.Location = New System.Drawing.Point(372, 111)
        Me.TemplateHelpButton.Name = "Button9"
        Me.TemplateHelpButton.Size = New System.Drawing.Size(61, 20)
        Me.TemplateHelpButton.TabIndex = 53
        Me.TemplateHelpButton.Text = "Справка"
        Me.TemplateHelpButton.UseVisualStyleBackColor = True
        '
        'PrefixTextBox
        '
        Me.PrefixTextBox.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.PrefixTextBox.Location = New System.Drawing.Point(219, 111)
        Me.PrefixTextBox.Name = "TextBox2"
        Me.PrefixTextBox.Size = New System.Drawing.Size(147, 20)
        Me.PrefixTextBox.TabIndex = 51
        Me.PrefixTextBox.Text = "Shot [y].[m].[d] - [t] - [c] ([e])"
        '
        'PrefixLabel
        '
        Me.PrefixLabel.BackColor = System.Drawing.SystemColors.Control
        Me.PrefixLabel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.PrefixLabel.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.PrefixLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.PrefixLabel.Location = New System.Drawing.Point(3, 114)
        Me.PrefixLabel.Name = "Label3"
        Me.PrefixLabel.Size = New System.Drawing.Size(210, 16)
        Me.PrefixLabel.TabIndex = 52
        Me.PrefixLabel.Text = "Префикс имени сохраняемых файлов:"
        Me.PrefixLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'JpegQualityTrack
        '
        Me.JpegQualityTrack.AutoSize = False
        Me.JpegQualityTrack.BackColor = System.Drawing.SystemColors.Control
        Me.JpegQualityTrack.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.JpegQualityTrack.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.JpegQualityTrack.LargeChange = 10
        Me.JpegQualityTrack.Location = New System.Drawing.Point(210, 88)
        Me.JpegQualityTrack.Maximum = 100
        Me.JpegQualityTrack.Name = "TrackBar1"
        Me.JpegQualityTrack.Size = New System.Drawing.Size(223, 16)
        Me.JpegQualityTrack.TabIndex = 49
        Me.JpegQualityTrack.TickFrequency = 5
        Me.JpegQualityTrack.Value = 90
        '
        'JpegQualityLabel
        '
        Me.JpegQualityLabel.BackColor = System.Drawing.SystemColors.Control
        Me.JpegQualityLabel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.JpegQualityLabel.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.JpegQualityLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.JpegQualityLabel.Location = New System.Drawing.Point(11, 88)
        Me.JpegQualityLabel.Name = "Label2"
        Me.JpegQualityLabel.Size = New System.Drawing.Size(193, 16)
        Me.JpegQualityLabel.TabIndex = 50
        Me.JpegQualityLabel.Text = "Качество Jpeg-изображения:"
        Me.JpegQualityLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FormatCombo
        '
        Me.FormatCombo.BackColor = System.Drawing.SystemColors.Control
        Me.FormatCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FormatCombo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.FormatCombo.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.FormatCombo.ItemHeight = 14
        Me.FormatCombo.Items.AddRange(New Object() {"JPEG", "PNG-24", "TGA", "TIFF", "BMP", "GIF"})
        Me.FormatCombo.Location = New System.Drawing.Point(344, 59)
        Me.FormatCombo.Name = "ComboBox1"
        Me.FormatCombo.Size = New System.Drawing.Size(89, 22)
        Me.FormatCombo.TabIndex = 45
        '
        'FormatLabel
        '
        Me.FormatLabel.BackColor = System.Drawing.SystemColors.Control
        Me.FormatLabel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.FormatLabel.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.FormatLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.FormatLabel.Location = New System.Drawing.Point(74, 61)
        Me.FormatLabel.Name = "Label5"
        Me.FormatLabel.Size = New System.Drawing.Size(264, 16)
        Me.FormatLabel.TabIndex = 48
        Me.FormatLabel.Text = "Сохранять в формате:"
        Me.FormatLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BrowseFolderButton
        '
        Me.BrowseFolderButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BrowseFolderButton.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.BrowseFolderButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BrowseFolderButton.Location = New System.Drawing.Point(393, 33)
        Me.BrowseFolderButton.Name = "Button1"
        Me.BrowseFolderButton.Size = New System.Drawing.Size(42, 20)
        Me.BrowseFolderButton.TabIndex = 44
        Me.BrowseFolderButton.Text = "..."
        '
        'SaveFolderTextBox
        '
        Me.SaveFolderTextBox.BackColor = System.Drawing.SystemColors.Control
        Me.SaveFolderTextBox.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.SaveFolderTextBox.Location = New System.Drawing.Point(8, 33)
        Me.SaveFolderTextBox.Name = "TextBox1"
        Me.SaveFolderTextBox.ReadOnly = True
        Me.SaveFolderTextBox.Size = New System.Drawing.Size(379, 20)
        Me.SaveFolderTextBox.TabIndex = 47
        Me.SaveFolderTextBox.TabStop = False
        Me.SaveFolderTextBox.Text = "TextBox1"
        '
        'SaveFolderLabel
        '
        Me.SaveFolderLabel.BackColor = System.Drawing.SystemColors.Control
        Me.SaveFolderLabel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.SaveFolderLabel.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.SaveFolderLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.SaveFolderLabel.Location = New System.Drawing.Point(8, 16)
        Me.SaveFolderLabel.Name = "Label1"
        Me.SaveFolderLabel.Size = New System.Drawing.Size(368, 16)
        Me.SaveFolderLabel.TabIndex = 46
        Me.SaveFolderLabel.Text = "Папка для сохранения:"
        '
        'WatermarkGroup
        '
        Me.WatermarkGroup.Controls.Add(Me.WatermarkBox)
        Me.WatermarkGroup.Controls.Add(Me.WatermarkButton)
        Me.WatermarkGroup.Controls.Add(Me.WatermarkTextBox)
        Me.WatermarkGroup.Controls.Add(Me.MarginLabel)
        Me.WatermarkGroup.Controls.Add(Me.MarginUpDown)
        Me.WatermarkGroup.Controls.Add(Me.CornerGroup)
        Me.WatermarkGroup.Controls.Add(Me.WatermarkCheck)
        Me.WatermarkGroup.Location = New System.Drawing.Point(3, 149)
        Me.WatermarkGroup.Name = "GroupBox2"
        Me.WatermarkGroup.Size = New System.Drawing.Size(441, 101)
        Me.WatermarkGroup.TabIndex = 42
        Me.WatermarkGroup.TabStop = False
        Me.WatermarkGroup.Text = "Водяной знак"
        '
        'WatermarkBox
        '
        Me.WatermarkBox.ErrorImage = CType(resources.GetObject("PictureBox7.ErrorImage"), System.Drawing.Image)
        Me.WatermarkBox.InitialImage = Nothing
        Me.WatermarkBox.Location = New System.Drawing.Point(344, 12)
        Me.WatermarkBox.Name = "PictureBox7"
        Me.WatermarkBox.Size = New System.Drawing.Size(89, 80)
        Me.WatermarkBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.WatermarkBox.TabIndex = 48
        Me.WatermarkBox.TabStop = False
        Me.WatermarkBox.WaitOnLoad = True
        '
        'WatermarkButton
        '
        Me.WatermarkButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.WatermarkButton.Location = New System.Drawing.Point(227, 40)
        Me.WatermarkButton.Name = "Button3"
        Me.WatermarkButton.Size = New System.Drawing.Size(42, 21)
        Me.WatermarkButton.TabIndex = 43
        Me.WatermarkButton.Text = "..."
        Me.WatermarkButton.UseVisualStyleBackColor = True
        '
        'WatermarkTextBox
        '
        Me.WatermarkTextBox.BackColor = System.Drawing.SystemColors.Control
        Me.WatermarkTextBox.Location = New System.Drawing.Point(8, 41)
        Me.WatermarkTextBox.Name = "TextBox5"
        Me.WatermarkTextBox.ReadOnly = True
        Me.WatermarkTextBox.Size = New System.Drawing.Size(213, 20)
        Me.WatermarkTextBox.TabIndex = 47
        Me.WatermarkTextBox.TabStop = False
        '
        'MarginLabel
        '
        Me.MarginLabel.BackColor = System.Drawing.SystemColors.Control
        Me.MarginLabel.Location = New System.Drawing.Point(11, 71)
        Me.MarginLabel.Name = "Label4"
        Me.MarginLabel.Size = New System.Drawing.Size(263, 20)
        Me.MarginLabel.TabIndex = 46
        Me.MarginLabel.Text = "Отступ от края изображения (по диагонали):"
        Me.MarginLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MarginUpDown
        '
        Me.MarginUpDown.Location = New System.Drawing.Point(276, 71)
        Me.MarginUpDown.Maximum = New Decimal(New Integer() {400, 0, 0, 0})
        Me.MarginUpDown.Name = "Otstup"
        Me.MarginUpDown.Size = New System.Drawing.Size(62, 20)
        Me.MarginUpDown.TabIndex = 44
        Me.MarginUpDown.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'CornerGroup
        '
        Me.CornerGroup.Controls.Add(Me.RightDownRadio)
        Me.CornerGroup.Controls.Add(Me.LeftDownRadio)
        Me.CornerGroup.Controls.Add(Me.RightUpRadio)
        Me.CornerGroup.Controls.Add(Me.LeftUpRadio)
        Me.CornerGroup.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CornerGroup.Location = New System.Drawing.Point(276, 12)
        Me.CornerGroup.Name = "GroupBox1"
        Me.CornerGroup.Size = New System.Drawing.Size(62, 53)
        Me.CornerGroup.TabIndex = 45
        Me.CornerGroup.TabStop = False
        '
        'RightDownRadio
        '
        Me.RightDownRadio.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RightDownRadio.AutoSize = True
        Me.RightDownRadio.BackColor = System.Drawing.Color.Transparent
        Me.RightDownRadio.Checked = True
        Me.RightDownRadio.Location = New System.Drawing.Point(46, 35)
        Me.RightDownRadio.Name = "RightDown"
        Me.RightDownRadio.Size = New System.Drawing.Size(14, 13)
        Me.RightDownRadio.TabIndex = 10
        Me.RightDownRadio.TabStop = True
        Me.RightDownRadio.UseVisualStyleBackColor = False
        '
        'LeftDownRadio
        '
        Me.LeftDownRadio.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LeftDownRadio.AutoSize = True
        Me.LeftDownRadio.BackColor = System.Drawing.Color.Transparent
        Me.LeftDownRadio.Location = New System.Drawing.Point(3, 35)
        Me.LeftDownRadio.Name = "LeftDown"
        Me.LeftDownRadio.Size = New System.Drawing.Size(14, 13)
        Me.LeftDownRadio.TabIndex = 9
        Me.LeftDownRadio.TabStop = True
        Me.LeftDownRadio.UseVisualStyleBackColor = False
        '
        'RightUpRadio
        '
        Me.RightUpRadio.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RightUpRadio.AutoSize = True
        Me.RightUpRadio.BackColor = System.Drawing.Color.Transparent
        Me.RightUpRadio.Location = New System.Drawing.Point(46, 10)
        Me.RightUpRadio.Name = "RightUp"
        Me.RightUpRadio.Size = New System.Drawing.Size(14, 13)
        Me.RightUpRadio.TabIndex = 8
        Me.RightUpRadio.TabStop = True
        Me.RightUpRadio.UseVisualStyleBackColor = False
        '
        'LeftUpRadio
        '
        Me.LeftUpRadio.AutoSize = True
        Me.LeftUpRadio.BackColor = System.Drawing.Color.Transparent
        Me.LeftUpRadio.Location = New System.Drawing.Point(3, 10)
        Me.LeftUpRadio.Name = "LeftUp"
        Me.LeftUpRadio.Size = New System.Drawing.Size(14, 13)
        Me.LeftUpRadio.TabIndex = 7
        Me.LeftUpRadio.TabStop = True
        Me.LeftUpRadio.UseVisualStyleBackColor = False
        '
        'WatermarkCheck
        '
        Me.WatermarkCheck.AutoSize = True
        Me.WatermarkCheck.BackColor = System.Drawing.SystemColors.Control
        Me.WatermarkCheck.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.WatermarkCheck.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.WatermarkCheck.Location = New System.Drawing.Point(8, 16)
        Me.WatermarkCheck.Name = "CheckBox8"
        Me.WatermarkCheck.Size = New System.Drawing.Size(163, 19)
        Me.WatermarkCheck.TabIndex = 42
        Me.WatermarkCheck.Text = "Рисовать ""водяной знак"":"
        Me.WatermarkCheck.UseVisualStyleBackColor = False
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.PercentTrack)
        Me.TabPage2.Controls.Add(Me.PercentCheck)
        Me.TabPage2.Controls.Add(Me.ResizeHeightTextBox)
        Me.TabPage2.Controls.Add(Me.ResizeTimesLabel)
        Me.TabPage2.Controls.Add(Me.ResizeWidthTextBox)
        Me.TabPage2.Controls.Add(Me.ResizeCheck)
        Me.TabPage2.Controls.Add(Me.HueColorBox)
        Me.TabPage2.Controls.Add(Me.HueColorButton)
        Me.TabPage2.Controls.Add(Me.HuePercentLabel)
        Me.TabPage2.Controls.Add(Me.HueTrack)
        Me.TabPage2.Controls.Add(Me.HueCheck)
        Me.TabPage2.Controls.Add(Me.FocusRestorationCheck)
        Me.TabPage2.Controls.Add(Me.SaturationTrack)
        Me.TabPage2.Controls.Add(Me.SaturationCheck)
        Me.TabPage2.Controls.Add(Me.ContrastTrack)
        Me.TabPage2.Controls.Add(Me.ContrastCheck)
        Me.TabPage2.Controls.Add(Me.BrightnessTrack)
        Me.TabPage2.Controls.Add(Me.BrightnessCheck)
        Me.TabPage2.Controls.Add(Me.SharpenTrack)
        Me.TabPage2.Controls.Add(Me.EmbossCheck)
        Me.TabPage2.Controls.Add(Me.SmoothCheck)
        Me.TabPage2.Controls.Add(Me.NegativeCheck)
        Me.TabPage2.Controls.Add(Me.SharpenCheck)
        Me.TabPage2.Controls.Add(Me.SmoothTrack)
        Me.TabPage2.Controls.Add(Me.RightSeparatorLabel)
        Me.TabPage2.Controls.Add(Me.LeftSeparatorLabel)
        Me.TabPage2.Location = New System.Drawing.Point(4, 23)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(449, 255)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Эффекты"
        '
        'PercentTrack
        '
        Me.PercentTrack.AutoSize = False
        Me.PercentTrack.BackColor = System.Drawing.SystemColors.Control
        Me.PercentTrack.Location = New System.Drawing.Point(4, 180)
        Me.PercentTrack.Maximum = 100
        Me.PercentTrack.Minimum = 1
        Me.PercentTrack.Name = "TrackBar2"
        Me.PercentTrack.Size = New System.Drawing.Size(192, 16)
        Me.PercentTrack.TabIndex = 65
        Me.PercentTrack.TickFrequency = 5
        Me.PercentTrack.Value = 50
        '
        'PercentCheck
        '
        Me.PercentCheck.AutoSize = True
        Me.PercentCheck.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.PercentCheck.Location = New System.Drawing.Point(8, 159)
        Me.PercentCheck.Name = "CheckBox17"
        Me.PercentCheck.Size = New System.Drawing.Size(142, 19)
        Me.PercentCheck.TabIndex = 64
        Me.PercentCheck.Text = "Размер изображения:"
        Me.PercentCheck.UseVisualStyleBackColor = True
        '
        'ResizeHeightTextBox
        '
        Me.ResizeHeightTextBox.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.ResizeHeightTextBox.Location = New System.Drawing.Point(100, 228)
        Me.ResizeHeightTextBox.MaxLength = 8
        Me.ResizeHeightTextBox.Name = "TextBox4"
        Me.ResizeHeightTextBox.Size = New System.Drawing.Size(72, 20)
        Me.ResizeHeightTextBox.TabIndex = 61
        Me.ResizeHeightTextBox.Text = "768"
        '
        'ResizeTimesLabel
        '
        Me.ResizeTimesLabel.BackColor = System.Drawing.SystemColors.Control
        Me.ResizeTimesLabel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ResizeTimesLabel.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.ResizeTimesLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ResizeTimesLabel.Location = New System.Drawing.Point(86, 232)
        Me.ResizeTimesLabel.Name = "Label6"
        Me.ResizeTimesLabel.Size = New System.Drawing.Size(8, 16)
        Me.ResizeTimesLabel.TabIndex = 62
        Me.ResizeTimesLabel.Text = "x"
        '
        'ResizeWidthTextBox
        '
        Me.ResizeWidthTextBox.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.ResizeWidthTextBox.Location = New System.Drawing.Point(8, 228)
        Me.ResizeWidthTextBox.MaxLength = 8
        Me.ResizeWidthTextBox.Name = "TextBox3"
        Me.ResizeWidthTextBox.Size = New System.Drawing.Size(72, 20)
        Me.ResizeWidthTextBox.TabIndex = 60
        Me.ResizeWidthTextBox.Text = "1024"
        '
        'ResizeCheck
        '
        Me.ResizeCheck.BackColor = System.Drawing.SystemColors.Control
        Me.ResizeCheck.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ResizeCheck.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.ResizeCheck.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ResizeCheck.Location = New System.Drawing.Point(7, 206)
        Me.ResizeCheck.Name = "CheckBox3"
        Me.ResizeCheck.Size = New System.Drawing.Size(185, 16)
        Me.ResizeCheck.TabIndex = 59
        Me.ResizeCheck.Text = "Растягивать/сжимать в:"
        Me.ResizeCheck.UseVisualStyleBackColor = False
        '
        'HueColorBox
        '
        Me.HueColorBox.BackColor = System.Drawing.Color.Transparent
        Me.HueColorBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HueColorBox.ErrorImage = Nothing
        Me.HueColorBox.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.HueColorBox.InitialImage = Nothing
        Me.HueColorBox.Location = New System.Drawing.Point(399, 224)
        Me.HueColorBox.Name = "PictureBox2"
        Me.HueColorBox.Size = New System.Drawing.Size(24, 24)
        Me.HueColorBox.TabIndex = 58
        Me.HueColorBox.TabStop = False
        '
        'HueColorButton
        '
        Me.HueColorButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.HueColorButton.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.HueColorButton.Location = New System.Drawing.Point(233, 224)
        Me.HueColorButton.Name = "Button7"
        Me.HueColorButton.Size = New System.Drawing.Size(160, 24)
        Me.HueColorButton.TabIndex = 16
        Me.HueColorButton.Text = "Select color"
        '
        'HuePercentLabel
        '
        Me.HuePercentLabel.BackColor = System.Drawing.SystemColors.Control
        Me.HuePercentLabel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.HuePercentLabel.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.HuePercentLabel.Location = New System.Drawing.Point(230, 180)
        Me.HuePercentLabel.Name = "Label8"
        Me.HuePercentLabel.Size = New System.Drawing.Size(185, 16)
        Me.HuePercentLabel.TabIndex = 56
        Me.HuePercentLabel.Text = "Percentage:"
        '
        'HueTrack
        '
        Me.HueTrack.AutoSize = False
        Me.HueTrack.BackColor = System.Drawing.SystemColors.Control
        Me.HueTrack.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.HueTrack.Location = New System.Drawing.Point(223, 199)
        Me.HueTrack.Maximum = 100
        Me.HueTrack.Name = "TrackBar8"
        Me.HueTrack.Size = New System.Drawing.Size(200, 16)
        Me.HueTrack.TabIndex = 15
        Me.HueTrack.TickFrequency = 5
        Me.HueTrack.Value = 50
        '
        'HueCheck
        '
        Me.HueCheck.BackColor = System.Drawing.SystemColors.Control
        Me.HueCheck.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.HueCheck.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.HueCheck.Location = New System.Drawing.Point(230, 161)
        Me.HueCheck.Name = "CheckBox13"
        Me.HueCheck.Size = New System.Drawing.Size(185, 16)
        Me.HueCheck.TabIndex = 14
        Me.HueCheck.Text = "Hue"
        Me.HueCheck.UseVisualStyleBackColor = False
        '
        'FocusRestorationCheck
        '
        Me.FocusRestorationCheck.BackColor = System.Drawing.SystemColors.Control
        Me.FocusRestorationCheck.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.FocusRestorationCheck.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.FocusRestorationCheck.Location = New System.Drawing.Point(8, 44)
        Me.FocusRestorationCheck.Name = "CheckBox12"
        Me.FocusRestorationCheck.Size = New System.Drawing.Size(176, 16)
        Me.FocusRestorationCheck.TabIndex = 3
        Me.FocusRestorationCheck.Text = "Focus restoration"
        Me.FocusRestorationCheck.UseVisualStyleBackColor = False
        '
        'SaturationTrack
        '
        Me.SaturationTrack.AutoSize = False
        Me.SaturationTrack.BackColor = System.Drawing.SystemColors.Control
        Me.SaturationTrack.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.SaturationTrack.Location = New System.Drawing.Point(223, 123)
        Me.SaturationTrack.Maximum = 100
        Me.SaturationTrack.Minimum = -100
        Me.SaturationTrack.Name = "TrackBar7"
        Me.SaturationTrack.Size = New System.Drawing.Size(200, 16)
        Me.SaturationTrack.TabIndex = 13
        Me.SaturationTrack.TickFrequency = 10
        '
        'SaturationCheck
        '
        Me.SaturationCheck.BackColor = System.Drawing.SystemColors.Control
        Me.SaturationCheck.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.SaturationCheck.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.SaturationCheck.Location = New System.Drawing.Point(230, 107)
        Me.SaturationCheck.Name = "CheckBox11"
        Me.SaturationCheck.Size = New System.Drawing.Size(169, 16)
        Me.SaturationCheck.TabIndex = 12
        Me.SaturationCheck.Text = "Saturation"
        Me.SaturationCheck.UseVisualStyleBackColor = False
        '
        'ContrastTrack
        '
        Me.ContrastTrack.AutoSize = False
        Me.ContrastTrack.BackColor = System.Drawing.SystemColors.Control
        Me.ContrastTrack.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.ContrastTrack.Location = New System.Drawing.Point(223, 77)
        Me.ContrastTrack.Maximum = 100
        Me.ContrastTrack.Minimum = -100
        Me.ContrastTrack.Name = "TrackBar6"
        Me.ContrastTrack.Size = New System.Drawing.Size(200, 16)
        Me.ContrastTrack.TabIndex = 11
        Me.ContrastTrack.TickFrequency = 10
        '
        'ContrastCheck
        '
        Me.ContrastCheck.BackColor = System.Drawing.SystemColors.Control
        Me.ContrastCheck.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ContrastCheck.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.ContrastCheck.Location = New System.Drawing.Point(230, 61)
        Me.ContrastCheck.Name = "CheckBox10"
        Me.ContrastCheck.Size = New System.Drawing.Size(169, 16)
        Me.ContrastCheck.TabIndex = 10
        Me.ContrastCheck.Text = "Contrast"
        Me.ContrastCheck.UseVisualStyleBackColor = False
        '
        'BrightnessTrack
        '
        Me.BrightnessTrack.AutoSize = False
        Me.BrightnessTrack.BackColor = System.Drawing.SystemColors.Control
        Me.BrightnessTrack.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.BrightnessTrack.Location = New System.Drawing.Point(223, 31)
        Me.BrightnessTrack.Maximum = 100
        Me.BrightnessTrack.Minimum = -100
        Me.BrightnessTrack.Name = "TrackBar5"
        Me.BrightnessTrack.Size = New System.Drawing.Size(200, 16)
        Me.BrightnessTrack.TabIndex = 9
        Me.BrightnessTrack.TickFrequency = 10
        '
        'BrightnessCheck
        '
        Me.BrightnessCheck.BackColor = System.Drawing.SystemColors.Control
        Me.BrightnessCheck.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BrightnessCheck.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.BrightnessCheck.Location = New System.Drawing.Point(230, 15)
        Me.BrightnessCheck.Name = "CheckBox9"
        Me.BrightnessCheck.Size = New System.Drawing.Size(176, 16)
        Me.BrightnessCheck.TabIndex = 8
        Me.BrightnessCheck.Text = "Brightness"
        Me.BrightnessCheck.UseVisualStyleBackColor = False
        '
        'SharpenTrack
        '
        Me.SharpenTrack.AutoSize = False
        Me.SharpenTrack.BackColor = System.Drawing.SystemColors.Control
        Me.SharpenTrack.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.SharpenTrack.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.SharpenTrack.Location = New System.Drawing.Point(4, 92)
        Me.SharpenTrack.Maximum = 90
        Me.SharpenTrack.Minimum = 1
        Me.SharpenTrack.Name = "TrackBar3"
        Me.SharpenTrack.Size = New System.Drawing.Size(192, 16)
        Me.SharpenTrack.TabIndex = 5
        Me.SharpenTrack.TickFrequency = 10
        Me.SharpenTrack.Value = 30
        '
        'EmbossCheck
        '
        Me.EmbossCheck.BackColor = System.Drawing.SystemColors.Control
        Me.EmbossCheck.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.EmbossCheck.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.EmbossCheck.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.EmbossCheck.Location = New System.Drawing.Point(8, 25)
        Me.EmbossCheck.Name = "CheckBox7"
        Me.EmbossCheck.Size = New System.Drawing.Size(176, 16)
        Me.EmbossCheck.TabIndex = 2
        Me.EmbossCheck.Text = "Тиснение"
        Me.EmbossCheck.UseVisualStyleBackColor = False
        '
        'SmoothCheck
        '
        Me.SmoothCheck.BackColor = System.Drawing.SystemColors.Control
        Me.SmoothCheck.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.SmoothCheck.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.SmoothCheck.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.SmoothCheck.Location = New System.Drawing.Point(8, 114)
        Me.SmoothCheck.Name = "CheckBox5"
        Me.SmoothCheck.Size = New System.Drawing.Size(176, 16)
        Me.SmoothCheck.TabIndex = 6
        Me.SmoothCheck.Text = "Размытие"
        Me.SmoothCheck.UseVisualStyleBackColor = False
        '
        'NegativeCheck
        '
        Me.NegativeCheck.BackColor = System.Drawing.SystemColors.Control
        Me.NegativeCheck.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.NegativeCheck.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.NegativeCheck.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.NegativeCheck.Location = New System.Drawing.Point(8, 6)
        Me.NegativeCheck.Name = "CheckBox6"
        Me.NegativeCheck.Size = New System.Drawing.Size(176, 16)
        Me.NegativeCheck.TabIndex = 1
        Me.NegativeCheck.Text = "Негатив"
        Me.NegativeCheck.UseVisualStyleBackColor = False
        '
        'SharpenCheck
        '
        Me.SharpenCheck.BackColor = System.Drawing.SystemColors.Control
        Me.SharpenCheck.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.SharpenCheck.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.SharpenCheck.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.SharpenCheck.Location = New System.Drawing.Point(8, 70)
        Me.SharpenCheck.Name = "CheckBox4"
        Me.SharpenCheck.Size = New System.Drawing.Size(176, 16)
        Me.SharpenCheck.TabIndex = 4
        Me.SharpenCheck.Text = "Резкость"
        Me.SharpenCheck.UseVisualStyleBackColor = False
        '
        'SmoothTrack
        '
        Me.SmoothTrack.AutoSize = False
        Me.SmoothTrack.BackColor = System.Drawing.SystemColors.Control
        Me.SmoothTrack.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.SmoothTrack.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.SmoothTrack.Location = New System.Drawing.Point(3, 136)
        Me.SmoothTrack.Maximum = 25
        Me.SmoothTrack.Minimum = 1
        Me.SmoothTrack.Name = "TrackBar4"
        Me.SmoothTrack.Size = New System.Drawing.Size(192, 16)
        Me.SmoothTrack.TabIndex = 7
        Me.SmoothTrack.TickFrequency = 2
        Me.SmoothTrack.Value = 10
        '
        'RightSeparatorLabel
        '
        Me.RightSeparatorLabel.AutoSize = True
        Me.RightSeparatorLabel.Enabled = False
        Me.RightSeparatorLabel.Location = New System.Drawing.Point(220, 141)
        Me.RightSeparatorLabel.Name = "Label17"
        Me.RightSeparatorLabel.Size = New System.Drawing.Size(211, 14)
        Me.RightSeparatorLabel.TabIndex = 63
        Me.RightSeparatorLabel.Text = "__________________________________"
        '
        'LeftSeparatorLabel
        '
        Me.LeftSeparatorLabel.AutoSize = True
        Me.LeftSeparatorLabel.Enabled = False
        Me.LeftSeparatorLabel.Location = New System.Drawing.Point(4, 53)
        Me.LeftSeparatorLabel.Name = "Label12"
        Me.LeftSeparatorLabel.Size = New System.Drawing.Size(211, 14)
        Me.LeftSeparatorLabel.TabIndex = 63
        Me.LeftSeparatorLabel.Text = "__________________________________"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.EditorButton)
        Me.TabPage3.Controls.Add(Me.TimedShotsButton)
        Me.TabPage3.Controls.Add(Me.ProgramGroup)
        Me.TabPage3.Location = New System.Drawing.Point(4, 23)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(449, 255)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Настройки программы"
        '
        'EditorButton
        '
        Me.EditorButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.EditorButton.Location = New System.Drawing.Point(231, 224)
        Me.EditorButton.Name = "Button12"
        Me.EditorButton.Size = New System.Drawing.Size(204, 24)
        Me.EditorButton.TabIndex = 34
        Me.EditorButton.Text = "Выбор редактора скриншотов"
        Me.EditorButton.UseVisualStyleBackColor = True
        '
        'TimedShotsButton
        '
        Me.TimedShotsButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.TimedShotsButton.Location = New System.Drawing.Point(13, 224)
        Me.TimedShotsButton.Name = "Button11"
        Me.TimedShotsButton.Size = New System.Drawing.Size(204, 24)
        Me.TimedShotsButton.TabIndex = 33
        Me.TimedShotsButton.Text = "Настроить автоснятие скриншотов"
        Me.TimedShotsButton.UseVisualStyleBackColor = True
        '
        'ProgramGroup
        '
        Me.ProgramGroup.Controls.Add(Me.AllMonitorsCheck)
        Me.ProgramGroup.Controls.Add(Me.ClipboardCheck)
        Me.ProgramGroup.Controls.Add(Me.FileCheck)
        Me.ProgramGroup.Controls.Add(Me.CursorBox)
        Me.ProgramGroup.Controls.Add(Me.CursorButton)
        Me.ProgramGroup.Controls.Add(Me.CursorTextBox)
        Me.ProgramGroup.Controls.Add(Me.CursorCheck)
        Me.ProgramGroup.Controls.Add(Me.LanguageButton)
        Me.ProgramGroup.Controls.Add(Me.AltSCheck)
        Me.ProgramGroup.Controls.Add(Me.AutoStartCheck)
        Me.ProgramGroup.Controls.Add(Me.F12Check)
        Me.ProgramGroup.Controls.Add(Me.HideAtStartCheck)
        Me.ProgramGroup.Controls.Add(Me.LanguageTextBox)
        Me.ProgramGroup.Location = New System.Drawing.Point(4, 3)
        Me.ProgramGroup.Name = "GroupBox4"
        Me.ProgramGroup.Size = New System.Drawing.Size(441, 215)
        Me.ProgramGroup.TabIndex = 28
        Me.ProgramGroup.TabStop = False
        Me.ProgramGroup.Text = "Настройки программы"
        '
        'AllMonitorsCheck
        '
        Me.AllMonitorsCheck.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AllMonitorsCheck.AutoSize = True
        Me.AllMonitorsCheck.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.AllMonitorsCheck.Location = New System.Drawing.Point(222, 41)
        Me.AllMonitorsCheck.Name = "CheckBox20"
        Me.AllMonitorsCheck.Size = New System.Drawing.Size(210, 19)
        Me.AllMonitorsCheck.TabIndex = 58
        Me.AllMonitorsCheck.Text = "Делать скриншот всех мониторов"
        Me.AllMonitorsCheck.UseVisualStyleBackColor = True
        '
        'ClipboardCheck
        '
        Me.ClipboardCheck.AutoSize = True
        Me.ClipboardCheck.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ClipboardCheck.Location = New System.Drawing.Point(7, 121)
        Me.ClipboardCheck.Name = "CheckBox19"
        Me.ClipboardCheck.Size = New System.Drawing.Size(225, 19)
        Me.ClipboardCheck.TabIndex = 57
        Me.ClipboardCheck.Text = "Сохранять скриншот в буфер обмена"
        Me.ClipboardCheck.UseVisualStyleBackColor = True
        '
        'FileCheck
        '
        Me.FileCheck.AutoSize = True
        Me.FileCheck.Checked = True
        Me.FileCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.FileCheck.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.FileCheck.Location = New System.Drawing.Point(7, 141)
        Me.FileCheck.Name = "CheckBox18"
        Me.FileCheck.Size = New System.Drawing.Size(178, 19)
        Me.FileCheck.TabIndex = 56
        Me.FileCheck.Text = "Сохранять скриншот в файл"
        Me.FileCheck.UseVisualStyleBackColor = True
        '
        'CursorBox
        '
        Me.CursorBox.ErrorImage = CType(resources.GetObject("PictureBox4.ErrorImage"), System.Drawing.Image)
        Me.CursorBox.InitialImage = Nothing
        Me.CursorBox.Location = New System.Drawing.Point(371, 157)
        Me.CursorBox.Name = "PictureBox4"
        Me.CursorBox.Size = New System.Drawing.Size(61, 52)
        Me.CursorBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.CursorBox.TabIndex = 30
        Me.CursorBox.TabStop = False
        '
        'CursorButton
        '
        Me.CursorButton.Location = New System.Drawing.Point(302, 189)
        Me.CursorButton.Name = "Button10"
        Me.CursorButton.Size = New System.Drawing.Size(63, 20)
        Me.CursorButton.TabIndex = 29
        Me.CursorButton.Text = "..."
        Me.CursorButton.UseVisualStyleBackColor = True
        '
        'CursorTextBox
        '
        Me.CursorTextBox.Location = New System.Drawing.Point(6, 189)
        Me.CursorTextBox.Name = "TextBox8"
        Me.CursorTextBox.ReadOnly = True
        Me.CursorTextBox.Size = New System.Drawing.Size(290, 20)
        Me.CursorTextBox.TabIndex = 28
        '
        'CursorCheck
        '
        Me.CursorCheck.AutoSize = True
        Me.CursorCheck.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CursorCheck.Location = New System.Drawing.Point(7, 164)
        Me.CursorCheck.Name = "CheckBox16"
        Me.CursorCheck.Size = New System.Drawing.Size(156, 19)
        Me.CursorCheck.TabIndex = 27
        Me.CursorCheck.Text = "Фоткать также и курсор"
        Me.CursorCheck.UseVisualStyleBackColor = True
        '
        'LanguageButton
        '
        Me.LanguageButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LanguageButton.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.LanguageButton.Location = New System.Drawing.Point(6, 15)
        Me.LanguageButton.Name = "Button2"
        Me.LanguageButton.Size = New System.Drawing.Size(170, 20)
        Me.LanguageButton.TabIndex = 1
        Me.LanguageButton.Text = "Язык программы/Language:"
        '
        'AltSCheck
        '
        Me.AltSCheck.AutoSize = True
        Me.AltSCheck.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.AltSCheck.Location = New System.Drawing.Point(7, 81)
        Me.AltSCheck.Name = "CheckBox15"
        Me.AltSCheck.Size = New System.Drawing.Size(362, 19)
        Me.AltSCheck.TabIndex = 25
        Me.AltSCheck.Text = "Делать скриншот по левому Alt+S (F12 на A4Tech клавиатурах)"
        Me.AltSCheck.UseVisualStyleBackColor = True
        '
        'AutoStartCheck
        '
        Me.AutoStartCheck.AutoSize = True
        Me.AutoStartCheck.BackColor = System.Drawing.SystemColors.Control
        Me.AutoStartCheck.Checked = True
        Me.AutoStartCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.AutoStartCheck.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.AutoStartCheck.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.AutoStartCheck.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.AutoStartCheck.Location = New System.Drawing.Point(7, 41)
        Me.AutoStartCheck.Name = "CheckBox1"
        Me.AutoStartCheck.Size = New System.Drawing.Size(215, 19)
        Me.AutoStartCheck.TabIndex = 2
        Me.AutoStartCheck.Text = "Автозагрузка при запуске Windows"
        Me.AutoStartCheck.UseVisualStyleBackColor = False
        '
        'F12Check
        '
        Me.F12Check.AutoSize = True
        Me.F12Check.BackColor = System.Drawing.SystemColors.Control
        Me.F12Check.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.F12Check.Location = New System.Drawing.Point(7, 101)
        Me.F12Check.Name = "CheckBox14"
        Me.F12Check.Size = New System.Drawing.Size(311, 19)
        Me.F12Check.TabIndex = 23
        Me.F12Check.Text = "Делать скриншот также по F12 (Alt+F12 - только окно)"
        Me.F12Check.UseVisualStyleBackColor = False
        '
        'HideAtStartCheck
        '
        Me.HideAtStartCheck.AutoSize = True
        Me.HideAtStartCheck.BackColor = System.Drawing.SystemColors.Control
        Me.HideAtStartCheck.Checked = True
        Me.HideAtStartCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.HideAtStartCheck.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.HideAtStartCheck.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.HideAtStartCheck.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.HideAtStartCheck.Location = New System.Drawing.Point(7, 61)
        Me.HideAtStartCheck.Name = "CheckBox2"
        Me.HideAtStartCheck.Size = New System.Drawing.Size(182, 19)
        Me.HideAtStartCheck.TabIndex = 3
        Me.HideAtStartCheck.Text = "При запуске спрятать в трей"
        Me.HideAtStartCheck.UseVisualStyleBackColor = False
        '
        'LanguageTextBox
        '
        Me.LanguageTextBox.BackColor = System.Drawing.SystemColors.Control
        Me.LanguageTextBox.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.LanguageTextBox.Location = New System.Drawing.Point(181, 15)
        Me.LanguageTextBox.Name = "Label7"
        Me.LanguageTextBox.ReadOnly = True
        Me.LanguageTextBox.Size = New System.Drawing.Size(250, 20)
        Me.LanguageTextBox.TabIndex = 0
        Me.LanguageTextBox.TabStop = False
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.MsnLabel)
        Me.TabPage4.Controls.Add(Me.BannerBox)
        Me.TabPage4.Controls.Add(Me.MsnTextBox)
        Me.TabPage4.Controls.Add(Me.JabberIconBox)
        Me.TabPage4.Controls.Add(Me.JabberTextBox)
        Me.TabPage4.Controls.Add(Me.JabberLabel)
        Me.TabPage4.Controls.Add(Me.IcqIconBox)
        Me.TabPage4.Controls.Add(Me.IcqLabel)
        Me.TabPage4.Controls.Add(Me.IcqTextBox)
        Me.TabPage4.Controls.Add(Me.LicenseLink)
        Me.TabPage4.Controls.Add(Me.HistoryLink)
        Me.TabPage4.Controls.Add(Me.MailLink)
        Me.TabPage4.Controls.Add(Me.SiteLink)
        Me.TabPage4.Controls.Add(Me.MailLabel)
        Me.TabPage4.Controls.Add(Me.SiteLabel)
        Me.TabPage4.Controls.Add(Me.VersionLabel)
        Me.TabPage4.Controls.Add(Me.LogoBox)
        Me.TabPage4.Controls.Add(Me.AboutLabel)
        Me.TabPage4.Location = New System.Drawing.Point(4, 23)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(449, 255)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Об авторе"
        '
        'MsnLabel
        '
        Me.MsnLabel.AutoSize = True
        Me.MsnLabel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.MsnLabel.Location = New System.Drawing.Point(258, 216)
        Me.MsnLabel.Name = "Label20"
        Me.MsnLabel.Size = New System.Drawing.Size(29, 14)
        Me.MsnLabel.TabIndex = 34
        Me.MsnLabel.Text = "MSN"
        Me.MsnLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BannerBox
        '
        Me.BannerBox.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BannerBox.ErrorImage = Nothing
        Me.BannerBox.Image = CType(resources.GetObject("PictureBox10.Image"), System.Drawing.Image)
        Me.BannerBox.InitialImage = Nothing
        Me.BannerBox.Location = New System.Drawing.Point(293, 215)
        Me.BannerBox.Name = "PictureBox10"
        Me.BannerBox.Size = New System.Drawing.Size(16, 16)
        Me.BannerBox.TabIndex = 33
        Me.BannerBox.TabStop = False
        '
        'MsnTextBox
        '
        Me.MsnTextBox.BackColor = System.Drawing.SystemColors.Control
        Me.MsnTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MsnTextBox.Location = New System.Drawing.Point(315, 216)
        Me.MsnTextBox.Name = "TextBox11"
        Me.MsnTextBox.ReadOnly = True
        Me.MsnTextBox.Size = New System.Drawing.Size(123, 13)
        Me.MsnTextBox.TabIndex = 32
        Me.MsnTextBox.Text = "author.msn@mail.example"
        '
        'JabberIconBox
        '
        Me.JabberIconBox.BackColor = System.Drawing.Color.Transparent
        Me.JabberIconBox.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.JabberIconBox.ErrorImage = Nothing
        Me.JabberIconBox.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.JabberIconBox.InitialImage = Nothing
        Me.JabberIconBox.Location = New System.Drawing.Point(293, 193)
        Me.JabberIconBox.Name = "PictureBox5"
        Me.JabberIconBox.Size = New System.Drawing.Size(16, 16)
        Me.JabberIconBox.TabIndex = 31
        Me.JabberIconBox.TabStop = False
        '
        'JabberTextBox
        '
        Me.JabberTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.JabberTextBox.Location = New System.Drawing.Point(315, 194)
        Me.JabberTextBox.Name = "TextBox9"
        Me.JabberTextBox.ReadOnly = True
        Me.JabberTextBox.Size = New System.Drawing.Size(123, 13)
        Me.JabberTextBox.TabIndex = 30
        Me.JabberTextBox.Text = "author@mail.example"
        '
        'JabberLabel
        '
        Me.JabberLabel.AutoSize = True
        Me.JabberLabel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.JabberLabel.Location = New System.Drawing.Point(217, 194)
        Me.JabberLabel.Name = "Label18"
        Me.JabberLabel.Size = New System.Drawing.Size(70, 14)
        Me.JabberLabel.TabIndex = 29
        Me.JabberLabel.Text = "Jabber/GTalk"
        Me.JabberLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'IcqIconBox
        '
        Me.IcqIconBox.BackColor = System.Drawing.Color.Transparent
        Me.IcqIconBox.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.IcqIconBox.ErrorImage = Nothing
        Me.IcqIconBox.Image = CType(resources.GetObject("PictureBox8.Image"), System.Drawing.Image)
        Me.IcqIconBox.InitialImage = Nothing
        Me.IcqIconBox.Location = New System.Drawing.Point(35, 192)
        Me.IcqIconBox.Name = "PictureBox8"
        Me.IcqIconBox.Size = New System.Drawing.Size(16, 16)
        Me.IcqIconBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.IcqIconBox.TabIndex = 17
        Me.IcqIconBox.TabStop = False
        '
        'IcqLabel
        '
        Me.IcqLabel.AutoSize = True
        Me.IcqLabel.BackColor = System.Drawing.SystemColors.Control
        Me.IcqLabel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.IcqLabel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.IcqLabel.Location = New System.Drawing.Point(5, 194)
        Me.IcqLabel.Name = "Label10"
        Me.IcqLabel.Size = New System.Drawing.Size(24, 14)
        Me.IcqLabel.TabIndex = 16
        Me.IcqLabel.Text = "ICQ"
        Me.IcqLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'IcqTextBox
        '
        Me.IcqTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.IcqTextBox.Location = New System.Drawing.Point(57, 194)
        Me.IcqTextBox.Name = "LabelICQ"
        Me.IcqTextBox.ReadOnly = True
        Me.IcqTextBox.Size = New System.Drawing.Size(123, 13)
        Me.IcqTextBox.TabIndex = 15
        Me.IcqTextBox.Text = "ICQ:"
        '
        'LicenseLink
        '
        Me.LicenseLink.BackColor = System.Drawing.Color.Transparent
        Me.LicenseLink.Location = New System.Drawing.Point(243, 238)
        Me.LicenseLink.Name = "LinkLabel4"
        Me.LicenseLink.Size = New System.Drawing.Size(204, 15)
        Me.LicenseLink.TabIndex = 4
        Me.LicenseLink.TabStop = True
        Me.LicenseLink.Text = "Открыть файл с лицензией"
        Me.LicenseLink.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'HistoryLink
        '
        Me.HistoryLink.BackColor = System.Drawing.Color.Transparent
        Me.HistoryLink.Location = New System.Drawing.Point(3, 238)
        Me.HistoryLink.Name = "Label14"
        Me.HistoryLink.Size = New System.Drawing.Size(202, 15)
        Me.HistoryLink.TabIndex = 3
        Me.HistoryLink.TabStop = True
        Me.HistoryLink.Text = "Посмотреть историю версий"
        Me.HistoryLink.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MailLink
        '
        Me.MailLink.AutoSize = True
        Me.MailLink.BackColor = System.Drawing.Color.Transparent
        Me.MailLink.Location = New System.Drawing.Point(54, 224)
        Me.MailLink.Name = "LinkLabel2"
        Me.MailLink.Size = New System.Drawing.Size(110, 14)
        Me.MailLink.TabIndex = 2
        Me.MailLink.TabStop = True
        Me.MailLink.Text = "author@mail.example"
        Me.MailLink.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SiteLink
        '
        Me.SiteLink.AutoSize = True
        Me.SiteLink.BackColor = System.Drawing.Color.Transparent
        Me.SiteLink.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.SiteLink.Location = New System.Drawing.Point(54, 208)
        Me.SiteLink.Name = "LinkLabel1"
        Me.SiteLink.Size = New System.Drawing.Size(66, 14)
        Me.SiteLink.TabIndex = 1
        Me.SiteLink.TabStop = True
        Me.SiteLink.Text = "author-site.example"
        Me.SiteLink.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MailLabel
        '
        Me.MailLabel.BackColor = System.Drawing.Color.Transparent
        Me.MailLabel.Location = New System.Drawing.Point(3, 224)
        Me.MailLabel.Name = "Label16"
        Me.MailLabel.Size = New System.Drawing.Size(50, 16)
        Me.MailLabel.TabIndex = 5
        Me.MailLabel.Text = "Mail:"
        Me.MailLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SiteLabel
        '
        Me.SiteLabel.BackColor = System.Drawing.Color.Transparent
        Me.SiteLabel.Location = New System.Drawing.Point(3, 208)
        Me.SiteLabel.Name = "Label15"
        Me.SiteLabel.Size = New System.Drawing.Size(50, 16)
        Me.SiteLabel.TabIndex = 4
        Me.SiteLabel.Text = "Site:"
        Me.SiteLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'VersionLabel
        '
        Me.VersionLabel.BackColor = System.Drawing.Color.Transparent
        Me.VersionLabel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.VersionLabel.Location = New System.Drawing.Point(54, 54)
        Me.VersionLabel.Name = "Label13"
        Me.VersionLabel.Size = New System.Drawing.Size(345, 29)
        Me.VersionLabel.TabIndex = 2
        Me.VersionLabel.Text = "Version"
        Me.VersionLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LogoBox
        '
        Me.LogoBox.ErrorImage = Nothing
        Me.LogoBox.Image = CType(resources.GetObject("PictureBox9.Image"), System.Drawing.Image)
        Me.LogoBox.InitialImage = Nothing
        Me.LogoBox.Location = New System.Drawing.Point(6, 3)
        Me.LogoBox.Name = "PictureBox9"
        Me.LogoBox.Size = New System.Drawing.Size(433, 59)
        Me.LogoBox.TabIndex = 28
        Me.LogoBox.TabStop = False
        '
        'AboutLabel
        '
        Me.AboutLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AboutLabel.BackColor = System.Drawing.SystemColors.Control
        Me.AboutLabel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.AboutLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.AboutLabel.Location = New System.Drawing.Point(6, 83)
        Me.AboutLabel.Name = "Label9"
        Me.AboutLabel.Size = New System.Drawing.Size(436, 98)
        Me.AboutLabel.TabIndex = 11
        Me.AboutLabel.Text = "Label9"
        Me.AboutLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'IntroLabel
        '
        Me.IntroLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IntroLabel.BackColor = System.Drawing.Color.Transparent
        Me.IntroLabel.Location = New System.Drawing.Point(8, 289)
        Me.IntroLabel.Name = "Label11"
        Me.IntroLabel.Size = New System.Drawing.Size(447, 31)
        Me.IntroLabel.TabIndex = 26
        Me.IntroLabel.Text = "Просто нажимайте на кнопку Print Screen клавиатуры, а AutoScreen .NET все сделае" & _
            "т за Вас!"
        '
        'WatermarkDialog
        '
        Me.WatermarkDialog.FileName = "OpenFileDialog1"
        '
        'StartupTimer
        '
        Me.StartupTimer.Interval = 1000
        '
        'PictureBox3
        '
        Me.PictureBox3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox3.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBox3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox3.ErrorImage = Nothing
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.InitialImage = Nothing
        Me.PictureBox3.Location = New System.Drawing.Point(117, 323)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(142, 34)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox3.TabIndex = 27
        Me.PictureBox3.TabStop = False
        Me.PictureBox3.Visible = False
        '
        'EditorDialog
        '
        Me.EditorDialog.FileName = "mspaint.exe"
        Me.EditorDialog.Filter = "Executable files|*.exe"
        Me.EditorDialog.InitialDirectory = "%Programfiles%"
        '
        'CursorDialog
        '
        Me.CursorDialog.FileName = "arrow1.png"
        Me.CursorDialog.Filter = "*.png; *.cur; *.gif*; *.bmp; *.jpg|*.png; *.cur; *.gif*; *.bmp; *.jpg"
        Me.CursorDialog.Title = "Select cursor"
        '
        'MainForm
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(464, 363)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.IntroLabel)
        Me.Controls.Add(Me.LabelK)
        Me.Controls.Add(Me.HideButton)
        Me.Controls.Add(Me.HelpFileButton)
        Me.Controls.Add(Me.ExitButton)
        Me.Controls.Add(Me.PictureBox1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(40, 30)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "AutoScreen .NET"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.SaveGroup.ResumeLayout(False)
        Me.SaveGroup.PerformLayout()
        CType(Me.JpegQualityTrack, System.ComponentModel.ISupportInitialize).EndInit()
        Me.WatermarkGroup.ResumeLayout(False)
        Me.WatermarkGroup.PerformLayout()
        CType(Me.WatermarkBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MarginUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CornerGroup.ResumeLayout(False)
        Me.CornerGroup.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.PercentTrack, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HueColorBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HueTrack, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SaturationTrack, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ContrastTrack, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BrightnessTrack, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SharpenTrack, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SmoothTrack, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.ProgramGroup.ResumeLayout(False)
        Me.ProgramGroup.PerformLayout()
        CType(Me.CursorBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.BannerBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JabberIconBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IcqIconBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LogoBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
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
