' Stand-in for VectorDraw's renderer (VectorDraw.Render): maps a layout's view onto a device area (the control, a
' printed page, a bitmap) and paints the grid and the figures with GDI+: outlines with their pens, fills (solid,
' hatch, picture), texts, pictures and the UCS axes.
Imports VectorDraw.Geometry
Imports VectorDraw.Professional.Constants
Imports VectorDraw.Professional.vdCollections
Imports VectorDraw.Professional.vdObjects
Imports VectorDraw.Professional.vdPrimaries

Namespace VectorDraw.Render

    Public Class vdRenderGlobalProperties
        Public Enum SelectionPreviewFlags
            None = 0
        End Enum

        Public Property SelectionPreview As SelectionPreviewFlags
        Public Property GridColor As Color = Color.LightGray
        ''' <summary>How near (pixels) a click must come to a figure to pick it.</summary>
        Public Property PickSize As Integer = 6
    End Class

    Public Class vdRender
        Public Enum GridDrawingStyle
            Lines = 0
            vdGFHorVer = 1
        End Enum

        Friend ReadOnly Layout As vdLayout
        ''' <summary>A print or export render keeps the area and window it was given; the screen's follows the layout.</summary>
        Friend Fixed As Boolean
        Friend W As Single = 800, H As Single = 600, OX As Single, OY As Single
        Private CU, CV As Double, VS As Double = 10
        Private M As Matrix
        Private Offset As New gPoint

        Friend Sub New(layout As vdLayout)
            Me.Layout = layout
        End Sub

        ''' <summary>A render showing the world box win (or, if empty, the layout's view) fitted into area.</summary>
        Friend Shared Function ForArea(layout As vdLayout, area As RectangleF, win As Box) As vdRender
            Dim r As New vdRender(layout) With {.Fixed = True, .OX = area.X, .OY = area.Y, .W = Math.Max(1, area.Width), .H = Math.Max(1, area.Height)}
            r.CU = layout.ViewCenter.x : r.CV = layout.ViewCenter.y : r.VS = layout.ViewSize
            If win IsNot Nothing AndAlso Not win.IsEmpty Then
                Dim b As New Box
                For Each p As gPoint In win.Corners()
                    b.AddPoint(layout.View.Transform(p))
                Next
                r.CU = (b.Left + b.Right) / 2 : r.CV = (b.Bottom + b.Top) / 2
                If b.Height > 0 OrElse b.Width > 0 Then r.VS = Math.Max(b.Height, b.Width * r.H / r.W)
            End If
            Return r
        End Function

        ''' <summary>A picture of the layout as the control shows it (800 x 600 without a control).</summary>
        Friend Shared Function Snapshot(layout As vdLayout) As Bitmap
            Dim screen As vdRender = layout.ActiveActionRender
            screen.Sync()
            Dim r As vdRender = ForArea(layout, New RectangleF(0, 0, screen.W, screen.H), Nothing)
            Dim bmp As New Bitmap(CInt(r.W), CInt(r.H))
            Using g As Graphics = Graphics.FromImage(bmp)
                r.Paint(g)
            End Using
            Return bmp
        End Function

        Friend Sub Sync()
            If Not Fixed Then
                CU = Layout.ViewCenter.x : CV = Layout.ViewCenter.y : VS = Layout.ViewSize
                Dim c As Control = Layout.Document?.Control
                If c IsNot Nothing Then W = Math.Max(1, c.ClientSize.Width) : H = Math.Max(1, c.ClientSize.Height)
            End If
            Dim k As Double = H / VS, a(,) As Double = Layout.View.A
            M = New Matrix(a(0, 0) * k, a(0, 1) * k, a(0, 2) * k, OX + W / 2 - CU * k,
                           -a(1, 0) * k, -a(1, 1) * k, -a(1, 2) * k, OY + H / 2 + CV * k,
                           a(2, 0), a(2, 1), a(2, 2), 0)
        End Sub

        ''' <summary>World units per device pixel.</summary>
        Public ReadOnly Property PixelSize As Double
            Get
                Sync()
                Return VS / H
            End Get
        End Property

        Public ReadOnly Property World2Pixelmatrix As Matrix
            Get
                Sync()
                Return M
            End Get
        End Property

        Public ReadOnly Property GlobalProperties As vdRenderGlobalProperties
            Get
                Return If(Layout.Document?.GlobalRenderProperties, New vdRenderGlobalProperties)
            End Get
        End Property

        Friend Function ToScreen(p As gPoint) As PointF
            Dim q As gPoint = M.Transform(p.Plus(Offset.x, Offset.y, Offset.z))
            Return New PointF(CSng(Math.Max(-1000000.0, Math.Min(1000000.0, q.x))), CSng(Math.Max(-1000000.0, Math.Min(1000000.0, q.y))))
        End Function

        ''' <summary>The world point under a device pixel, on the view plane through the origin.</summary>
        Friend Function ToWorld(px As Single, py As Single) As gPoint
            Sync()
            Dim ps As Double = VS / H, a(,) As Double = Layout.View.A
            Dim u As Double = CU + (px - OX - W / 2) * ps, v As Double = CV - (py - OY - H / 2) * ps
            Return New gPoint(u * a(0, 0) + v * a(1, 0), u * a(0, 1) + v * a(1, 1), u * a(0, 2) + v * a(1, 2))
        End Function

        Friend Sub Paint(g As Graphics)
            Sync()
            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            Using bk As New SolidBrush(Layout.BkColorEx)
                g.FillRectangle(bk, OX, OY, W, H)
            End Using
            Dim state As Drawing2D.GraphicsState = g.Save()
            g.IntersectClip(New RectangleF(OX, OY, W, H))
            DrawGrid(g)
            DrawFigures(g, Layout.Entities)
            If Not Fixed AndAlso Layout.ShowUCSAxis AndAlso (Layout.Document Is Nothing OrElse Layout.Document.ShowUCSAxis) Then DrawAxes(g)
            g.Restore(state)
        End Sub

        Private Sub DrawFigures(g As Graphics, figures As vdEntities)
            For Each f As vdFigure In figures
                Try
                    f.Draw(Me, g)
                Catch ex As Exception When TypeOf ex Is ArgumentException OrElse TypeOf ex Is Runtime.InteropServices.ExternalException OrElse TypeOf ex Is OverflowException
                    ' A figure GDI+ cannot draw (degenerate or out of range) is left out.
                End Try
            Next
        End Sub

        Friend Sub DrawBlock(g As Graphics, figures As vdEntities, at As gPoint)
            Dim saved As gPoint = Offset
            Offset = saved.Plus(at.x, at.y, at.z)
            Try
                DrawFigures(g, figures)
            Finally
                Offset = saved
            End Try
        End Sub

        ''' <summary>Line weight in hundredths of a millimetre at 96 pixels per inch; at least one pixel.</summary>
        Private Function PenFor(f As vdFigure) As Pen
            Dim p As New Pen(f.PenColor.Value, CSng(Math.Max(1, CInt(f.LineWeight) / 2540.0 * 96)))
            If f.LineType IsNot Nothing Then p.DashStyle = f.LineType.Dash
            Return p
        End Function

        Private Shared ReadOnly PatternStyles() As Drawing2D.HatchStyle = {Drawing2D.HatchStyle.BackwardDiagonal, Drawing2D.HatchStyle.ForwardDiagonal,
            Drawing2D.HatchStyle.Cross, Drawing2D.HatchStyle.DiagonalCross, Drawing2D.HatchStyle.Horizontal, Drawing2D.HatchStyle.Vertical,
            Drawing2D.HatchStyle.SmallGrid, Drawing2D.HatchStyle.DottedGrid, Drawing2D.HatchStyle.Percent20, Drawing2D.HatchStyle.Weave,
            Drawing2D.HatchStyle.ZigZag, Drawing2D.HatchStyle.Sphere}

        ''' <summary>The fill: solid, a hatch (a named pattern gets a GDI+ hatch chosen by its name), or the picture tiled at HatchScale.</summary>
        Private Function BrushFor(f As vdFigure) As Brush
            Dim hp As vdHatchProperties = f.HatchProperties
            If hp Is Nothing Then Return Nothing
            Dim fore As Color = If(hp.FillColor.IsSet, hp.FillColor.Value, f.PenColor.Value)
            Dim back As Color = If(hp.FillBkColor.IsSet, hp.FillBkColor.Value, Color.Transparent)
            Select Case hp.FillMode
                Case VdConstFill.VdFillModeSolid
                    Return New SolidBrush(fore)
                Case VdConstFill.VdFillModeHatchBDiagonal
                    Return New Drawing2D.HatchBrush(Drawing2D.HatchStyle.BackwardDiagonal, fore, back)
                Case VdConstFill.VdFillModePattern
                    If hp.HatchPattern Is Nothing Then Return If(hp.FillBkColor.IsSet, New SolidBrush(back), Nothing)
                    If String.Equals(hp.HatchPattern.Name, "SOLID", StringComparison.OrdinalIgnoreCase) Then Return New SolidBrush(fore)
                    Dim sum As Integer = hp.HatchPattern.Name.ToUpperInvariant().Sum(Function(ch) AscW(ch))
                    Return New Drawing2D.HatchBrush(PatternStyles(sum Mod PatternStyles.Length), fore, back)
                Case VdConstFill.VdFillModeImage
                    Dim bmp As Bitmap = hp.HatchImage?.Image.Bitmap
                    If bmp Is Nothing Then Return Nothing
                    Dim tb As New TextureBrush(bmp)
                    Dim o As PointF = ToScreen(New gPoint), s As Single = CSng(Math.Max(0.05, If(hp.HatchScale > 0, hp.HatchScale, 1) * H / VS))
                    tb.TranslateTransform(o.X, o.Y)
                    tb.ScaleTransform(s, s)
                    Return tb
            End Select
            Return Nothing
        End Function

        ''' <summary>Fills and outlines the paths; a Thickness adds the outline moved along the extrusion, joined to the first.</summary>
        Friend Sub DrawShape(g As Graphics, f As vdFigure, paths As List(Of gPoint()), closed As Boolean)
            Dim e As Vector = f.ExtrusionVector, l As Double = Math.Sqrt(e.x * e.x + e.y * e.y + e.z * e.z)
            Dim t As Double = If(l > 0, f.Thickness / l, 0)
            Using pen As Pen = PenFor(f), br As Brush = BrushFor(f)
                For Each path As gPoint() In paths
                    If path.Length < 2 Then Continue For
                    Dim pts() As PointF = Array.ConvertAll(path, AddressOf ToScreen)
                    If br IsNot Nothing AndAlso pts.Length > 2 Then g.FillPolygon(br, pts)
                    Outline(g, pen, pts, closed)
                    If t <> 0 Then
                        Dim top() As PointF = Array.ConvertAll(path, Function(p) ToScreen(p.Plus(e.x * t, e.y * t, e.z * t)))
                        Outline(g, pen, top, closed)
                        For i As Integer = 0 To pts.Length - 1 Step Math.Max(1, pts.Length \ 8)
                            g.DrawLine(pen, pts(i), top(i))
                        Next
                    End If
                Next
            End Using
        End Sub

        Private Shared Sub Outline(g As Graphics, pen As Pen, pts() As PointF, closed As Boolean)
            If closed AndAlso pts.Length > 2 Then g.DrawPolygon(pen, pts) Else g.DrawLines(pen, pts)
        End Sub

        Friend Sub DrawImage(g As Graphics, bmp As Bitmap, at As gPoint, w As Double, h As Double)
            g.DrawImage(bmp, {ToScreen(at.Plus(0, h)), ToScreen(at.Plus(w, h)), ToScreen(at)})
        End Sub

        ' Texts are laid out with a 100-pixel em by GDI+ and scaled into the world: a text's Height is the height
        ' of its capitals, about 0.7 em.
        Private Const Em As Single = 100
        Private Const CapHeight As Double = 0.7
        Private Shared ReadOnly Fonts As New Dictionary(Of String, Font)(StringComparer.OrdinalIgnoreCase)
        Private Shared ReadOnly Measurer As Graphics = Graphics.FromImage(New Bitmap(1, 1))
        Private Shared ReadOnly TextFormat As StringFormat = CType(StringFormat.GenericTypographic.Clone(), StringFormat)

        ''' <summary>The font of a font file ("arial.ttf" gives Arial); a sans-serif font when the system lacks it.</summary>
        Private Shared Function FontOf(fontFile As String) As Font
            Dim name As String = IO.Path.GetFileNameWithoutExtension(If(fontFile, ""))
            Dim f As Font = Nothing
            If Not Fonts.TryGetValue(name, f) Then
                Dim family As FontFamily
                Try
                    family = New FontFamily(name)
                Catch ex As ArgumentException
                    family = FontFamily.GenericSansSerif
                End Try
                f = New Font(family, Em, FontStyle.Regular, GraphicsUnit.Pixel)
                Fonts(name) = f
            End If
            Return f
        End Function

        ''' <summary>Lays a text out: its size in em units, world units per em unit (k) and the baseline's depth (ascent).</summary>
        Private Shared Function TextLayout(text As String, fontFile As String, height As Double, wrap As Double, ByRef font As Font, ByRef k As Double, ByRef ascent As Single) As SizeF
            font = FontOf(fontFile)
            k = height / (Em * CapHeight)
            ascent = Em * font.FontFamily.GetCellAscent(FontStyle.Regular) / font.FontFamily.GetEmHeight(FontStyle.Regular)
            Return Measurer.MeasureString(If(text, ""), font, New SizeF(If(wrap > 0, CSng(wrap / k), 1000000.0F), 1000000.0F), TextFormat)
        End Function

        ''' <summary>The left edge of a text block of width w: align 0 left, 1 centred, 2 right (others left).</summary>
        Private Shared Function AlignX(w As Single, align As Integer) As Single
            Return If(align = 1 OrElse align = 2, -w * align / 2, 0)
        End Function

        ''' <summary>A text's box in its own frame: the insertion point at the origin, the first baseline on y = 0.</summary>
        Friend Shared Function TextBox(text As String, fontFile As String, height As Double, wrap As Double, align As Integer) As Box
            Dim font As Font = Nothing, k As Double, asc As Single
            Dim s As SizeF = TextLayout(text, fontFile, height, wrap, font, k, asc)
            Dim x0 As Double = AlignX(s.Width, align) * k
            Return New Box(New gPoint(x0, (asc - s.Height) * k), New gPoint(x0 + s.Width * k, asc * k))
        End Function

        ''' <summary>Draws a text at a world point, turned by rotation (radians) in the XY plane and seen through the view.</summary>
        Friend Sub DrawText(g As Graphics, text As String, fontFile As String, at As gPoint, height As Double, rotation As Double, color As Color, wrap As Double, align As Integer)
            If String.IsNullOrEmpty(text) OrElse height <= 0 OrElse height * H / VS < 1 Then Return
            Dim font As Font = Nothing, k As Double, asc As Single
            Dim s As SizeF = TextLayout(text, fontFile, height, wrap, font, k, asc)
            ' Em units run right along the text and down across it; map them onto the device through the view.
            Dim c As Double = Math.Cos(rotation) * k, sn As Double = Math.Sin(rotation) * k
            Dim o As PointF = ToScreen(at), a As PointF = ToScreen(at.Plus(c, sn)), b As PointF = ToScreen(at.Plus(sn, -c))
            Using m As New Drawing2D.Matrix(a.X - o.X, a.Y - o.Y, b.X - o.X, b.Y - o.Y, o.X, o.Y), br As New SolidBrush(color)
                If Not m.IsInvertible Then Return
                Dim state As Drawing2D.GraphicsState = g.Save()
                g.MultiplyTransform(m)
                g.DrawString(text, font, br, New RectangleF(AlignX(s.Width, align), -asc, If(wrap > 0, CSng(wrap / k), s.Width * 2 + Em), s.Height + Em), TextFormat)
                g.Restore(state)
            End Using
        End Sub

        Private Sub DrawGrid(g As Graphics)
            Dim d As vdDocument = Layout.Document
            If d Is Nothing OrElse Not d.GridMode OrElse d.GridSpaceX <= 0 OrElse d.GridSpaceY <= 0 Then Return
            Dim b As Box = If(d.Limits Is Nothing OrElse d.Limits.IsEmpty, Layout.GetExtents(), d.Limits)
            Dim k As Double = H / VS
            If b.IsEmpty OrElse d.GridSpaceX * k < 4 OrElse d.GridSpaceY * k < 4 Then Return ' denser than 4 pixels: left out
            Dim labels As Boolean = Layout.GridMeasure.Placement = GridMeasured.GridMeasuredValuesPlacementFlag.Beside
            Using pen As New Pen(d.GlobalRenderProperties.GridColor), br As New SolidBrush(Layout.GridMeasure.TextColor.Value), f As New Font(FontFamily.GenericSansSerif, 8)
                Dim x As Double = Math.Ceiling(b.Left / d.GridSpaceX) * d.GridSpaceX, n As Integer = 0
                While x <= b.Right + 0.000000001 AndAlso n < 2000
                    Dim p As PointF = ToScreen(New gPoint(x, b.Bottom))
                    g.DrawLine(pen, p, ToScreen(New gPoint(x, b.Top)))
                    If labels Then g.DrawString(Math.Round(x, 6).ToString(), f, br, p.X, p.Y + 2)
                    x += d.GridSpaceX : n += 1
                End While
                Dim y As Double = Math.Ceiling(b.Bottom / d.GridSpaceY) * d.GridSpaceY
                While y <= b.Top + 0.000000001 AndAlso n < 4000
                    Dim p As PointF = ToScreen(New gPoint(b.Left, y))
                    g.DrawLine(pen, p, ToScreen(New gPoint(b.Right, y)))
                    If labels Then
                        Dim t As String = Math.Round(y, 6).ToString()
                        g.DrawString(t, f, br, p.X - g.MeasureString(t, f).Width - 2, p.Y - f.Height / 2)
                    End If
                    y += d.GridSpaceY : n += 1
                End While
            End Using
        End Sub

        ''' <summary>The world axes' directions at the lower left corner (an axis seen end-on is left out).</summary>
        Private Sub DrawAxes(g As Graphics)
            Dim o As New PointF(OX + 25, OY + H - 25)
            Dim colors() As Color = {Color.Red, Color.Green, Color.Blue}
            For i As Integer = 0 To 2
                Dim dx As Single = CSng(Layout.View.A(0, i)), dy As Single = CSng(-Layout.View.A(1, i))
                If dx * dx + dy * dy < 0.01 Then Continue For
                Dim e As New PointF(o.X + 20 * dx, o.Y + 20 * dy)
                Using p As New Pen(colors(i)), br As New SolidBrush(colors(i))
                    g.DrawLine(p, o, e)
                    g.DrawString("XYZ".Substring(i, 1), SystemFonts.DefaultFont, br, e)
                End Using
            Next
        End Sub

        ''' <summary>The topmost figure passing within size pixels of pt, or containing it when it is closed or filled.</summary>
        Friend Function Pick(figures As vdEntities, pt As POINT, size As Integer) As vdFigure
            Sync()
            Dim q As New PointF(pt.x, pt.y)
            For i As Integer = figures.Count - 1 To 0 Step -1
                Dim f As vdFigure = figures(i)
                For Each path As gPoint() In f.Outline()
                    Dim s() As PointF = Array.ConvertAll(path, AddressOf ToScreen)
                    For j As Integer = 0 To s.Length - 2
                        If SegmentDistance(q, s(j), s(j + 1)) <= size Then Return f
                    Next
                    If (f.Closed OrElse f.HatchProperties IsNot Nothing) AndAlso s.Length > 2 Then
                        If SegmentDistance(q, s(s.Length - 1), s(0)) <= size OrElse Inside(q, s) Then Return f
                    End If
                Next
            Next
            Return Nothing
        End Function

        Private Shared Function SegmentDistance(q As PointF, a As PointF, b As PointF) As Double
            Dim dx As Double = b.X - a.X, dy As Double = b.Y - a.Y, l As Double = dx * dx + dy * dy
            Dim t As Double = If(l = 0, 0, Math.Max(0, Math.Min(1, ((q.X - a.X) * dx + (q.Y - a.Y) * dy) / l)))
            Dim ex As Double = a.X + t * dx - q.X, ey As Double = a.Y + t * dy - q.Y
            Return Math.Sqrt(ex * ex + ey * ey)
        End Function

        Private Shared Function Inside(q As PointF, s() As PointF) As Boolean
            Dim result As Boolean = False, j As Integer = s.Length - 1
            For i As Integer = 0 To s.Length - 1
                If (s(i).Y > q.Y) <> (s(j).Y > q.Y) AndAlso q.X < (s(j).X - s(i).X) * (q.Y - s(i).Y) / (s(j).Y - s(i).Y) + s(i).X Then result = Not result
                j = i
            Next
            Return result
        End Function
    End Class

End Namespace
