Imports System
Imports System.Data
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Text
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.DateAndTime
Imports Microsoft.VisualBasic.ControlChars
Imports GflAx
Imports Microsoft.Win32
Imports System.GC
Imports App.Settings

Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form

    Private Sub SaveHideSetting(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        If _hideOnStart Then SaveSetting("AutoScreen", "Main", "Hide", CheckBox2.Checked)
    End Sub
    Private Sub SavePositionAndHide(ByVal sender As Object, ByVal e As System.EventArgs) Handles OkButton.Click
        ' The position is saved before hiding. RestoreWindow later reads these values back. Only a
        ' normal window is saved, since a minimized one reports off-screen coordinates.
        If WindowState = FormWindowState.Normal Then
            SaveSetting("AutoScreen", "Main", "Top", Top)
            SaveSetting("AutoScreen", "Main", "Left", Left)
        End If
        Visible = False
        System.GC.Collect()
    End Sub
    Private Sub ToggleAutoStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles HideCheck.CheckedChanged
        ' Changes made while the form is still loading are not written to the Run key.
        If _isLoaded Then
            Dim Startup As RegistryKey
            Startup = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)
            If HideCheck.Checked Then
                ' CreateSubKey opens the key if it exists, so the writable handle is used for the
                ' new value. The value named AutoScreen holds the executable path and starts the
                ' program at logon.
                If Startup IsNot Nothing Then Startup.Close()
                Startup = Registry.CurrentUser.CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Run")
                Startup.SetValue("AutoScreen", Application.ExecutablePath)
            Else
                Startup.DeleteValue("AutoScreen", False)
            End If
            Startup.Close()
            Startup = Nothing
        End If
    End Sub
    Private Sub OpenTextFile(ByVal sender As Object, ByVal e As System.EventArgs) Handles CancelActionButton.Click
        ' The file name comes from the translation, so each language can point at its own file
        ' under the startup folder.
        FetchTranslation("Other", 4)
        On Error Resume Next
        System.Diagnostics.Process.Start(Application.StartupPath & "\" & _translatedText.ToString)
    End Sub

    Private Sub ShowListWindow(ByVal sender As Object, ByVal e As System.EventArgs) Handles LanguageButton.Click
        Hide()
        On Error Resume Next
        AppHost.GetForms().GetLanguageForm().ListBox1.SelectedItem = StatusTextBox.Text
        AppHost.GetForms().GetLanguageForm().Show()
        AppHost.GetForms().GetLanguageForm().Focus()
    End Sub
    Public Sub ApplyLanguage()
        _languageName = AppHost.GetForms().GetLanguageForm().Label2.Text
        StatusTextBox.Text = GetResourceText("About", 7)
        ' The banner is shown only when the language entry is exactly "1".
        If GetResourceText("Other", 6) = "1" Then
            BannerBox.Visible = True
        Else
            BannerBox.Visible = False
        End If
        TabControl1.TabPages(0).Text = GetResourceText("Picture", 1)
        PathLabel.Text = GetResourceText("Picture", 2)
        ComboLabel.Text = GetResourceText("Picture", 3)
        StatusLabel.Text = GetResourceText("Picture", 4) & " " & ScrollTrack.Value.ToString & "%"
        EnableCheck.Text = GetResourceText("Picture", 5)
        FilterLabel.Text = GetResourceText("Picture", 6)
        TabControl1.TabPages(1).Text = GetResourceText("Effects", 1)
        CheckBox4.Text = GetResourceText("Effects", 2)
        CheckBox5.Text = GetResourceText("Effects", 3)
        CheckBox6.Text = GetResourceText("Effects", 4)
        CheckBox7.Text = GetResourceText("Effects", 5)
        CheckBox9.Text = GetResourceText("Effects", 6)
        CheckBox10.Text = GetResourceText("Effects", 7)
        CheckBox11.Text = GetResourceText("Effects", 8)
        CheckBox12.Text = GetResourceText("Effects", 9)
        CheckBox13.Text = GetResourceText("Effects", 10)
        Label8.Text = GetResourceText("Effects", 11)
        Button7.Text = GetResourceText("Effects", 12)
        TabControl1.TabPages(2).Text = GetResourceText("Settings", 1)
        ShowCheck.Text = GetResourceText("Settings", 2)
        LanguageButton.Text = GetResourceText("Settings", 3)
        HideCheck.Text = GetResourceText("Settings", 4)
        CheckBox2.Text = GetResourceText("Settings", 5)
        OptionCheck.Text = GetResourceText("Settings", 6)
        MarginLabel.Text = GetResourceText("Settings", 7)
        LockCheck.Text = GetResourceText("Settings", 8)
        EnableOption.Text = GetResourceText("Settings", 10)
        CloseButton.Text = GetResourceText("Settings", 15)
        TabControl1.TabPages(3).Text = GetResourceText("Buttons", 1)
        CancelActionButton.Text = GetResourceText("Buttons", 2)
        HelpActionButton.Text = GetResourceText("Buttons", 3)
        OkButton.Text = GetResourceText("Buttons", 4)
        ViewMenuItem.Text = GetResourceText("Menu", 1)
        HelpMenuItem.Text = GetResourceText("Menu", 2)
        Label11.Text = GetResourceText("Other", 1)
        LicenseLink.Text = GetResourceText("About", 4)
        Label13.Text = GetResourceText("About", 1) & " " & _versionNumber & ControlChars.CrLf & _
        "AutoScreen .NET © " & GetResourceText("About", 9) & ", 2005-2008"
        HistoryLink.Text = GetResourceText("About", 2)
        AboutLabel.Text = GetResourceText("About", 3)
        LicenseLink.Text = GetResourceText("About", 4)
        Label15.Text = GetResourceText("About", 5)
        Label16.Text = GetResourceText("About", 6)
        GetResourceText("About", 8)
        ' Literal "\n" sequences in the translated text become real line breaks.
        _translatedText = _translatedText.Replace("\n", ControlChars.CrLf)
        AboutLabel.Text += ControlChars.CrLf & _translatedText
        IcqTextBox.Text = "123456789"
        FileMenuItem.Text = GetResourceText("Menu", 6) & " " & GetSetting("AutoScreen", "Editor", "Name", "MSPaint")
        ' The menu caption follows the poll timer state. It must stay in step with ToggleTimer and
        ' ToggleMenuText.
        If PollTimer.Enabled Then MenuDisable.Text = GetResourceText("Menu", 3) Else MenuDisable.Text = GetResourceText("Menu", 4)
        EditMenuItem.Text = GetResourceText("Menu", 5)
        BrowseButton.Text = GetResourceText("Picture", 7)
        WatermarkGroup.Text = GetResourceText("Frames", 1)
        OptionGroup.Text = GetResourceText("Frames", 2)
        OptionPanel.Text = GetResourceText("Frames", 3)
        AppHost.GetForms().GetAutoshotForm().Text = GetResourceText("Frames", 4)
        AppHost.GetForms().GetAutoshotForm().EditorPathLabel.Text = GetResourceText("Settings", 11)
        AppHost.GetForms().GetAutoshotForm().EditorNameLabel.Text = GetResourceText("Settings", 12)
        AppHost.GetForms().GetAutoshotForm().AutoEditCheck.Text = GetResourceText("Settings", 14)
        AppHost.GetForms().GetAutoshotForm().IntervalLabel.Text = GetResourceText("Autoshots", 6)
        AppHost.GetForms().GetAutoshotForm().StopCountLabel.Text = GetResourceText("Autoshots", 7)

        ActiveCheck.Text = GetResourceText("Effects", 13) & " " & VolumeTrack.Value.ToString & "%"
        MuteCheck.Text = GetResourceText("Settings", 13)
        AutoCheck.Text = GetResourceText("Settings", 16)
        ReadOnlyCheck.Text = GetResourceText("Settings", 17)
        ApplyButton.Text = GetResourceText("Settings", 18)
        Tray.Visible = True
    End Sub

    ''' <summary>
    ''' The language file is reloaded on every lookup. If loading or lookup fails, _translatedText
    ''' keeps the previous string, and callers use it as is.
    ''' </summary>
    Public Sub FetchTranslation(ByVal section As String, ByVal index As Integer)
        On Error Resume Next
        _translator.LoadLanguage(_languageName)
        _translatedText = _translator.GetString(section, index)
    End Sub
    Private Sub SaveBrightnessChecked(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox9.CheckedChanged
        SaveSetting("AutoScreen", "Filters", "Brightness", CheckBox9.Checked)
    End Sub

    Private Sub SaveBrightnessValue(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBar5.ValueChanged
        SaveSetting("AutoScreen", "Filters", "BrightnessVal", TrackBar5.Value)
    End Sub
    Private Sub SaveContrastChecked(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox10.CheckedChanged
        SaveSetting("AutoScreen", "Filters", "Contrast", CheckBox10.Checked)
    End Sub
    Private Sub SaveContrastValue(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBar6.ValueChanged
        SaveSetting("AutoScreen", "Filters", "ContrastVal", TrackBar6.Value)
    End Sub
    Private Sub SaveSaturationChecked(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox11.CheckedChanged
        SaveSetting("AutoScreen", "Filters", "Saturation", CheckBox11.Checked)
    End Sub
    Private Sub SaveSaturationValue(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBar7.ValueChanged
        SaveSetting("AutoScreen", "Filters", "SaturationVal", TrackBar7.Value)
    End Sub
    Private Sub SaveHueChecked(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox13.CheckedChanged
        SaveSetting("AutoScreen", "Filters", "Hue", CheckBox13.Checked)
    End Sub
    Private Sub SaveHueValue(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBar8.ValueChanged
        SaveSetting("AutoScreen", "Filters", "HueVal", TrackBar8.Value)
    End Sub
    Private Sub PickHueColor(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button7.Click, PictureBox2.Click
        ' The dialog result is not checked. On cancel the dialog keeps its previous colour, and
        ' that colour is saved again.
        ColorD.ShowDialog()
        PictureBox2.BackColor = ColorD.Color
        ' Each channel is stored as its own string from 0 to 255.
        SaveSetting("AutoScreen", "Filters", "HueR", PictureBox2.BackColor.R.ToString)
        SaveSetting("AutoScreen", "Filters", "HueG", PictureBox2.BackColor.G.ToString)
        SaveSetting("AutoScreen", "Filters", "HueB", PictureBox2.BackColor.B.ToString)

    End Sub
    ''' <summary>
    ''' The raw value is saved before a zero is raised to 1. The label therefore never shows 0%.
    ''' </summary>
    Private Sub SaveJpegQuality(ByVal sender As Object, ByVal e As System.EventArgs) Handles ScrollTrack.ValueChanged
        SaveSetting("AutoScreen", "Main", "Jpeg", ScrollTrack.Value)
        If ScrollTrack.Value = 0 Then ScrollTrack.Value = 1
        FetchTranslation("Picture", 4)
        StatusLabel.Text = _translatedText & " " & ScrollTrack.Value.ToString & "%"
    End Sub
    Private Sub SaveNegativeSetting(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox6.CheckedChanged
        SaveSetting("AutoScreen", "Filters", "Negative", CheckBox6.Checked)
    End Sub
    Private Sub SaveEmbossSetting(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox7.CheckedChanged
        SaveSetting("AutoScreen", "Filters", "Emboss", CheckBox7.Checked)
    End Sub
    Private Sub SaveFocusRestorationSetting(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox12.CheckedChanged
        SaveSetting("AutoScreen", "Filters", "FocusRestoration", CheckBox12.Checked)
    End Sub
    Private Sub SaveSharpenSetting(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox4.CheckedChanged
        SaveSetting("AutoScreen", "Filters", "Sharpen", CheckBox4.Checked)
    End Sub
    Private Sub OpenAuthorSite(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        On Error Resume Next
        System.Diagnostics.Process.Start("http://author-site.example")
    End Sub

    Private Sub OpenAuthorEmail(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        On Error Resume Next
        System.Diagnostics.Process.Start("mailto:author@author-site.example")
    End Sub
    Private Sub RestoreOnLeftClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Tray.MouseDown
        ' This reads the live Control.MouseButtons state, not the button carried by the event.
        If MouseButtons = System.Windows.Forms.MouseButtons.Left Then RestoreWindow()
    End Sub
    Public Sub RestoreWindow()
        ' Nothing happens while the form is disabled. That happens while the dialog form has
        ' control.
        If Enabled = True Then
            ' This branch is for a maximized window. The saved position is applied both before and
            ' after switching to Normal, because the state change moves the window.
            If WindowState <> FormWindowState.Normal And WindowState <> FormWindowState.Minimized Then
                CreateControl()
                ' Registry values come back as strings and are converted to Integer on assignment.
                ' The current position is the default when no value is stored.
                Top = GetSetting("AutoScreen", "Main", "Top", Me.Top)
                Left = GetSetting("AutoScreen", "Main", "Left", Me.Left)
                Show()
                Activate()
                WindowState = FormWindowState.Normal
                Top = GetSetting("AutoScreen", "Main", "Top", Me.Top)
                Left = GetSetting("AutoScreen", "Main", "Left", Me.Left)
            ElseIf WindowState = FormWindowState.Minimized Then
                CreateControl()
                WindowState = FormWindowState.Normal
                Activate()
            Else
                Top = GetSetting("AutoScreen", "Main", "Top", Me.Top)
                Left = GetSetting("AutoScreen", "Main", "Left", Me.Left)
                WindowState = FormWindowState.Normal
                CreateControl()
                Show()
                Focus()
            End If
            Activate()
            ShowInTaskbar = True
        End If
    End Sub
    Private Sub ToggleTimer(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuDisable.Click
        ' The timer, tray icon and menu caption are switched together so the menu always describes
        ' the opposite action.
        If PollTimer.Enabled Then
            PollTimer.Stop()
            PollTimer.Enabled = False
            Tray.Icon = Image3.Icon
            FetchTranslation("Menu", 4)
            MenuDisable.Text = _translatedText
        Else
            PollTimer.Start()
            PollTimer.Enabled = True
            Tray.Icon = Image1.Icon
            FetchTranslation("Menu", 3)
            MenuDisable.Text = _translatedText
        End If
        ' If the refresh timer is running, toggling also stops it through Stop2 and sets
        ' _autoStopEnabled.
        If RefreshTimer.Enabled Then
            _autoStopEnabled = True
            Stop2()
        End If
    End Sub
    Private Sub ExitApplication(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditMenuItem.Click
        ' The resize fields are written here because End stops the program at once. Any later save
        ' step would never run.
        SaveSetting("AutoScreen", "Filters", "ResizeX", SizeTextBox.Text)
        SaveSetting("AutoScreen", "Filters", "ResizeY", NameTextBox.Text)
        ' The tray icon is hidden first so it does not stay in the notification area after the
        ' process ends.
        Tray.Visible = False
        End
    End Sub

    Private Sub RestoreFromMenu(ByVal sender As Object, ByVal e As System.EventArgs) Handles ViewMenuItem.Click
        RestoreWindow()
    End Sub
    Public Sub MinimizeToTray()
        ' The load routine runs explicitly while the form is hidden, so settings apply even if the
        ' window is never shown. The splash form is disposed only after that.
        Visible = False
        InitializeForm(Me, EventArgs.Empty)
        CreateControl()

        AppHost.GetForms().GetSplashForm().Dispose()

    End Sub

    Private Sub ActivateFromTaskbar(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' While the main form is disabled behind the dialog form, activating the main form passes
        ' focus on to the dialog.
        If AppHost.GetForms().GetDialogForm().Visible = True And Me.Enabled = False Then AppHost.GetForms().GetDialogForm().Activate()
    End Sub

    Private Sub HandleFormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only a user close is turned into hide-to-tray. Shutdown and other close reasons let the
        ' form close normally.
        If e.CloseReason = CloseReason.UserClosing Then
            SavePositionAndHide(Me, EventArgs.Empty)
            e.Cancel = True
        End If
    End Sub
    Private Sub InitializeForm(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each failing step is skipped and loading continues, so one bad registry value does not
        ' stop startup.
        On Error Resume Next
        _isLoading = False
        _versionNumber = "5.1"

        Text = "AutoScreen .NET " & _versionNumber & " from Sample Author"
        Tray.Icon = Image1.Icon
        Tray.Text = "AutoScreen .NET " & _versionNumber & ControlChars.CrLf & "author-site.example"
        _currentProcess = Process.GetCurrentProcess
        If Application.StartupPath.ToString = "" Then Application.Restart()
        SaveDialog.InitialDirectory = Application.StartupPath
        ' The maximum is set before the minimum so the minimum never exceeds the maximum when it
        ' is assigned. The limits are 8,000,000 and 3,000,000 bytes.
        System.Diagnostics.Process.GetCurrentProcess.MaxWorkingSet = CType(8000000, IntPtr)
        System.Diagnostics.Process.GetCurrentProcess.MinWorkingSet = CType(3000000, IntPtr)
        ClampWindowPosition()
        LoadSettings2()
        System.GC.Collect()
    End Sub
    Public Sub ClampWindowPosition()
        On Error Resume Next
        ' Only a Normal window is checked. A minimized window reports off-screen negative
        ' coordinates, which must not be saved. A negative edge is reset to 100 and stored, so the
        ' next restore uses it.
        If WindowState = FormWindowState.Normal Then
            If Me.Top < 0 Then
                Me.Top = 100
                SaveSetting("AutoScreen", "Main", "Top", "100")
            End If
            If Left < 0 Then
                Me.Left = 100
                SaveSetting("AutoScreen", "Main", "Left", "100")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Loads the watermark into the shared GflAx object only to read its size, then frees it. It
    ''' must not run while a screenshot is loaded there, because that image would be replaced.
    ''' </summary>
    Public Sub LoadWatermarkImage()
        On Error Resume Next
        If File.Exists(OpenFileDialog1.FileName) Then
            _imageControl.LoadBitmap(OpenFileDialog1.FileName)
            _imageWidth = _imageControl.width
            _imageHeight = _imageControl.height
            WatermarkBox.ImageLocation = OpenFileDialog1.FileName
            _imageControl.FreeBitmap()
            System.GC.Collect()
        End If
    End Sub
    Public Sub DrawWatermarkTopLeft()
        _imageControl.DrawImage(OpenFileDialog1.FileName.ToString, Convert.ToInt32(MarginUpDown.Value), Convert.ToInt32(MarginUpDown.Value))
    End Sub
    Public Sub DrawWatermarkBottomLeft()
        ' The Y position is image height minus watermark height minus offset. For a 768-high shot,
        ' a 50-high mark and offset 10 this is 708. _imageHeight must already hold the mark's size
        ' from LoadWatermarkImage.
        _imageControl.DrawImage(OpenFileDialog1.FileName.ToString, Convert.ToInt32(MarginUpDown.Value), Convert.ToInt32(_imageControl.height - _imageHeight - MarginUpDown.Value))
    End Sub
    Public Sub DrawWatermarkTopRight()
        ' Right alignment works the same way. A 1024-wide shot, a 100-wide mark and offset 10 give
        ' x = 914.
        _imageControl.DrawImage(OpenFileDialog1.FileName.ToString, Convert.ToInt32(_imageControl.width - _imageWidth - MarginUpDown.Value), Convert.ToInt32(MarginUpDown.Value))
    End Sub
    Public Sub DrawWatermarkBottomRight()
        _imageControl.DrawImage(OpenFileDialog1.FileName.ToString, Convert.ToInt32(_imageControl.width - _imageWidth - MarginUpDown.Value), Convert.ToInt32(_imageControl.height - _imageHeight - MarginUpDown.Value))
    End Sub
    ''' <summary>
    ''' Builds the save path from the name template. Every placeholder is substituted before the
    ''' illegal-character pass, so the colons inside TimeOfDay become dots. For example, with
    ''' template "shot [N]" and _shotNumber 3 the name is "shot 3". The counter is incremented only
    ''' after the path is set.
    ''' </summary>
    Public Sub BuildFileName()
        _fileNameTemplate = FilterTextBox.Text
        _fileNameTemplate = Replace(_fileNameTemplate, "[T]", TimeOfDay)
        _fileNameTemplate = Replace(_fileNameTemplate, "[C]", _captionText)
        _fileNameTemplate = Replace(_fileNameTemplate, "[N]", _shotNumber)
        _fileNameTemplate = Replace(_fileNameTemplate, "[E]", _extensionText)
        _fileNameTemplate = Replace(_fileNameTemplate, "[t]", TimeOfDay)
        _fileNameTemplate = Replace(_fileNameTemplate, "[c]", _captionText)
        _fileNameTemplate = Replace(_fileNameTemplate, "[n]", _shotNumber)
        _fileNameTemplate = Replace(_fileNameTemplate, "[e]", _extensionText)
        _fileNameTemplate = Replace(_fileNameTemplate, "[Y]", Today.Year)
        _fileNameTemplate = Replace(_fileNameTemplate, "[M]", Today.Month)
        _fileNameTemplate = Replace(_fileNameTemplate, "[D]", Today.Day)
        _fileNameTemplate = Replace(_fileNameTemplate, "[y]", Today.Year)
        _fileNameTemplate = Replace(_fileNameTemplate, "[m]", Today.Month)
        _fileNameTemplate = Replace(_fileNameTemplate, "[d]", Today.Day)
        _fileNameTemplate = Replace(_fileNameTemplate, ":", ".")
        _fileNameTemplate = Replace(_fileNameTemplate, "?", ".")
        ' Backslashes are replaced only in the template. The folder prefix is added afterwards, so
        ' its separators survive.
        _fileNameTemplate = Replace(_fileNameTemplate, "\", ".")
        _fileNameTemplate = Replace(_fileNameTemplate, "|", ".")
        _fileNameTemplate = Replace(_fileNameTemplate, "/", ".")
        _fileNameTemplate = Replace(_fileNameTemplate, "<", ".")
        _fileNameTemplate = Replace(_fileNameTemplate, ">", ".")
        _fileNameTemplate = Replace(_fileNameTemplate, "*", ".")
        _fileNameTemplate = PathTextBox.Text & _fileNameTemplate
        ' The cut to 254 characters happens before _fileSuffix is appended, so the final path can
        ' be longer than 254 by the suffix length.
        If Len(_fileNameTemplate) >= 254 Then _fileNameTemplate = Strings.Left(_fileNameTemplate, 254)
        _lastFilePath = _fileNameTemplate.ToString & _fileSuffix.ToString
        _shotNumber = _shotNumber + 1
    End Sub
    Private Sub SaveF12Setting(ByVal sender As Object, ByVal e As System.EventArgs) Handles LockCheck.CheckedChanged
        SaveSetting("AutoScreen", "Main", "F12", LockCheck.Checked)
        _f12Pressed = True
    End Sub
    Private Sub OpenHelpPage(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles HistoryLink.LinkClicked
        On Error Resume Next
        FetchTranslation("Other", 3)
        System.Diagnostics.Process.Start(Application.StartupPath & "\" & _translatedText.ToString)
    End Sub

    Private Sub OpenSupportPage(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LicenseLink.LinkClicked
        On Error Resume Next
        FetchTranslation("Other", 5)
        System.Diagnostics.Process.Start(Application.StartupPath & "\" & _translatedText.ToString)
    End Sub

    Private Sub RestoreStartupPosition(ByVal sender As Object, ByVal e As System.EventArgs) Handles ClockTimer.Tick
        ' The window is restored only when FRun1 is stored as "0". A missing value defaults to
        ' "1", and the block is skipped.
        If GetSetting("AutoScreen", "Main", "FRun1", "1") = "0" Then
            WindowState = FormWindowState.Minimized
            Visible = True
            WindowState = FormWindowState.Minimized
            Show()
            WindowState = FormWindowState.Minimized
            Focus()
            WindowState = FormWindowState.Minimized
            ShowInTaskbar = True
            ' The repeated Minimized assignments around Show and Focus end in Normal. Position is
            ' read from the registry and then clamped, so a negative saved spot is reset.
            WindowState = FormWindowState.Normal
            Focus()
            Top = GetSetting("AutoScreen", "Main", "Top", Top)
            Left = GetSetting("AutoScreen", "Main", "Left", Left)
            ClampWindowPosition()
        End If
        ' The timer is switched off so this routine runs only once.
        ClockTimer.Enabled = False
        ClockTimer.Stop()
    End Sub
    Private Sub OpenBlogSite(ByVal sender As Object, ByVal e As System.EventArgs) Handles BannerBox.Click
        On Error Resume Next
        System.Diagnostics.Process.Start("http://journal.example")
    End Sub

    Private Sub HideBorder(ByVal sender As Object, ByVal e As System.EventArgs) Handles BannerBox.MouseLeave
        BannerBox.BorderStyle = BorderStyle.None
    End Sub

    Private Sub ShowBorder(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BannerBox.MouseMove
        If BannerBox.BorderStyle <> BorderStyle.FixedSingle Then BannerBox.BorderStyle = BorderStyle.FixedSingle
    End Sub
    Private Sub HideBorderOnLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If BannerBox.BorderStyle = BorderStyle.FixedSingle Then BannerBox.BorderStyle = BorderStyle.None
    End Sub

    Private Sub ToggleMenuText(ByVal sender As Object, ByVal e As System.EventArgs) Handles RowContextMenu.Popup
        If PollTimer.Enabled Then
            FetchTranslation("Menu", 3)
            MenuDisable.Text = _translatedText
        Else
            FetchTranslation("Menu", 4)
            MenuDisable.Text = _translatedText
        End If
    End Sub

    Private Sub SaveA4TechSetting(ByVal sender As Object, ByVal e As System.EventArgs) Handles ShowCheck.CheckedChanged
        ' The write is skipped until _settingsLoaded is set. Setting the box from stored values
        ' during loading then does not write them back.
        If _settingsLoaded Then SaveSetting("AutoScreen", "Main", "A4Tech", ShowCheck.Checked)
    End Sub

    Private Sub SaveCursorCSetting(ByVal sender As Object, ByVal e As System.EventArgs) Handles EnableOption.CheckedChanged
        If _settingsLoaded Then SaveSetting("AutoScreen", "Main", "CursorC", EnableOption.Checked)
    End Sub

    Private Sub SavePrefixSetting(ByVal sender As Object, ByVal e As System.EventArgs) Handles FilterTextBox.TextChanged
        ' This uses _isLoaded, a different flag from the one guarding the other Main checkboxes.
        If _isLoaded Then
            SaveSetting("AutoScreen", "Main", "Prefix", FilterTextBox.Text)
        End If
    End Sub

    Private Sub OpenLastScreenshot(ByVal sender As Object, ByVal e As System.EventArgs) Handles FileMenuItem.Click
        On Error Resume Next
        ' The editor is launched only if the last saved file still exists.
        If Microsoft.VisualBasic.FileIO.FileSystem.FileExists(_lastFilePath) Then
            ' The screenshot path is wrapped in quotes so spaces in it survive the command line.
            ' Shell returns without waiting for the editor.
            Shell(AppHost.GetForms().GetAutoshotForm().EditorPathTextBox.Text & " " & Chr(34) & _lastFilePath & Chr(34), AppWinStyle.NormalFocus, False)
        End If
    End Sub

    Private Sub ShowInfoMessage(ByVal sender As Object, ByVal e As System.EventArgs) Handles BrowseButton.Click
        FetchTranslation("Other", 7)
        MsgBox(_translatedText, MsgBoxStyle.Information, BrowseButton.Text)
    End Sub

    Private Sub SelectWatermark(ByVal sender As Object, ByVal e As System.EventArgs) Handles WatermarkButton.Click
        OpenFileDialog1.Filter = "*.png; *.bmp; *.jpg; *.gif; *.tif | *.png; *.bmp; *.jpg; *.tif; *.jpeg; *.tiff; *.gif"
        OpenFileDialog1.ShowDialog()
        ' The path is stored only for an existing file. A cancelled dialog leaves the previous
        ' choice in place.
        If File.Exists(OpenFileDialog1.FileName) Then
            WatermarkTextBox.Text = OpenFileDialog1.FileName
            SaveSetting("AutoScreen", "Main", "Watermark", OpenFileDialog1.FileName)
        End If
        LoadWatermarkImage()
    End Sub

    Private Sub SaveResizeSetting(ByVal sender As Object, ByVal e As System.EventArgs) Handles EnableCheck.CheckedChanged
        SaveSetting("AutoScreen", "Filters", "Resize", EnableCheck.Checked)
    End Sub

    Private Sub SaveWatermarkEnabled(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptionCheck.CheckedChanged
        SaveSetting("AutoScreen", "Main", "WaterEnabled", Me.OptionCheck.Checked)
    End Sub

    Private Sub SaveLeftDownSetting(ByVal sender As Object, ByVal e As System.EventArgs) Handles FirstRadio.CheckedChanged
        SaveSetting("AutoScreen", "Main", "LeftDown", FirstRadio.Checked)
    End Sub

    Private Sub SaveLeftUpSetting(ByVal sender As Object, ByVal e As System.EventArgs) Handles ThirdRadio.CheckedChanged
        SaveSetting("AutoScreen", "Main", "LeftUp", ThirdRadio.Checked)
    End Sub

    Private Sub SaveRightDownSetting(ByVal sender As Object, ByVal e As System.EventArgs) Handles RightDownRadio.CheckedChanged
        SaveSetting("AutoScreen", "Main", "RightDown", RightDownRadio.Checked)
    End Sub

    Private Sub SaveRightUpSetting(ByVal sender As Object, ByVal e As System.EventArgs) Handles SecondRadio.CheckedChanged
        SaveSetting("AutoScreen", "Main", "RightUp", SecondRadio.Checked)
    End Sub

    Private Sub SaveWatermarkLeft(ByVal sender As Object, ByVal e As System.EventArgs) Handles MarginUpDown.ValueChanged
        SaveSetting("AutoScreen", "Main", "WaterMarkLeft", MarginUpDown.Value)
    End Sub

    Private Sub SaveResizeX(ByVal sender As Object, ByVal e As System.EventArgs) Handles SizeTextBox.TextChanged
        On Error Resume Next
        SaveSetting("AutoScreen", "Filters", "ResizeX", SizeTextBox.Text)
    End Sub

    Private Sub SaveResizeY(ByVal sender As Object, ByVal e As System.EventArgs) Handles NameTextBox.TextChanged
        On Error Resume Next
        SaveSetting("AutoScreen", "Filters", "ResizeY", NameTextBox.Text)
    End Sub

    Private Sub SelectCursorFile(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExportButton.Click
        If SaveDialog.ShowDialog <> DialogResult.Cancel Then
            OutputTextBox.Text = SaveDialog.FileName
            ThumbBox.ImageLocation = SaveDialog.FileName
            SaveSetting("AutoScreen", "Main", "Cursor", SaveDialog.FileName)
        End If
    End Sub


    Private Sub ShowOptionsWindow(ByVal sender As Object, ByVal e As System.EventArgs) Handles HelpMenuItem.Click
        AppHost.GetForms().GetOptionsForm().LoadFileList()
        AppHost.GetForms().GetOptionsForm().Show()
        AppHost.GetForms().GetOptionsForm().Activate()
    End Sub
End Class
