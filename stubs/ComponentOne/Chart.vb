' Stand-in for ComponentOne FlexChart (C1.Win.Chart.FlexChart, Series, SeriesCollection): a Control that draws its
' series of X/Y values with GDI+ as lines, symbols (scatter) or areas, stacked when Stacking says so, with nice-number
' axes, axis titles, the header and a legend. A series reads its points from DataSource (items whose BindingX/Binding
' properties hold X and Y, or plain numbers). HitTest finds the series and point under a location, ToolTip.Content
' is shown over a point, and SaveImage writes the chart as a PNG or JPEG image.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Namespace C1.Win.Chart

    Public Class Series
        Friend Chart As FlexChart
        Private _dataSource As Object
        Private _chartType As C1.Chart.ChartType?

        Public Sub New()
            Style = New ChartStyle With {.Owner = Me}
        End Sub

        Public Property Name As String
        Public Property Binding As String
        Public Property BindingX As String
        Public ReadOnly Property Style As ChartStyle

        ''' <summary>The points: a list or array of items (or of numbers, which are the Y values).</summary>
        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                _dataSource = value
                If Chart IsNot Nothing Then Chart.Invalidate()
            End Set
        End Property

        ''' <summary>Nothing: the chart's ChartType.</summary>
        Public Property ChartType As C1.Chart.ChartType?
            Get
                Return _chartType
            End Get
            Set(value As C1.Chart.ChartType?)
                _chartType = value
                If Chart IsNot Nothing Then Chart.Invalidate()
            End Set
        End Property

        ''' <summary>X from BindingX (the item's position when it is empty), Y from Binding; NaN where missing.</summary>
        Friend Sub GetValues(xs As List(Of Double), ys As List(Of Double))
            Dim items As IEnumerable = TryCast(_dataSource, IEnumerable)
            If items Is Nothing OrElse TypeOf _dataSource Is String Then Return
            Dim i As Integer = 0
            For Each item As Object In items
                xs.Add(If(String.IsNullOrEmpty(BindingX), i, Value(item, BindingX)))
                ys.Add(Value(item, Binding))
                i += 1
            Next
        End Sub

        Private Shared Function Value(item As Object, member As String) As Double
            If item Is Nothing Then Return Double.NaN
            Dim v As Object = item
            If Not String.IsNullOrEmpty(member) Then
                Dim p As Reflection.PropertyInfo = item.GetType().GetProperty(member)
                Dim f As Reflection.FieldInfo = item.GetType().GetField(member)
                If p IsNot Nothing Then
                    v = p.GetValue(item, Nothing)
                ElseIf f IsNot Nothing Then
                    v = f.GetValue(item)
                End If
            End If
            If v Is Nothing OrElse Not IsNumeric(v) Then Return Double.NaN
            Return Convert.ToDouble(v)
        End Function
    End Class

    Public Class SeriesCollection
        Inherits Collection(Of Series)
        Private ReadOnly _chart As FlexChart

        Friend Sub New(chart As FlexChart)
            _chart = chart
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As Series)
            MyBase.InsertItem(index, item)
            If item IsNot Nothing Then item.Chart = _chart
            _chart.Invalidate()
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As Series)
            MyBase.SetItem(index, item)
            If item IsNot Nothing Then item.Chart = _chart
            _chart.Invalidate()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            _chart.Invalidate()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            _chart.Invalidate()
        End Sub
    End Class

    Public Class FlexChart
        Inherits Control
        Implements ISupportInitialize

        ''' <summary>A series as last drawn, kept for HitTest and the tool tip.</summary>
        Private Class Plotted
            Public Series As Global.C1.Win.Chart.Series
            Public Type As C1.Chart.ChartType
            Public Xs, Low, High As Double()
            Public Points As PointF()
            Public Area As PointF()
        End Class

        Private Shared ReadOnly Palette() As Color = {
            Color.FromArgb(&H88, &HBD, &HE6), Color.FromArgb(&HFB, &HB2, &H58), Color.FromArgb(&H90, &HCD, &H97),
            Color.FromArgb(&HF6, &HAA, &HC9), Color.FromArgb(&HBF, &HA5, &H54), Color.FromArgb(&HBC, &H99, &HC7),
            Color.FromArgb(&HED, &HDD, &H46), Color.FromArgb(&HF0, &H7E, &H6E), Color.FromArgb(&H8C, &H8C, &H8C)}

        ''' <summary>
        ''' The default here is Line, whereas FlexChart's ChartType defaults to Column.
        ''' </summary>
        Private _chartType As C1.Chart.ChartType = C1.Chart.ChartType.Line
        Private _stacking As C1.Chart.Stacking
        Private _plotted As New List(Of Plotted)
        Private _plotRect As Rectangle
        Private _plottedValid As Boolean
        Private _tip As System.Windows.Forms.ToolTip
        Private _tipText As String = ""

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.ResizeRedraw, True)
            BackColor = Color.White
            Series = New SeriesCollection(Me)
            AxisX = New Axis(Me)
            AxisY = New Axis(Me) With {.AxisLine = False}
            Header = New Title(Me)
        End Sub

        Public ReadOnly Property Series As SeriesCollection
        Public ReadOnly Property AxisX As Axis
        Public ReadOnly Property AxisY As Axis
        Public ReadOnly Property Header As Title
        Public ReadOnly Property Legend As New Global.C1.Win.Chart.Legend()
        Public ReadOnly Property ToolTip As New ChartToolTip()
        ''' <summary>
        ''' DataLabel is never read, so this stub draws no data labels, whereas FlexChart draws them
        ''' when DataLabel.Position is set.
        ''' </summary>
        Public ReadOnly Property DataLabel As New Global.C1.Win.Chart.DataLabel()
        Public ReadOnly Property Options As New ChartOptions()
        ''' <summary>
        ''' AnimationLoad, AnimationUpdate and AnimationSettings are never read, so this chart is
        ''' never animated, unlike FlexChart.
        ''' </summary>
        Public ReadOnly Property AnimationLoad As New ChartAnimation()
        Public ReadOnly Property AnimationUpdate As New ChartAnimation()
        Public Property AnimationSettings As C1.Chart.AnimationSettings
        ''' <summary>
        ''' SelectedSeries is only stored: nothing highlights it and clicks never set it, unlike
        ''' FlexChart with a SelectionMode.
        ''' </summary>
        Public Property SelectedSeries As Global.C1.Win.Chart.Series

        Public Property ChartType As C1.Chart.ChartType
            Get
                Return _chartType
            End Get
            Set(value As C1.Chart.ChartType)
                _chartType = value
                Invalidate()
            End Set
        End Property

        Public Property Stacking As C1.Chart.Stacking
            Get
                Return _stacking
            End Get
            Set(value As C1.Chart.Stacking)
                _stacking = value
                Invalidate()
            End Set
        End Property

        ''' <summary>Space round the plot; a side left at 0 is sized to the labels.</summary>
        Public Property PlotMargin As Padding
            Get
                Return _plotMargin
            End Get
            Set(value As Padding)
                _plotMargin = value
                Invalidate()
            End Set
        End Property
        Private _plotMargin As Padding

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub

        ''' <summary>Writes the chart, drawn at the given size, to the stream.</summary>
        Public Sub SaveImage(stream As IO.Stream, format As C1.Chart.ImageFormat, width As Integer, height As Integer)
            Using bmp As New Bitmap(Math.Max(1, width), Math.Max(1, height))
                Using g As Graphics = Graphics.FromImage(bmp)
                    Render(g, New Rectangle(0, 0, bmp.Width, bmp.Height), False)
                End Using
                ' Any format other than Jpg is written as PNG, so Svg gives a PNG image here,
                ' whereas FlexChart writes SVG.
                bmp.Save(stream, If(format = C1.Chart.ImageFormat.Jpg, System.Drawing.Imaging.ImageFormat.Jpeg, System.Drawing.Imaging.ImageFormat.Png))
            End Using
        End Sub

        ''' <summary>The series and data point at a location of the control: a point within 6 pixels, else a line
        ''' within 4 pixels or an area under the location (PointIndex -1), else Series Nothing.</summary>
        Public Function HitTest(pt As Point) As C1.Chart.HitTestInfo
            If Not _plottedValid Then
                Using bmp As New Bitmap(Math.Max(1, ClientSize.Width), Math.Max(1, ClientSize.Height))
                    Using g As Graphics = Graphics.FromImage(bmp)
                        Render(g, New Rectangle(Point.Empty, bmp.Size), True)
                    End Using
                End Using
            End If
            If Not _plotRect.Contains(pt) Then Return New C1.Chart.HitTestInfo(Nothing, -1)
            Dim best As Plotted = Nothing, bestIndex As Integer = -1, bestDist As Double = 6
            For Each p As Plotted In _plotted
                For i = 0 To p.Points.Length - 1
                    If Single.IsNaN(p.Points(i).X) Then Continue For
                    Dim d As Double = Math.Sqrt((p.Points(i).X - pt.X) ^ 2 + (p.Points(i).Y - pt.Y) ^ 2)
                    If d <= bestDist Then best = p : bestIndex = i : bestDist = d
                Next
            Next
            If best IsNot Nothing Then Return New C1.Chart.HitTestInfo(best.Series, bestIndex)
            For k = _plotted.Count - 1 To 0 Step -1
                Dim p As Plotted = _plotted(k)
                If p.Type = C1.Chart.ChartType.Scatter Then Continue For
                For i = 1 To p.Points.Length - 1
                    If SegmentDistance(pt, p.Points(i - 1), p.Points(i)) <= 4 Then Return New C1.Chart.HitTestInfo(p.Series, -1)
                Next
                If p.Area IsNot Nothing AndAlso p.Area.Length > 2 Then
                    Using path As New GraphicsPath()
                        path.AddPolygon(p.Area)
                        If path.IsVisible(pt) Then Return New C1.Chart.HitTestInfo(p.Series, -1)
                    End Using
                End If
            Next
            Return New C1.Chart.HitTestInfo(Nothing, -1)
        End Function

        Private Shared Function SegmentDistance(pt As Point, a As PointF, b As PointF) As Double
            If Single.IsNaN(a.X) OrElse Single.IsNaN(b.X) Then Return Double.MaxValue
            Dim dx As Double = b.X - a.X, dy As Double = b.Y - a.Y
            Dim len2 As Double = dx * dx + dy * dy
            Dim t As Double = If(len2 = 0, 0, Math.Max(0, Math.Min(1, ((pt.X - a.X) * dx + (pt.Y - a.Y) * dy) / len2)))
            Return Math.Sqrt((a.X + t * dx - pt.X) ^ 2 + (a.Y + t * dy - pt.Y) ^ 2)
        End Function

        Protected Overrides Sub OnInvalidated(e As InvalidateEventArgs)
            _plottedValid = False
            MyBase.OnInvalidated(e)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Render(e.Graphics, ClientRectangle, True)
            MyBase.OnPaint(e)
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            Dim text As String = ""
            If Not String.IsNullOrEmpty(ToolTip.Content) Then
                Dim hti As C1.Chart.HitTestInfo = HitTest(e.Location)
                If hti.Series IsNot Nothing AndAlso hti.PointIndex >= 0 Then
                    Dim p As Plotted = _plotted.First(Function(q) q.Series Is hti.Series)
                    Dim i As Integer = hti.PointIndex
                    text = ToolTip.Content.Replace("{seriesName}", p.Series.Name).Replace("{x}", Label(p.Xs(i))).
                        Replace("{y}", Label(p.High(i) - p.Low(i))).Replace("{value}", Label(p.High(i) - p.Low(i)))
                End If
            End If
            If text <> _tipText Then
                _tipText = text
                If _tip Is Nothing Then _tip = New System.Windows.Forms.ToolTip()
                _tip.SetToolTip(Me, text)
            End If
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing AndAlso _tip IsNot Nothing Then _tip.Dispose()
            MyBase.Dispose(disposing)
        End Sub

        Private Shared Function Label(v As Double) As String
            Return If(Double.IsNaN(v), "", v.ToString("G6"))
        End Function

        Private Function SeriesColor(s As Global.C1.Win.Chart.Series, index As Integer) As Color
            Dim solid As SolidBrush = TryCast(s.Style.Stroke, SolidBrush)
            Return If(solid IsNot Nothing, solid.Color, Palette(index Mod Palette.Length))
        End Function

        ''' <summary>A tick step of 1, 2 or 5 times a power of ten giving about the wanted number of ticks.</summary>
        Private Shared Function NiceStep(range As Double, ticks As Integer) As Double
            Dim raw As Double = range / Math.Max(1, ticks)
            Dim mag As Double = 10 ^ Math.Floor(Math.Log10(raw))
            Dim norm As Double = raw / mag
            Return mag * If(norm <= 1, 1, If(norm <= 2, 2, If(norm <= 5, 5, 10)))
        End Function

        ''' <summary>The axis range: the data's, widened to whole steps, unless Min/Max are set.</summary>
        Private Shared Sub AxisRange(axis As Axis, ByRef lo As Double, ByRef hi As Double, pixels As Integer, ByRef stepSize As Double)
            If Not Double.IsNaN(axis.Min) Then lo = axis.Min
            If Not Double.IsNaN(axis.Max) Then hi = axis.Max
            If hi <= lo Then
                Dim pad As Double = If(lo = 0, 1, Math.Abs(lo) * 0.1)
                If Double.IsNaN(axis.Max) Then hi = lo + pad Else lo = hi - pad
            End If
            stepSize = NiceStep(hi - lo, Math.Max(2, pixels \ 60))
            If Double.IsNaN(axis.Min) Then lo = Math.Floor(lo / stepSize + 0.000001) * stepSize
            If Double.IsNaN(axis.Max) Then hi = Math.Ceiling(hi / stepSize - 0.000001) * stepSize
        End Sub

        Private Shared Function Ticks(lo As Double, hi As Double, stepSize As Double) As List(Of Double)
            Dim list As New List(Of Double)
            Dim first As Double = Math.Ceiling(lo / stepSize - 0.000001) * stepSize
            For k = 0 To 200
                Dim v As Double = first + k * stepSize
                If v > hi + stepSize * 0.000001 Then Exit For
                list.Add(If(Math.Abs(v) < stepSize * 0.000001, 0, v))
            Next
            Return list
        End Function

        Private Shared Function TickText(v As Double, stepSize As Double) As String
            Dim decimals As Integer = Math.Max(0, Math.Min(10, CInt(-Math.Floor(Math.Log10(stepSize)))))
            Return v.ToString("F" & decimals)
        End Function

        Private Sub Render(g As Graphics, bounds As Rectangle, record As Boolean)
            Using br As New SolidBrush(BackColor)
                g.FillRectangle(br, bounds)
            End Using
            g.SmoothingMode = SmoothingMode.AntiAlias
            Dim fore As Color = If(ForeColor.IsEmpty, Color.Black, ForeColor)

            ' The values, stacked point by point when Stacking is set.
            Dim plotted As New List(Of Plotted)
            Dim sums As New List(Of Double)
            Dim xMin As Double = Double.MaxValue, xMax As Double = Double.MinValue
            Dim yMin As Double = Double.MaxValue, yMax As Double = Double.MinValue
            For Each s As Global.C1.Win.Chart.Series In Series
                If s Is Nothing Then Continue For
                Dim xs As New List(Of Double), ys As New List(Of Double)
                s.GetValues(xs, ys)
                Dim p As New Plotted With {.Series = s, .Type = If(s.ChartType, _chartType), .Xs = xs.ToArray(),
                                           .Low = New Double(ys.Count - 1) {}, .High = New Double(ys.Count - 1) {}}
                For i = 0 To ys.Count - 1
                    Dim low As Double = 0
                    ' Only Stacked stacks here. Stacked100pc is drawn unstacked, whereas FlexChart
                    ' scales each stack to 100 percent.
                    If _stacking = C1.Chart.Stacking.Stacked Then
                        If sums.Count <= i Then sums.Add(0)
                        low = sums(i)
                        If Not Double.IsNaN(ys(i)) Then sums(i) += ys(i)
                    End If
                    p.Low(i) = low
                    p.High(i) = low + ys(i)
                    If Double.IsNaN(xs(i)) OrElse Double.IsNaN(ys(i)) Then Continue For
                    xMin = Math.Min(xMin, xs(i)) : xMax = Math.Max(xMax, xs(i))
                    yMin = Math.Min(yMin, p.High(i)) : yMax = Math.Max(yMax, p.High(i))
                    If p.Type = C1.Chart.ChartType.Area OrElse _stacking = C1.Chart.Stacking.Stacked Then
                        yMin = Math.Min(yMin, low) : yMax = Math.Max(yMax, low)
                    End If
                Next
                plotted.Add(p)
            Next
            If xMin > xMax Then xMin = 0 : xMax = 1
            If yMin > yMax Then yMin = 0 : yMax = 1

            ' Header and legend take their room first.
            Dim room As Rectangle = Rectangle.Inflate(bounds, -6, -6)
            Using headerFont As New Font(Font.FontFamily, Font.Size + 4, FontStyle.Bold)
                If Not String.IsNullOrEmpty(Header.Content) Then
                    Dim sz As SizeF = g.MeasureString(Header.Content, headerFont, room.Width)
                    Using sf As New StringFormat With {.Alignment = StringAlignment.Center}
                        Using br As New SolidBrush(fore)
                            g.DrawString(Header.Content, headerFont, br, New RectangleF(room.X, room.Y, room.Width, sz.Height), sf)
                        End Using
                    End Using
                    room.Y += CInt(sz.Height) + 6 : room.Height -= CInt(sz.Height) + 6
                End If
            End Using
            room = DrawLegend(g, room, plotted, fore)

            ' The plot: room less the axis labels and titles, unless PlotMargin sets a side.
            Dim lineH As Integer = CInt(Math.Ceiling(Font.GetHeight(g)))
            Dim xStep, yStep As Double
            AxisRange(AxisY, yMin, yMax, room.Height, yStep)
            Dim yTicks As List(Of Double) = Ticks(yMin, yMax, yStep)
            Dim labelW As Integer = 0
            For Each v As Double In yTicks
                labelW = Math.Max(labelW, CInt(g.MeasureString(TickText(v, yStep), Font).Width))
            Next
            Dim left As Integer = If(_plotMargin.Left > 0, _plotMargin.Left, labelW + 8 + If(String.IsNullOrEmpty(AxisY.Title), 0, lineH + 4))
            Dim bottom As Integer = If(_plotMargin.Bottom > 0, _plotMargin.Bottom, lineH + 8 + If(String.IsNullOrEmpty(AxisX.Title), 0, lineH + 4))
            Dim right As Integer = If(_plotMargin.Right > 0, _plotMargin.Right, 12)
            Dim top As Integer = If(_plotMargin.Top > 0, _plotMargin.Top, lineH \ 2 + 2)
            Dim plot As New Rectangle(room.X + left, room.Y + top, Math.Max(10, room.Width - left - right), Math.Max(10, room.Height - top - bottom))
            AxisRange(AxisX, xMin, xMax, plot.Width, xStep)
            Dim mapX As Func(Of Double, Single) = Function(v) Clamp(If(AxisX.Reversed, plot.Right - (v - xMin) / (xMax - xMin) * plot.Width, plot.Left + (v - xMin) / (xMax - xMin) * plot.Width))
            Dim mapY As Func(Of Double, Single) = Function(v) Clamp(If(AxisY.Reversed, plot.Top + (v - yMin) / (yMax - yMin) * plot.Height, plot.Bottom - (v - yMin) / (yMax - yMin) * plot.Height))

            ' Grid lines, axes, tick labels and titles.
            Using gridPen As New Pen(Color.FromArgb(220, 220, 220)), axisPen As New Pen(Color.Gray), br As New SolidBrush(fore)
                Using sfRight As New StringFormat With {.Alignment = StringAlignment.Far, .LineAlignment = StringAlignment.Center},
                      sfCenter As New StringFormat With {.Alignment = StringAlignment.Center}
                    For Each v As Double In yTicks
                        Dim y As Single = mapY(v)
                        g.DrawLine(gridPen, plot.Left, y, plot.Right, y)
                        g.DrawString(TickText(v, yStep), Font, br, New RectangleF(room.X, y - lineH, left - 6, 2 * lineH), sfRight)
                    Next
                    For Each v As Double In Ticks(xMin, xMax, xStep)
                        Dim x As Single = mapX(v)
                        g.DrawLine(axisPen, x, plot.Bottom, x, plot.Bottom + 4)
                        g.DrawString(TickText(v, xStep), Font, br, New RectangleF(x - 60, plot.Bottom + 5, 120, lineH + 2), sfCenter)
                    Next
                    g.DrawLine(axisPen, plot.Left, plot.Bottom, plot.Right, plot.Bottom)
                    If AxisY.AxisLine Then g.DrawLine(axisPen, plot.Left, plot.Top, plot.Left, plot.Bottom)
                    If Not String.IsNullOrEmpty(AxisX.Title) Then
                        g.DrawString(AxisX.Title, Font, br, New RectangleF(plot.Left, plot.Bottom + lineH + 8, plot.Width, lineH + 2), sfCenter)
                    End If
                    If Not String.IsNullOrEmpty(AxisY.Title) Then
                        Dim state As GraphicsState = g.Save()
                        g.TranslateTransform(room.X, plot.Top + plot.Height / 2.0F)
                        g.RotateTransform(-90)
                        g.DrawString(AxisY.Title, Font, br, New RectangleF(-plot.Height / 2.0F, 0, plot.Height, lineH + 2), sfCenter)
                        g.Restore(state)
                    End If
                End Using
            End Using

            ' The series, areas first so that lines and symbols stay on top.
            Dim clip As Region = g.Clip
            g.SetClip(Rectangle.Inflate(plot, 4, 4))
            For pass = 0 To 1
                For k = 0 To plotted.Count - 1
                    Dim p As Plotted = plotted(k)
                    Dim lineColor As Color = SeriesColor(p.Series, k)
                    Dim n As Integer = p.Xs.Length
                    p.Points = New PointF(n - 1) {}
                    For i = 0 To n - 1
                        p.Points(i) = If(Double.IsNaN(p.Xs(i)) OrElse Double.IsNaN(p.High(i)), New PointF(Single.NaN, Single.NaN), New PointF(mapX(p.Xs(i)), mapY(p.High(i))))
                    Next
                    If pass = 0 Then
                        If p.Type = C1.Chart.ChartType.Area Then
                            Dim poly As New List(Of PointF)
                            For i = 0 To n - 1
                                If Not Single.IsNaN(p.Points(i).X) Then poly.Add(p.Points(i))
                            Next
                            For i = n - 1 To 0 Step -1
                                If Not Single.IsNaN(p.Points(i).X) Then poly.Add(New PointF(p.Points(i).X, mapY(p.Low(i))))
                            Next
                            p.Area = poly.ToArray()
                            If p.Area.Length > 2 Then
                                Using fill As Brush = If(p.Series.Style.Fill Is Nothing, New SolidBrush(Color.FromArgb(150, lineColor)), Nothing)
                                    g.FillPolygon(If(fill, p.Series.Style.Fill), p.Area)
                                End Using
                            End If
                        End If
                        Continue For
                    End If
                    Using pen As New Pen(lineColor, Math.Max(1.0F, p.Series.Style.StrokeWidth))
                        ' Types other than Area, Scatter and LineSymbols, such as Column, Bar or
                        ' Spline, are drawn here as straight polylines. FlexChart draws columns,
                        ' bars and curves for them.
                        If p.Type <> C1.Chart.ChartType.Scatter Then
                            Dim run As New List(Of PointF)
                            For i = 0 To n
                                If i < n AndAlso Not Single.IsNaN(p.Points(i).X) Then
                                    run.Add(p.Points(i))
                                Else
                                    If run.Count > 1 Then g.DrawLines(pen, run.ToArray())
                                    run.Clear()
                                End If
                            Next
                        End If
                        If p.Type = C1.Chart.ChartType.Scatter OrElse p.Type = C1.Chart.ChartType.LineSymbols Then
                            Using br As New SolidBrush(lineColor)
                                For Each pt As PointF In p.Points
                                    If Not Single.IsNaN(pt.X) Then g.FillEllipse(br, pt.X - 3.5F, pt.Y - 3.5F, 7, 7)
                                Next
                            End Using
                        End If
                    End Using
                Next
            Next
            g.Clip = clip
            If record Then
                _plotted = plotted
                _plotRect = plot
                _plottedValid = True
            End If
        End Sub

        Private Shared Function Clamp(v As Double) As Single
            Return CSng(Math.Max(-100000.0, Math.Min(100000.0, v)))
        End Function

        ''' <summary>Draws the legend (series names with their colours) and returns the room left for the plot.</summary>
        Private Function DrawLegend(g As Graphics, room As Rectangle, plotted As List(Of Plotted), fore As Color) As Rectangle
            Dim names As New List(Of Integer)
            For k = 0 To plotted.Count - 1
                If Not String.IsNullOrEmpty(plotted(k).Series.Name) Then names.Add(k)
            Next
            If Legend.Position = C1.Chart.Position.None OrElse (names.Count = 0 AndAlso String.IsNullOrEmpty(Legend.Title)) Then Return room
            Dim lineH As Integer = CInt(Math.Ceiling(Font.GetHeight(g))) + 4
            Dim itemW As Integer = If(String.IsNullOrEmpty(Legend.Title), 0, CInt(g.MeasureString(Legend.Title, Font).Width))
            For Each k As Integer In names
                itemW = Math.Max(itemW, CInt(g.MeasureString(plotted(k).Series.Name, Font).Width) + 22)
            Next
            If Legend.ItemMaxWidth > 0 Then itemW = Math.Min(itemW, Legend.ItemMaxWidth)
            Dim lines As Integer = names.Count + If(String.IsNullOrEmpty(Legend.Title), 0, 1)
            Dim box As Rectangle
            Select Case Legend.Position
                Case C1.Chart.Position.Left
                    box = New Rectangle(room.X, room.Y + (room.Height - lines * lineH) \ 2, itemW, lines * lineH)
                    room = New Rectangle(room.X + itemW + 8, room.Y, room.Width - itemW - 8, room.Height)
                Case C1.Chart.Position.Top
                    box = New Rectangle(room.X + (room.Width - itemW) \ 2, room.Y, itemW, lines * lineH)
                    room = New Rectangle(room.X, room.Y + box.Height + 4, room.Width, room.Height - box.Height - 4)
                Case C1.Chart.Position.Bottom
                    box = New Rectangle(room.X + (room.Width - itemW) \ 2, room.Bottom - lines * lineH, itemW, lines * lineH)
                    room = New Rectangle(room.X, room.Y, room.Width, room.Height - box.Height - 4)
                Case Else
                    box = New Rectangle(room.Right - itemW, room.Y + (room.Height - lines * lineH) \ 2, itemW, lines * lineH)
                    room = New Rectangle(room.X, room.Y, room.Width - itemW - 8, room.Height)
            End Select
            Dim y As Integer = box.Y
            Using br As New SolidBrush(fore), sf As New StringFormat With {.Trimming = StringTrimming.EllipsisCharacter, .FormatFlags = StringFormatFlags.NoWrap}
                If Not String.IsNullOrEmpty(Legend.Title) Then
                    g.DrawString(Legend.Title, Font, br, New RectangleF(box.X, y, box.Width, lineH), sf)
                    y += lineH
                End If
                Dim order As IEnumerable(Of Integer) = If(Legend.Reversed, Enumerable.Reverse(names), names)
                For Each k As Integer In order
                    Using sw As New SolidBrush(SeriesColor(plotted(k).Series, k))
                        g.FillRectangle(sw, box.X, y + (lineH - 10) \ 2, 16, 10)
                    End Using
                    g.DrawString(plotted(k).Series.Name, Font, br, New RectangleF(box.X + 22, y, box.Width - 22, lineH), sf)
                    y += lineH
                Next
            End Using
            Return room
        End Function

    End Class

End Namespace
