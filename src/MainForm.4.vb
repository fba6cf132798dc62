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
        If _hideOnStart Then SaveSetting("AutoScreen", "Main", "Hide", GetCheckBox2().Checked)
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
            If GetHideCheck().Checked Then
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
        AppHost.GetForms().GetLanguageForm().ListBox1.SelectedItem = GetStatusTextBox().Text
        AppHost.GetForms().GetLanguageForm().Show()
        AppHost.GetForms().GetLanguageForm().Focus()
    End Sub
    Public Sub ApplyLanguage()
        _languageName = AppHost.GetForms().GetLanguageForm().Label2.Text
        GetStatusTextBox().Text = GetResourceText("About", 7)
        ' The banner is shown only when the language entry is exactly "1".
        If GetResourceText("Other", 6) = "1" Then
            GetBannerBox().Visible = True
        Else
            GetBannerBox().Visible = False
        End If
        GetTabControl1().TabPages(0).Text = GetResourceText("Picture", 1)
        GetPathLabel().Text = GetResourceText("Picture", 2)
        GetComboLabel().Text = GetResourceText("Picture", 3)
        GetStatusLabel().Text = GetResourceText("Picture", 4) & " " & GetScrollTrack().Value.ToString & "%"
        GetEnableCheck().Text = GetResourceText("Picture", 5)
        GetFilterLabel().Text = GetResourceText("Picture", 6)
        GetTabControl1().TabPages(1).Text = GetResourceText("Effects", 1)
        GetCheckBox4().Text = GetResourceText("Effects", 2)
        GetCheckBox5().Text = GetResourceText("Effects", 3)
        GetCheckBox6().Text = GetResourceText("Effects", 4)
        GetCheckBox7().Text = GetResourceText("Effects", 5)
        GetCheckBox9().Text = GetResourceText("Effects", 6)
        GetCheckBox10().Text = GetResourceText("Effects", 7)
        GetCheckBox11().Text = GetResourceText("Effects", 8)
        GetCheckBox12().Text = GetResourceText("Effects", 9)
        GetCheckBox13().Text = GetResourceText("Effects", 10)
        GetLabel8().Text = GetResourceText("Effects", 11)
        GetButton7().Text = GetResourceText("Effects", 12)
        GetTabControl1().TabPages(2).Text = GetResourceText("Settings", 1)
        GetShowCheck().Text = GetResourceText("Settings", 2)
        GetSettingsOption3().Text = GetResourceText("Settings", 3)
        GetHideCheck().Text = GetResourceText("Settings", 4)
        GetCheckBox2().Text = GetResourceText("Settings", 5)
        GetOptionCheck().Text = GetResourceText("Settings", 6)
        GetSettingsOption7().Text = GetResourceText("Settings", 7)
        GetLockCheck().Text = GetResourceText("Settings", 8)
        GetEnableOption().Text = GetResourceText("Settings", 10)
        GetCloseButton().Text = GetResourceText("Settings", 15)
        GetTabControl1().TabPages(3).Text = GetResourceText("Buttons", 1)
        GetCancelButton().Text = GetResourceText("Buttons", 2)
        GetHelpButton().Text = GetResourceText("Buttons", 3)
        GetOkButton().Text = GetResourceText("Buttons", 4)
        GetViewMenuItem().Text = GetResourceText("Menu", 1)
        GetHelpMenuItem().Text = GetResourceText("Menu", 2)
        GetLabel11().Text = GetResourceText("Other", 1)
        GetAboutLabel4().Text = GetResourceText("About", 4)
        GetLabel13().Text = GetResourceText("About", 1) & " " & _versionNumber & ControlChars.CrLf & _
        "AutoScreen .NET © " & GetResourceText("About", 9) & ", 2005-2008"
        GetAboutTitle().Text = GetResourceText("About", 2)
        GetAboutText().Text = GetResourceText("About", 3)
        GetAboutLabel4().Text = GetResourceText("About", 4)
        GetLabel15().Text = GetResourceText("About", 5)
        GetLabel16().Text = GetResourceText("About", 6)
        GetResourceText("About", 8)
        ' Literal "\n" sequences in the translated text become real line breaks.
        _translatedText = _translatedText.Replace("\n", ControlChars.CrLf)
        GetAboutText().Text += ControlChars.CrLf & _translatedText
        GetContactLabel().Text = "123456789"
        GetFileMenuItem().Text = GetResourceText("Menu", 6) & " " & GetSetting("AutoScreen", "Editor", "Name", "MSPaint")
        ' The menu caption follows the poll timer state. It must stay in step with ToggleTimer and
        ' ToggleMenuText.
        If GetPollTimer().Enabled Then GetMenuDisable().Text = GetResourceText("Menu", 3) Else GetMenuDisable().Text = GetResourceText("Menu", 4)
        GetEditMenuItem().Text = GetResourceText("Menu", 5)
        GetBrowseButton().Text = GetResourceText("Picture", 7)
        GetFrameGroup().Text = GetResourceText("Frames", 1)
        GetOptionGroup().Text = GetResourceText("Frames", 2)
        GetOptionPanel().Text = GetResourceText("Frames", 3)
        AppHost.GetForms().GetAutoshotForm().Text = GetResourceText("Frames", 4)
        AppHost.GetForms().GetAutoshotForm().EditorPathLabel.Text = GetResourceText("Settings", 11)
        AppHost.GetForms().GetAutoshotForm().EditorNameLabel.Text = GetResourceText("Settings", 12)
        AppHost.GetForms().GetAutoshotForm().AutoEditCheck.Text = GetResourceText("Settings", 14)
        AppHost.GetForms().GetAutoshotForm().IntervalLabel.Text = GetResourceText("Autoshots", 6)
        AppHost.GetForms().GetAutoshotForm().StopCountLabel.Text = GetResourceText("Autoshots", 7)

        GetActiveCheck().Text = GetResourceText("Effects", 13) & " " & GetVolumeTrack().Value.ToString & "%"
        GetMuteCheck().Text = GetResourceText("Settings", 13)
        GetAutoCheck().Text = GetResourceText("Settings", 16)
        GetReadOnlyCheck().Text = GetResourceText("Settings", 17)
        GetApplyButton().Text = GetResourceText("Settings", 18)
        GetTray().Visible = True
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
        SaveSetting("AutoScreen", "Filters", "Brightness", GetCheckBox9().Checked)
    End Sub

    Private Sub SaveBrightnessValue(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBar5.ValueChanged
        SaveSetting("AutoScreen", "Filters", "BrightnessVal", GetTrackBar5().Value)
    End Sub
    Private Sub SaveContrastChecked(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox10.CheckedChanged
        SaveSetting("AutoScreen", "Filters", "Contrast", GetCheckBox10().Checked)
    End Sub
    Private Sub SaveContrastValue(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBar6.ValueChanged
        SaveSetting("AutoScreen", "Filters", "ContrastVal", GetTrackBar6().Value)
    End Sub
    Private Sub SaveSaturationChecked(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox11.CheckedChanged
        SaveSetting("AutoScreen", "Filters", "Saturation", GetCheckBox11().Checked)
    End Sub
    Private Sub SaveSaturationValue(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBar7.ValueChanged
        SaveSetting("AutoScreen", "Filters", "SaturationVal", GetTrackBar7().Value)
    End Sub
    Private Sub SaveHueChecked(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox13.CheckedChanged
        SaveSetting("AutoScreen", "Filters", "Hue", GetCheckBox13().Checked)
    End Sub
    Private Sub SaveHueValue(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBar8.ValueChanged
        SaveSetting("AutoScreen", "Filters", "HueVal", GetTrackBar8().Value)
    End Sub
    Private Sub PickHueColor(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button7.Click, PictureBox2.Click
        ' The dialog result is not checked. On cancel the dialog keeps its previous colour, and
        ' that colour is saved again.
        GetColorD().ShowDialog()
        GetPictureBox2().BackColor = GetColorD().Color
        ' Each channel is stored as its own string from 0 to 255.
        SaveSetting("AutoScreen", "Filters", "HueR", GetPictureBox2().BackColor.R.ToString)
        SaveSetting("AutoScreen", "Filters", "HueG", GetPictureBox2().BackColor.G.ToString)
        SaveSetting("AutoScreen", "Filters", "HueB", GetPictureBox2().BackColor.B.ToString)

    End Sub
    ''' <summary>
    ''' The raw value is saved before a zero is raised to 1. The label therefore never shows 0%.
    ''' </summary>
    Private Sub SaveJpegQuality(ByVal sender As Object, ByVal e As System.EventArgs) Handles ScrollTrack.ValueChanged
        SaveSetting("AutoScreen", "Main", "Jpeg", GetScrollTrack().Value)
        If GetScrollTrack().Value = 0 Then GetScrollTrack().Value = 1
        FetchTranslation("Picture", 4)
        GetStatusLabel().Text = _translatedText & " " & GetScrollTrack().Value.ToString & "%"
    End Sub
    Private Sub SaveNegativeSetting(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox6.CheckedChanged
        SaveSetting("AutoScreen", "Filters", "Negative", GetCheckBox6().Checked)
    End Sub
    Private Sub SaveEmbossSetting(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox7.CheckedChanged
        SaveSetting("AutoScreen", "Filters", "Emboss", GetCheckBox7().Checked)
    End Sub
    Private Sub SaveFocusRestorationSetting(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox12.CheckedChanged
        SaveSetting("AutoScreen", "Filters", "FocusRestoration", GetCheckBox12().Checked)
    End Sub
    Private Sub SaveSharpenSetting(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox4.CheckedChanged
        SaveSetting("AutoScreen", "Filters", "Sharpen", GetCheckBox4().Checked)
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
        If GetPollTimer().Enabled Then
            GetPollTimer().Stop()
            GetPollTimer().Enabled = False
            GetTray().Icon = GetImage3().Icon
            FetchTranslation("Menu", 4)
            GetMenuDisable().Text = _translatedText
        Else
            GetPollTimer().Start()
            GetPollTimer().Enabled = True
            GetTray().Icon = GetImage1().Icon
            FetchTranslation("Menu", 3)
            GetMenuDisable().Text = _translatedText
        End If
        ' If the refresh timer is running, toggling also stops it through Stop2 and sets
        ' _autoStopEnabled.
        If GetRefreshTimer().Enabled Then
            _autoStopEnabled = True
            Stop2()
        End If
    End Sub
    Private Sub ExitApplication(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditMenuItem.Click
        ' The resize fields are written here because End stops the program at once. Any later save
        ' step would never run.
        SaveSetting("AutoScreen", "Filters", "ResizeX", GetSizeTextBox().Text)
        SaveSetting("AutoScreen", "Filters", "ResizeY", GetNameTextBox().Text)
        ' The tray icon is hidden first so it does not stay in the notification area after the
        ' process ends.
        GetTray().Visible = False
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
        GetTray().Icon = GetImage1().Icon
        GetTray().Text = "AutoScreen .NET " & _versionNumber & ControlChars.CrLf & "author-site.example"
        _currentProcess = Process.GetCurrentProcess
        If Application.StartupPath.ToString = "" Then Application.Restart()
        GetSaveDialog().InitialDirectory = Application.StartupPath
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
        If File.Exists(GetWatermarkDialog().FileName) Then
            _imageControl.LoadBitmap(GetWatermarkDialog().FileName)
            _imageWidth = _imageControl.width
            _imageHeight = _imageControl.height
            GetWatermarkPreview().ImageLocation = GetWatermarkDialog().FileName
            _imageControl.FreeBitmap()
            System.GC.Collect()
        End If
    End Sub
    Public Sub DrawWatermarkTopLeft()
        _imageControl.DrawImage(GetWatermarkDialog().FileName.ToString, Convert.ToInt32(GetWatermarkOffset().Value), Convert.ToInt32(GetWatermarkOffset().Value))
    End Sub
    Public Sub DrawWatermarkBottomLeft()
        ' The Y position is image height minus watermark height minus offset. For a 768-high shot,
        ' a 50-high mark and offset 10 this is 708. _imageHeight must already hold the mark's size
        ' from LoadWatermarkImage.
        _imageControl.DrawImage(GetWatermarkDialog().FileName.ToString, Convert.ToInt32(GetWatermarkOffset().Value), Convert.ToInt32(_imageControl.height - _imageHeight - GetWatermarkOffset().Value))
    End Sub
    Public Sub DrawWatermarkTopRight()
        ' Right alignment works the same way. A 1024-wide shot, a 100-wide mark and offset 10 give
        ' x = 914.
        _imageControl.DrawImage(GetWatermarkDialog().FileName.ToString, Convert.ToInt32(_imageControl.width - _imageWidth - GetWatermarkOffset().Value), Convert.ToInt32(GetWatermarkOffset().Value))
    End Sub
    Public Sub DrawWatermarkBottomRight()
        _imageControl.DrawImage(GetWatermarkDialog().FileName.ToString, Convert.ToInt32(_imageControl.width - _imageWidth - GetWatermarkOffset().Value), Convert.ToInt32(_imageControl.height - _imageHeight - GetWatermarkOffset().Value))
    End Sub
    ''' <summary>
    ''' Builds the save path from the name template. Every placeholder is substituted before the
    ''' illegal-character pass, so the colons inside TimeOfDay become dots. For example, with
    ''' template "shot [N]" and _shotNumber 3 the name is "shot 3". The counter is incremented only
    ''' after the path is set.
    ''' </summary>
    Public Sub BuildFileName()
        _fileNameTemplate = GetFilterTextBox().Text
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
        _fileNameTemplate = GetPathTextBox().Text & _fileNameTemplate
        ' The cut to 254 characters happens before _fileSuffix is appended, so the final path can
        ' be longer than 254 by the suffix length.
        If Len(_fileNameTemplate) >= 254 Then _fileNameTemplate = Strings.Left(_fileNameTemplate, 254)
        _lastFilePath = _fileNameTemplate.ToString & _fileSuffix.ToString
        _shotNumber = _shotNumber + 1
    End Sub
    Private Sub SaveF12Setting(ByVal sender As Object, ByVal e As System.EventArgs) Handles LockCheck.CheckedChanged
        SaveSetting("AutoScreen", "Main", "F12", GetLockCheck().Checked)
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
        GetStartupTimer().Enabled = False
        GetStartupTimer().Stop()
    End Sub
    Private Sub OpenBlogSite(ByVal sender As Object, ByVal e As System.EventArgs) Handles BannerBox.Click
        On Error Resume Next
        System.Diagnostics.Process.Start("http://journal.example")
    End Sub

    Private Sub HideBorder(ByVal sender As Object, ByVal e As System.EventArgs) Handles BannerBox.MouseLeave
        GetBannerBox().BorderStyle = BorderStyle.None
    End Sub

    Private Sub ShowBorder(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BannerBox.MouseMove
        If GetBannerBox().BorderStyle <> BorderStyle.FixedSingle Then GetBannerBox().BorderStyle = BorderStyle.FixedSingle
    End Sub
    Private Sub HideBorderOnLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If GetBannerBox().BorderStyle = BorderStyle.FixedSingle Then GetBannerBox().BorderStyle = BorderStyle.None
    End Sub

    Private Sub ToggleMenuText(ByVal sender As Object, ByVal e As System.EventArgs) Handles RowContextMenu.Popup
        If GetPollTimer().Enabled Then
            FetchTranslation("Menu", 3)
            GetMenuDisable().Text = _translatedText
        Else
            FetchTranslation("Menu", 4)
            GetMenuDisable().Text = _translatedText
        End If
    End Sub

    Private Sub SaveA4TechSetting(ByVal sender As Object, ByVal e As System.EventArgs) Handles ShowCheck.CheckedChanged
        ' The write is skipped until _settingsLoaded is set. Setting the box from stored values
        ' during loading then does not write them back.
        If _settingsLoaded Then SaveSetting("AutoScreen", "Main", "A4Tech", GetShowCheck().Checked)
    End Sub

    Private Sub SaveCursorCSetting(ByVal sender As Object, ByVal e As System.EventArgs) Handles EnableOption.CheckedChanged
        If _settingsLoaded Then SaveSetting("AutoScreen", "Main", "CursorC", GetEnableOption().Checked)
    End Sub

    Private Sub SavePrefixSetting(ByVal sender As Object, ByVal e As System.EventArgs) Handles FilterTextBox.TextChanged
        ' This uses _isLoaded, a different flag from the one guarding the other Main checkboxes.
        If _isLoaded Then
            SaveSetting("AutoScreen", "Main", "Prefix", GetFilterTextBox().Text)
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
        MsgBox(_translatedText, MsgBoxStyle.Information, GetBrowseButton().Text)
    End Sub

    Private Sub SelectWatermark(ByVal sender As Object, ByVal e As System.EventArgs) Handles WatermarkButton.Click
        GetWatermarkDialog().Filter = "*.png; *.bmp; *.jpg; *.gif; *.tif | *.png; *.bmp; *.jpg; *.tif; *.jpeg; *.tiff; *.gif"
        GetWatermarkDialog().ShowDialog()
        ' The path is stored only for an existing file. A cancelled dialog leaves the previous
        ' choice in place.
        If File.Exists(GetWatermarkDialog().FileName) Then
            GetWatermarkPathBox().Text = GetWatermarkDialog().FileName
            SaveSetting("AutoScreen", "Main", "Watermark", GetWatermarkDialog().FileName)
        End If
        LoadWatermarkImage()
    End Sub

    Private Sub SaveResizeSetting(ByVal sender As Object, ByVal e As System.EventArgs) Handles EnableCheck.CheckedChanged
        SaveSetting("AutoScreen", "Filters", "Resize", GetEnableCheck().Checked)
    End Sub

    Private Sub SaveWatermarkEnabled(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptionCheck.CheckedChanged
        SaveSetting("AutoScreen", "Main", "WaterEnabled", Me.GetOptionCheck().Checked)
    End Sub

    Private Sub SaveLeftDownSetting(ByVal sender As Object, ByVal e As System.EventArgs) Handles FirstRadio.CheckedChanged
        SaveSetting("AutoScreen", "Main", "LeftDown", GetFirstRadio().Checked)
    End Sub

    Private Sub SaveLeftUpSetting(ByVal sender As Object, ByVal e As System.EventArgs) Handles ThirdRadio.CheckedChanged
        SaveSetting("AutoScreen", "Main", "LeftUp", GetThirdRadio().Checked)
    End Sub

    Private Sub SaveRightDownSetting(ByVal sender As Object, ByVal e As System.EventArgs) Handles RightDownRadio.CheckedChanged
        SaveSetting("AutoScreen", "Main", "RightDown", GetFourthRadio().Checked)
    End Sub

    Private Sub SaveRightUpSetting(ByVal sender As Object, ByVal e As System.EventArgs) Handles SecondRadio.CheckedChanged
        SaveSetting("AutoScreen", "Main", "RightUp", GetSecondRadio().Checked)
    End Sub

    Private Sub SaveWatermarkLeft(ByVal sender As Object, ByVal e As System.EventArgs) Handles MarginUpDown.ValueChanged
        SaveSetting("AutoScreen", "Main", "WaterMarkLeft", GetWatermarkOffset().Value)
    End Sub

    Private Sub SaveResizeX(ByVal sender As Object, ByVal e As System.EventArgs) Handles SizeTextBox.TextChanged
        On Error Resume Next
        SaveSetting("AutoScreen", "Filters", "ResizeX", GetSizeTextBox().Text)
    End Sub

    Private Sub SaveResizeY(ByVal sender As Object, ByVal e As System.EventArgs) Handles NameTextBox.TextChanged
        On Error Resume Next
        SaveSetting("AutoScreen", "Filters", "ResizeY", GetNameTextBox().Text)
    End Sub

    Private Sub SelectCursorFile(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExportButton.Click
        If GetSaveDialog().ShowDialog <> DialogResult.Cancel Then
            GetOutputTextBox().Text = GetSaveDialog().FileName
            GetThumbBox().ImageLocation = GetSaveDialog().FileName
            SaveSetting("AutoScreen", "Main", "Cursor", GetSaveDialog().FileName)
        End If
    End Sub


    Private Sub ShowOptionsWindow(ByVal sender As Object, ByVal e As System.EventArgs) Handles HelpMenuItem.Click
        AppHost.GetForms().GetOptionsForm().LoadFileList()
        AppHost.GetForms().GetOptionsForm().Show()
        AppHost.GetForms().GetOptionsForm().Activate()
    End Sub
End Class
