' Stand-in for VectorDraw's file output (VectorDraw.Serialize): a layout written as a plain ASCII DXF (ENTITIES of
' LINE, LWPOLYLINE, CIRCLE and TEXT; blocks exploded, fills and pictures left out) or as a picture of the view.
Imports System.Drawing.Imaging
Imports System.Globalization
Imports System.Text
Imports VectorDraw.Geometry
Imports VectorDraw.Professional.vdFigures
Imports VectorDraw.Professional.vdPrimaries
Imports VectorDraw.Render

Namespace VectorDraw.Serialize

    Public NotInheritable Class vdFileWriter
        Private Sub New()
        End Sub

        Friend Const Filter As String = "DXF (*.dxf)|*.dxf|PNG (*.png)|*.png|BMP (*.bmp)|*.bmp|JPEG (*.jpg)|*.jpg"

        Private Shared Function PictureFormat(fileName As String) As ImageFormat
            Select Case IO.Path.GetExtension(If(fileName, "")).ToLowerInvariant()
                Case ".png" : Return ImageFormat.Png
                Case ".bmp" : Return ImageFormat.Bmp
                Case ".jpg", ".jpeg" : Return ImageFormat.Jpeg
                Case ".gif" : Return ImageFormat.Gif
                Case ".tif", ".tiff" : Return ImageFormat.Tiff
            End Select
            Return Nothing
        End Function

        Private Shared Function IsDxf(fileName As String) As Boolean
            Return String.Equals(IO.Path.GetExtension(If(fileName, "")), ".dxf", StringComparison.OrdinalIgnoreCase)
        End Function

        Friend Shared Function CanWrite(fileName As String) As Boolean
            Return IsDxf(fileName) OrElse PictureFormat(fileName) IsNot Nothing
        End Function

        ''' <summary>Writes the layout by the file's extension; False for an extension it does not write.</summary>
        Friend Shared Function Save(layout As vdLayout, fileName As String) As Boolean
            If IsDxf(fileName) Then
                Dim sb As New StringBuilder
                Pair(sb, 0, "SECTION") : Pair(sb, 2, "ENTITIES")
                For Each f As vdFigure In layout.Entities
                    Write(sb, f, New gPoint)
                Next
                Pair(sb, 0, "ENDSEC") : Pair(sb, 0, "EOF")
                IO.File.WriteAllText(fileName, sb.ToString(), Encoding.ASCII)
                Return True
            End If
            Dim format As ImageFormat = PictureFormat(fileName)
            If format Is Nothing Then Return False
            Using bmp As Bitmap = vdRender.Snapshot(layout)
                bmp.Save(fileName, format)
            End Using
            Return True
        End Function

        Private Shared Sub Pair(sb As StringBuilder, code As Integer, value As Object)
            sb.Append(code).Append(vbCrLf).Append(If(TypeOf value Is Double, CDbl(value).ToString("0.########", CultureInfo.InvariantCulture), value)).Append(vbCrLf)
        End Sub

        ''' <summary>Starts an entity on layer 0 with its pen's true colour.</summary>
        Private Shared Sub Head(sb As StringBuilder, kind As String, f As vdFigure)
            Dim c As Color = f.PenColor.SystemColor
            Pair(sb, 0, kind) : Pair(sb, 8, "0") : Pair(sb, 420, c.R * 65536 + c.G * 256 + c.B)
        End Sub

        Private Shared Sub Point(sb As StringBuilder, code As Integer, p As gPoint, o As gPoint)
            Pair(sb, code, p.x + o.x) : Pair(sb, code + 10, p.y + o.y) : Pair(sb, code + 20, p.z + o.z)
        End Sub

        Private Shared Sub Line(sb As StringBuilder, f As vdFigure, a As gPoint, b As gPoint, o As gPoint)
            Head(sb, "LINE", f) : Point(sb, 10, a, o) : Point(sb, 11, b, o)
        End Sub

        Private Shared Sub Text(sb As StringBuilder, f As vdFigure, s As String, at As gPoint, height As Double, rotation As Double, align As Integer, o As gPoint)
            Head(sb, "TEXT", f) : Point(sb, 10, at, o) : Pair(sb, 40, height)
            Pair(sb, 1, If(s, "").Replace(vbCrLf, " ").Replace(vbLf, " ").Replace(vbCr, " "))
            Pair(sb, 50, rotation * 180 / Math.PI)
            If align = 1 OrElse align = 2 Then Pair(sb, 72, align) : Point(sb, 11, at, o)
        End Sub

        ''' <summary>Writes one figure, moved by o (the position of the block insert it belongs to).</summary>
        Private Shared Sub Write(sb As StringBuilder, f As vdFigure, o As gPoint)
            If TypeOf f Is vdLine Then
                Dim l As vdLine = DirectCast(f, vdLine)
                Line(sb, f, l.StartPoint, l.EndPoint, o)
            ElseIf TypeOf f Is vdPolyline OrElse TypeOf f Is vdRect Then
                Dim pts() As gPoint = f.Outline()(0)
                Head(sb, "LWPOLYLINE", f) : Pair(sb, 90, pts.Length) : Pair(sb, 70, If(f.Closed, 1, 0))
                For Each p As gPoint In pts
                    Pair(sb, 10, p.x + o.x) : Pair(sb, 20, p.y + o.y)
                Next
            ElseIf TypeOf f Is vdCircle Then
                Dim c As vdCircle = DirectCast(f, vdCircle)
                Head(sb, "CIRCLE", f) : Point(sb, 10, c.Center, o) : Pair(sb, 40, c.Radius)
            ElseIf TypeOf f Is vdText Then
                Dim t As vdText = DirectCast(f, vdText)
                Text(sb, f, t.TextString, t.InsertionPoint, t.EffectiveHeight, t.Rotation, t.HorJustify, o)
            ElseIf TypeOf f Is vdDimension Then
                Dim d As vdDimension = DirectCast(f, vdDimension)
                For Each path As gPoint() In d.Outline()
                    Line(sb, f, path(0), path(1), o)
                Next
                Dim at As gPoint = Nothing, angle As Double
                Dim s As String = d.Caption(at, angle)
                Text(sb, f, s, at, d.TextHeight, angle, 1, o)
            ElseIf TypeOf f Is vdInsert Then
                Dim ins As vdInsert = DirectCast(f, vdInsert)
                If ins.Block Is Nothing Then Return
                For Each e As vdFigure In ins.Block.Entities
                    Write(sb, e, o.Plus(ins.InsertionPoint.x, ins.InsertionPoint.y, ins.InsertionPoint.z))
                Next
            End If
        End Sub
    End Class

End Namespace
