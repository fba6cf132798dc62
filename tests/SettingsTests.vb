Imports App.Settings
Imports Microsoft.Win32

Public Class SettingsTests
    <Fact>
    Public Sub EverySettingIsStoredWhenChangedAndComesBackAtTheNextStart()
        Dim main As MainForm = Ui.Main
        ' Control, its property, the section and key it is stored under, a value, and another.
        Dim settings(,) As Object = {
            {main.ScrollTrack, "Value", "Main", "Jpeg", 70, 60}, {main.EnableCheck, "Checked", "Filters", "Resize", True, False},
            {main.FilterTextBox, "Text", "Main", "Prefix", "one [N]", "two [N]"}, {main.SizeTextBox, "Text", "Filters", "ResizeX", "800", "640"},
            {main.NameTextBox, "Text", "Filters", "ResizeY", "600", "480"}, {main.CheckBox4, "Checked", "Filters", "Sharpen", True, False},
            {main.TrackBar3, "Value", "Filters", "SharpenV", 40, 50}, {main.CheckBox5, "Checked", "Filters", "Smooth", True, False},
            {main.TrackBar4, "Value", "Filters", "SmoothV", 5, 6}, {main.CheckBox6, "Checked", "Filters", "Negative", True, False},
            {main.CheckBox7, "Checked", "Filters", "Emboss", True, False}, {main.CheckBox9, "Checked", "Filters", "Brightness", True, False},
            {main.TrackBar5, "Value", "Filters", "BrightnessVal", 20, -20}, {main.CheckBox10, "Checked", "Filters", "Contrast", True, False},
            {main.TrackBar6, "Value", "Filters", "ContrastVal", 30, -30}, {main.CheckBox11, "Checked", "Filters", "Saturation", True, False},
            {main.TrackBar7, "Value", "Filters", "SaturationVal", 40, -40}, {main.CheckBox12, "Checked", "Filters", "FocusRestoration", True, False},
            {main.CheckBox13, "Checked", "Filters", "Hue", True, False}, {main.TrackBar8, "Value", "Filters", "HueVal", 60, 70},
            {main.LockCheck, "Checked", "Main", "F12", True, False}, {main.EnableOption, "Checked", "Main", "CursorC", True, False},
            {main.ModeCombo, "SelectedIndex", "Main", "Format", 3, 4}, {main.ShowCheck, "Checked", "Main", "A4Tech", True, False},
            {main.ThirdRadio, "Checked", "Main", "LeftUp", True, False}, {main.MarginUpDown, "Value", "Main", "WaterMarkLeft", 7D, 8D},
            {main.OptionCheck, "Checked", "Main", "WaterEnabled", True, False}, {main.ReadOnlyCheck, "Checked", "Main", "SFile", False, True},
            {main.AutoCheck, "Checked", "Main", "SClipboard", True, False}, {main.VolumeTrack, "Value", "Main", "PercRes", 30, 40},
            {main.ActiveCheck, "Checked", "Main", "PercResEn", True, False}, {main.MuteCheck, "Checked", "Main", "OtherMonitors", False, True}}
        Dim before As New List(Of Object)
        Try
            For i As Integer = 0 To settings.GetUpperBound(0)
                Dim row As Integer = i
                before.Add(Run(Function() CallByName(settings(row, 0), settings(row, 1), CallType.Get)))
                Run(Sub()
                        CallByName(settings(row, 0), settings(row, 1), CallType.Let, settings(row, 5))
                        CallByName(settings(row, 0), settings(row, 1), CallType.Let, settings(row, 4))
                    End Sub)
                Assert.Equal(CStr(settings(row, 4)), GetSetting("AutoScreen", settings(row, 2), settings(row, 3), "missing"))
            Next
            For i As Integer = 0 To settings.GetUpperBound(0)
                SaveSetting("AutoScreen", settings(i, 2), settings(i, 3), CStr(settings(i, 5)))
            Next
            SaveSetting("AutoScreen", "Main", "RightDown", "True")
            Ui.Reload()
            For i As Integer = 0 To settings.GetUpperBound(0)
                Dim row As Integer = i
                Assert.Equal(CStr(settings(row, 5)), CStr(Run(Function() CallByName(settings(row, 0), settings(row, 1), CallType.Get))))
            Next
            Assert.True(Run(Function() main.RightDownRadio.Checked))
        Finally
            For i As Integer = 0 To before.Count - 1
                Dim row As Integer = i
                Run(Sub() CallByName(settings(row, 0), settings(row, 1), CallType.Let, before(row)))
            Next
        End Try
    End Sub

    <Fact>
    Public Sub AutostartWritesTheRunEntryAndHideAtStartIsStored()
        Dim main As MainForm = Ui.Main
        Dim run As String = "Software\Microsoft\Windows\CurrentVersion\Run"
        Ui.Run(Sub() main.HideCheck.Checked = False)
        Assert.Null(Registry.CurrentUser.OpenSubKey(run).GetValue("AutoScreen"))
        Ui.Run(Sub() main.HideCheck.Checked = True)
        Assert.Equal(Application.ExecutablePath, Registry.CurrentUser.OpenSubKey(run).GetValue("AutoScreen"))
        ' Unticked once the entry is already gone.
        Registry.CurrentUser.OpenSubKey(run, True).DeleteValue("AutoScreen")
        Ui.Run(Sub() main.HideCheck.Checked = False)
        Ui.Run(Sub() main.HideCheck.Checked = True)
        Assert.Equal(Application.ExecutablePath, Registry.CurrentUser.OpenSubKey(run).GetValue("AutoScreen"))
        Ui.Run(Sub() main.CheckBox2.Checked = False)
        Assert.Equal("False", GetSetting("AutoScreen", "Main", "Hide", ""))
        Ui.Run(Sub() main.CheckBox2.Checked = True)
        Assert.Equal("True", GetSetting("AutoScreen", "Main", "Hide", ""))
    End Sub

    <Fact>
    Public Sub TheDialogShowsTheStoredValuesStoresThemOnOkAndCancelKeepsThem()
        Dim main As MainForm = Ui.Main
        Dim dialog As EditorForm = Run(Function() AppHost.Forms.SettingsForm)
        SaveSetting("AutoScreen", "Editor", "Path", "/usr/bin/stored")
        Open(main.ApplyButton)
        Assert.False(Run(Function() main.Enabled))
        Assert.Equal("/usr/bin/stored", Run(Function() dialog.EditorPathTextBox.Text))
        Run(Sub()
                dialog.EditorPathTextBox.Text = "/usr/bin/editor"
                dialog.EditorNameTextBox.Text = "Editor"
                dialog.IntervalUpDown.Value = 7
                dialog.StopCountUpDown.Value = 3
                dialog.SoundsCheck.Checked = True
                dialog.OkButton.PerformClick()
            End Sub)
        Assert.True(Run(Function() main.Enabled AndAlso Not dialog.Visible))
        Assert.Equal("/usr/bin/editor", GetSetting("AutoScreen", "Editor", "Path", ""))
        Assert.Equal("Editor", GetSetting("AutoScreen", "Editor", "Name", ""))
        Assert.Equal("7", GetSetting("AutoScreen", "Main", "AutoSec", ""))
        Assert.Equal("3", GetSetting("AutoScreen", "Main", "AutoStop", ""))
        Assert.Equal("True", GetSetting("AutoScreen", "Main", "AutoSnd", ""))
        Assert.Equal(7000, Run(Function() main.RefreshTimer.Interval))
        Open(main.CloseButton)
        Run(Sub()
                dialog.IntervalUpDown.Value = 9
                dialog.CancelDialogButton.PerformClick()
            End Sub)
        Assert.True(Run(Function() main.Enabled))
        Assert.Equal("7", GetSetting("AutoScreen", "Main", "AutoSec", ""))
        Open(main.CloseButton)
        Assert.Equal(7D, Run(Function() dialog.IntervalUpDown.Value))
        Run(Sub() dialog.CancelDialogButton.PerformClick())
    End Sub

    Private Sub Open(ByVal button As Button)
        Run(Sub() Ui.Click(button, 2))
    End Sub
End Class
