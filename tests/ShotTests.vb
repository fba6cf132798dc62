Public Class ShotTests
    <Fact>
    Public Sub PrintScreenSavesTheClipboardPictureWithEffectsResizeCursorWatermarkFormatAndName()
        Dim main As MainForm = Ui.Main
        Dim cursor As String = Ui.Picture(10, 10, Color.Lime, Color.Lime)
        Dim mark As String = Ui.Picture(10, 10, Color.Red, Color.Red)
        Run(Sub()
                main.CheckBox6.Checked = True
                main.VolumeTrack.Value = 50
                main.ActiveCheck.Checked = True
                main.EnableOption.Checked = True
                main.SaveDialog.FileName = cursor
                main.OpenFileDialog1.FileName = mark
                main.LoadWatermarkImage()
                main.OptionCheck.Checked = True
                main.FirstRadio.Checked = True
                main.MarginUpDown.Value = 2
                main.ModeCombo.SelectedIndex = 1
            End Sub)
        Ui.Tool("xdotool", "mousemove 100 50")
        Dim files() As String = Ui.Shoot("shot [N]", 1, "Print")
        Run(Sub()
                main.CheckBox6.Checked = False
                main.ActiveCheck.Checked = False
                main.EnableOption.Checked = False
                main.OptionCheck.Checked = False
            End Sub)
        Assert.Single(files)
        Assert.Matches("shot \d+\.png$", files(0))
        Using image As New Bitmap(files(0))
            Assert.Equal(New Size(100, 50), image.Size)
            ' The clipboard's blue corner and white ground come out negative and halved.
            Assert.Equal(Color.FromArgb(255, 255, 0).ToArgb(), image.GetPixel(2, 2).ToArgb())
            Assert.Equal(Color.Black.ToArgb(), image.GetPixel(30, 20).ToArgb())
            ' The cursor drawn at the pointer before the effects: lime turns magenta.
            Assert.Equal(Color.Magenta.ToArgb(), image.GetPixel(52, 27).ToArgb())
            ' The watermark after the resize, bottom left, 2 pixels in: 2..11 across, 38..47 down.
            Assert.Equal(Color.Red.ToArgb(), image.GetPixel(6, 42).ToArgb())
            Assert.Equal(Color.Black.ToArgb(), image.GetPixel(6, 36).ToArgb())
        End Using
    End Sub
End Class
