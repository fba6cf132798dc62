''' <summary>
''' LanguageList shows the choices, and the hidden LanguageFilesList holds the value to save at the
''' same index. Both lists must keep the same length and order.
''' </summary>
Public Class LanguageForm

    Private Sub OkButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OkButton.Click
        ' The label holds the file value until it is saved below. The index only reaches the right
        ' value because both lists are parallel. With a language in row 2, row 2 of the hidden
        ' list is taken.
        LanguageFileLabel.Text = LanguageFilesList.Items.Item(LanguageList.SelectedIndex).ToString

        Me.Hide()

        ' SaveSetting writes to the per-user Visual Basic settings store under
        ' AutoScreen\Main\Language. The language is read from there on later runs.
        SaveSetting("AutoScreen", "Main", "Language", LanguageFileLabel.Text)

        ' MainForm applies the language before it is shown again, so it reappears already
        ' translated.
        Global.App.Settings.AppHost.Forms.MainForm.ApplyLanguage()
        Global.App.Settings.AppHost.Forms.MainForm.Show()
        Global.App.Settings.AppHost.Forms.MainForm.Focus()

        ' A minimized or maximized MainForm is restored and then moved back to its saved Top and
        ' Left. If no position was saved, this form's own position is the default.
        If Global.App.Settings.AppHost.Forms.MainForm.WindowState <> FormWindowState.Normal Then
            Global.App.Settings.AppHost.Forms.MainForm.Show()
            Global.App.Settings.AppHost.Forms.MainForm.ShowInTaskbar = True
            Global.App.Settings.AppHost.Forms.MainForm.WindowState = FormWindowState.Normal

            ' GetSetting returns text, which is converted to the Integer property. For example, a
            ' stored "120" gives Top 120.
            Global.App.Settings.AppHost.Forms.MainForm.Top = GetSetting("AutoScreen", "Main", "Top", Me.Top)
            Global.App.Settings.AppHost.Forms.MainForm.Left = GetSetting("AutoScreen", "Main", "Left", Me.Left)
        End If

        ' Whichever branch ran, MainForm ends up visible, in the taskbar, in normal state and
        ' focused.
        Global.App.Settings.AppHost.Forms.MainForm.Show()
        Global.App.Settings.AppHost.Forms.MainForm.Visible = True
        Global.App.Settings.AppHost.Forms.MainForm.ShowInTaskbar = True
        Global.App.Settings.AppHost.Forms.MainForm.WindowState = FormWindowState.Normal
        Global.App.Settings.AppHost.Forms.MainForm.Focus()

    End Sub

    ''' <summary>
    ''' Double-clicking a language does exactly what OK does. Keep the two handlers in step when
    ''' changing either.
    ''' </summary>
    Private Sub LanguageList_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LanguageList.MouseDoubleClick
        LanguageFileLabel.Text = LanguageFilesList.Items.Item(LanguageList.SelectedIndex).ToString

        Me.Hide()

        SaveSetting("AutoScreen", "Main", "Language", LanguageFileLabel.Text)

        Global.App.Settings.AppHost.Forms.MainForm.ApplyLanguage()
        Global.App.Settings.AppHost.Forms.MainForm.Show()
        Global.App.Settings.AppHost.Forms.MainForm.Focus()

        If Global.App.Settings.AppHost.Forms.MainForm.WindowState <> FormWindowState.Normal Then
            Global.App.Settings.AppHost.Forms.MainForm.Show()
            Global.App.Settings.AppHost.Forms.MainForm.ShowInTaskbar = True
            Global.App.Settings.AppHost.Forms.MainForm.WindowState = FormWindowState.Normal

            Global.App.Settings.AppHost.Forms.MainForm.Top = GetSetting("AutoScreen", "Main", "Top", Me.Top)
            Global.App.Settings.AppHost.Forms.MainForm.Left = GetSetting("AutoScreen", "Main", "Left", Me.Left)
        End If

        Global.App.Settings.AppHost.Forms.MainForm.Show()
        Global.App.Settings.AppHost.Forms.MainForm.Visible = True
        Global.App.Settings.AppHost.Forms.MainForm.ShowInTaskbar = True
        Global.App.Settings.AppHost.Forms.MainForm.WindowState = FormWindowState.Normal
        Global.App.Settings.AppHost.Forms.MainForm.Focus()
    End Sub
End Class
