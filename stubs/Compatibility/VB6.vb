' Stand-in for the VB6 compatibility library (Microsoft.VisualBasic.Compatibility.VB6),
' which is not to be had here. Only the members the program calls: FixedLengthString and
' Support.ImageToIPicture. There is no COM here, so the picture object is the image itself.
Namespace Microsoft.VisualBasic.Compatibility.VB6

    ''' <summary>
    ''' A string that always holds exactly the length it was made with: shorter text is padded
    ''' with spaces, longer text is cut.
    ''' </summary>
    Public Class FixedLengthString
        Private ReadOnly _length As Integer
        Private _value As String

        Public Sub New(ByVal length As Integer)
            _length = length
            Value = ""
        End Sub

        Public Property Value() As String
            Get
                Return _value
            End Get
            Set(ByVal text As String)
                If text Is Nothing Then text = ""
                If text.Length > _length Then text = text.Substring(0, _length)
                _value = text.PadRight(_length)
            End Set
        End Property

        Public Overrides Function ToString() As String
            Return _value
        End Function
    End Class

    Public NotInheritable Class Support
        ''' <summary>
        ''' Hands the image on as the picture object, which GflAxClass.SetPicture takes.
        ''' </summary>
        Public Shared Function ImageToIPicture(ByVal image As System.Drawing.Image) As Object
            Return image
        End Function
    End Class
End Namespace
