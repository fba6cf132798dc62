<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LanguageForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not components Is Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LanguageForm))
        Me.Label1 = New System.Windows.Forms.Label
        Me.FileSystemWatcher1 = New System.IO.FileSystemWatcher
        Me.LanguageList = New System.Windows.Forms.ListBox
        Me.OkButton = New System.Windows.Forms.Button
        Me.LanguageFilesList = New System.Windows.Forms.ListBox
        Me.LanguageFileLabel = New System.Windows.Forms.Label
        CType(Me.FileSystemWatcher1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(141, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Please, select the language:"
        '
        'FileSystemWatcher1
        '
        Me.FileSystemWatcher1.EnableRaisingEvents = True
        Me.FileSystemWatcher1.Filter = "*.lng"
        Me.FileSystemWatcher1.SynchronizingObject = Me
        '
        'LanguageList
        '
        Me.LanguageList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LanguageList.FormattingEnabled = True
        Me.LanguageList.Location = New System.Drawing.Point(12, 28)
        Me.LanguageList.Name = "ListBox1"
        Me.LanguageList.Size = New System.Drawing.Size(233, 160)
        Me.LanguageList.TabIndex = 0
        '
        'OkButton
        '
        Me.OkButton.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OkButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.OkButton.Location = New System.Drawing.Point(12, 194)
        Me.OkButton.Name = "Button1"
        Me.OkButton.Size = New System.Drawing.Size(233, 27)
        Me.OkButton.TabIndex = 1
        Me.OkButton.Text = "OK"
        Me.OkButton.UseVisualStyleBackColor = True
        '
        'LanguageFilesList
        '
        Me.LanguageFilesList.Font = New System.Drawing.Font("Courier New Cyr", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.LanguageFilesList.FormattingEnabled = True
        Me.LanguageFilesList.ItemHeight = 12
        Me.LanguageFilesList.Location = New System.Drawing.Point(276, 28)
        Me.LanguageFilesList.Name = "ListBox2"
        Me.LanguageFilesList.Size = New System.Drawing.Size(159, 160)
        Me.LanguageFilesList.TabIndex = 3
        Me.LanguageFilesList.Visible = False
        '
        'LanguageFileLabel
        '
        Me.LanguageFileLabel.AutoSize = True
        Me.LanguageFileLabel.Location = New System.Drawing.Point(273, 201)
        Me.LanguageFileLabel.Name = "Label2"
        Me.LanguageFileLabel.Size = New System.Drawing.Size(39, 13)
        Me.LanguageFileLabel.TabIndex = 4
        Me.LanguageFileLabel.Text = "Label2"
        Me.LanguageFileLabel.Visible = False
        '
        'LanguageForm
        '
        Me.AcceptButton = Me.OkButton
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.OkButton
        Me.ClientSize = New System.Drawing.Size(258, 230)
        Me.ControlBox = False
        Me.Controls.Add(Me.LanguageFileLabel)
        Me.Controls.Add(Me.LanguageFilesList)
        Me.Controls.Add(Me.OkButton)
        Me.Controls.Add(Me.LanguageList)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form3"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Select the language"
        CType(Me.FileSystemWatcher1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents FileSystemWatcher1 As System.IO.FileSystemWatcher
    Friend WithEvents LanguageList As System.Windows.Forms.ListBox
    Friend WithEvents OkButton As System.Windows.Forms.Button
    Friend WithEvents LanguageFilesList As System.Windows.Forms.ListBox
    Friend WithEvents LanguageFileLabel As System.Windows.Forms.Label
End Class
