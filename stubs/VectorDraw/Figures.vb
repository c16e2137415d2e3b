' Stand-in for VectorDraw's figures (VectorDraw.Professional.vdFigures): lines, polylines, rectangles, circles,
' texts, aligned dimensions, images and block inserts. Each gives its outline in world points and draws itself
' through the painter (vdRender).
Imports VectorDraw.Geometry
Imports VectorDraw.Professional.Constants
Imports VectorDraw.Professional.vdObjects
Imports VectorDraw.Professional.vdPrimaries
Imports VectorDraw.Render

Namespace VectorDraw.Professional.vdFigures

    Public Class vdLine
        Inherits vdFigure

        Public Property StartPoint As New gPoint
        Public Property EndPoint As New gPoint

        Public Sub New()
        End Sub

        Public Sub New(startPoint As gPoint, endPoint As gPoint)
            Me.StartPoint = startPoint
            Me.EndPoint = endPoint
        End Sub

        Public Sub New(doc As vdDocument, startPoint As gPoint, endPoint As gPoint)
            Me.New(startPoint, endPoint)
            SetUnRegisterDocument(doc)
        End Sub

        Friend Overrides Function Outline() As List(Of gPoint())
            Return New List(Of gPoint()) From {New gPoint() {StartPoint, EndPoint}}
        End Function

        Friend Overrides Sub Draw(r As vdRender, g As Graphics)
            MyBase.Draw(r, g)
            If Measurement AndAlso Not String.IsNullOrEmpty(TextString) Then
                Dim m As New gPoint((StartPoint.x + EndPoint.x) / 2, (StartPoint.y + EndPoint.y) / 2, (StartPoint.z + EndPoint.z) / 2)
                r.DrawText(g, TextString, "arial", m, 12 * r.PixelSize, 0, PenColor.Value, 0, 0)
            End If
        End Sub
    End Class

    Public Class vdPolyline
        Inherits vdFigure

        Public ReadOnly Property VertexList As New vdCollections.Vertexes
        Public Property Flag As VdConstPlineFlag

        Friend Overrides Function Outline() As List(Of gPoint())
            Return New List(Of gPoint()) From {VertexList.ToArray()}
        End Function

        Friend Overrides ReadOnly Property Closed As Boolean
            Get
                Return Flag = VdConstPlineFlag.PlFlagCLOSE
            End Get
        End Property
    End Class

    ''' <summary>A rectangle in the XY plane from InsertionPoint; Width and Height may be negative.</summary>
    Public Class vdRect
        Inherits vdFigure

        Public Property InsertionPoint As New gPoint
        Public Property Width As Double
        Public Property Height As Double

        Friend Overrides Function Outline() As List(Of gPoint())
            Dim p As gPoint = InsertionPoint
            Return New List(Of gPoint()) From {New gPoint() {p, p.Plus(Width, 0), p.Plus(Width, Height), p.Plus(0, Height)}}
        End Function

        Friend Overrides ReadOnly Property Closed As Boolean
            Get
                Return True
            End Get
        End Property
    End Class

    ''' <summary>A circle in the plane normal to ExtrusionVector.</summary>
    Public Class vdCircle
        Inherits vdFigure

        Public Property Center As New gPoint
        Public Property Radius As Double

        Friend Overrides Function Outline() As List(Of gPoint())
            Dim e As Vector = ExtrusionVector
            Dim l As Double = Math.Sqrt(e.x * e.x + e.y * e.y + e.z * e.z)
            Dim n() As Double = If(l > 0, {e.x / l, e.y / l, e.z / l}, {0.0, 0.0, 1.0})
            ' The plane's X axis as DXF chooses it (the arbitrary axis rule), its Y axis normal to both.
            Dim ax() As Double = If(Math.Abs(n(0)) < 1 / 64 AndAlso Math.Abs(n(1)) < 1 / 64, {n(2), 0.0, -n(0)}, {-n(1), n(0), 0.0})
            Dim al As Double = Math.Sqrt(ax(0) * ax(0) + ax(1) * ax(1) + ax(2) * ax(2))
            ax = {ax(0) / al, ax(1) / al, ax(2) / al}
            Dim ay() As Double = {n(1) * ax(2) - n(2) * ax(1), n(2) * ax(0) - n(0) * ax(2), n(0) * ax(1) - n(1) * ax(0)}
            Dim pts(71) As gPoint
            For i As Integer = 0 To 71
                Dim c As Double = Math.Cos(i * Math.PI / 36) * Radius, s As Double = Math.Sin(i * Math.PI / 36) * Radius
                pts(i) = Center.Plus(c * ax(0) + s * ay(0), c * ax(1) + s * ay(1), c * ax(2) + s * ay(2))
            Next
            Return New List(Of gPoint()) From {pts}
        End Function

        Friend Overrides ReadOnly Property Closed As Boolean
            Get
                Return True
            End Get
        End Property
    End Class

    ''' <summary>A single text. Height is the capitals' height (0: the Standard style's height); Rotation in radians.</summary>
    Public Class vdText
        Inherits vdFigure

        Public Property InsertionPoint As New gPoint
        Public Property Height As Double
        Public Property Rotation As Double
        Public Property HorJustify As VdConstHorJust
        Public Property VerJustify As VdConstVerJust

        Friend Overridable ReadOnly Property WrapWidth As Double
            Get
                Return 0
            End Get
        End Property

        Friend ReadOnly Property FontFile As String
            Get
                Return If(Document Is Nothing, "arial", Document.TextStyles.Standard.FontFile)
            End Get
        End Property

        Friend ReadOnly Property EffectiveHeight As Double
            Get
                If Height <> 0 Then Return Math.Abs(Height)
                If Document IsNot Nothing AndAlso Document.TextStyles.Standard.Height > 0 Then Return Document.TextStyles.Standard.Height
                Return 1
            End Get
        End Property

        ''' <summary>The text's box in its own frame: the insertion point at the origin, the baseline on y = 0.</summary>
        Public ReadOnly Property TextBox As Box
            Get
                Return vdRender.TextBox(TextString, FontFile, EffectiveHeight, WrapWidth, HorJustify)
            End Get
        End Property

        Public Overrides ReadOnly Property ECSMatrix As Matrix
            Get
                Dim c As Double = Math.Cos(Rotation), s As Double = Math.Sin(Rotation), p As gPoint = InsertionPoint
                Return New Matrix(c, -s, 0, p.x, s, c, 0, p.y, 0, 0, 1, p.z)
            End Get
        End Property

        Friend Overrides Function Outline() As List(Of gPoint())
            Dim m As Matrix = ECSMatrix
            Return New List(Of gPoint()) From {TextBox.Corners().Take(4).Select(AddressOf m.Transform).ToArray()}
        End Function

        Friend Overrides ReadOnly Property Closed As Boolean
            Get
                Return True
            End Get
        End Property

        Friend Overrides Sub Draw(r As vdRender, g As Graphics)
            r.DrawText(g, TextString, FontFile, InsertionPoint, EffectiveHeight, Rotation, PenColor.Value, WrapWidth, HorJustify)
        End Sub
    End Class

    ''' <summary>A paragraph text, wrapped at BoxWidth when it is set.</summary>
    Public Class vdMText
        Inherits vdText

        Public Property BoxWidth As Double

        Friend Overrides ReadOnly Property WrapWidth As Double
            Get
                Return BoxWidth
            End Get
        End Property
    End Class

    ''' <summary>An aligned dimension: the distance DefPoint1-DefPoint2 on a line through LinePosition.</summary>
    Public Class vdDimension
        Inherits vdFigure

        Public Property DefPoint1 As New gPoint
        Public Property DefPoint2 As New gPoint
        Public Property LinePosition As New gPoint
        Public Property dimType As VdConstDimType
        Public Property Rotation As Double
        Public Property ArrowSize As Double = 0.18
        Public Property TextHeight As Double = 0.18
        Public Property DecimalPrecision As Short = 2

        ''' <summary>The dimension line's ends q1, q2, its direction (ux, uy) and the measured length.</summary>
        Private Function Frame(ByRef q1 As gPoint, ByRef q2 As gPoint, ByRef ux As Double, ByRef uy As Double) As Double
            ' This stub's Frame reads neither dimType nor Rotation, so every dimension is measured
            ' and drawn as aligned along DefPoint1-DefPoint2. VectorDraw instead measures a
            ' rotated dimension along its Rotation angle.
            Dim dx As Double = DefPoint2.x - DefPoint1.x, dy As Double = DefPoint2.y - DefPoint1.y
            Dim len As Double = Math.Sqrt(dx * dx + dy * dy)
            If len > 0 Then ux = dx / len : uy = dy / len Else ux = 1 : uy = 0
            Dim off As Double = (LinePosition.x - DefPoint1.x) * -uy + (LinePosition.y - DefPoint1.y) * ux
            q1 = DefPoint1.Plus(-uy * off, ux * off)
            q2 = DefPoint2.Plus(-uy * off, ux * off)
            Return len
        End Function

        Friend Overrides Function Outline() As List(Of gPoint())
            Dim q1 As gPoint = Nothing, q2 As gPoint = Nothing, ux, uy As Double
            Frame(q1, q2, ux, uy)
            Return New List(Of gPoint()) From {New gPoint() {DefPoint1, q1}, New gPoint() {DefPoint2, q2}, New gPoint() {q1, q2}}
        End Function

        ''' <summary>The measured text, centred above the middle of the dimension line, turned to read upright.</summary>
        Friend Function Caption(ByRef at As gPoint, ByRef angle As Double) As String
            Dim q1 As gPoint = Nothing, q2 As gPoint = Nothing, ux, uy As Double
            Dim len As Double = Frame(q1, q2, ux, uy)
            angle = Math.Atan2(uy, ux)
            If angle > Math.PI / 2 + 0.000001 OrElse angle <= -Math.PI / 2 Then angle += Math.PI
            Dim gap As Double = TextHeight * 0.4
            at = New gPoint((q1.x + q2.x) / 2 - Math.Sin(angle) * gap, (q1.y + q2.y) / 2 + Math.Cos(angle) * gap, q1.z)
            Return len.ToString("F" & Math.Max(0, CInt(DecimalPrecision)))
        End Function

        Friend Overrides Sub Draw(r As vdRender, g As Graphics)
            MyBase.Draw(r, g)
            Dim q1 As gPoint = Nothing, q2 As gPoint = Nothing, ux, uy As Double
            Frame(q1, q2, ux, uy)
            Dim a As Double = ArrowSize, w As Double = ArrowSize / 6
            Using br As New SolidBrush(PenColor.Value)
                For Each t As Tuple(Of gPoint, Double) In {Tuple.Create(q1, 1.0), Tuple.Create(q2, -1.0)}
                    Dim p As gPoint = t.Item1, s As Double = t.Item2
                    g.FillPolygon(br, {r.ToScreen(p), r.ToScreen(p.Plus(s * a * ux - uy * w, s * a * uy + ux * w)), r.ToScreen(p.Plus(s * a * ux + uy * w, s * a * uy - ux * w))})
                Next
            End Using
            Dim at As gPoint = Nothing, angle As Double
            Dim text As String = Caption(at, angle)
            r.DrawText(g, text, If(Document Is Nothing, "arial", Document.TextStyles.Standard.FontFile), at, TextHeight, angle, PenColor.Value, 0, 1)
        End Sub
    End Class

    ''' <summary>A picture placed at InsertionPoint, Width wide and as high as its aspect gives.</summary>
    Public Class vdImage
        Inherits vdFigure

        Private mWidth As Double
        Public Property ImageDefinition As vdImageDef
        Public Property InsertionPoint As New gPoint
        Public Property KeepAspect As Boolean
        Public Property Display As VdConstImg

        ''' <summary>Without a width set, one picture pixel is one screen pixel of the current view.</summary>
        Public Property Width As Double
            Get
                If mWidth <> 0 OrElse ImageDefinition Is Nothing Then Return mWidth
                Return ImageDefinition.Width * If(Document Is Nothing, 1, Document.ActiveRender.PixelSize)
            End Get
            Set(value As Double)
                mWidth = value
            End Set
        End Property

        Public ReadOnly Property Height As Double
            Get
                If ImageDefinition Is Nothing OrElse ImageDefinition.Width = 0 Then Return 0
                Return Width * ImageDefinition.Height / ImageDefinition.Width
            End Get
        End Property

        Friend Overrides Function Outline() As List(Of gPoint())
            Dim p As gPoint = InsertionPoint, w As Double = Width, h As Double = Height
            Return New List(Of gPoint()) From {New gPoint() {p, p.Plus(w, 0), p.Plus(w, h), p.Plus(0, h)}}
        End Function

        Friend Overrides ReadOnly Property Closed As Boolean
            Get
                Return True
            End Get
        End Property

        Friend Overrides Sub Draw(r As vdRender, g As Graphics)
            Dim bmp As Bitmap = ImageDefinition?.Image.Bitmap
            If bmp Is Nothing Then
                MyBase.Draw(r, g)
            Else
                r.DrawImage(g, bmp, InsertionPoint, Width, Height)
            End If
        End Sub
    End Class

    ''' <summary>A block's figures drawn at InsertionPoint.</summary>
    Public Class vdInsert
        Inherits vdFigure

        Public Property Block As vdBlock
        Public Property InsertionPoint As New gPoint

        Friend Overrides Function Outline() As List(Of gPoint())
            Dim all As New List(Of gPoint())
            If Block Is Nothing Then Return all
            Dim o As gPoint = InsertionPoint
            For Each f As vdFigure In Block.Entities
                For Each path As gPoint() In f.Outline()
                    all.Add(Array.ConvertAll(path, Function(p) p.Plus(o.x, o.y, o.z)))
                Next
            Next
            Return all
        End Function

        Friend Overrides Sub Draw(r As vdRender, g As Graphics)
            If Block IsNot Nothing Then r.DrawBlock(g, Block.Entities, InsertionPoint)
        End Sub
    End Class

End Namespace
