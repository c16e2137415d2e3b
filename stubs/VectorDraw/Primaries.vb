' Stand-in for VectorDraw's document objects (VectorDraw.Professional.vdPrimaries): the base of every object, the
' figure base (pen, fill, line type, extrusion), the layout that holds the figures and its view, and the named
' tables' items (text styles, line types, layers, blocks, hatch patterns, image definitions, selections).
Imports System.IO
Imports VectorDraw.Actions
Imports VectorDraw.Geometry
Imports VectorDraw.Professional.Constants
Imports VectorDraw.Professional.vdCollections
Imports VectorDraw.Professional.vdObjects
Imports VectorDraw.Render

Namespace VectorDraw.Professional.vdPrimaries

    Public MustInherit Class vdPrimary
        Friend Document As vdDocument

        ''' <summary>The name by which the tables find an object (layouts, styles, blocks, line types, patterns).</summary>
        Public Property Name As String = ""
        Public Property Label As String = ""

        Public Sub SetUnRegisterDocument(doc As vdDocument)
            Document = doc
        End Sub

        ''' <summary>New objects already hold the defaults (black pen, continuous line, no fill).</summary>
        Public Sub setDocumentDefaults()
        End Sub

        ''' <summary>The object changed: repaint the control that shows it.</summary>
        Public Sub Update()
            Document?.Invalidate()
        End Sub

        ''' <summary>Nothing to release: the code disposes figures right after adding them to a layout.</summary>
        Public Sub Dispose()
        End Sub
    End Class

    ''' <summary>A drawable figure. The painter asks it for its outline (world points) and draws it.</summary>
    Public MustInherit Class vdFigure
        Inherits vdPrimary

        Public ReadOnly Property PenColor As New vdColor
        Public Property LineType As vdLineType
        Public Property LineWeight As VdConstLineWeight
        ''' <summary>Extrusion along ExtrusionVector, drawn as a second outline joined to the first.</summary>
        Public Property Thickness As Double
        Public Property ExtrusionVector As New Vector(0, 0, 1)
        Public Property HatchProperties As vdHatchProperties
        Public Property ToolTip As String = ""
        Public Property ShowGrips As Boolean
        Public Property FadeEffect As Integer
        Public Property TransparencyMethod As Integer
        ''' <summary>The text of a text figure; on a line with Measurement set, a label drawn at its middle.</summary>
        Public Property TextString As String = ""
        Public Property Measurement As Boolean

        Public Overridable ReadOnly Property ECSMatrix As Matrix
            Get
                Return Matrix.Identity()
            End Get
        End Property

        Public ReadOnly Property BoundingBox As Box
            Get
                Dim b As New Box
                For Each path As gPoint() In Outline()
                    For Each p As gPoint In path
                        b.AddPoint(p)
                    Next
                Next
                Return b
            End Get
        End Property

        ''' <summary>The figure as world polylines (used for painting, extents, picking and export).</summary>
        Friend MustOverride Function Outline() As List(Of gPoint())

        Friend Overridable ReadOnly Property Closed As Boolean
            Get
                Return False
            End Get
        End Property

        Friend Overridable Sub Draw(r As vdRender, g As Graphics)
            r.DrawShape(g, Me, Outline(), Closed)
        End Sub
    End Class

    ''' <summary>A drawing space: its figures and its view (rotation, centre and height shown).</summary>
    Public Class vdLayout
        Inherits vdPrimary

        Public ReadOnly Property Entities As New vdEntities
        Public ReadOnly Property GridMeasure As New GridMeasured
        Public ReadOnly Property OverAllActiveAction As New BaseAction
        Public Property ShowUCSAxis As Boolean = True
        Public Property BkColorEx As Color = Color.White
        Public Property DisableShowPrinterPaper As Boolean

        ' The view: View turns world points so that x runs right, y up and z towards the eye; ViewSize world units
        ' around ViewCenter (turned coordinates) fill the control's height.
        Friend View As Matrix = Matrix.Identity()
        Friend ViewCenter As New gPoint
        Friend ViewSize As Double = 10
        Private mRender As vdRender
        Private mPrinter As vdPrint

        Public ReadOnly Property ActiveActionRender As vdRender
            Get
                If mRender Is Nothing Then mRender = New vdRender(Me)
                Return mRender
            End Get
        End Property

        Public ReadOnly Property Printer As vdPrint
            Get
                If mPrinter Is Nothing Then mPrinter = New vdPrint With {.Layout = Me}
                Return mPrinter
            End Get
        End Property

        Public Function GetExtents() As Box
            Return Bounds(Matrix.Identity())
        End Function

        ''' <summary>The box around every figure, with the points turned by m first.</summary>
        Friend Function Bounds(m As Matrix) As Box
            Dim b As New Box
            For Each f As vdFigure In Entities
                For Each path As gPoint() In f.Outline()
                    For Each p As gPoint In path
                        b.AddPoint(m.Transform(p))
                    Next
                Next
            Next
            Return b
        End Function

        Public Sub ZoomWindow(p1 As gPoint, p2 As gPoint)
            FitView(View.Transform(p1), View.Transform(p2), 1)
        End Sub

        Friend Sub ZoomExtents()
            Dim b As Box = Bounds(View)
            If Not b.IsEmpty Then FitView(b.Min, b.Max, 1.05)
        End Sub

        Friend Sub ZoomScale(factor As Double)
            If factor > 0 Then ViewSize /= factor
            Refresh()
        End Sub

        Private Sub FitView(a As gPoint, b As gPoint, margin As Double)
            Dim r As vdRender = ActiveActionRender
            r.Sync()
            Dim size As Double = Math.Max(Math.Abs(b.y - a.y), Math.Abs(b.x - a.x) * r.H / r.W) * margin
            ViewCenter = New gPoint((a.x + b.x) / 2, (a.y + b.y) / 2)
            If size > 0 Then ViewSize = size
            Refresh()
        End Sub

        ''' <summary>Looks at the drawing from direction (ex, ey, ez) with Z up (from above, X right and Y up) and fits it.</summary>
        Friend Sub SetView(ex As Double, ey As Double, ez As Double)
            Dim n As Double = Math.Sqrt(ex * ex + ey * ey + ez * ez)
            Dim w() As Double = {ex / n, ey / n, ez / n}
            Dim u() As Double = {1, 0, 0}
            If Math.Abs(w(0)) > 0.000001 OrElse Math.Abs(w(1)) > 0.000001 Then
                Dim l As Double = Math.Sqrt(w(0) * w(0) + w(1) * w(1))
                u = {-w(1) / l, w(0) / l, 0}
            End If
            Dim v() As Double = {w(1) * u(2) - w(2) * u(1), w(2) * u(0) - w(0) * u(2), w(0) * u(1) - w(1) * u(0)}
            View = New Matrix(u(0), u(1), u(2), 0, v(0), v(1), v(2), 0, w(0), w(1), w(2), 0)
            ZoomExtents()
        End Sub

        Public Sub Refresh()
            Document?.Invalidate()
        End Sub

        Public Function GetEntityFromPoint(pt As POINT, pickSize As Integer, lockedToo As Boolean, lockMethod As vdDocument.LockLayerMethodEnum) As vdFigure
            Return ActiveActionRender.Pick(Entities, pt, pickSize)
        End Function
    End Class

    Public Class vdBlock
        Inherits vdPrimary
        Public ReadOnly Property Entities As New vdEntities
    End Class

    Public Class TextstyleExtra
        Public Property IsUnderLine As Boolean
        Public Property IsStrikeOut As Boolean
    End Class

    Public Class vdTextstyle
        Inherits vdPrimary
        ''' <summary>A font file such as "arial.ttf"; the file's base name is taken as the font family.</summary>
        Public Property FontFile As String = "arial.ttf"
        ''' <summary>The height of texts that set none (0: one drawing unit).</summary>
        Public Property Height As Double
        Public ReadOnly Property Extra As New TextstyleExtra
    End Class

    Public Class vdLineType
        Inherits vdPrimary
        Friend Dash As Drawing2D.DashStyle = Drawing2D.DashStyle.Solid
    End Class

    Public Class vdLayer
        Inherits vdPrimary
    End Class

    Public Class vdSelection
        Inherits vdPrimary
    End Class

    ''' <summary>A fill pattern known by name; the painter draws it as a GDI+ hatch.</summary>
    Public Class vdHatchPattern
        Inherits vdPrimary
    End Class

    ''' <summary>Holds the picture of an image definition.</summary>
    Public Class ImageWrapper
        Friend Bitmap As Bitmap

        Public Function SelectImage(bmp As Bitmap) As Boolean
            Bitmap = bmp
            Return bmp IsNot Nothing
        End Function

        Friend Sub Load(path As String)
            Bitmap = Nothing
            If Not File.Exists(path) Then Return
            ' Read through memory so that the file is not kept locked.
            Using ms As New MemoryStream(File.ReadAllBytes(path)), img As Image = Image.FromStream(ms)
                Bitmap = New Bitmap(img)
            End Using
        End Sub
    End Class

    Public Class vdImageDef
        Inherits vdPrimary

        Private mFileName As String = ""
        Public ReadOnly Property Image As New ImageWrapper

        Public Sub New()
        End Sub

        Public Sub New(doc As vdDocument)
            Document = doc
        End Sub

        Public Property FileName As String
            Get
                Return mFileName
            End Get
            Set(value As String)
                mFileName = value
                Image.Load(value)
            End Set
        End Property

        ''' <summary>The picture is already held in memory.</summary>
        Public Sub EmbedImage()
        End Sub

        ''' <summary>The picture's size in pixels (0 without a picture).</summary>
        Public ReadOnly Property Width As Double
            Get
                Return If(Image.Bitmap Is Nothing, 0, Image.Bitmap.Width)
            End Get
        End Property

        Public ReadOnly Property Height As Double
            Get
                Return If(Image.Bitmap Is Nothing, 0, Image.Bitmap.Height)
            End Get
        End Property
    End Class

End Namespace
