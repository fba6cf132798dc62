Imports App.Settings
Imports Microsoft.Win32

Public Class SettingsTests
    ''' <summary>
    ''' Each row names a control, its property, the settings section and key, a first value and a
    ''' second one. Every row is checked in both directions: a change in the control must land in
    ''' settings, and values put straight into settings must reach the control after a reload.
    ''' </summary>
    <Fact>
    Public Sub EverySettingIsStoredWhenChangedAndComesBackAtTheNextStart()
        Dim main As MainForm = Ui.Main
        ' Control, its property, the section and key it is stored under, a value, and another.
        Dim settings(,) As Object = {
            {main.JpegQualityTrack, "Value", "Main", "Jpeg", 70, 60}, {main.ResizeCheck, "Checked", "Filters", "Resize", True, False},
            {main.PrefixTextBox, "Text", "Main", "Prefix", "one [N]", "two [N]"}, {main.ResizeWidthTextBox, "Text", "Filters", "ResizeX", "800", "640"},
            {main.ResizeHeightTextBox, "Text", "Filters", "ResizeY", "600", "480"}, {main.SharpenCheck, "Checked", "Filters", "Sharpen", True, False},
            {main.SharpenTrack, "Value", "Filters", "SharpenV", 40, 50}, {main.SmoothCheck, "Checked", "Filters", "Smooth", True, False},
            {main.SmoothTrack, "Value", "Filters", "SmoothV", 5, 6}, {main.NegativeCheck, "Checked", "Filters", "Negative", True, False},
            {main.EmbossCheck, "Checked", "Filters", "Emboss", True, False}, {main.BrightnessCheck, "Checked", "Filters", "Brightness", True, False},
            {main.BrightnessTrack, "Value", "Filters", "BrightnessVal", 20, -20}, {main.ContrastCheck, "Checked", "Filters", "Contrast", True, False},
            {main.ContrastTrack, "Value", "Filters", "ContrastVal", 30, -30}, {main.SaturationCheck, "Checked", "Filters", "Saturation", True, False},
            {main.SaturationTrack, "Value", "Filters", "SaturationVal", 40, -40}, {main.FocusRestorationCheck, "Checked", "Filters", "FocusRestoration", True, False},
            {main.HueCheck, "Checked", "Filters", "Hue", True, False}, {main.HueTrack, "Value", "Filters", "HueVal", 60, 70},
            {main.F12Check, "Checked", "Main", "F12", True, False}, {main.CursorCheck, "Checked", "Main", "CursorC", True, False},
            {main.FormatCombo, "SelectedIndex", "Main", "Format", 3, 4}, {main.AltSCheck, "Checked", "Main", "A4Tech", True, False},
            {main.LeftUpRadio, "Checked", "Main", "LeftUp", True, False}, {main.MarginUpDown, "Value", "Main", "WaterMarkLeft", 7D, 8D},
            {main.WatermarkCheck, "Checked", "Main", "WaterEnabled", True, False}, {main.FileCheck, "Checked", "Main", "SFile", False, True},
            {main.ClipboardCheck, "Checked", "Main", "SClipboard", True, False}, {main.PercentTrack, "Value", "Main", "PercRes", 30, 40},
            {main.PercentCheck, "Checked", "Main", "PercResEn", True, False}, {main.AllMonitorsCheck, "Checked", "Main", "OtherMonitors", False, True}}
        Dim before As New List(Of Object)
        Try
            For i As Integer = 0 To settings.GetUpperBound(0)
                ' A fresh variable on each pass gives every lambda its own row index.
                Dim row As Integer = i
                ' The original value is recorded before anything changes, so the Finally can put
                ' it back.
                before.Add(Run(Function() CallByName(settings(row, 0), settings(row, 1), CallType.Get)))
                Run(Sub()
                        CallByName(settings(row, 0), settings(row, 1), CallType.Let, settings(row, 5))
                        CallByName(settings(row, 0), settings(row, 1), CallType.Let, settings(row, 4))
                    End Sub)
                ' CStr of the value is what settings must hold, for example True becomes "True"
                ' and 70 becomes "70".
                Assert.Equal(CStr(settings(row, 4)), GetSetting("AutoScreen", settings(row, 2), settings(row, 3), "missing"))
            Next
            For i As Integer = 0 To settings.GetUpperBound(0)
                ' These writes go to storage only, bypassing the controls, so the values seen
                ' after the reload can only come from settings.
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
            ' before.Count, not the table size, bounds the restore, so a failure partway through
            ' the first loop restores only the rows already read.
            For i As Integer = 0 To before.Count - 1
                Dim row As Integer = i
                Run(Sub() CallByName(settings(row, 0), settings(row, 1), CallType.Let, before(row)))
            Next
        End Try
    End Sub

    <Fact>
    Public Sub AutostartWritesTheRunEntryAndHideAtStartIsStored()
        Dim main As MainForm = Ui.Main
        ' VB names are not case-sensitive, so this local named run hides the bare Run helper. That
        ' is why this test calls Ui.Run throughout.
        Dim run As String = "Software\Microsoft\Windows\CurrentVersion\Run"
        Ui.Run(Sub() main.AutoStartCheck.Checked = False)
        ' When the box is unticked, the Run key has no AutoScreen value.
        Assert.Null(Registry.CurrentUser.OpenSubKey(run).GetValue("AutoScreen"))
        Ui.Run(Sub() main.AutoStartCheck.Checked = True)
        Assert.Equal(Application.ExecutablePath, Registry.CurrentUser.OpenSubKey(run).GetValue("AutoScreen"))
        ' Unticked once the entry is already gone.
        Registry.CurrentUser.OpenSubKey(run, True).DeleteValue("AutoScreen")
        ' Unticking must cope with the entry already removed by hand, and ticking afterwards must
        ' write it again.
        Ui.Run(Sub() main.AutoStartCheck.Checked = False)
        Ui.Run(Sub() main.AutoStartCheck.Checked = True)
        Assert.Equal(Application.ExecutablePath, Registry.CurrentUser.OpenSubKey(run).GetValue("AutoScreen"))
        Ui.Run(Sub() main.HideAtStartCheck.Checked = False)
        ' The hide-at-start box is stored as "True" or "False" under Main, Hide.
        Assert.Equal("False", GetSetting("AutoScreen", "Main", "Hide", ""))
        Ui.Run(Sub() main.HideAtStartCheck.Checked = True)
        Assert.Equal("True", GetSetting("AutoScreen", "Main", "Hide", ""))
    End Sub

    <Fact>
    Public Sub TheDialogShowsTheStoredValuesStoresThemOnOkAndCancelKeepsThem()
        Dim main As MainForm = Ui.Main
        Dim dialog As EditorForm = Run(Function() AppHost.Forms.EditorForm)
        SaveSetting("AutoScreen", "Editor", "Path", "/usr/bin/stored")
        Open(main.EditorButton)
        ' The main form stays disabled while the dialog is open, and is enabled again once OK or
        ' Cancel closes it.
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
        ' The stored interval is in seconds and the timer in milliseconds: 7 s gives 7000.
        Assert.Equal(7000, Run(Function() main.AutoShotTimer.Interval))
        ' The timed-shots button opens the same EditorForm instance as the editor button.
        Open(main.TimedShotsButton)
        Run(Sub()
                dialog.IntervalUpDown.Value = 9
                dialog.CancelDialogButton.PerformClick()
            End Sub)
        Assert.True(Run(Function() main.Enabled))
        ' Cancel stores nothing, so AutoSec keeps the 7 from the earlier OK.
        Assert.Equal("7", GetSetting("AutoScreen", "Main", "AutoSec", ""))
        Open(main.TimedShotsButton)
        ' On reopening, the 9 typed before Cancel is gone and the stored 7 is shown.
        Assert.Equal(7D, Run(Function() dialog.IntervalUpDown.Value))
        Run(Sub() dialog.CancelDialogButton.PerformClick())
    End Sub

    Private Sub Open(ByVal button As Button)
        Run(Sub() Ui.Click(button, 2))
    End Sub
End Class
