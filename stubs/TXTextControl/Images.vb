' Stands in for TX Text Control's Image and ImageCollection: a picture put in the text at a position, scaled in percent.
' It converts to and from System.Drawing.Image (widening both ways) because files that import TXTextControl see this type
' under the plain name Image (GridHelpers.Flex_AssegnaRetino passes a System.Drawing.Image through it).
Namespace TXTextControl

    Public Class Image
        Friend ReadOnly Picture As System.Drawing.Image

        ' filterIndex names the file type (1 BMP ... 6 WMF); the picture is read whatever it is, into memory, so the file
        ' may be deleted afterwards.
        Public Sub New(fileName As String, filterIndex As Integer)
            Using s = IO.File.OpenRead(fileName), p = System.Drawing.Image.FromStream(s)
                Picture = New Bitmap(p)
            End Using
        End Sub

        Private Sub New(picture As System.Drawing.Image)
            Me.Picture = picture
        End Sub

        Public Property HorizontalScaling As Integer = 100
        Public Property VerticalScaling As Integer = 100

        Public Shared Widening Operator CType(picture As System.Drawing.Image) As Image
            Return If(picture Is Nothing, Nothing, New Image(picture))
        End Operator

        Public Shared Widening Operator CType(image As Image) As System.Drawing.Image
            Return If(image Is Nothing, Nothing, image.Picture)
        End Operator

        ' The picture as an RTF \pict group (PNG), at 96 dpi and the given scaling.
        Friend Function ToRtf() As String
            Dim bytes As Byte()
            Using ms As New IO.MemoryStream()
                Picture.Save(ms, Imaging.ImageFormat.Png)
                bytes = ms.ToArray()
            End Using
            Return String.Format("{{\rtf1\ansi{{\pict\pngblip\picw{0}\pich{1}\picwgoal{2}\pichgoal{3}\picscalex{4}\picscaley{5} {6}}}}}",
                                 Picture.Width, Picture.Height, Picture.Width * 15, Picture.Height * 15,
                                 HorizontalScaling, VerticalScaling, BitConverter.ToString(bytes).Replace("-", ""))
        End Function
    End Class

    Public Class ImageCollection
        Private ReadOnly _part As TextPart

        Friend Sub New(part As TextPart)
            _part = part
        End Sub

        ' position -1 is the input position.
        Public Function Add(image As Image, position As Long) As Boolean
            If image Is Nothing Then Return False
            _part.Flush()
            Dim b = _part.Box
            Dim pos = If(position < 0, b.SelectionStart, CInt(Math.Min(position, b.TextLength)))
            Dim rtf = image.ToRtf()
            Dim n = _part.Change(pos, 0, Sub(x) x.SelectedRtf = rtf)
            b.Select(pos + n, 0)
            Return True
        End Function
    End Class

End Namespace
