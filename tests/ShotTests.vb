Imports System.Threading

Public Class ShotTests
    ''' <summary>
    ''' Several options are set at once, and the saved file is checked for the order they are
    ''' applied in. The cursor is drawn before the negative, the resize comes next, and the
    ''' watermark is added last and not inverted.
    ''' </summary>
    <Fact>
    Public Sub PrintScreenSavesTheClipboardPictureWithEffectsResizeCursorWatermarkFormatAndName()
        Dim main As MainForm = Ui.Main
        Dim cursor As String = Ui.Picture(10, 10, Color.Lime, Color.Lime)
        Dim mark As String = Ui.Picture(10, 10, Color.Red, Color.Red)
        Run(Sub()
                main.NegativeCheck.Checked = True
                main.PercentTrack.Value = 50
                main.PercentCheck.Checked = True
                main.CursorCheck.Checked = True
                main.CursorDialog.FileName = cursor
                main.WatermarkDialog.FileName = mark
                ' LoadWatermarkImage is called after the dialog file name is set, so the mark is
                ' read from the red picture.
                main.LoadWatermarkImage()
                main.WatermarkCheck.Checked = True
                main.LeftDownRadio.Checked = True
                main.MarginUpDown.Value = 2
                ' Index 1 is PNG, as EachFormatGetsItsSuffixAndItsFileKind shows; exact pixel
                ' colours can only be compared in a lossless format.
                main.FormatCombo.SelectedIndex = 1
                main.ClipboardCheck.Checked = True
            End Sub)
        ' The pointer sits at 100,50 on the 200x100 screen picture that the next test saves
        ' unresized. At 50 percent that point becomes 50,25, so pixel 52,27 lies inside the halved
        ' cursor.
        Ui.Tool("xdotool", "mousemove 100 50")
        Dim files() As String = Ui.Shoot("shot [N]", 1, "Print")
        ' The options are switched back off right after the shot, before any assertion can fail.
        Run(Sub()
                main.NegativeCheck.Checked = False
                main.PercentCheck.Checked = False
                main.CursorCheck.Checked = False
                main.WatermarkCheck.Checked = False
                main.FormatCombo.SelectedIndex = 0
                main.ClipboardCheck.Checked = False
            End Sub)
        Assert.Single(files)
        ' The same picture is back on the clipboard.
        Dim copy As New IO.MemoryStream
        ' The clipboard is read back as PNG through xclip. The red pixel at the watermark's spot
        ' shows that the clipboard holds the finished picture, not the captured one.
        Dim xclip As Process = Process.Start(New ProcessStartInfo("xclip", "-selection clipboard -t image/png -o") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        xclip.StandardOutput.BaseStream.CopyTo(copy)
        Using image As New Bitmap(copy)
            Assert.Equal(Color.Red.ToArgb(), image.GetPixel(6, 42).ToArgb())
        End Using
        ' [N] has become digits and the name ends in .png, the format chosen at index 1.
        Assert.Matches("shot \d+\.png$", files(0))
        Using image As New Bitmap(files(0))
            ' Halving 200x100 at 50 percent gives 100x50.
            Assert.Equal(New Size(100, 50), image.Size)
            ' The clipboard's blue corner and white ground come out negative and halved.
            Assert.Equal(Color.FromArgb(255, 255, 0).ToArgb(), image.GetPixel(2, 2).ToArgb())
            ' White 255,255,255 inverts to black 0,0,0.
            Assert.Equal(Color.Black.ToArgb(), image.GetPixel(30, 20).ToArgb())
            ' The cursor drawn at the pointer before the effects: lime turns magenta.
            Assert.Equal(Color.Magenta.ToArgb(), image.GetPixel(52, 27).ToArgb())
            ' The watermark after the resize, bottom left, 2 pixels in: 2..11 across, 38..47 down.
            Assert.Equal(Color.Red.ToArgb(), image.GetPixel(6, 42).ToArgb())
            ' Row 36 is two rows above the mark's top at 50 − 2 − 10 = 38. It must still be the
            ' inverted white ground.
            Assert.Equal(Color.Black.ToArgb(), image.GetPixel(6, 36).ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub AFixedSizeThatIsNoNumberSkipsTheResizeAndTheEffectsRunOnce()
        Dim main As MainForm = Ui.Main
        Run(Sub()
                main.NegativeCheck.Checked = True
                main.ResizeCheck.Checked = True
                main.ResizeWidthTextBox.Text = "abc"
                main.FormatCombo.SelectedIndex = 1
            End Sub)
        Try
            Dim file As String = Assert.Single(Ui.Shoot("no number", 1, "Print"))
            Using image As New Bitmap(file)
                Assert.Equal(New Size(200, 100), image.Size)
                Assert.Equal(Color.FromArgb(255, 255, 0).ToArgb(), image.GetPixel(2, 2).ToArgb())
            End Using
        Finally
            Run(Sub()
                    main.NegativeCheck.Checked = False
                    main.ResizeCheck.Checked = False
                    ' The width is set to "1024" here rather than to a value read before the test.
                    main.ResizeWidthTextBox.Text = "1024"
                    main.FormatCombo.SelectedIndex = 0
                End Sub)
        End Try
    End Sub
End Class

Public Class HotKeyTests
    <Fact>
    Public Sub F12AndLeftAltSPressPrintScreenWhenTheirOptionsAreOn()
        Dim main As MainForm = Ui.Main
        Run(Sub()
                main.F12Check.Checked = True
                main.AltSCheck.Checked = True
            End Sub)
        Try
            Assert.Single(Ui.Shoot("f12", 1, "F12"))
            Assert.Single(Ui.Shoot("alt s", 1, "Alt_L", "s"))
            Run(Sub() main.F12Check.Checked = False)
            Assert.Empty(Ui.Shoot("f12 off", 0, "F12"))
        Finally
            Run(Sub()
                    main.F12Check.Checked = False
                    main.AltSCheck.Checked = False
                End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub AltPrintScreenNamesTheShotAfterTheActiveWindowAndItsProgram()
        Dim main As MainForm = Ui.Main
        Run(Sub() main.RestoreWindow())
        ' The title search with --sync focuses the program's own window before the keys are
        ' pressed, so [c] and [e] describe it.
        Ui.Tool("xdotool", "search --onlyvisible --name ""from Sample Author"" windowfocus --sync")
        Dim files() As String = Ui.Shoot("[c] ([e])", 1, "Alt_L", "Print")
        Assert.Matches("AutoScreen \.NET 5\.1 from Sample Author \(xunit\.console\.exe\)\.jpg$", Assert.Single(files))
    End Sub

    <Fact>
    Public Sub TimedShotsStopByThemselvesAfterTheStopCount()
        Dim main As MainForm = Ui.Main
        SetTimedShots(1, 2, True)
        Try
            Dim files() As String = Ui.Shoot("timed [N]", 2, "ctrl", "Print")
            Thread.Sleep(2500)
            ' The files are counted in the folder of the first shot, so any third shot would show
            ' up here.
            Assert.Equal(2, Directory.GetFiles(Path.GetDirectoryName(files(0))).Length)
            Assert.False(Run(Function() main.AutoShotTimer.Enabled))
        Finally
            ' The Finally stops the timer, so a failure cannot leave shots running into later
            ' tests.
            Run(Sub() main.StopTimedShots())
        End Try
    End Sub

    <Fact>
    Public Sub TimedShotsWithoutAutoStopRunUntilCtrlPrintScreenAgain()
        Dim main As MainForm = Ui.Main
        SetTimedShots(2, 1, False)
        Try
            Assert.Equal(2, Ui.Shoot("endless [N]", 2, "ctrl", "Print").Length)
            Assert.True(Run(Function() main.AutoShotTimer.Enabled))
            Thread.Sleep(1000)
            Ui.Press("ctrl", "Print")
            Assert.True(WaitFor(Function() Not Run(Function() main.AutoShotTimer.Enabled), 5))
        Finally
            Run(Sub() main.StopTimedShots())
        End Try
    End Sub

    ''' <summary>
    ''' Sets the timed shots through the dialog, as the "set up timed shots" button opens it.
    ''' </summary>
    Private Sub SetTimedShots(ByVal seconds As Integer, ByVal count As Integer, ByVal autoStop As Boolean)
        ' The dialog is opened from the timed-shots button and filled in a separate step, then
        ' confirmed with OK.
        Run(Sub() Ui.Click(Ui.Main.TimedShotsButton, 2))
        Run(Sub()
                Dim dialog As EditorForm = App.Settings.AppHost.Forms.EditorForm
                dialog.IntervalUpDown.Value = seconds
                dialog.StopCountUpDown.Value = count
                dialog.AutoStopCheck.Checked = autoStop
                dialog.OkButton.PerformClick()
            End Sub)
    End Sub
End Class

Public Class NameAndFormatTests
    <Fact>
    Public Sub TemplateFillsPlaceholdersAndReplacesIllegalCharacters()
        Dim files() As String = Ui.Shoot("a:b?c\d|e/f<g>h*i [N] [y]-[M]-[d]", 1, "Print")
        Assert.Matches("^a\.b\.c\.d\.e\.f\.g\.h\.i \d+ " & Today.Year & "-" & Today.Month & "-" & Today.Day & "\.jpg$", Path.GetFileName(Assert.Single(files)))
    End Sub

    <Fact>
    Public Sub LongNamesAreCutTo254CharactersBeforeTheSuffix()
        Dim file As String = Assert.Single(Ui.Shoot(New String("x"c, 300), 1, "Print"))
        ' A 300-character template is cut to 254 before .jpg is added, giving 258.
        Assert.Equal(254 + ".jpg".Length, file.Length)
    End Sub

    <Fact>
    Public Sub TheChosenFolderNumbersShotsFromItsFileCount()
        Dim main As MainForm = Ui.Main
        Dim folder As String = Ui.NewFolder()
        For Each name As String In {"1.txt", "2.txt", "3.txt"}
            File.WriteAllText(Path.Combine(folder, name), "")
        Next
        Run(Sub() main.SaveFolderTextBox.Text = folder)
        Ui.Post(Sub() Ui.Click(main.BrowseFolderButton, 0))
        Assert.True(Ui.Answer("Browse"))
        Assert.True(WaitFor(Function() Run(Function() main.SaveFolderTextBox.Text) = folder & "\"))
        ' The chosen folder, with its trailing backslash, is stored under Main, Patch.
        Assert.Equal(folder & "\", GetSetting("AutoScreen", "Main", "Patch", ""))
        Run(Sub()
                main.AllMonitorsCheck.Checked = True
                main.FileCheck.Checked = True
                main.PrefixTextBox.Text = "[N]"
            End Sub)
        Ui.ClipboardPicture(200, 100, Color.Blue)
        Ui.Press("Print")
        ' The result of the wait is not asserted; the Contains check below fails if the fourth
        ' file never appears.
        WaitFor(Function() Directory.GetFiles(folder).Length = 4)
        Assert.Contains(Path.Combine(folder, "3.jpg"), Directory.GetFiles(folder))
    End Sub

    <Fact>
    Public Sub EachFormatGetsItsSuffixAndItsFileKind()
        Dim main As MainForm = Ui.Main
        ' Each value holds the suffix before the colon and, after it, the hex of the bytes the
        ' file must start with. Index 0 comes last, so the combo ends on JPEG.
        Dim kinds As New Dictionary(Of Integer, String) From {{1, ".png:89504E47"}, {2, ".tga:00000200"}, {3, ".tif:49492A00"}, {4, ".bmp:424D"}, {5, ".gif:47494638"}, {0, ".jpg:FFD8FF"}}
        Try
            For Each kind As KeyValuePair(Of Integer, String) In kinds
                Run(Sub() main.FormatCombo.SelectedIndex = kind.Key)
                Dim file As String = Assert.Single(Ui.Shoot("format", 1, "Print"))
                Assert.EndsWith(kind.Value.Split(":"c)(0), file)
                ' BitConverter.ToString writes bytes as hex pairs split by dashes; the dashes are
                ' removed so the prefix compares as one string.
                Assert.StartsWith(kind.Value.Split(":"c)(1), BitConverter.ToString(IO.File.ReadAllBytes(file)).Replace("-", ""))
            Next
            ' Only JPEG takes the quality.
            Run(Sub() main.JpegQualityTrack.Value = 5)
            Dim low As Long = New FileInfo(Ui.Shoot("low", 1, "Print")(0)).Length
            Run(Sub() main.JpegQualityTrack.Value = 100)
            ' Quality 100 must give a larger file than quality 5, and the last value set is what
            ' gets stored.
            Assert.True(New FileInfo(Ui.Shoot("high", 1, "Print")(0)).Length > low)
            Assert.Equal("100", GetSetting("AutoScreen", "Main", "Jpeg", ""))
        Finally
            ' The quality is put back to 90, a fixed value rather than one read at the start.
            Run(Sub() main.JpegQualityTrack.Value = 90)
        End Try
    End Sub
End Class

Public Class WatermarkTests
    <Fact>
    Public Sub TheWatermarkStandsInTheCheckedCornerAtTheOffset()
        Dim main As MainForm = Ui.Main
        Dim corners As New Dictionary(Of RadioButton, Point) From {{main.LeftUpRadio, New Point(10, 10)}, {main.RightUpRadio, New Point(189, 10)}, {main.RightDownRadio, New Point(189, 89)}}
        Run(Sub()
                main.WatermarkDialog.FileName = Ui.Picture(10, 10, Color.Red, Color.Red)
                main.LoadWatermarkImage()
                main.MarginUpDown.Value = 5
                main.WatermarkCheck.Checked = True
                main.FormatCombo.SelectedIndex = 1
            End Sub)
        Try
            For Each corner As KeyValuePair(Of RadioButton, Point) In corners
                Run(Sub() corner.Key.Checked = True)
                Dim file As String = Assert.Single(Ui.Shoot("mark", 1, "Print"))
                Assert.Equal(Color.Red.ToArgb(), Ui.Pixel(file, corner.Value.X, corner.Value.Y).ToArgb())
                ' The row mirrored at 99 − y must stay white, for example row 89 for the top
                ' corners, so the mark appears only at the checked corner.
                Assert.Equal(Color.White.ToArgb(), Ui.Pixel(file, corner.Value.X, 99 - corner.Value.Y).ToArgb())
            Next
        Finally
            Run(Sub()
                    main.WatermarkCheck.Checked = False
                    main.FormatCombo.SelectedIndex = 0
                End Sub)
        End Try
    End Sub
End Class
