' Stand-in for the GflAx imaging library (a COM component that is not to be had here). Only
' the members the program calls, doing the image work on System.Drawing. The clipboard goes
' through xclip (image/png), since Mono's clipboard carries no images.
Imports System.Drawing.Imaging
Imports System.IO

Namespace GflAx

    ''' <summary>
    ''' The members the program reaches through the interface type.
    ''' </summary>
    Public Interface GflAx
        Sub LoadBitmap(ByVal path As String)
        ReadOnly Property OriginalSize() As Integer
        ReadOnly Property width() As Integer
        ReadOnly Property height() As Integer
    End Interface

    ''' <summary>
    ''' Holds one picture at a time; every effect works on it in place.
    ''' </summary>
    Public Class GflAxClass
        Implements GflAx

        Private _bitmap As Bitmap
        Private _originalSize As Integer
        ''' <summary>
        ''' 1 JPEG, 2 GIF, 3 PNG, 4 BMP, 5 TIFF, 6 TGA.
        ''' </summary>
        Public SaveFormat As Integer = 1
        Public SaveJPEGQuality As Integer = 90

        Public Sub LoadBitmap(ByVal path As String) Implements GflAx.LoadBitmap
            Dim data As Byte() = File.ReadAllBytes(path)
            _originalSize = data.Length
            If path.ToLower().EndsWith(".tga") Then
                _bitmap = ReadTarga(data)
            Else
                _bitmap = New Bitmap(Image.FromStream(New MemoryStream(data)))
            End If
        End Sub

        Public ReadOnly Property OriginalSize() As Integer Implements GflAx.OriginalSize
            Get
                Return _originalSize
            End Get
        End Property

        Public ReadOnly Property width() As Integer Implements GflAx.width
            Get
                Return _bitmap.Width
            End Get
        End Property

        Public ReadOnly Property height() As Integer Implements GflAx.height
            Get
                Return _bitmap.Height
            End Get
        End Property

        Public Sub SetPicture(ByVal picture As Object)
            _bitmap = New Bitmap(CType(picture, Image))
        End Sub

        Public Sub ImportFromClipboard()
            Dim xclip As Process = StartXclip("-o")
            Dim data As New MemoryStream
            xclip.StandardOutput.BaseStream.CopyTo(data)
            xclip.WaitForExit()
            data.Position = 0
            Using image As Image = Image.FromStream(data)
                _bitmap = New Bitmap(image)
            End Using
        End Sub

        Public Sub ExportToClipboard()
            Dim data As New MemoryStream
            _bitmap.Save(data, ImageFormat.Png)
            Dim xclip As Process = StartXclip("-i")
            xclip.StandardInput.BaseStream.Write(data.ToArray(), 0, CInt(data.Length))
            xclip.StandardInput.Close()
            xclip.WaitForExit()
        End Sub

        Private Shared Function StartXclip(ByVal direction As String) As Process
            Dim info As New ProcessStartInfo("xclip", "-selection clipboard -t image/png " & direction)
            info.UseShellExecute = False
            info.RedirectStandardInput = (direction = "-i")
            ' Both outputs are piped here, so the copy that xclip leaves serving the clipboard holds
            ' no one else's.
            info.RedirectStandardOutput = True
            info.RedirectStandardError = True
            Return Process.Start(info)
        End Function

        ''' <summary>
        ''' Draws an image file at its own pixel size with its top-left corner at x, y.
        ''' </summary>
        Public Sub DrawImage(ByVal path As String, ByVal x As Integer, ByVal y As Integer)
            Using image As Image = Image.FromStream(New MemoryStream(File.ReadAllBytes(path))), g As Graphics = Graphics.FromImage(_bitmap)
                g.DrawImage(image, x, y, image.Width, image.Height)
            End Using
        End Sub

        Public Sub Crop(ByVal x As Integer, ByVal y As Integer, ByVal w As Integer, ByVal h As Integer)
            Dim area As Rectangle = Rectangle.Intersect(New Rectangle(x, y, w, h), New Rectangle(0, 0, _bitmap.Width, _bitmap.Height))
            _bitmap = _bitmap.Clone(area, PixelFormat.Format32bppArgb)
        End Sub

        Public Sub Resize(ByVal w As Integer, ByVal h As Integer)
            Dim result As New Bitmap(w, h, PixelFormat.Format32bppArgb)
            Using g As Graphics = Graphics.FromImage(result)
                g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                g.DrawImage(_bitmap, 0, 0, w, h)
            End Using
            _bitmap = result
        End Sub

        ''' <summary>
        ''' Blends a 3x3 sharpening of the picture into it by percent.
        ''' </summary>
        Public Sub Sharpen(ByVal percent As Integer)
            Dim a As Single = percent / 100.0F
            Convolve(New Single() {0, -a, 0, -a, 1 + 4 * a, -a, 0, -a, 0}, 3, 3, 0)
        End Sub

        Public Sub FocusRestoration()
            Convolve(New Single() {-1, -1, -1, -1, 9, -1, -1, -1, -1}, 3, 3, 0)
        End Sub

        Public Sub Emboss()
            Convolve(New Single() {-1, -1, 0, -1, 0, 1, 0, 1, 1}, 3, 3, 128)
        End Sub

        ''' <summary>
        ''' A Gaussian blur of the given radius, run across and then down.
        ''' </summary>
        Public Sub GaussianBlur(ByVal radius As Integer)
            Dim weights(2 * radius) As Single, total As Single
            For i As Integer = -radius To radius
                weights(i + radius) = CSng(Math.Exp(-i * i / (2.0 * (radius / 2.0 + 0.5) ^ 2)))
                total += weights(i + radius)
            Next
            For i As Integer = 0 To 2 * radius
                weights(i) /= total
            Next
            Convolve(weights, 2 * radius + 1, 1, 0)
            Convolve(weights, 1, 2 * radius + 1, 0)
        End Sub

        Public Sub Negative()
            MapPixels(Function(c) New Single() {255 - c(0), 255 - c(1), 255 - c(2)})
        End Sub

        ''' <summary>
        ''' Moves every channel by value percent of 255, from -100 (black) to 100 (white).
        ''' </summary>
        Public Sub brightness(ByVal value As Integer)
            Dim shift As Single = value * 2.55F
            MapPixels(Function(c) New Single() {c(0) + shift, c(1) + shift, c(2) + shift})
        End Sub

        ''' <summary>
        ''' Stretches (positive) or flattens (negative) the channels around the middle grey.
        ''' </summary>
        Public Sub contrast(ByVal value As Integer)
            Dim factor As Single = CSng(If(value >= 0, 1 + value / 25.0, 1 + value / 100.0))
            MapPixels(Function(c) New Single() {128 + (c(0) - 128) * factor, 128 + (c(1) - 128) * factor, 128 + (c(2) - 128) * factor})
        End Sub

        ''' <summary>
        ''' Moves every pixel away from (positive) or towards (negative) its own grey.
        ''' </summary>
        Public Sub saturation(ByVal value As Integer)
            Dim factor As Single = 1 + value / 100.0F
            MapPixels(Function(c)
                          Dim grey As Single = Luminance(c)
                          Return New Single() {grey + (c(0) - grey) * factor, grey + (c(1) - grey) * factor, grey + (c(2) - grey) * factor}
                      End Function)
        End Sub

        ''' <summary>
        ''' Tints the picture in colour (R + G*256 + B*65536): each pixel's grey times the colour,
        ''' blended in by percent.
        ''' </summary>
        Public Sub Sepia(ByVal percent As Integer, ByVal colour As UInteger)
            Dim tint() As Single = {colour And &HFFUI, (colour >> 8) And &HFFUI, (colour >> 16) And &HFFUI}
            Dim a As Single = percent / 100.0F
            MapPixels(Function(c)
                          Dim grey As Single = Luminance(c) / 255.0F
                          Return New Single() {c(0) * (1 - a) + grey * tint(0) * a, c(1) * (1 - a) + grey * tint(1) * a, c(2) * (1 - a) + grey * tint(2) * a}
                      End Function)
        End Sub

        ''' <summary>
        ''' Writes the file only once the picture is encoded, through a managed stream, so the
        ''' program's backslash paths work under Mono.
        ''' </summary>
        Public Sub SaveBitmap(ByVal path As String)
            Using file As New MemoryStream
                Select Case SaveFormat
                    Case 1
                        Dim quality As New EncoderParameters(1)
                        quality.Param(0) = New EncoderParameter(Encoder.Quality, CLng(SaveJPEGQuality))
                        Dim jpeg As ImageCodecInfo = Array.Find(ImageCodecInfo.GetImageEncoders(), Function(codec) codec.FormatID = ImageFormat.Jpeg.Guid)
                        _bitmap.Save(file, jpeg, quality)
                    Case 2
                        _bitmap.Save(file, ImageFormat.Gif)
                    Case 4
                        _bitmap.Save(file, ImageFormat.Bmp)
                    Case 5
                        _bitmap.Save(file, ImageFormat.Tiff)
                    Case 6
                        Dim targa() As Byte = WriteTarga()
                        file.Write(targa, 0, targa.Length)
                    Case Else
                        _bitmap.Save(file, ImageFormat.Png)
                End Select
                IO.File.WriteAllBytes(path, file.ToArray())
            End Using
        End Sub

        Public Sub FreeBitmap()
            If _bitmap IsNot Nothing Then _bitmap.Dispose()
            _bitmap = Nothing
        End Sub

        Private Shared Function Luminance(ByVal c() As Single) As Single
            Return 0.299F * c(0) + 0.587F * c(1) + 0.114F * c(2)
        End Function

        Private Function ReadPixels() As Integer()
            Dim pixels(_bitmap.Width * _bitmap.Height - 1) As Integer
            Dim bits As BitmapData = _bitmap.LockBits(New Rectangle(0, 0, _bitmap.Width, _bitmap.Height), ImageLockMode.ReadOnly, PixelFormat.Format32bppArgb)
            Runtime.InteropServices.Marshal.Copy(bits.Scan0, pixels, 0, pixels.Length)
            _bitmap.UnlockBits(bits)
            Return pixels
        End Function

        Private Sub WritePixels(ByVal pixels() As Integer)
            Dim result As New Bitmap(_bitmap.Width, _bitmap.Height, PixelFormat.Format32bppArgb)
            Dim bits As BitmapData = result.LockBits(New Rectangle(0, 0, result.Width, result.Height), ImageLockMode.WriteOnly, PixelFormat.Format32bppArgb)
            Runtime.InteropServices.Marshal.Copy(pixels, 0, bits.Scan0, pixels.Length)
            result.UnlockBits(bits)
            _bitmap.Dispose()
            _bitmap = result
        End Sub

        Private Shared Function Channels(ByVal argb As Integer) As Single()
            Return New Single() {(argb >> 16) And 255, (argb >> 8) And 255, argb And 255}
        End Function

        Private Shared Function Pack(ByVal alpha As Integer, ByVal c() As Single) As Integer
            Dim value As Integer = alpha << 24
            For i As Integer = 0 To 2
                value = value Or (CInt(Math.Max(0, Math.Min(255, c(i)))) << (16 - 8 * i))
            Next
            Return value
        End Function

        Private Sub MapPixels(ByVal map As Func(Of Single(), Single()))
            Dim pixels() As Integer = ReadPixels()
            For i As Integer = 0 To pixels.Length - 1
                pixels(i) = Pack((pixels(i) >> 24) And 255, map(Channels(pixels(i))))
            Next
            WritePixels(pixels)
        End Sub

        ''' <summary>
        ''' Applies a kernel of the given width and height (row by row, centred on each pixel) plus
        ''' bias; pixels past the edge repeat the nearest edge pixel.
        ''' </summary>
        Private Sub Convolve(ByVal kernel() As Single, ByVal across As Integer, ByVal down As Integer, ByVal bias As Single)
            Dim w As Integer = _bitmap.Width, h As Integer = _bitmap.Height
            Dim source() As Integer = ReadPixels()
            Dim pixels(source.Length - 1) As Integer
            For y As Integer = 0 To h - 1
                For x As Integer = 0 To w - 1
                    Dim sum() As Single = {bias, bias, bias}
                    For k As Integer = 0 To kernel.Length - 1
                        Dim sx As Integer = Math.Max(0, Math.Min(w - 1, x + k Mod across - across \ 2))
                        Dim sy As Integer = Math.Max(0, Math.Min(h - 1, y + k \ across - down \ 2))
                        Dim c() As Single = Channels(source(sy * w + sx))
                        For i As Integer = 0 To 2
                            sum(i) += kernel(k) * c(i)
                        Next
                    Next
                    pixels(y * w + x) = Pack((source(y * w + x) >> 24) And 255, sum)
                Next
            Next
            WritePixels(pixels)
        End Sub

        ''' <summary>
        ''' Uncompressed 32-bit Truevision Targa, rows from the top.
        ''' </summary>
        Private Function WriteTarga() As Byte()
            Dim pixels() As Integer = ReadPixels()
            Dim data(18 + pixels.Length * 4 - 1) As Byte
            data(2) = 2
            BitConverter.GetBytes(CShort(_bitmap.Width)).CopyTo(data, 12)
            BitConverter.GetBytes(CShort(_bitmap.Height)).CopyTo(data, 14)
            data(16) = 32
            data(17) = &H28
            Buffer.BlockCopy(pixels, 0, data, 18, pixels.Length * 4)
            Return data
        End Function

        ''' <summary>
        ''' Reads an uncompressed 24- or 32-bit Targa, as SaveBitmap writes it.
        ''' </summary>
        Private Shared Function ReadTarga(ByVal data() As Byte) As Bitmap
            Dim w As Integer = BitConverter.ToInt16(data, 12), h As Integer = BitConverter.ToInt16(data, 14)
            Dim bytes As Integer = data(16) \ 8
            Dim result As New Bitmap(w, h, PixelFormat.Format32bppArgb)
            For i As Integer = 0 To w * h - 1
                Dim p As Integer = 18 + data(0) + i * bytes
                Dim row As Integer = If((data(17) And &H20) <> 0, i \ w, h - 1 - i \ w)
                result.SetPixel(i Mod w, row, Color.FromArgb(If(bytes = 4, data(p + 3), 255), data(p + 2), data(p + 1), data(p)))
            Next
            Return result
        End Function
    End Class
End Namespace
