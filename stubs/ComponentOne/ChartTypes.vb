' Stand-in for ComponentOne FlexChart's shared types (C1.Chart) and its element classes (C1.Win.Chart): the enums the
' designers and code write, ElementSize, HitTestInfo, and the axis, title, legend, style and option holders of a chart.
' The chart control and its series are in Chart.vb. Animation, data-label, option and group settings are kept only.

Namespace C1.Chart

    Public Enum AnimationDirection
        X = 0
        Y = 1
    End Enum

    Public Enum AnimationSettings
        None = 0
        Load = 1
        Update = 2
        All = 3
    End Enum

    Public Enum AnimationType
        All = 0
        Point = 1
        Series = 2
    End Enum

    Public Enum AxisGroupSeparator
        None = 0
        Grid = 1
        Horizontal = 2
        Vertical = 3
    End Enum

    Public Enum AxisLabelAlignment
        Left = 0
        Center = 1
        Right = 2
    End Enum

    ''' <summary>Drawn here: Scatter (symbols), Line, LineSymbols and Area.</summary>
    Public Enum ChartType
        Scatter = 2
        Line = 3
        LineSymbols = 4
        Area = 5
    End Enum

    Public Enum ContentOptions
        None = 0
        WordWrap = 1
        Trim = 2
    End Enum

    Public Enum Easing
        Linear = 0
    End Enum

    Public Enum ElementSizeType
        Pixel = 0
        Percentage = 1
    End Enum

    Public Enum ImageFormat
        Png = 0
        Jpg = 1
    End Enum

    Public Enum LabelOverlapping
        Show = 0
        Hide = 1
    End Enum

    Public Enum LabelOverlappingOptions
        None = 0
        OutsidePlotArea = 1
    End Enum

    Public Enum LabelPosition
        None = 0
        Left = 1
        Top = 2
        Right = 3
        Bottom = 4
        Center = 5
    End Enum

    Public Enum LegendScrollBars
        None = 0
        Auto = 1
    End Enum

    Public Enum Orientation
        Auto = 0
        Vertical = 1
        Horizontal = 2
    End Enum

    Public Enum Position
        None = 0
        Left = 1
        Top = 2
        Right = 3
        Bottom = 4
        Auto = 5
    End Enum

    ''' <summary>Stacked adds each series' Y values, point by point, onto those of the series before it.</summary>
    Public Enum Stacking
        None = 0
        Stacked = 1
    End Enum

    Public Enum TextWrapping
        None = 0
        Wrap = 1
        Trim = 2
    End Enum

    Public Enum TimeUnits
        Day = 0
        Week = 1
        Month = 2
        Quarter = 3
        Year = 4
    End Enum

    Public Class ElementSize
        Public Property SizeType As ElementSizeType
        Public Property Value As Double
    End Class

    ''' <summary>What lies under a point of the chart: the series (Nothing for none) and the index of the data
    ''' point, -1 when the point is on the series' line or area but not on one of its points.</summary>
    Public Class HitTestInfo
        Friend Sub New(series As Object, pointIndex As Integer)
            Me.Series = series
            Me.PointIndex = pointIndex
        End Sub

        Public ReadOnly Property Series As Object
        Public ReadOnly Property PointIndex As Integer
    End Class

End Namespace

Namespace C1.Win.Chart

    ''' <summary>An axis: its title, and Min/Max (Double.NaN: from the data); Reversed turns it round.</summary>
    Public Class Axis
        Private _title As String
        Private _min As Double = Double.NaN
        Private _max As Double = Double.NaN
        Private _reversed As Boolean

        Friend Sub New(chart As FlexChart)
            Me.Chart = chart
        End Sub

        Public Property Chart As FlexChart

        Public Property Title As String
            Get
                Return _title
            End Get
            Set(value As String)
                _title = value
                Changed()
            End Set
        End Property

        Public Property Min As Double
            Get
                Return _min
            End Get
            Set(value As Double)
                _min = value
                Changed()
            End Set
        End Property

        Public Property Max As Double
            Get
                Return _max
            End Get
            Set(value As Double)
                _max = value
                Changed()
            End Set
        End Property

        Public Property Reversed As Boolean
            Get
                Return _reversed
            End Get
            Set(value As Boolean)
                _reversed = value
                Changed()
            End Set
        End Property

        Public Property AxisLine As Boolean = True
        Public Property DataSource As Object
        Public Property Formatter As Object
        Public Property GroupProvider As Object
        Public Property GroupSeparator As C1.Chart.AxisGroupSeparator
        Public Property GroupTitleAlignment As C1.Chart.AxisLabelAlignment
        Public Property GroupVisibilityLevel As Integer
        Public Property PlotAreaName As String
        Public Property TimeUnit As C1.Chart.TimeUnits

        Private Sub Changed()
            If Chart IsNot Nothing Then Chart.Invalidate()
        End Sub
    End Class

    ''' <summary>The header: its Content is drawn above the plot.</summary>
    Public Class Title
        Private ReadOnly _chart As FlexChart
        Private _content As String

        Friend Sub New(chart As FlexChart)
            _chart = chart
        End Sub

        Public Property Content As String
            Get
                Return _content
            End Get
            Set(value As String)
                _content = value
                _chart.Invalidate()
            End Set
        End Property
    End Class

    ''' <summary>The legend lists the series' names beside the plot (Position), under Title if one is set.</summary>
    Public Class Legend
        Public Property Position As C1.Chart.Position = C1.Chart.Position.Right
        Public Property Title As String
        Public Property ItemMaxWidth As Integer
        Public Property Orientation As C1.Chart.Orientation
        Public Property Reversed As Boolean
        Public Property ScrollBars As C1.Chart.LegendScrollBars
        Public Property TextWrapping As C1.Chart.TextWrapping
    End Class

    ''' <summary>Content is the tip shown over a data point; {seriesName}, {x}, {y} and {value} are filled in.</summary>
    Public Class ChartToolTip
        Public Property Content As String
    End Class

    ''' <summary>How a series is drawn: Stroke and StrokeWidth for its line and symbols, Fill for its area.</summary>
    Public Class ChartStyle
        Friend Owner As Series
        Private _stroke As Brush
        Private _strokeWidth As Single = 1
        Private _fill As Brush

        Public Property Stroke As Brush
            Get
                Return _stroke
            End Get
            Set(value As Brush)
                _stroke = value
                Changed()
            End Set
        End Property

        Public Property StrokeWidth As Single
            Get
                Return _strokeWidth
            End Get
            Set(value As Single)
                _strokeWidth = value
                Changed()
            End Set
        End Property

        Public Property Fill As Brush
            Get
                Return _fill
            End Get
            Set(value As Brush)
                _fill = value
                Changed()
            End Set
        End Property

        Private Sub Changed()
            If Owner IsNot Nothing AndAlso Owner.Chart IsNot Nothing Then Owner.Chart.Invalidate()
        End Sub
    End Class

    Public Class ChartAnimation
        Public Property Direction As C1.Chart.AnimationDirection
        Public Property Duration As Integer
        Public Property Easing As C1.Chart.Easing
        Public Property Type As C1.Chart.AnimationType
    End Class

    Public Class ChartOptions
        Public Property Chart As FlexChart
        Public Property ClusterSize As C1.Chart.ElementSize
    End Class

    Public Class DataLabel
        Public Property Angle As Integer
        Public Property Border As Boolean
        Public Property ConnectingLine As Boolean
        Public Property Content As String
        Public Property ContentOptions As C1.Chart.ContentOptions
        Public Property MaxAutoLabels As Integer
        Public Property MaxLines As Integer
        Public Property MaxWidth As Integer
        Public Property Offset As Integer
        Public Property Overlapping As C1.Chart.LabelOverlapping
        Public Property OverlappingOptions As C1.Chart.LabelOverlappingOptions
        Public Property Position As C1.Chart.LabelPosition
    End Class

End Namespace
