' Handles the main window's settings controls, its tray icon and its show/hide cycle. Most control
' events write their value straight to the registry through SaveSetting under the Main or Filters
' section, and RestoreWindow, RestoreStartupPosition and ClampWindowPosition read the saved
' position back. ApplyLanguage and FetchTranslation share _languageFile and _translatedText: a
' caption is filled by fetching a section and index, then reading _translatedText.
' LoadWatermarkImage measures the mark into _watermarkWidth and _watermarkHeight, which the four
' DrawWatermark methods need. BuildFileName turns the prefix template into _lastFilePath. A user
' close only hides the form, while ExitApplication ends the process.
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

    ''' <summary>
    ''' Persists the hide-at-start choice, but only after _hideSettingLoaded is set, so filling the
    ''' checkbox from the registry at load does not write the same value back.
    ''' </summary>
    Private Sub SaveHideSetting(ByVal sender As Object, ByVal e As System.EventArgs) Handles HideAtStartCheck.CheckedChanged
        If _hideSettingLoaded Then SaveSetting("AutoScreen", "Main", "Hide", HideAtStartCheck.Checked)
    End Sub
    Private Sub SavePositionAndHide(ByVal sender As Object, ByVal e As System.EventArgs) Handles HideButton.Click
        ' The position is saved before hiding. RestoreWindow later reads these values back. Only a
        ' normal window is saved, since a minimized one reports off-screen coordinates.
        If WindowState = FormWindowState.Normal Then
            SaveSetting("AutoScreen", "Main", "Top", Top)
            SaveSetting("AutoScreen", "Main", "Left", Left)
        End If
        Visible = False
        ' Collects garbage once the window is hidden, because the form may now sit in the tray for
        ' a long time.
        System.GC.Collect()
    End Sub
    ''' <summary>
    ''' Adds or removes the program under the current user's Run key, so Windows starts it at logon.
    ''' The _isLoaded guard keeps the initial checkbox state from rewriting the key during load.
    ''' </summary>
    Private Sub ToggleAutoStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles AutoStartCheck.CheckedChanged
        If _isLoaded Then
            Dim Startup As RegistryKey
            Startup = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)
            If AutoStartCheck.Checked Then
                ' Closes the writable handle from OpenSubKey before CreateSubKey opens the key
                ' again, so only one handle is left to close at the end.
                If Startup IsNot Nothing Then Startup.Close()
                Startup = Registry.CurrentUser.CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Run")
                ' Stores the full executable path, so autostart follows wherever the program
                ' currently runs from.
                Startup.SetValue("AutoScreen", Application.ExecutablePath)
            Else
                ' Passing False means a missing value is ignored rather than raising an error.
                Startup.DeleteValue("AutoScreen", False)
            End If
            Startup.Close()
            Startup = Nothing
        End If
    End Sub
    ''' <summary>
    ''' The help file name comes from the language file (Other, 4), so each language can point at
    ''' its own help document in the startup folder.
    ''' </summary>
    Private Sub OpenHelpFile(ByVal sender As Object, ByVal e As System.EventArgs) Handles HelpFileButton.Click
        FetchTranslation("Other", 4)
        On Error Resume Next
        ' Process.Start opens the file with its associated program, and On Error Resume Next drops
        ' any failure silently, such as a missing file.
        System.Diagnostics.Process.Start(Application.StartupPath & "\" & _translatedText.ToString)
    End Sub

    ''' <summary>
    ''' Hides the main window and preselects the current language in the language form's list, so
    ''' the user starts from the active choice.
    ''' </summary>
    Private Sub ShowLanguageForm(ByVal sender As Object, ByVal e As System.EventArgs) Handles LanguageButton.Click
        Hide()
        On Error Resume Next
        AppHost.Forms.LanguageForm.LanguageList.SelectedItem = LanguageTextBox.Text
        AppHost.Forms.LanguageForm.Show()
        AppHost.Forms.LanguageForm.Focus()
    End Sub
    ''' <summary>
    ''' Reloads every visible caption from the language file named on the language form's label,
    ''' then makes the tray icon visible. Run it after a language is chosen or at startup, before
    ''' text that depends on _languageFile is shown.
    ''' </summary>
    Public Sub ApplyLanguage()
        _languageFile = AppHost.Forms.LanguageForm.LanguageFileLabel.Text
        LanguageTextBox.Text = GetResourceText("About", 7)
        ' The language file decides whether the banner appears. Only the exact string "1" shows
        ' it.
        If GetResourceText("Other", 6) = "1" Then
            BannerBox.Visible = True
        Else
            BannerBox.Visible = False
        End If
        TabControl1.TabPages(0).Text = GetResourceText("Picture", 1)
        SaveFolderLabel.Text = GetResourceText("Picture", 2)
        FormatLabel.Text = GetResourceText("Picture", 3)
        ' Captions that show a live value keep the number after the translated text. Quality 85
        ' with the text "Quality" gives "Quality 85%".
        JpegQualityLabel.Text = GetResourceText("Picture", 4) & " " & JpegQualityTrack.Value.ToString & "%"
        ResizeCheck.Text = GetResourceText("Picture", 5)
        PrefixLabel.Text = GetResourceText("Picture", 6)
        TabControl1.TabPages(1).Text = GetResourceText("Effects", 1)
        SharpenCheck.Text = GetResourceText("Effects", 2)
        SmoothCheck.Text = GetResourceText("Effects", 3)
        NegativeCheck.Text = GetResourceText("Effects", 4)
        EmbossCheck.Text = GetResourceText("Effects", 5)
        BrightnessCheck.Text = GetResourceText("Effects", 6)
        ContrastCheck.Text = GetResourceText("Effects", 7)
        SaturationCheck.Text = GetResourceText("Effects", 8)
        FocusRestorationCheck.Text = GetResourceText("Effects", 9)
        HueCheck.Text = GetResourceText("Effects", 10)
        HuePercentLabel.Text = GetResourceText("Effects", 11)
        HueColorButton.Text = GetResourceText("Effects", 12)
        TabControl1.TabPages(2).Text = GetResourceText("Settings", 1)
        AltSCheck.Text = GetResourceText("Settings", 2)
        LanguageButton.Text = GetResourceText("Settings", 3)
        AutoStartCheck.Text = GetResourceText("Settings", 4)
        HideAtStartCheck.Text = GetResourceText("Settings", 5)
        WatermarkCheck.Text = GetResourceText("Settings", 6)
        MarginLabel.Text = GetResourceText("Settings", 7)
        F12Check.Text = GetResourceText("Settings", 8)
        CursorCheck.Text = GetResourceText("Settings", 10)
        TimedShotsButton.Text = GetResourceText("Settings", 15)
        TabControl1.TabPages(3).Text = GetResourceText("Buttons", 1)
        HelpFileButton.Text = GetResourceText("Buttons", 2)
        ExitButton.Text = GetResourceText("Buttons", 3)
        HideButton.Text = GetResourceText("Buttons", 4)
        OpenMenuItem.Text = GetResourceText("Menu", 1)
        BrowserMenuItem.Text = GetResourceText("Menu", 2)
        IntroLabel.Text = GetResourceText("Other", 1)
        LicenseLink.Text = GetResourceText("About", 4)
        VersionLabel.Text = GetResourceText("About", 1) & " " & _versionNumber & ControlChars.CrLf & _
        "AutoScreen .NET © " & GetResourceText("About", 9) & ", 2005-2008"
        HistoryLink.Text = GetResourceText("About", 2)
        AboutLabel.Text = GetResourceText("About", 3)
        LicenseLink.Text = GetResourceText("About", 4)
        SiteLabel.Text = GetResourceText("About", 5)
        MailLabel.Text = GetResourceText("About", 6)
        ' The result is not used directly. The next line reads _translatedText, so this relies on
        ' GetResourceText leaving entry About 8 there.
        GetResourceText("About", 8)
        ' The language file stores line breaks as the two characters backslash and n. They are
        ' turned into real CR LF pairs before being appended to the about text.
        _translatedText = _translatedText.Replace("\n", ControlChars.CrLf)
        AboutLabel.Text += ControlChars.CrLf & _translatedText
        IcqTextBox.Text = "123456789"
        ' The editor menu caption combines the translated prefix with the editor name saved by the
        ' editor form, which defaults to MSPaint.
        EditorMenuItem.Text = GetResourceText("Menu", 6) & " " & GetSetting("AutoScreen", "Editor", "Name", "MSPaint")
        ' Menu 3 is the caption while polling runs and Menu 4 while it is stopped. ToggleTimer and
        ' ToggleMenuText use the same mapping.
        If PollTimer.Enabled Then MenuDisable.Text = GetResourceText("Menu", 3) Else MenuDisable.Text = GetResourceText("Menu", 4)
        ExitMenuItem.Text = GetResourceText("Menu", 5)
        TemplateHelpButton.Text = GetResourceText("Picture", 7)
        WatermarkGroup.Text = GetResourceText("Frames", 1)
        SaveGroup.Text = GetResourceText("Frames", 2)
        ProgramGroup.Text = GetResourceText("Frames", 3)
        AppHost.Forms.EditorForm.Text = GetResourceText("Frames", 4)
        AppHost.Forms.EditorForm.EditorPathLabel.Text = GetResourceText("Settings", 11)
        AppHost.Forms.EditorForm.EditorNameLabel.Text = GetResourceText("Settings", 12)
        AppHost.Forms.EditorForm.AutoEditCheck.Text = GetResourceText("Settings", 14)
        AppHost.Forms.EditorForm.IntervalLabel.Text = GetResourceText("Autoshots", 6)
        AppHost.Forms.EditorForm.StopCountLabel.Text = GetResourceText("Autoshots", 7)

        ' Like the JPEG label, the percent checkbox carries the current PercentTrack value after
        ' its translated text.
        PercentCheck.Text = GetResourceText("Effects", 13) & " " & PercentTrack.Value.ToString & "%"
        AllMonitorsCheck.Text = GetResourceText("Settings", 13)
        ClipboardCheck.Text = GetResourceText("Settings", 16)
        FileCheck.Text = GetResourceText("Settings", 17)
        EditorButton.Text = GetResourceText("Settings", 18)
        Tray.Visible = True
    End Sub

    ''' <summary>
    ''' Loads the language file again on every call, then reads one entry into _translatedText.
    ''' Because errors are ignored, a failed lookup leaves _translatedText holding whatever the
    ''' previous call put there.
    ''' </summary>
    Public Sub FetchTranslation(ByVal section As String, ByVal index As Integer)
        On Error Resume Next
        _translator.LoadLanguage(_languageFile)
        _translatedText = _translator.GetString(section, index)
    End Sub
    ''' <summary>
    ''' The filter handlers below have no load guard. Each one writes its registry value every time
    ''' its control changes, including when settings are first loaded into it.
    ''' </summary>
    Private Sub SaveBrightnessChecked(ByVal sender As Object, ByVal e As System.EventArgs) Handles BrightnessCheck.CheckedChanged
        SaveSetting("AutoScreen", "Filters", "Brightness", BrightnessCheck.Checked)
    End Sub

    Private Sub SaveBrightnessValue(ByVal sender As Object, ByVal e As System.EventArgs) Handles BrightnessTrack.ValueChanged
        SaveSetting("AutoScreen", "Filters", "BrightnessVal", BrightnessTrack.Value)
    End Sub
    Private Sub SaveContrastChecked(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContrastCheck.CheckedChanged
        SaveSetting("AutoScreen", "Filters", "Contrast", ContrastCheck.Checked)
    End Sub
    Private Sub SaveContrastValue(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContrastTrack.ValueChanged
        SaveSetting("AutoScreen", "Filters", "ContrastVal", ContrastTrack.Value)
    End Sub
    Private Sub SaveSaturationChecked(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaturationCheck.CheckedChanged
        SaveSetting("AutoScreen", "Filters", "Saturation", SaturationCheck.Checked)
    End Sub
    Private Sub SaveSaturationValue(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaturationTrack.ValueChanged
        SaveSetting("AutoScreen", "Filters", "SaturationVal", SaturationTrack.Value)
    End Sub
    Private Sub SaveHueChecked(ByVal sender As Object, ByVal e As System.EventArgs) Handles HueCheck.CheckedChanged
        SaveSetting("AutoScreen", "Filters", "Hue", HueCheck.Checked)
    End Sub
    Private Sub SaveHueValue(ByVal sender As Object, ByVal e As System.EventArgs) Handles HueTrack.ValueChanged
        SaveSetting("AutoScreen", "Filters", "HueVal", HueTrack.Value)
    End Sub
    ''' <summary>
    ''' Shared by the button and the colour swatch. The dialog result is not checked, and a
    ''' cancelled dialog keeps its previous Color, so the same RGB values are stored again.
    ''' </summary>
    Private Sub PickHueColor(ByVal sender As Object, ByVal e As System.EventArgs) Handles HueColorButton.Click, HueColorBox.Click
        HueColorDialog.ShowDialog()
        HueColorBox.BackColor = HueColorDialog.Color
        ' Each colour channel is saved as its own 0–255 string value rather than as one packed
        ' colour.
        SaveSetting("AutoScreen", "Filters", "HueR", HueColorBox.BackColor.R.ToString)
        SaveSetting("AutoScreen", "Filters", "HueG", HueColorBox.BackColor.G.ToString)
        SaveSetting("AutoScreen", "Filters", "HueB", HueColorBox.BackColor.B.ToString)

    End Sub
    ''' <summary>
    ''' Saves first and clamps afterwards. Moving the track to 0 stores 0, then setting Value to 1
    ''' raises ValueChanged again, and that second run stores 1 and redraws the label.
    ''' </summary>
    Private Sub SaveJpegQuality(ByVal sender As Object, ByVal e As System.EventArgs) Handles JpegQualityTrack.ValueChanged
        SaveSetting("AutoScreen", "Main", "Jpeg", JpegQualityTrack.Value)
        If JpegQualityTrack.Value = 0 Then JpegQualityTrack.Value = 1
        FetchTranslation("Picture", 4)
        JpegQualityLabel.Text = _translatedText & " " & JpegQualityTrack.Value.ToString & "%"
    End Sub
    Private Sub SaveNegativeSetting(ByVal sender As Object, ByVal e As System.EventArgs) Handles NegativeCheck.CheckedChanged
        SaveSetting("AutoScreen", "Filters", "Negative", NegativeCheck.Checked)
    End Sub
    Private Sub SaveEmbossSetting(ByVal sender As Object, ByVal e As System.EventArgs) Handles EmbossCheck.CheckedChanged
        SaveSetting("AutoScreen", "Filters", "Emboss", EmbossCheck.Checked)
    End Sub
    Private Sub SaveFocusRestorationSetting(ByVal sender As Object, ByVal e As System.EventArgs) Handles FocusRestorationCheck.CheckedChanged
        SaveSetting("AutoScreen", "Filters", "FocusRestoration", FocusRestorationCheck.Checked)
    End Sub
    Private Sub SaveSharpenSetting(ByVal sender As Object, ByVal e As System.EventArgs) Handles SharpenCheck.CheckedChanged
        SaveSetting("AutoScreen", "Filters", "Sharpen", SharpenCheck.Checked)
    End Sub
    Private Sub OpenAuthorSite(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles SiteLink.LinkClicked
        On Error Resume Next
        System.Diagnostics.Process.Start("http://author-site.example")
    End Sub

    Private Sub OpenAuthorEmail(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles MailLink.LinkClicked
        On Error Resume Next
        System.Diagnostics.Process.Start("mailto:author@author-site.example")
    End Sub
    ''' <summary>
    ''' Only a left click restores the window. The right button is left to the tray context menu.
    ''' </summary>
    Private Sub RestoreOnLeftClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Tray.MouseDown
        If MouseButtons = System.Windows.Forms.MouseButtons.Left Then RestoreWindow()
    End Sub
    ''' <summary>
    ''' Brings the window back from any state, and does nothing while the form is disabled. The
    ''' first branch covers a maximized window, the second a minimized one. The last branch covers a
    ''' normal-state window, which includes a window hidden by SavePositionAndHide.
    ''' </summary>
    Public Sub RestoreWindow()
        If Enabled = True Then
            If WindowState <> FormWindowState.Normal And WindowState <> FormWindowState.Minimized Then
                CreateControl()
                ' The saved Top and Left are strings from the registry and are converted to
                ' integers here. The current position is the default when nothing has been saved.
                Top = GetSetting("AutoScreen", "Main", "Top", Me.Top)
                Left = GetSetting("AutoScreen", "Main", "Left", Me.Left)
                Show()
                Activate()
                WindowState = FormWindowState.Normal
                ' The position is applied again after the switch to Normal, because restoring from
                ' maximized puts the window back at its pre-maximize bounds.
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
            ' Restoring always puts the window back on the taskbar.
            ShowInTaskbar = True
        End If
    End Sub
    ''' <summary>
    ''' Starts or stops the polling timer and swaps the tray icon and menu caption to match, so the
    ''' icon shows at a glance whether capture is active.
    ''' </summary>
    Private Sub ToggleTimer(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuDisable.Click
        If PollTimer.Enabled Then
            PollTimer.Stop()
            PollTimer.Enabled = False
            Tray.Icon = TrayOffIcon.Icon
            FetchTranslation("Menu", 4)
            MenuDisable.Text = _translatedText
        Else
            PollTimer.Start()
            PollTimer.Enabled = True
            Tray.Icon = TrayIdleIcon.Icon
            FetchTranslation("Menu", 3)
            MenuDisable.Text = _translatedText
        End If
        ' If the timed-shot timer is running, toggling also stops it through StopTimedShots and sets
        ' _autoStopEnabled.
        If AutoShotTimer.Enabled Then
            _autoStopEnabled = True
            StopTimedShots()
        End If
    End Sub
    ''' <summary>
    ''' Saves the resize fields, hides the tray icon so it does not linger, and then ends the
    ''' process with End. This bypasses the FormClosing handler that would otherwise cancel the
    ''' close.
    ''' </summary>
    Private Sub ExitApplication(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExitMenuItem.Click
        SaveSetting("AutoScreen", "Filters", "ResizeX", ResizeWidthTextBox.Text)
        SaveSetting("AutoScreen", "Filters", "ResizeY", ResizeHeightTextBox.Text)
        Tray.Visible = False
        End
    End Sub

    Private Sub RestoreFromMenu(ByVal sender As Object, ByVal e As System.EventArgs) Handles OpenMenuItem.Click
        RestoreWindow()
    End Sub
    ''' <summary>
    ''' Runs the Load handler by hand while the form is invisible, so settings load without showing
    ''' the window, then disposes the splash form.
    ''' </summary>
    Public Sub MinimizeToTray()
        Visible = False
        InitializeForm(Me, EventArgs.Empty)
        CreateControl()

        AppHost.Forms.SplashForm.Dispose()

    End Sub

    ''' <summary>
    ''' While the form is disabled and the editor form is visible, activating the main window passes
    ''' focus to the editor instead.
    ''' </summary>
    Private Sub ActivateFromTaskbar(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If AppHost.Forms.EditorForm.Visible = True And Me.Enabled = False Then AppHost.Forms.EditorForm.Activate()
    End Sub

    ''' <summary>
    ''' Only a user close is turned into a hide plus position save. Other reasons, such as Windows
    ''' shutdown or Application.Exit, let the form close normally.
    ''' </summary>
    Private Sub HandleFormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            SavePositionAndHide(Me, EventArgs.Empty)
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' Sets the title and tray text, limits the working set, corrects the window position, then
    ''' loads settings. Every error is ignored, so a failing step does not stop the steps after it.
    ''' </summary>
    Private Sub InitializeForm(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        ' Clears _isLoading here, at the start of load.
        _isLoading = False
        _versionNumber = "5.1"

        Text = "AutoScreen .NET " & _versionNumber & " from Sample Author"
        Tray.Icon = TrayIdleIcon.Icon
        Tray.Text = "AutoScreen .NET " & _versionNumber & ControlChars.CrLf & "author-site.example"
        _currentProcess = Process.GetCurrentProcess
        ' An empty startup path would break the help, history and license paths built from it, so
        ' the application restarts instead.
        If Application.StartupPath = "" Then Application.Restart()
        CursorDialog.InitialDirectory = Application.StartupPath
        ' Caps the process working set at about 8,000,000 bytes, with a floor of about 3,000,000,
        ' keeping the resident footprint small while the program sits in the tray.
        System.Diagnostics.Process.GetCurrentProcess.MaxWorkingSet = CType(8000000, IntPtr)
        System.Diagnostics.Process.GetCurrentProcess.MinWorkingSet = CType(3000000, IntPtr)
        ' The position is corrected before LoadSettings runs.
        ClampWindowPosition()
        LoadSettings()
        System.GC.Collect()
    End Sub
    ''' <summary>
    ''' In normal state, a negative Top or Left moves that edge to 100 and saves 100. A window at
    ''' Top −40, Left 200 ends at Top 100, Left 200. Only negative values are corrected, so a window
    ''' beyond the right or bottom edge is left where it is.
    ''' </summary>
    Public Sub ClampWindowPosition()
        On Error Resume Next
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
    ''' Loads the chosen watermark into the shared _imageControl only to read its size, then frees
    ''' it. Any image already loaded in _imageControl is replaced, so call this before a shot is
    ''' loaded, not between loading and drawing.
    ''' </summary>
    Public Sub LoadWatermarkImage()
        On Error Resume Next
        If File.Exists(WatermarkDialog.FileName) Then
            _imageControl.LoadBitmap(WatermarkDialog.FileName)
            _watermarkWidth = _imageControl.width
            _watermarkHeight = _imageControl.height
            ' The preview box loads the file on its own from the path, independent of the freed
            ' bitmap.
            WatermarkBox.ImageLocation = WatermarkDialog.FileName
            _imageControl.FreeBitmap()
            System.GC.Collect()
        End If
    End Sub
    ''' <summary>
    ''' Each corner variant places the mark MarginUpDown pixels in from its two nearest edges.
    ''' _imageControl must already hold the shot, since the right and bottom offsets are computed
    ''' from its current size.
    ''' </summary>
    Public Sub DrawWatermarkTopLeft()
        _imageControl.DrawImage(WatermarkDialog.FileName, Convert.ToInt32(MarginUpDown.Value), Convert.ToInt32(MarginUpDown.Value))
    End Sub
    Public Sub DrawWatermarkBottomLeft()
        ' The Y position is image height minus watermark height minus offset. For a 768-high shot,
        ' a 50-high mark and offset 10 this is 708. _watermarkHeight must already hold the mark's size
        ' from LoadWatermarkImage.
        _imageControl.DrawImage(WatermarkDialog.FileName, Convert.ToInt32(MarginUpDown.Value), Convert.ToInt32(_imageControl.height - _watermarkHeight - MarginUpDown.Value))
    End Sub
    ''' <summary>
    ''' X is image width minus mark width minus margin. A 1024-wide shot, a 100-wide mark and a
    ''' margin of 10 give X = 914.
    ''' </summary>
    Public Sub DrawWatermarkTopRight()
        _imageControl.DrawImage(WatermarkDialog.FileName, Convert.ToInt32(_imageControl.width - _watermarkWidth - MarginUpDown.Value), Convert.ToInt32(MarginUpDown.Value))
    End Sub
    Public Sub DrawWatermarkBottomRight()
        _imageControl.DrawImage(WatermarkDialog.FileName, Convert.ToInt32(_imageControl.width - _watermarkWidth - MarginUpDown.Value), Convert.ToInt32(_imageControl.height - _watermarkHeight - MarginUpDown.Value))
    End Sub
    ''' <summary>
    ''' Expands the prefix template into the full save path. Placeholders are replaced in either
    ''' case: [T] with the time, [C] with the caption, [N] with the shot number, [E] with the
    ''' program name, and [Y], [M], [D] with today's date. For example, "shot_[N]" with _shotNumber
    ''' 7 becomes "shot_7".
    ''' </summary>
    Public Sub BuildFileName()
        _fileNameTemplate = PrefixTextBox.Text
        _fileNameTemplate = Replace(_fileNameTemplate, "[T]", TimeOfDay)
        _fileNameTemplate = Replace(_fileNameTemplate, "[C]", _captionText)
        _fileNameTemplate = Replace(_fileNameTemplate, "[N]", _shotNumber)
        _fileNameTemplate = Replace(_fileNameTemplate, "[E]", _programName)
        _fileNameTemplate = Replace(_fileNameTemplate, "[t]", TimeOfDay)
        _fileNameTemplate = Replace(_fileNameTemplate, "[c]", _captionText)
        _fileNameTemplate = Replace(_fileNameTemplate, "[n]", _shotNumber)
        _fileNameTemplate = Replace(_fileNameTemplate, "[e]", _programName)
        _fileNameTemplate = Replace(_fileNameTemplate, "[Y]", Today.Year)
        _fileNameTemplate = Replace(_fileNameTemplate, "[M]", Today.Month)
        _fileNameTemplate = Replace(_fileNameTemplate, "[D]", Today.Day)
        _fileNameTemplate = Replace(_fileNameTemplate, "[y]", Today.Year)
        _fileNameTemplate = Replace(_fileNameTemplate, "[m]", Today.Month)
        _fileNameTemplate = Replace(_fileNameTemplate, "[d]", Today.Day)
        ' Characters that Windows forbids in file names become dots. This includes the colons in
        ' the time string, so "[t]" at 14:05:09 yields "14.05.09". A backslash or slash typed in
        ' the template cannot create subfolders.
        _fileNameTemplate = Replace(_fileNameTemplate, ":", ".")
        _fileNameTemplate = Replace(_fileNameTemplate, "?", ".")
        _fileNameTemplate = Replace(_fileNameTemplate, "\", ".")
        _fileNameTemplate = Replace(_fileNameTemplate, "|", ".")
        _fileNameTemplate = Replace(_fileNameTemplate, "/", ".")
        _fileNameTemplate = Replace(_fileNameTemplate, "<", ".")
        _fileNameTemplate = Replace(_fileNameTemplate, ">", ".")
        _fileNameTemplate = Replace(_fileNameTemplate, "*", ".")
        ' The folder text is added after sanitising, so its own backslashes survive. It is joined
        ' directly to the name, so it must end with a path separator.
        _fileNameTemplate = SaveFolderTextBox.Text & _fileNameTemplate
        ' The name is cut to 254 characters before the suffix is added, so the final path can
        ' exceed 254 by the suffix length.
        If Len(_fileNameTemplate) >= 254 Then _fileNameTemplate = Strings.Left(_fileNameTemplate, 254)
        _lastFilePath = _fileNameTemplate & _fileSuffix.ToString
        ' Each call advances the counter, even if the file is never written, so numbers keep
        ' increasing across shots.
        _shotNumber = _shotNumber + 1
    End Sub
    ''' <summary>
    ''' Every change of the F12 option also sets _f12Pressed to True.
    ''' </summary>
    Private Sub SaveF12Setting(ByVal sender As Object, ByVal e As System.EventArgs) Handles F12Check.CheckedChanged
        SaveSetting("AutoScreen", "Main", "F12", F12Check.Checked)
        _f12Pressed = True
    End Sub
    Private Sub OpenHistoryFile(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles HistoryLink.LinkClicked
        On Error Resume Next
        FetchTranslation("Other", 3)
        System.Diagnostics.Process.Start(Application.StartupPath & "\" & _translatedText.ToString)
    End Sub

    Private Sub OpenLicenseFile(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LicenseLink.LinkClicked
        On Error Resume Next
        FetchTranslation("Other", 5)
        System.Diagnostics.Process.Start(Application.StartupPath & "\" & _translatedText.ToString)
    End Sub

    ''' <summary>
    ''' Runs once per start: the timer is always disabled at the end. Only when FRun1 holds "0" is
    ''' the window shown and positioned. A missing value counts as "1", which skips that block.
    ''' </summary>
    Private Sub RestoreStartupPosition(ByVal sender As Object, ByVal e As System.EventArgs) Handles StartupTimer.Tick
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
        StartupTimer.Enabled = False
        StartupTimer.Stop()
    End Sub
    Private Sub OpenBlogSite(ByVal sender As Object, ByVal e As System.EventArgs) Handles BannerBox.Click
        On Error Resume Next
        System.Diagnostics.Process.Start("http://journal.example")
    End Sub

    ''' <summary>
    ''' The banner shows a border only while the pointer is over it. Leaving the banner, or moving
    ''' over the form itself, removes the border again.
    ''' </summary>
    Private Sub HideBorder(ByVal sender As Object, ByVal e As System.EventArgs) Handles BannerBox.MouseLeave
        BannerBox.BorderStyle = BorderStyle.None
    End Sub

    Private Sub ShowBorder(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BannerBox.MouseMove
        If BannerBox.BorderStyle <> BorderStyle.FixedSingle Then BannerBox.BorderStyle = BorderStyle.FixedSingle
    End Sub
    Private Sub HideBorderOnLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If BannerBox.BorderStyle = BorderStyle.FixedSingle Then BannerBox.BorderStyle = BorderStyle.None
    End Sub

    ''' <summary>
    ''' Refreshes the enable/disable caption each time the tray menu opens, so it matches the
    ''' timer's state even if the timer was changed elsewhere.
    ''' </summary>
    Private Sub ToggleMenuText(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrayMenu.Popup
        If PollTimer.Enabled Then
            FetchTranslation("Menu", 3)
            MenuDisable.Text = _translatedText
        Else
            FetchTranslation("Menu", 4)
            MenuDisable.Text = _translatedText
        End If
    End Sub

    ''' <summary>
    ''' These two options are only persisted after _settingsLoaded is set, so loading them into the
    ''' checkboxes does not trigger a save.
    ''' </summary>
    Private Sub SaveA4TechSetting(ByVal sender As Object, ByVal e As System.EventArgs) Handles AltSCheck.CheckedChanged
        If _settingsLoaded Then SaveSetting("AutoScreen", "Main", "A4Tech", AltSCheck.Checked)
    End Sub

    Private Sub SaveCursorCSetting(ByVal sender As Object, ByVal e As System.EventArgs) Handles CursorCheck.CheckedChanged
        If _settingsLoaded Then SaveSetting("AutoScreen", "Main", "CursorC", CursorCheck.Checked)
    End Sub

    ''' <summary>
    ''' Every keystroke in the prefix box is saved once the form has loaded.
    ''' </summary>
    Private Sub SavePrefixSetting(ByVal sender As Object, ByVal e As System.EventArgs) Handles PrefixTextBox.TextChanged
        If _isLoaded Then
            SaveSetting("AutoScreen", "Main", "Prefix", PrefixTextBox.Text)
        End If
    End Sub

    ''' <summary>
    ''' Launches the configured editor with the last saved shot as its argument, quoted so paths
    ''' containing spaces stay one argument. Nothing happens if that file no longer exists.
    ''' </summary>
    Private Sub OpenLastScreenshot(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditorMenuItem.Click
        On Error Resume Next
        If Microsoft.VisualBasic.FileIO.FileSystem.FileExists(_lastFilePath) Then
            Shell(AppHost.Forms.EditorForm.EditorPathTextBox.Text & " " & Chr(34) & _lastFilePath & Chr(34), AppWinStyle.NormalFocus, False)
        End If
    End Sub

    Private Sub ShowInfoMessage(ByVal sender As Object, ByVal e As System.EventArgs) Handles TemplateHelpButton.Click
        FetchTranslation("Other", 7)
        MsgBox(_translatedText, MsgBoxStyle.Information, TemplateHelpButton.Text)
    End Sub

    ''' <summary>
    ''' The filter's text before the bar is the label shown in the dialog, and the text after it is
    ''' the pattern that selects files.
    ''' </summary>
    Private Sub SelectWatermark(ByVal sender As Object, ByVal e As System.EventArgs) Handles WatermarkButton.Click
        WatermarkDialog.Filter = "*.png; *.bmp; *.jpg; *.gif; *.tif | *.png; *.bmp; *.jpg; *.tif; *.jpeg; *.tiff; *.gif"
        WatermarkDialog.ShowDialog()
        If File.Exists(WatermarkDialog.FileName) Then
            WatermarkTextBox.Text = WatermarkDialog.FileName
            SaveSetting("AutoScreen", "Main", "Watermark", WatermarkDialog.FileName)
        End If
        ' Runs even when the dialog is cancelled. LoadWatermarkImage checks that the file exists
        ' itself, so a cancel simply re-measures the previous file.
        LoadWatermarkImage()
    End Sub

    Private Sub SaveResizeSetting(ByVal sender As Object, ByVal e As System.EventArgs) Handles ResizeCheck.CheckedChanged
        SaveSetting("AutoScreen", "Filters", "Resize", ResizeCheck.Checked)
    End Sub

    Private Sub SaveWatermarkEnabled(ByVal sender As Object, ByVal e As System.EventArgs) Handles WatermarkCheck.CheckedChanged
        SaveSetting("AutoScreen", "Main", "WaterEnabled", WatermarkCheck.Checked)
    End Sub

    ''' <summary>
    ''' Each corner radio saves its own Boolean, so the registry holds four flags rather than one
    ''' corner value.
    ''' </summary>
    Private Sub SaveLeftDownSetting(ByVal sender As Object, ByVal e As System.EventArgs) Handles LeftDownRadio.CheckedChanged
        SaveSetting("AutoScreen", "Main", "LeftDown", LeftDownRadio.Checked)
    End Sub

    Private Sub SaveLeftUpSetting(ByVal sender As Object, ByVal e As System.EventArgs) Handles LeftUpRadio.CheckedChanged
        SaveSetting("AutoScreen", "Main", "LeftUp", LeftUpRadio.Checked)
    End Sub

    Private Sub SaveRightDownSetting(ByVal sender As Object, ByVal e As System.EventArgs) Handles RightDownRadio.CheckedChanged
        SaveSetting("AutoScreen", "Main", "RightDown", RightDownRadio.Checked)
    End Sub

    Private Sub SaveRightUpSetting(ByVal sender As Object, ByVal e As System.EventArgs) Handles RightUpRadio.CheckedChanged
        SaveSetting("AutoScreen", "Main", "RightUp", RightUpRadio.Checked)
    End Sub

    ''' <summary>
    ''' The margin used by every DrawWatermark method is saved under WaterMarkLeft.
    ''' </summary>
    Private Sub SaveWatermarkLeft(ByVal sender As Object, ByVal e As System.EventArgs) Handles MarginUpDown.ValueChanged
        SaveSetting("AutoScreen", "Main", "WaterMarkLeft", MarginUpDown.Value)
    End Sub

    Private Sub SaveResizeX(ByVal sender As Object, ByVal e As System.EventArgs) Handles ResizeWidthTextBox.TextChanged
        On Error Resume Next
        SaveSetting("AutoScreen", "Filters", "ResizeX", ResizeWidthTextBox.Text)
    End Sub

    Private Sub SaveResizeY(ByVal sender As Object, ByVal e As System.EventArgs) Handles ResizeHeightTextBox.TextChanged
        On Error Resume Next
        SaveSetting("AutoScreen", "Filters", "ResizeY", ResizeHeightTextBox.Text)
    End Sub

    ''' <summary>
    ''' Unlike the watermark and hue dialogs, the result here is checked, so a cancel leaves the
    ''' text, preview and saved cursor unchanged.
    ''' </summary>
    Private Sub SelectCursorFile(ByVal sender As Object, ByVal e As System.EventArgs) Handles CursorButton.Click
        If CursorDialog.ShowDialog <> DialogResult.Cancel Then
            CursorTextBox.Text = CursorDialog.FileName
            CursorBox.ImageLocation = CursorDialog.FileName
            SaveSetting("AutoScreen", "Main", "Cursor", CursorDialog.FileName)
        End If
    End Sub


    ''' <summary>
    ''' The file list is refreshed before the browser is shown, so it reflects shots saved since it
    ''' was last opened.
    ''' </summary>
    Private Sub ShowScreenshotBrowser(ByVal sender As Object, ByVal e As System.EventArgs) Handles BrowserMenuItem.Click
        AppHost.Forms.ScreenshotBrowserForm.LoadFileList()
        AppHost.Forms.ScreenshotBrowserForm.Show()
        AppHost.Forms.ScreenshotBrowserForm.Activate()
    End Sub
End Class
