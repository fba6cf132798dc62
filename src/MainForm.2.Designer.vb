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
        Me.CancelActionButton = New System.Windows.Forms.Button
        Me.OkButton = New System.Windows.Forms.Button
        Me.HelpActionButton = New System.Windows.Forms.Button
        Me.PollTimer = New System.Windows.Forms.Timer(Me.components)
        Me.FolderDialog = New System.Windows.Forms.FolderBrowserDialog()
        Me.Tray = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.RowContextMenu = New System.Windows.Forms.ContextMenu()
        Me.ViewMenuItem = New System.Windows.Forms.MenuItem()
        Me.HelpMenuItem = New System.Windows.Forms.MenuItem
        Me.FileMenuItem = New System.Windows.Forms.MenuItem()
        Me.MenuDisable = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem()
        Me.EditMenuItem = New System.Windows.Forms.MenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Image1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.Image2 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.LabelK = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Image3 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ColorD = New System.Windows.Forms.ColorDialog()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.OptionGroup = New System.Windows.Forms.GroupBox()
        Me.BrowseButton = New System.Windows.Forms.Button
        Me.FilterTextBox = New System.Windows.Forms.TextBox
        Me.FilterLabel = New System.Windows.Forms.Label
        Me.ScrollTrack = New System.Windows.Forms.TrackBar()
        Me.StatusLabel = New System.Windows.Forms.Label
        Me.ModeCombo = New System.Windows.Forms.ComboBox()
        Me.ComboLabel = New System.Windows.Forms.Label
        Me.RunButton = New System.Windows.Forms.Button
        Me.PathTextBox = New System.Windows.Forms.TextBox
        Me.PathLabel = New System.Windows.Forms.Label
        Me.WatermarkGroup = New System.Windows.Forms.GroupBox()
        Me.WatermarkBox = New System.Windows.Forms.PictureBox
        Me.WatermarkButton = New System.Windows.Forms.Button
        Me.WatermarkTextBox = New System.Windows.Forms.TextBox
        Me.MarginLabel = New System.Windows.Forms.Label
        Me.MarginUpDown = New System.Windows.Forms.NumericUpDown
        Me.CornerGroup = New System.Windows.Forms.GroupBox()
        Me.RightDownRadio = New System.Windows.Forms.RadioButton
        Me.FirstRadio = New System.Windows.Forms.RadioButton
        Me.SecondRadio = New System.Windows.Forms.RadioButton
        Me.ThirdRadio = New System.Windows.Forms.RadioButton
        Me.OptionCheck = New System.Windows.Forms.CheckBox
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.VolumeTrack = New System.Windows.Forms.TrackBar()
        Me.ActiveCheck = New System.Windows.Forms.CheckBox
        Me.NameTextBox = New System.Windows.Forms.TextBox
        Me.NameLabel = New System.Windows.Forms.Label
        Me.SizeTextBox = New System.Windows.Forms.TextBox
        Me.EnableCheck = New System.Windows.Forms.CheckBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.Button7 = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.TrackBar8 = New System.Windows.Forms.TrackBar()
        Me.CheckBox13 = New System.Windows.Forms.CheckBox
        Me.CheckBox12 = New System.Windows.Forms.CheckBox
        Me.TrackBar7 = New System.Windows.Forms.TrackBar()
        Me.CheckBox11 = New System.Windows.Forms.CheckBox
        Me.TrackBar6 = New System.Windows.Forms.TrackBar()
        Me.CheckBox10 = New System.Windows.Forms.CheckBox
        Me.TrackBar5 = New System.Windows.Forms.TrackBar()
        Me.CheckBox9 = New System.Windows.Forms.CheckBox
        Me.TrackBar3 = New System.Windows.Forms.TrackBar()
        Me.CheckBox7 = New System.Windows.Forms.CheckBox
        Me.CheckBox5 = New System.Windows.Forms.CheckBox
        Me.CheckBox6 = New System.Windows.Forms.CheckBox
        Me.CheckBox4 = New System.Windows.Forms.CheckBox
        Me.TrackBar4 = New System.Windows.Forms.TrackBar()
        Me.CaptionLabel = New System.Windows.Forms.Label
        Me.HintLabel = New System.Windows.Forms.Label
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.ApplyButton = New System.Windows.Forms.Button
        Me.CloseButton = New System.Windows.Forms.Button
        Me.OptionPanel = New System.Windows.Forms.GroupBox()
        Me.MuteCheck = New System.Windows.Forms.CheckBox
        Me.AutoCheck = New System.Windows.Forms.CheckBox
        Me.ReadOnlyCheck = New System.Windows.Forms.CheckBox
        Me.ThumbBox = New System.Windows.Forms.PictureBox
        Me.ExportButton = New System.Windows.Forms.Button
        Me.OutputTextBox = New System.Windows.Forms.TextBox
        Me.EnableOption = New System.Windows.Forms.CheckBox
        Me.LanguageButton = New System.Windows.Forms.Button
        Me.ShowCheck = New System.Windows.Forms.CheckBox
        Me.HideCheck = New System.Windows.Forms.CheckBox
        Me.LockCheck = New System.Windows.Forms.CheckBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.StatusTextBox = New System.Windows.Forms.TextBox
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.TitleLabel = New System.Windows.Forms.Label
        Me.BannerBox = New System.Windows.Forms.PictureBox
        Me.DetailTextBox = New System.Windows.Forms.TextBox
        Me.IconBox = New System.Windows.Forms.PictureBox
        Me.InputTextBox = New System.Windows.Forms.TextBox
        Me.InfoLabel = New System.Windows.Forms.Label
        Me.ThumbnailBox = New System.Windows.Forms.PictureBox
        Me.IcqLabel = New System.Windows.Forms.Label
        Me.IcqTextBox = New System.Windows.Forms.TextBox
        Me.LicenseLink = New System.Windows.Forms.LinkLabel
        Me.HistoryLink = New System.Windows.Forms.LinkLabel
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.PreviewBox = New System.Windows.Forms.PictureBox
        Me.AboutLabel = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.ClockTimer = New System.Windows.Forms.Timer(Me.components)
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.OpenDialog = New System.Windows.Forms.OpenFileDialog
        Me.SaveDialog = New System.Windows.Forms.OpenFileDialog
        Me.RefreshTimer = New System.Windows.Forms.Timer(Me.components)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.OptionGroup.SuspendLayout()
        CType(Me.ScrollTrack, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.WatermarkGroup.SuspendLayout()
        CType(Me.WatermarkBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MarginUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CornerGroup.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.VolumeTrack, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.OptionPanel.SuspendLayout()
        CType(Me.ThumbBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.BannerBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IconBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ThumbnailBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PreviewBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CancelActionButton
        '
        Me.CancelActionButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelActionButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CancelActionButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CancelActionButton.Location = New System.Drawing.Point(4, 332)
        Me.CancelActionButton.Name = "Button4"
        Me.CancelActionButton.Size = New System.Drawing.Size(76, 24)
        Me.CancelActionButton.TabIndex = 2
        Me.CancelActionButton.Text = "Справка"
        '
        'OkButton
        '
        Me.OkButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OkButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.OkButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.OkButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OkButton.Location = New System.Drawing.Point(383, 332)
        Me.OkButton.Name = "Button5"
        Me.OkButton.Size = New System.Drawing.Size(76, 24)
        Me.OkButton.TabIndex = 0
        Me.OkButton.Text = "Скрыть"
        '
        'HelpActionButton
        '
        Me.HelpActionButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HelpActionButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.HelpActionButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.HelpActionButton.Location = New System.Drawing.Point(301, 332)
        Me.HelpActionButton.Name = "Button6"
        Me.HelpActionButton.Size = New System.Drawing.Size(76, 24)
        Me.HelpActionButton.TabIndex = 1
        Me.HelpActionButton.Text = "Выход"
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
        Me.Tray.ContextMenu = Me.RowContextMenu
        Me.Tray.Text = "AutoScreen .NET"
        '
        'RowContextMenu
        '
        Me.RowContextMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ViewMenuItem, Me.HelpMenuItem, Me.FileMenuItem, Me.MenuDisable, Me.MenuItem4, Me.EditMenuItem})
        '
        'ViewMenuItem
        '
        Me.ViewMenuItem.Index = 0
        Me.ViewMenuItem.Text = "Открыть AutoScreen"
        '
        'HelpMenuItem
        '
        Me.HelpMenuItem.Index = 1
        Me.HelpMenuItem.Text = "Обзор скриншотов"
        '
        'FileMenuItem
        '
        Me.FileMenuItem.Enabled = False
        Me.FileMenuItem.Index = 2
        Me.FileMenuItem.Text = "Открыть в редакторе"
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
        'EditMenuItem
        '
        Me.EditMenuItem.Index = 5
        Me.EditMenuItem.Text = "Выход"
        '
        'Image1
        '
        Me.Image1.Icon = CType(resources.GetObject("Image1.Icon"), System.Drawing.Icon)
        Me.Image1.Text = "NotifyIcon1"
        '
        'Image2
        '
        Me.Image2.Icon = CType(resources.GetObject("Image2.Icon"), System.Drawing.Icon)
        Me.Image2.Text = "NotifyIcon2"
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
        'Image3
        '
        Me.Image3.Icon = CType(resources.GetObject("Image3.Icon"), System.Drawing.Icon)
        Me.Image3.Text = "NotifyIcon3"
        '
        'ColorD
        '
        Me.ColorD.Color = System.Drawing.Color.Lime
        Me.ColorD.FullOpen = True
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
        Me.TabPage1.Controls.Add(Me.OptionGroup)
        Me.TabPage1.Controls.Add(Me.WatermarkGroup)
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(449, 255)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Настройки изображения"
        '
        'OptionGroup
        '
        Me.OptionGroup.Controls.Add(Me.BrowseButton)
        Me.OptionGroup.Controls.Add(Me.FilterTextBox)
        Me.OptionGroup.Controls.Add(Me.FilterLabel)
        Me.OptionGroup.Controls.Add(Me.ScrollTrack)
        Me.OptionGroup.Controls.Add(Me.StatusLabel)
        Me.OptionGroup.Controls.Add(Me.ModeCombo)
        Me.OptionGroup.Controls.Add(Me.ComboLabel)
        Me.OptionGroup.Controls.Add(Me.RunButton)
        Me.OptionGroup.Controls.Add(Me.PathTextBox)
        Me.OptionGroup.Controls.Add(Me.PathLabel)
        Me.OptionGroup.Location = New System.Drawing.Point(3, 3)
        Me.OptionGroup.Name = "GroupBox3"
        Me.OptionGroup.Size = New System.Drawing.Size(441, 140)
        Me.OptionGroup.TabIndex = 43
        Me.OptionGroup.TabStop = False
        Me.OptionGroup.Text = "Сохранение"
        '
        'BrowseButton
        '
        Me.BrowseButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BrowseButton.Location = New System.Drawing.Point(372, 111)
        Me.BrowseButton.Name = "Button9"
        Me.BrowseButton.Size = New System.Drawing.Size(61, 20)
        Me.BrowseButton.TabIndex = 53
        Me.BrowseButton.Text = "Справка"
        Me.BrowseButton.UseVisualStyleBackColor = True
        '
        'FilterTextBox
        '
        Me.FilterTextBox.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.FilterTextBox.Location = New System.Drawing.Point(219, 111)
        Me.FilterTextBox.Name = "TextBox2"
        Me.FilterTextBox.Size = New System.Drawing.Size(147, 20)
        Me.FilterTextBox.TabIndex = 51
        Me.FilterTextBox.Text = "Shot [y].[m].[d] - [t] - [c] ([e])"
        '
        'FilterLabel
        '
        Me.FilterLabel.BackColor = System.Drawing.SystemColors.Control
        Me.FilterLabel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.FilterLabel.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.FilterLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.FilterLabel.Location = New System.Drawing.Point(3, 114)
        Me.FilterLabel.Name = "Label3"
        Me.FilterLabel.Size = New System.Drawing.Size(210, 16)
        Me.FilterLabel.TabIndex = 52
        Me.FilterLabel.Text = "Префикс имени сохраняемых файлов:"
        Me.FilterLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ScrollTrack
        '
        Me.ScrollTrack.AutoSize = False
        Me.ScrollTrack.BackColor = System.Drawing.SystemColors.Control
        Me.ScrollTrack.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.ScrollTrack.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ScrollTrack.LargeChange = 10
        Me.ScrollTrack.Location = New System.Drawing.Point(210, 88)
        Me.ScrollTrack.Maximum = 100
        Me.ScrollTrack.Name = "TrackBar1"
        Me.ScrollTrack.Size = New System.Drawing.Size(223, 16)
        Me.ScrollTrack.TabIndex = 49
        Me.ScrollTrack.TickFrequency = 5
        Me.ScrollTrack.Value = 90
        '
        'StatusLabel
        '
        Me.StatusLabel.BackColor = System.Drawing.SystemColors.Control
        Me.StatusLabel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.StatusLabel.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.StatusLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.StatusLabel.Location = New System.Drawing.Point(11, 88)
        Me.StatusLabel.Name = "Label2"
        Me.StatusLabel.Size = New System.Drawing.Size(193, 16)
        Me.StatusLabel.TabIndex = 50
        Me.StatusLabel.Text = "Качество Jpeg-изображения:"
        Me.StatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ModeCombo
        '
        Me.ModeCombo.BackColor = System.Drawing.SystemColors.Control
        Me.ModeCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ModeCombo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ModeCombo.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.ModeCombo.ItemHeight = 14
        Me.ModeCombo.Items.AddRange(New Object() {"JPEG", "PNG-24", "TGA", "TIFF", "BMP", "GIF"})
        Me.ModeCombo.Location = New System.Drawing.Point(344, 59)
        Me.ModeCombo.Name = "ComboBox1"
        Me.ModeCombo.Size = New System.Drawing.Size(89, 22)
        Me.ModeCombo.TabIndex = 45
        '
        'ComboLabel
        '
        Me.ComboLabel.BackColor = System.Drawing.SystemColors.Control
        Me.ComboLabel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ComboLabel.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.ComboLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ComboLabel.Location = New System.Drawing.Point(74, 61)
        Me.ComboLabel.Name = "Label5"
        Me.ComboLabel.Size = New System.Drawing.Size(264, 16)
        Me.ComboLabel.TabIndex = 48
        Me.ComboLabel.Text = "Сохранять в формате:"
        Me.ComboLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'RunButton
        '
        Me.RunButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RunButton.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.RunButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RunButton.Location = New System.Drawing.Point(393, 33)
        Me.RunButton.Name = "Button1"
        Me.RunButton.Size = New System.Drawing.Size(42, 20)
        Me.RunButton.TabIndex = 44
        Me.RunButton.Text = "..."
        '
        'PathTextBox
        '
        Me.PathTextBox.BackColor = System.Drawing.SystemColors.Control
        Me.PathTextBox.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.PathTextBox.Location = New System.Drawing.Point(8, 33)
        Me.PathTextBox.Name = "TextBox1"
        Me.PathTextBox.ReadOnly = True
        Me.PathTextBox.Size = New System.Drawing.Size(379, 20)
        Me.PathTextBox.TabIndex = 47
        Me.PathTextBox.TabStop = False
        Me.PathTextBox.Text = "TextBox1"
        '
        'PathLabel
        '
        Me.PathLabel.BackColor = System.Drawing.SystemColors.Control
        Me.PathLabel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.PathLabel.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.PathLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.PathLabel.Location = New System.Drawing.Point(8, 16)
        Me.PathLabel.Name = "Label1"
        Me.PathLabel.Size = New System.Drawing.Size(368, 16)
        Me.PathLabel.TabIndex = 46
        Me.PathLabel.Text = "Папка для сохранения:"
        '
        'WatermarkGroup
        '
        Me.WatermarkGroup.Controls.Add(Me.WatermarkBox)
        Me.WatermarkGroup.Controls.Add(Me.WatermarkButton)
        Me.WatermarkGroup.Controls.Add(Me.WatermarkTextBox)
        Me.WatermarkGroup.Controls.Add(Me.MarginLabel)
        Me.WatermarkGroup.Controls.Add(Me.MarginUpDown)
        Me.WatermarkGroup.Controls.Add(Me.CornerGroup)
        Me.WatermarkGroup.Controls.Add(Me.OptionCheck)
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
        Me.CornerGroup.Controls.Add(Me.FirstRadio)
        Me.CornerGroup.Controls.Add(Me.SecondRadio)
        Me.CornerGroup.Controls.Add(Me.ThirdRadio)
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
        'FirstRadio
        '
        Me.FirstRadio.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.FirstRadio.AutoSize = True
        Me.FirstRadio.BackColor = System.Drawing.Color.Transparent
        Me.FirstRadio.Location = New System.Drawing.Point(3, 35)
        Me.FirstRadio.Name = "LeftDown"
        Me.FirstRadio.Size = New System.Drawing.Size(14, 13)
        Me.FirstRadio.TabIndex = 9
        Me.FirstRadio.TabStop = True
        Me.FirstRadio.UseVisualStyleBackColor = False
        '
        'SecondRadio
        '
        Me.SecondRadio.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SecondRadio.AutoSize = True
        Me.SecondRadio.BackColor = System.Drawing.Color.Transparent
        Me.SecondRadio.Location = New System.Drawing.Point(46, 10)
        Me.SecondRadio.Name = "RightUp"
        Me.SecondRadio.Size = New System.Drawing.Size(14, 13)
        Me.SecondRadio.TabIndex = 8
        Me.SecondRadio.TabStop = True
        Me.SecondRadio.UseVisualStyleBackColor = False
        '
        'ThirdRadio
        '
        Me.ThirdRadio.AutoSize = True
        Me.ThirdRadio.BackColor = System.Drawing.Color.Transparent
        Me.ThirdRadio.Location = New System.Drawing.Point(3, 10)
        Me.ThirdRadio.Name = "LeftUp"
        Me.ThirdRadio.Size = New System.Drawing.Size(14, 13)
        Me.ThirdRadio.TabIndex = 7
        Me.ThirdRadio.TabStop = True
        Me.ThirdRadio.UseVisualStyleBackColor = False
        '
        'OptionCheck
        '
        Me.OptionCheck.AutoSize = True
        Me.OptionCheck.BackColor = System.Drawing.SystemColors.Control
        Me.OptionCheck.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.OptionCheck.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.OptionCheck.Location = New System.Drawing.Point(8, 16)
        Me.OptionCheck.Name = "CheckBox8"
        Me.OptionCheck.Size = New System.Drawing.Size(163, 19)
        Me.OptionCheck.TabIndex = 42
        Me.OptionCheck.Text = "Рисовать ""водяной знак"":"
        Me.OptionCheck.UseVisualStyleBackColor = False
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.VolumeTrack)
        Me.TabPage2.Controls.Add(Me.ActiveCheck)
        Me.TabPage2.Controls.Add(Me.NameTextBox)
        Me.TabPage2.Controls.Add(Me.NameLabel)
        Me.TabPage2.Controls.Add(Me.SizeTextBox)
        Me.TabPage2.Controls.Add(Me.EnableCheck)
        Me.TabPage2.Controls.Add(Me.PictureBox2)
        Me.TabPage2.Controls.Add(Me.Button7)
        Me.TabPage2.Controls.Add(Me.Label8)
        Me.TabPage2.Controls.Add(Me.TrackBar8)
        Me.TabPage2.Controls.Add(Me.CheckBox13)
        Me.TabPage2.Controls.Add(Me.CheckBox12)
        Me.TabPage2.Controls.Add(Me.TrackBar7)
        Me.TabPage2.Controls.Add(Me.CheckBox11)
        Me.TabPage2.Controls.Add(Me.TrackBar6)
        Me.TabPage2.Controls.Add(Me.CheckBox10)
        Me.TabPage2.Controls.Add(Me.TrackBar5)
        Me.TabPage2.Controls.Add(Me.CheckBox9)
        Me.TabPage2.Controls.Add(Me.TrackBar3)
        Me.TabPage2.Controls.Add(Me.CheckBox7)
        Me.TabPage2.Controls.Add(Me.CheckBox5)
        Me.TabPage2.Controls.Add(Me.CheckBox6)
        Me.TabPage2.Controls.Add(Me.CheckBox4)
        Me.TabPage2.Controls.Add(Me.TrackBar4)
        Me.TabPage2.Controls.Add(Me.CaptionLabel)
        Me.TabPage2.Controls.Add(Me.HintLabel)
        Me.TabPage2.Location = New System.Drawing.Point(4, 23)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(449, 255)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Эффекты"
        '
        'VolumeTrack
        '
        Me.VolumeTrack.AutoSize = False
        Me.VolumeTrack.BackColor = System.Drawing.SystemColors.Control
        Me.VolumeTrack.Location = New System.Drawing.Point(4, 180)
        Me.VolumeTrack.Maximum = 100
        Me.VolumeTrack.Minimum = 1
        Me.VolumeTrack.Name = "TrackBar2"
        Me.VolumeTrack.Size = New System.Drawing.Size(192, 16)
        Me.VolumeTrack.TabIndex = 65
        Me.VolumeTrack.TickFrequency = 5
        Me.VolumeTrack.Value = 50
        '
        'ActiveCheck
        '
        Me.ActiveCheck.AutoSize = True
        Me.ActiveCheck.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ActiveCheck.Location = New System.Drawing.Point(8, 159)
        Me.ActiveCheck.Name = "CheckBox17"
        Me.ActiveCheck.Size = New System.Drawing.Size(142, 19)
        Me.ActiveCheck.TabIndex = 64
        Me.ActiveCheck.Text = "Размер изображения:"
        Me.ActiveCheck.UseVisualStyleBackColor = True
        '
        'NameTextBox
        '
        Me.NameTextBox.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.NameTextBox.Location = New System.Drawing.Point(100, 228)
        Me.NameTextBox.MaxLength = 8
        Me.NameTextBox.Name = "TextBox4"
        Me.NameTextBox.Size = New System.Drawing.Size(72, 20)
        Me.NameTextBox.TabIndex = 61
        Me.NameTextBox.Text = "768"
        '
        'NameLabel
        '
        Me.NameLabel.BackColor = System.Drawing.SystemColors.Control
        Me.NameLabel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.NameLabel.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.NameLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.NameLabel.Location = New System.Drawing.Point(86, 232)
        Me.NameLabel.Name = "Label6"
        Me.NameLabel.Size = New System.Drawing.Size(8, 16)
        Me.NameLabel.TabIndex = 62
        Me.NameLabel.Text = "x"
        '
        'SizeTextBox
        '
        Me.SizeTextBox.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.SizeTextBox.Location = New System.Drawing.Point(8, 228)
        Me.SizeTextBox.MaxLength = 8
        Me.SizeTextBox.Name = "TextBox3"
        Me.SizeTextBox.Size = New System.Drawing.Size(72, 20)
        Me.SizeTextBox.TabIndex = 60
        Me.SizeTextBox.Text = "1024"
        '
        'EnableCheck
        '
        Me.EnableCheck.BackColor = System.Drawing.SystemColors.Control
        Me.EnableCheck.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.EnableCheck.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.EnableCheck.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.EnableCheck.Location = New System.Drawing.Point(7, 206)
        Me.EnableCheck.Name = "CheckBox3"
        Me.EnableCheck.Size = New System.Drawing.Size(185, 16)
        Me.EnableCheck.TabIndex = 59
        Me.EnableCheck.Text = "Растягивать/сжимать в:"
        Me.EnableCheck.UseVisualStyleBackColor = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox2.ErrorImage = Nothing
        Me.PictureBox2.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.PictureBox2.InitialImage = Nothing
        Me.PictureBox2.Location = New System.Drawing.Point(399, 224)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox2.TabIndex = 58
        Me.PictureBox2.TabStop = False
        '
        'Button7
        '
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button7.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Button7.Location = New System.Drawing.Point(233, 224)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(160, 24)
        Me.Button7.TabIndex = 16
        Me.Button7.Text = "Select color"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label8.Location = New System.Drawing.Point(230, 180)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(185, 16)
        Me.Label8.TabIndex = 56
        Me.Label8.Text = "Percentage:"
        '
        'TrackBar8
        '
        Me.TrackBar8.AutoSize = False
        Me.TrackBar8.BackColor = System.Drawing.SystemColors.Control
        Me.TrackBar8.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.TrackBar8.Location = New System.Drawing.Point(223, 199)
        Me.TrackBar8.Maximum = 100
        Me.TrackBar8.Name = "TrackBar8"
        Me.TrackBar8.Size = New System.Drawing.Size(200, 16)
        Me.TrackBar8.TabIndex = 15
        Me.TrackBar8.TickFrequency = 5
        Me.TrackBar8.Value = 50
        '
        'CheckBox13
        '
        Me.CheckBox13.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox13.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CheckBox13.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.CheckBox13.Location = New System.Drawing.Point(230, 161)
        Me.CheckBox13.Name = "CheckBox13"
        Me.CheckBox13.Size = New System.Drawing.Size(185, 16)
        Me.CheckBox13.TabIndex = 14
        Me.CheckBox13.Text = "Hue"
        Me.CheckBox13.UseVisualStyleBackColor = False
        '
        'CheckBox12
        '
        Me.CheckBox12.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox12.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CheckBox12.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.CheckBox12.Location = New System.Drawing.Point(8, 44)
        Me.CheckBox12.Name = "CheckBox12"
        Me.CheckBox12.Size = New System.Drawing.Size(176, 16)
        Me.CheckBox12.TabIndex = 3
        Me.CheckBox12.Text = "Focus restoration"
        Me.CheckBox12.UseVisualStyleBackColor = False
        '
        'TrackBar7
        '
        Me.TrackBar7.AutoSize = False
        Me.TrackBar7.BackColor = System.Drawing.SystemColors.Control
        Me.TrackBar7.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.TrackBar7.Location = New System.Drawing.Point(223, 123)
        Me.TrackBar7.Maximum = 100
        Me.TrackBar7.Minimum = -100
        Me.TrackBar7.Name = "TrackBar7"
        Me.TrackBar7.Size = New System.Drawing.Size(200, 16)
        Me.TrackBar7.TabIndex = 13
        Me.TrackBar7.TickFrequency = 10
        '
        'CheckBox11
        '
        Me.CheckBox11.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox11.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CheckBox11.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.CheckBox11.Location = New System.Drawing.Point(230, 107)
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.Size = New System.Drawing.Size(169, 16)
        Me.CheckBox11.TabIndex = 12
        Me.CheckBox11.Text = "Saturation"
        Me.CheckBox11.UseVisualStyleBackColor = False
        '
        'TrackBar6
        '
        Me.TrackBar6.AutoSize = False
        Me.TrackBar6.BackColor = System.Drawing.SystemColors.Control
        Me.TrackBar6.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.TrackBar6.Location = New System.Drawing.Point(223, 77)
        Me.TrackBar6.Maximum = 100
        Me.TrackBar6.Minimum = -100
        Me.TrackBar6.Name = "TrackBar6"
        Me.TrackBar6.Size = New System.Drawing.Size(200, 16)
        Me.TrackBar6.TabIndex = 11
        Me.TrackBar6.TickFrequency = 10
        '
        'CheckBox10
        '
        Me.CheckBox10.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox10.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CheckBox10.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.CheckBox10.Location = New System.Drawing.Point(230, 61)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(169, 16)
        Me.CheckBox10.TabIndex = 10
        Me.CheckBox10.Text = "Contrast"
        Me.CheckBox10.UseVisualStyleBackColor = False
        '
        'TrackBar5
        '
        Me.TrackBar5.AutoSize = False
        Me.TrackBar5.BackColor = System.Drawing.SystemColors.Control
        Me.TrackBar5.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.TrackBar5.Location = New System.Drawing.Point(223, 31)
        Me.TrackBar5.Maximum = 100
        Me.TrackBar5.Minimum = -100
        Me.TrackBar5.Name = "TrackBar5"
        Me.TrackBar5.Size = New System.Drawing.Size(200, 16)
        Me.TrackBar5.TabIndex = 9
        Me.TrackBar5.TickFrequency = 10
        '
        'CheckBox9
        '
        Me.CheckBox9.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox9.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CheckBox9.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.CheckBox9.Location = New System.Drawing.Point(230, 15)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(176, 16)
        Me.CheckBox9.TabIndex = 8
        Me.CheckBox9.Text = "Brightness"
        Me.CheckBox9.UseVisualStyleBackColor = False
        '
        'TrackBar3
        '
        Me.TrackBar3.AutoSize = False
        Me.TrackBar3.BackColor = System.Drawing.SystemColors.Control
        Me.TrackBar3.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.TrackBar3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TrackBar3.Location = New System.Drawing.Point(4, 92)
        Me.TrackBar3.Maximum = 90
        Me.TrackBar3.Minimum = 1
        Me.TrackBar3.Name = "TrackBar3"
        Me.TrackBar3.Size = New System.Drawing.Size(192, 16)
        Me.TrackBar3.TabIndex = 5
        Me.TrackBar3.TickFrequency = 10
        Me.TrackBar3.Value = 30
        '
        'CheckBox7
        '
        Me.CheckBox7.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox7.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CheckBox7.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.CheckBox7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CheckBox7.Location = New System.Drawing.Point(8, 25)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(176, 16)
        Me.CheckBox7.TabIndex = 2
        Me.CheckBox7.Text = "Тиснение"
        Me.CheckBox7.UseVisualStyleBackColor = False
        '
        'CheckBox5
        '
        Me.CheckBox5.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CheckBox5.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.CheckBox5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CheckBox5.Location = New System.Drawing.Point(8, 114)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(176, 16)
        Me.CheckBox5.TabIndex = 6
        Me.CheckBox5.Text = "Размытие"
        Me.CheckBox5.UseVisualStyleBackColor = False
        '
        'CheckBox6
        '
        Me.CheckBox6.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CheckBox6.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.CheckBox6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CheckBox6.Location = New System.Drawing.Point(8, 6)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(176, 16)
        Me.CheckBox6.TabIndex = 1
        Me.CheckBox6.Text = "Негатив"
        Me.CheckBox6.UseVisualStyleBackColor = False
        '
        'CheckBox4
        '
        Me.CheckBox4.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CheckBox4.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.CheckBox4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CheckBox4.Location = New System.Drawing.Point(8, 70)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(176, 16)
        Me.CheckBox4.TabIndex = 4
        Me.CheckBox4.Text = "Резкость"
        Me.CheckBox4.UseVisualStyleBackColor = False
        '
        'TrackBar4
        '
        Me.TrackBar4.AutoSize = False
        Me.TrackBar4.BackColor = System.Drawing.SystemColors.Control
        Me.TrackBar4.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.TrackBar4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TrackBar4.Location = New System.Drawing.Point(3, 136)
        Me.TrackBar4.Maximum = 25
        Me.TrackBar4.Minimum = 1
        Me.TrackBar4.Name = "TrackBar4"
        Me.TrackBar4.Size = New System.Drawing.Size(192, 16)
        Me.TrackBar4.TabIndex = 7
        Me.TrackBar4.TickFrequency = 2
        Me.TrackBar4.Value = 10
        '
        'CaptionLabel
        '
        Me.CaptionLabel.AutoSize = True
        Me.CaptionLabel.Enabled = False
        Me.CaptionLabel.Location = New System.Drawing.Point(220, 141)
        Me.CaptionLabel.Name = "Label17"
        Me.CaptionLabel.Size = New System.Drawing.Size(211, 14)
        Me.CaptionLabel.TabIndex = 63
        Me.CaptionLabel.Text = "__________________________________"
        '
        'HintLabel
        '
        Me.HintLabel.AutoSize = True
        Me.HintLabel.Enabled = False
        Me.HintLabel.Location = New System.Drawing.Point(4, 53)
        Me.HintLabel.Name = "Label12"
        Me.HintLabel.Size = New System.Drawing.Size(211, 14)
        Me.HintLabel.TabIndex = 63
        Me.HintLabel.Text = "__________________________________"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.ApplyButton)
        Me.TabPage3.Controls.Add(Me.CloseButton)
        Me.TabPage3.Controls.Add(Me.OptionPanel)
        Me.TabPage3.Location = New System.Drawing.Point(4, 23)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(449, 255)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Настройки программы"
        '
        'ApplyButton
        '
        Me.ApplyButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ApplyButton.Location = New System.Drawing.Point(231, 224)
        Me.ApplyButton.Name = "Button12"
        Me.ApplyButton.Size = New System.Drawing.Size(204, 24)
        Me.ApplyButton.TabIndex = 34
        Me.ApplyButton.Text = "Выбор редактора скриншотов"
        Me.ApplyButton.UseVisualStyleBackColor = True
        '
        'CloseButton
        '
        Me.CloseButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CloseButton.Location = New System.Drawing.Point(13, 224)
        Me.CloseButton.Name = "Button11"
        Me.CloseButton.Size = New System.Drawing.Size(204, 24)
        Me.CloseButton.TabIndex = 33
        Me.CloseButton.Text = "Настроить автоснятие скриншотов"
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'OptionPanel
        '
        Me.OptionPanel.Controls.Add(Me.MuteCheck)
        Me.OptionPanel.Controls.Add(Me.AutoCheck)
        Me.OptionPanel.Controls.Add(Me.ReadOnlyCheck)
        Me.OptionPanel.Controls.Add(Me.ThumbBox)
        Me.OptionPanel.Controls.Add(Me.ExportButton)
        Me.OptionPanel.Controls.Add(Me.OutputTextBox)
        Me.OptionPanel.Controls.Add(Me.EnableOption)
        Me.OptionPanel.Controls.Add(Me.LanguageButton)
        Me.OptionPanel.Controls.Add(Me.ShowCheck)
        Me.OptionPanel.Controls.Add(Me.HideCheck)
        Me.OptionPanel.Controls.Add(Me.LockCheck)
        Me.OptionPanel.Controls.Add(Me.CheckBox2)
        Me.OptionPanel.Controls.Add(Me.StatusTextBox)
        Me.OptionPanel.Location = New System.Drawing.Point(4, 3)
        Me.OptionPanel.Name = "GroupBox4"
        Me.OptionPanel.Size = New System.Drawing.Size(441, 215)
        Me.OptionPanel.TabIndex = 28
        Me.OptionPanel.TabStop = False
        Me.OptionPanel.Text = "Настройки программы"
        '
        'MuteCheck
        '
        Me.MuteCheck.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MuteCheck.AutoSize = True
        Me.MuteCheck.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.MuteCheck.Location = New System.Drawing.Point(222, 41)
        Me.MuteCheck.Name = "CheckBox20"
        Me.MuteCheck.Size = New System.Drawing.Size(210, 19)
        Me.MuteCheck.TabIndex = 58
        Me.MuteCheck.Text = "Делать скриншот всех мониторов"
        Me.MuteCheck.UseVisualStyleBackColor = True
        '
        'AutoCheck
        '
        Me.AutoCheck.AutoSize = True
        Me.AutoCheck.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.AutoCheck.Location = New System.Drawing.Point(7, 121)
        Me.AutoCheck.Name = "CheckBox19"
        Me.AutoCheck.Size = New System.Drawing.Size(225, 19)
        Me.AutoCheck.TabIndex = 57
        Me.AutoCheck.Text = "Сохранять скриншот в буфер обмена"
        Me.AutoCheck.UseVisualStyleBackColor = True
        '
        'ReadOnlyCheck
        '
        Me.ReadOnlyCheck.AutoSize = True
        Me.ReadOnlyCheck.Checked = True
        Me.ReadOnlyCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ReadOnlyCheck.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ReadOnlyCheck.Location = New System.Drawing.Point(7, 141)
        Me.ReadOnlyCheck.Name = "CheckBox18"
        Me.ReadOnlyCheck.Size = New System.Drawing.Size(178, 19)
        Me.ReadOnlyCheck.TabIndex = 56
        Me.ReadOnlyCheck.Text = "Сохранять скриншот в файл"
        Me.ReadOnlyCheck.UseVisualStyleBackColor = True
        '
        'ThumbBox
        '
        Me.ThumbBox.ErrorImage = CType(resources.GetObject("PictureBox4.ErrorImage"), System.Drawing.Image)
        Me.ThumbBox.InitialImage = Nothing
        Me.ThumbBox.Location = New System.Drawing.Point(371, 157)
        Me.ThumbBox.Name = "PictureBox4"
        Me.ThumbBox.Size = New System.Drawing.Size(61, 52)
        Me.ThumbBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.ThumbBox.TabIndex = 30
        Me.ThumbBox.TabStop = False
        '
        'ExportButton
        '
        Me.ExportButton.Location = New System.Drawing.Point(302, 189)
        Me.ExportButton.Name = "Button10"
        Me.ExportButton.Size = New System.Drawing.Size(63, 20)
        Me.ExportButton.TabIndex = 29
        Me.ExportButton.Text = "..."
        Me.ExportButton.UseVisualStyleBackColor = True
        '
        'OutputTextBox
        '
        Me.OutputTextBox.Location = New System.Drawing.Point(6, 189)
        Me.OutputTextBox.Name = "TextBox8"
        Me.OutputTextBox.ReadOnly = True
        Me.OutputTextBox.Size = New System.Drawing.Size(290, 20)
        Me.OutputTextBox.TabIndex = 28
        '
        'EnableOption
        '
        Me.EnableOption.AutoSize = True
        Me.EnableOption.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.EnableOption.Location = New System.Drawing.Point(7, 164)
        Me.EnableOption.Name = "CheckBox16"
        Me.EnableOption.Size = New System.Drawing.Size(156, 19)
        Me.EnableOption.TabIndex = 27
        Me.EnableOption.Text = "Фоткать также и курсор"
        Me.EnableOption.UseVisualStyleBackColor = True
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
        'ShowCheck
        '
        Me.ShowCheck.AutoSize = True
        Me.ShowCheck.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ShowCheck.Location = New System.Drawing.Point(7, 81)
        Me.ShowCheck.Name = "CheckBox15"
        Me.ShowCheck.Size = New System.Drawing.Size(362, 19)
        Me.ShowCheck.TabIndex = 25
        Me.ShowCheck.Text = "Делать скриншот по левому Alt+S (F12 на A4Tech клавиатурах)"
        Me.ShowCheck.UseVisualStyleBackColor = True
        '
        'HideCheck
        '
        Me.HideCheck.AutoSize = True
        Me.HideCheck.BackColor = System.Drawing.SystemColors.Control
        Me.HideCheck.Checked = True
        Me.HideCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.HideCheck.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.HideCheck.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.HideCheck.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.HideCheck.Location = New System.Drawing.Point(7, 41)
        Me.HideCheck.Name = "CheckBox1"
        Me.HideCheck.Size = New System.Drawing.Size(215, 19)
        Me.HideCheck.TabIndex = 2
        Me.HideCheck.Text = "Автозагрузка при запуске Windows"
        Me.HideCheck.UseVisualStyleBackColor = False
        '
        'LockCheck
        '
        Me.LockCheck.AutoSize = True
        Me.LockCheck.BackColor = System.Drawing.SystemColors.Control
        Me.LockCheck.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LockCheck.Location = New System.Drawing.Point(7, 101)
        Me.LockCheck.Name = "CheckBox14"
        Me.LockCheck.Size = New System.Drawing.Size(311, 19)
        Me.LockCheck.TabIndex = 23
        Me.LockCheck.Text = "Делать скриншот также по F12 (Alt+F12 - только окно)"
        Me.LockCheck.UseVisualStyleBackColor = False
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox2.Checked = True
        Me.CheckBox2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CheckBox2.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.CheckBox2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CheckBox2.Location = New System.Drawing.Point(7, 61)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(182, 19)
        Me.CheckBox2.TabIndex = 3
        Me.CheckBox2.Text = "При запуске спрятать в трей"
        Me.CheckBox2.UseVisualStyleBackColor = False
        '
        'StatusTextBox
        '
        Me.StatusTextBox.BackColor = System.Drawing.SystemColors.Control
        Me.StatusTextBox.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.StatusTextBox.Location = New System.Drawing.Point(181, 15)
        Me.StatusTextBox.Name = "Label7"
        Me.StatusTextBox.ReadOnly = True
        Me.StatusTextBox.Size = New System.Drawing.Size(250, 20)
        Me.StatusTextBox.TabIndex = 0
        Me.StatusTextBox.TabStop = False
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.TitleLabel)
        Me.TabPage4.Controls.Add(Me.BannerBox)
        Me.TabPage4.Controls.Add(Me.DetailTextBox)
        Me.TabPage4.Controls.Add(Me.IconBox)
        Me.TabPage4.Controls.Add(Me.InputTextBox)
        Me.TabPage4.Controls.Add(Me.InfoLabel)
        Me.TabPage4.Controls.Add(Me.ThumbnailBox)
        Me.TabPage4.Controls.Add(Me.IcqLabel)
        Me.TabPage4.Controls.Add(Me.IcqTextBox)
        Me.TabPage4.Controls.Add(Me.LicenseLink)
        Me.TabPage4.Controls.Add(Me.HistoryLink)
        Me.TabPage4.Controls.Add(Me.LinkLabel2)
        Me.TabPage4.Controls.Add(Me.LinkLabel1)
        Me.TabPage4.Controls.Add(Me.Label16)
        Me.TabPage4.Controls.Add(Me.Label15)
        Me.TabPage4.Controls.Add(Me.Label13)
        Me.TabPage4.Controls.Add(Me.PreviewBox)
        Me.TabPage4.Controls.Add(Me.AboutLabel)
        Me.TabPage4.Location = New System.Drawing.Point(4, 23)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(449, 255)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Об авторе"
        '
        'TitleLabel
        '
        Me.TitleLabel.AutoSize = True
        Me.TitleLabel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.TitleLabel.Location = New System.Drawing.Point(258, 216)
        Me.TitleLabel.Name = "Label20"
        Me.TitleLabel.Size = New System.Drawing.Size(29, 14)
        Me.TitleLabel.TabIndex = 34
        Me.TitleLabel.Text = "MSN"
        Me.TitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        'DetailTextBox
        '
        Me.DetailTextBox.BackColor = System.Drawing.SystemColors.Control
        Me.DetailTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DetailTextBox.Location = New System.Drawing.Point(315, 216)
        Me.DetailTextBox.Name = "TextBox11"
        Me.DetailTextBox.ReadOnly = True
        Me.DetailTextBox.Size = New System.Drawing.Size(123, 13)
        Me.DetailTextBox.TabIndex = 32
        Me.DetailTextBox.Text = "author.msn@mail.example"
        '
        'IconBox
        '
        Me.IconBox.BackColor = System.Drawing.Color.Transparent
        Me.IconBox.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.IconBox.ErrorImage = Nothing
        Me.IconBox.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.IconBox.InitialImage = Nothing
        Me.IconBox.Location = New System.Drawing.Point(293, 193)
        Me.IconBox.Name = "PictureBox5"
        Me.IconBox.Size = New System.Drawing.Size(16, 16)
        Me.IconBox.TabIndex = 31
        Me.IconBox.TabStop = False
        '
        'InputTextBox
        '
        Me.InputTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.InputTextBox.Location = New System.Drawing.Point(315, 194)
        Me.InputTextBox.Name = "TextBox9"
        Me.InputTextBox.ReadOnly = True
        Me.InputTextBox.Size = New System.Drawing.Size(123, 13)
        Me.InputTextBox.TabIndex = 30
        Me.InputTextBox.Text = "author@mail.example"
        '
        'InfoLabel
        '
        Me.InfoLabel.AutoSize = True
        Me.InfoLabel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.InfoLabel.Location = New System.Drawing.Point(217, 194)
        Me.InfoLabel.Name = "Label18"
        Me.InfoLabel.Size = New System.Drawing.Size(70, 14)
        Me.InfoLabel.TabIndex = 29
        Me.InfoLabel.Text = "Jabber/GTalk"
        Me.InfoLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ThumbnailBox
        '
        Me.ThumbnailBox.BackColor = System.Drawing.Color.Transparent
        Me.ThumbnailBox.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ThumbnailBox.ErrorImage = Nothing
        Me.ThumbnailBox.Image = CType(resources.GetObject("PictureBox8.Image"), System.Drawing.Image)
        Me.ThumbnailBox.InitialImage = Nothing
        Me.ThumbnailBox.Location = New System.Drawing.Point(35, 192)
        Me.ThumbnailBox.Name = "PictureBox8"
        Me.ThumbnailBox.Size = New System.Drawing.Size(16, 16)
        Me.ThumbnailBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.ThumbnailBox.TabIndex = 17
        Me.ThumbnailBox.TabStop = False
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
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel2.Location = New System.Drawing.Point(54, 224)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(110, 14)
        Me.LinkLabel2.TabIndex = 2
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "author@mail.example"
        Me.LinkLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LinkLabel1.Location = New System.Drawing.Point(54, 208)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(66, 14)
        Me.LinkLabel1.TabIndex = 1
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "author-site.example"
        Me.LinkLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Location = New System.Drawing.Point(3, 224)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(50, 16)
        Me.Label16.TabIndex = 5
        Me.Label16.Text = "Mail:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(3, 208)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(50, 16)
        Me.Label15.TabIndex = 4
        Me.Label15.Text = "Site:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label13.Location = New System.Drawing.Point(54, 54)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(345, 29)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "Version"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PreviewBox
        '
        Me.PreviewBox.ErrorImage = Nothing
        Me.PreviewBox.Image = CType(resources.GetObject("PictureBox9.Image"), System.Drawing.Image)
        Me.PreviewBox.InitialImage = Nothing
        Me.PreviewBox.Location = New System.Drawing.Point(6, 3)
        Me.PreviewBox.Name = "PictureBox9"
        Me.PreviewBox.Size = New System.Drawing.Size(433, 59)
        Me.PreviewBox.TabIndex = 28
        Me.PreviewBox.TabStop = False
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
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(8, 289)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(447, 31)
        Me.Label11.TabIndex = 26
        Me.Label11.Text = "Просто нажимайте на кнопку Print Screen клавиатуры, а AutoScreen .NET все сделае" & _
            "т за Вас!"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'ClockTimer
        '
        Me.ClockTimer.Interval = 1000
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
        'OpenDialog
        '
        Me.OpenDialog.FileName = "mspaint.exe"
        Me.OpenDialog.Filter = "Executable files|*.exe"
        Me.OpenDialog.InitialDirectory = "%Programfiles%"
        '
        'SaveDialog
        '
        Me.SaveDialog.FileName = "arrow1.png"
        Me.SaveDialog.Filter = "*.png; *.cur; *.gif*; *.bmp; *.jpg|*.png; *.cur; *.gif*; *.bmp; *.jpg"
        Me.SaveDialog.Title = "Select cursor"
        '
        'MainForm
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(464, 363)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.LabelK)
        Me.Controls.Add(Me.OkButton)
        Me.Controls.Add(Me.CancelActionButton)
        Me.Controls.Add(Me.HelpActionButton)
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
        Me.OptionGroup.ResumeLayout(False)
        Me.OptionGroup.PerformLayout()
        CType(Me.ScrollTrack, System.ComponentModel.ISupportInitialize).EndInit()
        Me.WatermarkGroup.ResumeLayout(False)
        Me.WatermarkGroup.PerformLayout()
        CType(Me.WatermarkBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MarginUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CornerGroup.ResumeLayout(False)
        Me.CornerGroup.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.VolumeTrack, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.OptionPanel.ResumeLayout(False)
        Me.OptionPanel.PerformLayout()
        CType(Me.ThumbBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.BannerBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IconBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ThumbnailBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PreviewBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
