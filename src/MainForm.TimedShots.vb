' Runs timed screenshot capture on the main form and saves capture options as they change.
' ReadTimedShotSettings loads the interval, stop count, sound and auto-stop flags from the
' AutoScreen settings and sets the AutoShotTimer interval. StartTimedShots enables that timer, and
' each tick calls TakeTimedShot, which takes a screenshot. When auto-stop is on, TakeTimedShot
' counts shots and calls StopTimedShots at the limit, which resets the count. The checkbox and
' slider handlers write settings only after _settingsLoaded is true, so values set while loading
' are not written back.
Partial Friend Class MainForm
    Inherits Form

    Public Sub ReadTimedShotSettings()
        ' A missing key falls back to the value the editor form's control currently shows. The
        ' returned text is converted to the numeric field.
        _autoSeconds = GetSetting("AutoScreen", "Main", "AutoSec", Global.App.Settings.AppHost.Forms.EditorForm.IntervalUpDown.Value)
        _autoStopCount = GetSetting("AutoScreen", "Main", "AutoStop", Global.App.Settings.AppHost.Forms.EditorForm.StopCountUpDown.Value)
        Dim setting As String = GetSetting("AutoScreen", "Main", "AutoSnd", Global.App.Settings.AppHost.Forms.EditorForm.SoundsCheck.Checked)
        ' A saved Boolean is stored as the text "True" or "False". Only the exact text "True"
        ' turns sounds on.
        If setting = "True" Then
            _playSounds = True
        Else
            _playSounds = False
        End If

        setting = GetSetting("AutoScreen", "Main", "AutoStopEn", Global.App.Settings.AppHost.Forms.EditorForm.AutoStopCheck.Checked)
        If setting = "True" Then
            _autoStopEnabled = True
        Else
            _autoStopEnabled = False
        End If
        setting = Nothing
        ' Timer intervals are in milliseconds, so an AutoSec of 5 gives 5000.
        AutoShotTimer.Interval = _autoSeconds * 1000
    End Sub

#Region "Timers"
    ''' <summary>
    ''' GetShortPathName fills a 260-character buffer of spaces and returns the number of characters
    ''' it wrote. Left then drops the padding. When the call returns 0, the function returns
    ''' Nothing.
    ''' </summary>
    Public Function GetShortPath(ByRef longPath As String) As String
        Dim result As String
        Dim length As Integer
        Dim buffer As String

        buffer = Space(260)

        length = GetShortPathName(longPath, buffer, 260)

        If length Then result = Strings.Left(buffer, length)

        Return result
    End Function

    Public Sub StartTimedShots()
        On Error Resume Next
        _running = True

        If _playSounds = True Then
            On Error Resume Next
            ' MCI splits its command string on spaces, so the short path form keeps a spaced path
            ' as one word.
            mciExecute("play " & GetShortPath(Application.StartupPath & "\start.mp3"))
        End If

        AutoShotTimer.Enabled = True

        ' PollTimer runs every 5 ms while timed shots run and every 10 ms after they stop.
        PollTimer.Interval = 5
    End Sub
    Public Sub StopTimedShots()
        On Error Resume Next
        _running = False

        If _playSounds = True Then mciExecute("play " & GetShortPath(Application.StartupPath & "\stop.mp3"))

        AutoShotTimer.Enabled = False
        AutoShotTimer.Stop()
        PollTimer.Interval = 10

        ' Resetting the count lets the next start take the full number of shots again.
        _shotCount = 0
    End Sub
    Private Sub TakeTimedShot(ByVal sender As Object, ByVal e As System.EventArgs) Handles AutoShotTimer.Tick
        If _autoStopEnabled = True Then

            ' With a limit of 3, ticks 1 to 3 take shots. Tick 4 finds the count at 3 and stops
            ' without a fourth shot.
            If _shotCount < _autoStopCount Then
                _shotCount = _shotCount + 1
                TakeScreenshot()

            ElseIf _shotCount >= _autoStopCount Then
                StopTimedShots()

            End If
        ElseIf _autoStopEnabled = False Then
            TakeScreenshot()
        End If
    End Sub

    ''' <summary>
    ''' Stopping before Start restarts the countdown, so the next tick comes a full two seconds
    ''' later. _delayPending marks that the wait is under way.
    ''' </summary>
    Public Sub WaitTwoSeconds()
        PollTimer.Stop()
        PollTimer.Interval = 2000
        PollTimer.Start()
        _delayPending = True
    End Sub

    Public Sub WaitOneSecond()
        PollTimer.Stop()
        PollTimer.Interval = 1000
        PollTimer.Start()
        _delayPending = True
    End Sub

#End Region 'Timers

    Private Structure Rect
        Dim Left As Integer
        Dim Top As Integer
        Dim Right As Integer
        Dim Bottom As Integer
    End Structure

    Private Structure Point2
        Dim X As Integer
        Dim Y As Integer
    End Structure

    Private Sub ShowTimedShotSettings(ByVal sender As Object, ByVal e As EventArgs) Handles TimedShotsButton.Click
        ' The editor opens 100 pixels right of and below this form. Disabling this form keeps
        ' input on the editor until something re-enables it.
        Global.App.Settings.AppHost.Forms.EditorForm.Left = Me.Left + 100
        Global.App.Settings.AppHost.Forms.EditorForm.Top = Me.Top + 100

        Me.Enabled = False
        Global.App.Settings.AppHost.Forms.EditorForm.Show()
        Global.App.Settings.AppHost.Forms.EditorForm.Activate()
    End Sub


    Private Sub ShowEditorForm(ByVal sender As Object, ByVal e As EventArgs) Handles EditorButton.Click
        Global.App.Settings.AppHost.Forms.EditorForm.EditorPathTextBox.Text = GetSetting("AutoScreen", "Editor", "Path", Global.App.Settings.AppHost.Forms.EditorForm.EditorPathTextBox.Text)
        Global.App.Settings.AppHost.Forms.EditorForm.EditorNameTextBox.Text = GetSetting("AutoScreen", "Editor", "Name", Global.App.Settings.AppHost.Forms.EditorForm.EditorNameTextBox.Text)

        ' The stored "True" or "False" is converted to Boolean for Checked.
        Global.App.Settings.AppHost.Forms.EditorForm.AutoEditCheck.Checked = GetSetting("AutoScreen", "Main", "AutoED", Global.App.Settings.AppHost.Forms.EditorForm.AutoEditCheck.Checked)

        Global.App.Settings.AppHost.Forms.EditorForm.Left = Me.Left + 100
        Global.App.Settings.AppHost.Forms.EditorForm.Top = Me.Top + 100

        Me.Enabled = False
        Global.App.Settings.AppHost.Forms.EditorForm.Show()
        Global.App.Settings.AppHost.Forms.EditorForm.Activate()
    End Sub

    Private Sub SaveFileOption(ByVal sender As Object, ByVal e As System.EventArgs) Handles FileCheck.CheckedChanged
        ' While settings are loading, this flag is false, so programmatic changes to the control
        ' are not saved.
        If _settingsLoaded = True Then
            SaveSetting("AutoScreen", "Main", "SFile", FileCheck.Checked)
        End If
    End Sub

    Private Sub SaveClipboardOption(ByVal sender As Object, ByVal e As System.EventArgs) Handles ClipboardCheck.CheckedChanged
        If _settingsLoaded = True Then
            SaveSetting("AutoScreen", "Main", "SClipboard", ClipboardCheck.Checked)
        End If
    End Sub

    Private Sub OnPercentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PercentTrack.ValueChanged
        ' The label always updates, even during loading. A value of 50 ends it with " 50%".
        PercentCheck.Text = GetResourceText("Effects", 13) & " " & PercentTrack.Value.ToString & "%"

        If _settingsLoaded = True Then
            SaveSetting("AutoScreen", "Main", "PercRes", PercentTrack.Value)
        End If
    End Sub

    Private Sub SavePercentOption(ByVal sender As Object, ByVal e As System.EventArgs) Handles PercentCheck.CheckedChanged
        If _settingsLoaded = True Then
            SaveSetting("AutoScreen", "Main", "PercResEn", PercentCheck.Checked)
        End If
    End Sub

    Private Sub OnOtherMonitorsChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AllMonitorsCheck.CheckedChanged
        ' Cursor options apply only to single-monitor capture, so they are disabled when all
        ' monitors are captured.
        CursorCheck.Enabled = Not AllMonitorsCheck.Checked
        CursorTextBox.Enabled = Not AllMonitorsCheck.Checked
        CursorButton.Enabled = Not AllMonitorsCheck.Checked

        If _settingsLoaded = True Then
            SaveSetting("AutoScreen", "Main", "OtherMonitors", AllMonitorsCheck.Checked)
        End If
    End Sub

End Class
