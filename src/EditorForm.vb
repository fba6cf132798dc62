''' <summary>
''' The one dialog behind "choose the screenshot editor" and "set up timed shots". The main form
''' is disabled while it is shown, so every way out enables it again.
''' </summary>
Public Class EditorForm

    ''' <summary>
    ''' Shows the stored timed-shot settings each time the dialog opens, so a cancelled edit is
    ''' not shown again.
    ''' </summary>
    Private Sub LoadTimedShotSettings(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load, MyBase.VisibleChanged
        On Error Resume Next
        IntervalUpDown.Value = CDec(GetSetting("AutoScreen", "Main", "AutoSec", IntervalUpDown.Value))
        StopCountUpDown.Value = CDec(GetSetting("AutoScreen", "Main", "AutoStop", StopCountUpDown.Value))
        SoundsCheck.Checked = CBool(GetSetting("AutoScreen", "Main", "AutoSnd", SoundsCheck.Checked))
        AutoStopCheck.Checked = CBool(GetSetting("AutoScreen", "Main", "AutoStopEn", AutoStopCheck.Checked))
    End Sub

    Private Sub BrowseEditorButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseEditorButton.Click
        If MainForm.GetInstance().EditorDialog.ShowDialog() = DialogResult.OK Then
            EditorPathTextBox.Text = MainForm.GetInstance().EditorDialog.FileName
        End If
    End Sub

    Private Sub OkButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkButton.Click
        SaveSetting("AutoScreen", "Editor", "Path", EditorPathTextBox.Text)
        SaveSetting("AutoScreen", "Editor", "Name", EditorNameTextBox.Text)
        SaveSetting("AutoScreen", "Main", "AutoED", AutoEditCheck.Checked)
        SaveSetting("AutoScreen", "Main", "AutoSec", IntervalUpDown.Value)
        SaveSetting("AutoScreen", "Main", "AutoStop", StopCountUpDown.Value)
        SaveSetting("AutoScreen", "Main", "AutoSnd", SoundsCheck.Checked)
        SaveSetting("AutoScreen", "Main", "AutoStopEn", AutoStopCheck.Checked)
        MainForm.GetInstance().ReadTimedShotSettings()
        CloseDialog(sender, e)
    End Sub

    Private Sub CloseDialog(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelDialogButton.Click
        MainForm.GetInstance().Enabled = True
        Me.Hide()
    End Sub

    Private Sub EditorForm_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            CloseDialog(sender, e)
        End If
    End Sub
End Class
