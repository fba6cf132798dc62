<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ScreenshotBrowserForm
    Inherits System.Windows.Forms.Form

    'Форма переопределяет dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    'Внимание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ScreenshotBrowserForm))
        Me.FileListBox = New System.Windows.Forms.ListBox
        Me.PreviewPictureBox = New System.Windows.Forms.PictureBox
        Me.InfoLabel = New System.Windows.Forms.Label
        Me.OpenInEditorButton = New System.Windows.Forms.Button
        Me.DeleteButton = New System.Windows.Forms.Button
        Me.MoveButton = New System.Windows.Forms.Button
        Me.ExitButton = New System.Windows.Forms.Button
        Me.RenameFileDialog = New System.Windows.Forms.SaveFileDialog
        Me.RefreshButton = New System.Windows.Forms.Button
        Me.OpenFolderButton = New System.Windows.Forms.Button
        CType(Me.PreviewPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FileListBox
        '
        Me.FileListBox.DisplayMember = "Name"
        Me.FileListBox.FormattingEnabled = True
        Me.FileListBox.HorizontalScrollbar = True
        Me.FileListBox.Location = New System.Drawing.Point(12, 8)
        Me.FileListBox.Name = "ListBox1"
        Me.FileListBox.Size = New System.Drawing.Size(298, 264)
        Me.FileListBox.Sorted = True
        Me.FileListBox.TabIndex = 0
        '
        'PreviewPictureBox
        '
        Me.PreviewPictureBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PreviewPictureBox.ErrorImage = CType(resources.GetObject("PictureBox1.ErrorImage"), System.Drawing.Image)
        Me.PreviewPictureBox.InitialImage = CType(resources.GetObject("PictureBox1.InitialImage"), System.Drawing.Image)
        Me.PreviewPictureBox.Location = New System.Drawing.Point(322, 8)
        Me.PreviewPictureBox.Name = "PictureBox1"
        Me.PreviewPictureBox.Size = New System.Drawing.Size(214, 170)
        Me.PreviewPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PreviewPictureBox.TabIndex = 1
        Me.PreviewPictureBox.TabStop = False
        '
        'InfoLabel
        '
        Me.InfoLabel.Location = New System.Drawing.Point(322, 185)
        Me.InfoLabel.Name = "Label1"
        Me.InfoLabel.Size = New System.Drawing.Size(214, 117)
        Me.InfoLabel.TabIndex = 2
        Me.InfoLabel.Text = "Тут могла бы быть ваша реклама, но я решил вставить инфу о файле"
        '
        'OpenInEditorButton
        '
        Me.OpenInEditorButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.OpenInEditorButton.Location = New System.Drawing.Point(12, 305)
        Me.OpenInEditorButton.Name = "Button1"
        Me.OpenInEditorButton.Size = New System.Drawing.Size(145, 23)
        Me.OpenInEditorButton.TabIndex = 3
        Me.OpenInEditorButton.Text = "Открыть в редакторе"
        Me.OpenInEditorButton.UseVisualStyleBackColor = True
        '
        'DeleteButton
        '
        Me.DeleteButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.DeleteButton.Location = New System.Drawing.Point(165, 305)
        Me.DeleteButton.Name = "Button2"
        Me.DeleteButton.Size = New System.Drawing.Size(145, 23)
        Me.DeleteButton.TabIndex = 4
        Me.DeleteButton.Text = "Удалить"
        Me.DeleteButton.UseVisualStyleBackColor = True
        '
        'MoveButton
        '
        Me.MoveButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.MoveButton.Location = New System.Drawing.Point(165, 279)
        Me.MoveButton.Name = "Button3"
        Me.MoveButton.Size = New System.Drawing.Size(145, 23)
        Me.MoveButton.TabIndex = 5
        Me.MoveButton.Text = "Переместить"
        Me.MoveButton.UseVisualStyleBackColor = True
        '
        'ExitButton
        '
        Me.ExitButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ExitButton.Location = New System.Drawing.Point(438, 305)
        Me.ExitButton.Name = "Button4"
        Me.ExitButton.Size = New System.Drawing.Size(98, 23)
        Me.ExitButton.TabIndex = 6
        Me.ExitButton.Text = "Выход"
        Me.ExitButton.UseVisualStyleBackColor = True
        '
        'RenameFileDialog
        '
        Me.RenameFileDialog.FileName = "Save screenshot"
        Me.RenameFileDialog.Filter = "All files|*.*"
        '
        'RefreshButton
        '
        Me.RefreshButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RefreshButton.Location = New System.Drawing.Point(12, 279)
        Me.RefreshButton.Name = "Button5"
        Me.RefreshButton.Size = New System.Drawing.Size(145, 23)
        Me.RefreshButton.TabIndex = 7
        Me.RefreshButton.Text = "Обновить"
        Me.RefreshButton.UseVisualStyleBackColor = True
        '
        'OpenFolderButton
        '
        Me.OpenFolderButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.OpenFolderButton.Location = New System.Drawing.Point(317, 305)
        Me.OpenFolderButton.Name = "Button6"
        Me.OpenFolderButton.Size = New System.Drawing.Size(115, 23)
        Me.OpenFolderButton.TabIndex = 8
        Me.OpenFolderButton.Text = "Открыть папку"
        Me.OpenFolderButton.UseVisualStyleBackColor = True
        '
        'ScreenshotBrowserForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(548, 336)
        Me.Controls.Add(Me.OpenFolderButton)
        Me.Controls.Add(Me.RefreshButton)
        Me.Controls.Add(Me.ExitButton)
        Me.Controls.Add(Me.MoveButton)
        Me.Controls.Add(Me.DeleteButton)
        Me.Controls.Add(Me.OpenInEditorButton)
        Me.Controls.Add(Me.InfoLabel)
        Me.Controls.Add(Me.PreviewPictureBox)
        Me.Controls.Add(Me.FileListBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(100, 100)
        Me.MaximizeBox = False
        Me.Name = "Form4"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Обзор скриншотов"
        CType(Me.PreviewPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents FileListBox As System.Windows.Forms.ListBox
    Friend WithEvents PreviewPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents InfoLabel As System.Windows.Forms.Label
    Friend WithEvents OpenInEditorButton As System.Windows.Forms.Button
    Friend WithEvents DeleteButton As System.Windows.Forms.Button
    Friend WithEvents MoveButton As System.Windows.Forms.Button
    Friend WithEvents ExitButton As System.Windows.Forms.Button
    Friend WithEvents RenameFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents RefreshButton As System.Windows.Forms.Button
    Friend WithEvents OpenFolderButton As System.Windows.Forms.Button
End Class
