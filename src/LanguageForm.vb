''' <summary>
''' ListBox1 shows the choices, and the hidden ListBox2 holds the value to save at the same index.
''' Both lists must keep the same length and order.
''' </summary>
Public Class LanguageForm

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        Label2.Text = ListBox2.Items.Item(ListBox1.SelectedIndex).ToString

        Me.Hide()

        SaveSetting("AutoScreen", "Main", "Language", Label2.Text)

        Global.App.Settings.AppHost.e.j().ApplyLanguage()
        Global.App.Settings.AppHost.e.j().Show()
        Global.App.Settings.AppHost.e.j().Focus()

        ' A main window that is not in normal state is restored to the stored position, falling
        ' back to this window's position when none is saved.
        If Global.App.Settings.AppHost.e.j().WindowState <> FormWindowState.Normal Then
            Global.App.Settings.AppHost.e.j().Show()
            Global.App.Settings.AppHost.e.j().ShowInTaskbar = True
            Global.App.Settings.AppHost.e.j().WindowState = FormWindowState.Normal

            Global.App.Settings.AppHost.e.j.Top = GetSetting("AutoScreen", "Main", "Top", Me.Top)
            Global.App.Settings.AppHost.e.j.Left = GetSetting("AutoScreen", "Main", "Left", Me.Left)
        End If

        Global.App.Settings.AppHost.e.j().Show()
        Global.App.Settings.AppHost.e.j().Visible = True
        Global.App.Settings.AppHost.e.j().ShowInTaskbar = True
        Global.App.Settings.AppHost.e.j().WindowState = FormWindowState.Normal
        Global.App.Settings.AppHost.e.j().Focus()

    End Sub

    ''' <summary>
    ''' Same steps as the OK button, so keep both handlers in step.
    ''' </summary>
    Private Sub ListBox1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListBox1.MouseDoubleClick
        Label2.Text = ListBox2.Items.Item(ListBox1.SelectedIndex).ToString

        Me.Hide()

        SaveSetting("AutoScreen", "Main", "Language", Label2.Text)

        Global.App.Settings.AppHost.e.j().ApplyLanguage()
        Global.App.Settings.AppHost.e.j().Show()
        Global.App.Settings.AppHost.e.j().Focus()

        If Global.App.Settings.AppHost.e.j().WindowState <> FormWindowState.Normal Then
            Global.App.Settings.AppHost.e.j().Show()
            Global.App.Settings.AppHost.e.j().ShowInTaskbar = True
            Global.App.Settings.AppHost.e.j().WindowState = FormWindowState.Normal

            Global.App.Settings.AppHost.e.j.Top = GetSetting("AutoScreen", "Main", "Top", Me.Top)
            Global.App.Settings.AppHost.e.j.Left = GetSetting("AutoScreen", "Main", "Left", Me.Left)
        End If

        Global.App.Settings.AppHost.e.j().Show()
        Global.App.Settings.AppHost.e.j().Visible = True
        Global.App.Settings.AppHost.e.j().ShowInTaskbar = True
        Global.App.Settings.AppHost.e.j().WindowState = FormWindowState.Normal
        Global.App.Settings.AppHost.e.j().Focus()
    End Sub
End Class
