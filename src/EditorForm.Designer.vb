<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditorForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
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
        Me.EditorPathLabel = New System.Windows.Forms.Label
        Me.EditorPathTextBox = New System.Windows.Forms.TextBox
        Me.BrowseEditorButton = New System.Windows.Forms.Button
        Me.EditorNameLabel = New System.Windows.Forms.Label
        Me.EditorNameTextBox = New System.Windows.Forms.TextBox
        Me.AutoEditCheck = New System.Windows.Forms.CheckBox
        Me.IntervalLabel = New System.Windows.Forms.Label
        Me.IntervalUpDown = New System.Windows.Forms.NumericUpDown
        Me.StopCountLabel = New System.Windows.Forms.Label
        Me.StopCountUpDown = New System.Windows.Forms.NumericUpDown
        Me.SoundsCheck = New System.Windows.Forms.CheckBox
        Me.AutoStopCheck = New System.Windows.Forms.CheckBox
        Me.OkButton = New System.Windows.Forms.Button
        Me.CancelDialogButton = New System.Windows.Forms.Button
        CType(Me.IntervalUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StopCountUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'EditorPathLabel
        '
        Me.EditorPathLabel.Location = New System.Drawing.Point(9, 9)
        Me.EditorPathLabel.Name = "EditorPathLabel"
        Me.EditorPathLabel.Size = New System.Drawing.Size(300, 16)
        Me.EditorPathLabel.TabIndex = 0
        Me.EditorPathLabel.Text = "Path to the screenshot editor:"
        '
        'EditorPathTextBox
        '
        Me.EditorPathTextBox.Location = New System.Drawing.Point(12, 28)
        Me.EditorPathTextBox.Name = "EditorPathTextBox"
        Me.EditorPathTextBox.Size = New System.Drawing.Size(266, 20)
        Me.EditorPathTextBox.TabIndex = 1
        Me.EditorPathTextBox.Text = "mspaint.exe"
        '
        'BrowseEditorButton
        '
        Me.BrowseEditorButton.Location = New System.Drawing.Point(284, 27)
        Me.BrowseEditorButton.Name = "BrowseEditorButton"
        Me.BrowseEditorButton.Size = New System.Drawing.Size(28, 22)
        Me.BrowseEditorButton.TabIndex = 2
        Me.BrowseEditorButton.Text = "..."
        Me.BrowseEditorButton.UseVisualStyleBackColor = True
        '
        'EditorNameLabel
        '
        Me.EditorNameLabel.Location = New System.Drawing.Point(9, 55)
        Me.EditorNameLabel.Name = "EditorNameLabel"
        Me.EditorNameLabel.Size = New System.Drawing.Size(300, 16)
        Me.EditorNameLabel.TabIndex = 3
        Me.EditorNameLabel.Text = "Editor name:"
        '
        'EditorNameTextBox
        '
        Me.EditorNameTextBox.Location = New System.Drawing.Point(12, 74)
        Me.EditorNameTextBox.Name = "EditorNameTextBox"
        Me.EditorNameTextBox.Size = New System.Drawing.Size(300, 20)
        Me.EditorNameTextBox.TabIndex = 4
        Me.EditorNameTextBox.Text = "MSPaint"
        '
        'AutoEditCheck
        '
        Me.AutoEditCheck.Location = New System.Drawing.Point(12, 100)
        Me.AutoEditCheck.Name = "AutoEditCheck"
        Me.AutoEditCheck.Size = New System.Drawing.Size(300, 20)
        Me.AutoEditCheck.TabIndex = 5
        Me.AutoEditCheck.Text = "Open each screenshot in the editor"
        Me.AutoEditCheck.UseVisualStyleBackColor = True
        '
        'IntervalLabel
        '
        Me.IntervalLabel.Location = New System.Drawing.Point(9, 132)
        Me.IntervalLabel.Name = "IntervalLabel"
        Me.IntervalLabel.Size = New System.Drawing.Size(230, 16)
        Me.IntervalLabel.TabIndex = 6
        Me.IntervalLabel.Text = "Interval between screenshots, seconds:"
        '
        'IntervalUpDown
        '
        Me.IntervalUpDown.Location = New System.Drawing.Point(245, 130)
        Me.IntervalUpDown.Maximum = New Decimal(New Integer() {86400, 0, 0, 0})
        Me.IntervalUpDown.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.IntervalUpDown.Name = "IntervalUpDown"
        Me.IntervalUpDown.Size = New System.Drawing.Size(67, 20)
        Me.IntervalUpDown.TabIndex = 7
        Me.IntervalUpDown.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'StopCountLabel
        '
        Me.StopCountLabel.Location = New System.Drawing.Point(9, 158)
        Me.StopCountLabel.Name = "StopCountLabel"
        Me.StopCountLabel.Size = New System.Drawing.Size(230, 16)
        Me.StopCountLabel.TabIndex = 8
        Me.StopCountLabel.Text = "Screenshots before stopping:"
        '
        'StopCountUpDown
        '
        Me.StopCountUpDown.Location = New System.Drawing.Point(245, 156)
        Me.StopCountUpDown.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.StopCountUpDown.Name = "StopCountUpDown"
        Me.StopCountUpDown.Size = New System.Drawing.Size(67, 20)
        Me.StopCountUpDown.TabIndex = 9
        Me.StopCountUpDown.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'SoundsCheck
        '
        Me.SoundsCheck.Location = New System.Drawing.Point(12, 182)
        Me.SoundsCheck.Name = "SoundsCheck"
        Me.SoundsCheck.Size = New System.Drawing.Size(300, 20)
        Me.SoundsCheck.TabIndex = 10
        Me.SoundsCheck.Text = "Play sounds"
        Me.SoundsCheck.UseVisualStyleBackColor = True
        '
        'AutoStopCheck
        '
        Me.AutoStopCheck.Location = New System.Drawing.Point(12, 204)
        Me.AutoStopCheck.Name = "AutoStopCheck"
        Me.AutoStopCheck.Size = New System.Drawing.Size(300, 20)
        Me.AutoStopCheck.TabIndex = 11
        Me.AutoStopCheck.Text = "Stop automatically"
        Me.AutoStopCheck.UseVisualStyleBackColor = True
        '
        'OkButton
        '
        Me.OkButton.Location = New System.Drawing.Point(156, 234)
        Me.OkButton.Name = "OkButton"
        Me.OkButton.Size = New System.Drawing.Size(75, 24)
        Me.OkButton.TabIndex = 12
        Me.OkButton.Text = "OK"
        Me.OkButton.UseVisualStyleBackColor = True
        '
        'CancelDialogButton
        '
        Me.CancelDialogButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelDialogButton.Location = New System.Drawing.Point(237, 234)
        Me.CancelDialogButton.Name = "CancelDialogButton"
        Me.CancelDialogButton.Size = New System.Drawing.Size(75, 24)
        Me.CancelDialogButton.TabIndex = 13
        Me.CancelDialogButton.Text = "Cancel"
        Me.CancelDialogButton.UseVisualStyleBackColor = True
        '
        'EditorForm
        '
        Me.AcceptButton = Me.OkButton
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.CancelDialogButton
        Me.ClientSize = New System.Drawing.Size(324, 268)
        Me.Controls.Add(Me.CancelDialogButton)
        Me.Controls.Add(Me.OkButton)
        Me.Controls.Add(Me.AutoStopCheck)
        Me.Controls.Add(Me.SoundsCheck)
        Me.Controls.Add(Me.StopCountUpDown)
        Me.Controls.Add(Me.StopCountLabel)
        Me.Controls.Add(Me.IntervalUpDown)
        Me.Controls.Add(Me.IntervalLabel)
        Me.Controls.Add(Me.AutoEditCheck)
        Me.Controls.Add(Me.EditorNameTextBox)
        Me.Controls.Add(Me.EditorNameLabel)
        Me.Controls.Add(Me.BrowseEditorButton)
        Me.Controls.Add(Me.EditorPathTextBox)
        Me.Controls.Add(Me.EditorPathLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "EditorForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Settings"
        CType(Me.IntervalUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StopCountUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents EditorPathLabel As System.Windows.Forms.Label
    Friend WithEvents EditorPathTextBox As System.Windows.Forms.TextBox
    Friend WithEvents BrowseEditorButton As System.Windows.Forms.Button
    Friend WithEvents EditorNameLabel As System.Windows.Forms.Label
    Friend WithEvents EditorNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AutoEditCheck As System.Windows.Forms.CheckBox
    Friend WithEvents IntervalLabel As System.Windows.Forms.Label
    Friend WithEvents IntervalUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents StopCountLabel As System.Windows.Forms.Label
    Friend WithEvents StopCountUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents SoundsCheck As System.Windows.Forms.CheckBox
    Friend WithEvents AutoStopCheck As System.Windows.Forms.CheckBox
    Friend WithEvents OkButton As System.Windows.Forms.Button
    Friend WithEvents CancelDialogButton As System.Windows.Forms.Button
End Class
