' Stand-in for VectorDraw's geometry types (VectorDraw.Geometry): the world point gPoint, the axis-aligned Box,
' the Vector, the affine Matrix and the pixel POINT, with the arithmetic the program and the painter use.
Namespace VectorDraw.Geometry

    ''' <summary>A point in world coordinates.</summary>
    Public Class gPoint
        Public x As Double
        Public y As Double
        Public z As Double

        Public Sub New()
        End Sub

        Public Sub New(x As Double, y As Double, Optional z As Double = 0)
            Me.x = x : Me.y = y : Me.z = z
        End Sub

        ''' <summary>The point at distance dist from p in direction angle (radians, in the XY plane).</summary>
        Public Shared Function Polar(p As gPoint, angle As Double, dist As Double) As gPoint
            Return New gPoint(p.x + dist * Math.Cos(angle), p.y + dist * Math.Sin(angle), p.z)
        End Function

        ''' <summary>Nothing to release: the code disposes points right after handing them over.</summary>
        Public Sub Dispose()
        End Sub

        Friend Function Plus(dx As Double, dy As Double, Optional dz As Double = 0) As gPoint
            Return New gPoint(x + dx, y + dy, z + dz)
        End Function
    End Class

    Public Class Vector
        Public x As Double
        Public y As Double
        Public z As Double

        Public Sub New(x As Double, y As Double, z As Double)
            Me.x = x : Me.y = y : Me.z = z
        End Sub
    End Class

    ''' <summary>A pixel position on the control.</summary>
    Public Class POINT
        Public x As Integer
        Public y As Integer

        Public Sub New(x As Integer, y As Integer)
            Me.x = x : Me.y = y
        End Sub
    End Class

    ''' <summary>An affine transform: p' = A·p + t (rows of A with t in the last column).</summary>
    Public Class Matrix
        Friend ReadOnly A(2, 3) As Double

        Friend Sub New(ParamArray rows() As Double)
            For i As Integer = 0 To 11
                A(i \ 4, i Mod 4) = rows(i)
            Next
        End Sub

        Friend Shared Function Identity() As Matrix
            Return New Matrix(1, 0, 0, 0, 0, 1, 0, 0, 0, 0, 1, 0)
        End Function

        Public Function Transform(p As gPoint) As gPoint
            Return New gPoint(A(0, 0) * p.x + A(0, 1) * p.y + A(0, 2) * p.z + A(0, 3),
                              A(1, 0) * p.x + A(1, 1) * p.y + A(1, 2) * p.z + A(1, 3),
                              A(2, 0) * p.x + A(2, 1) * p.y + A(2, 2) * p.z + A(2, 3))
        End Function
    End Class

    ''' <summary>An axis-aligned box; empty until a point is added.</summary>
    Public Class Box
        Private mMin, mMax As gPoint

        Public Sub New()
        End Sub

        Public Sub New(p1 As gPoint, p2 As gPoint)
            AddPoint(p1)
            AddPoint(p2)
        End Sub

        Public ReadOnly Property Min As gPoint
            Get
                Return If(mMin, New gPoint)
            End Get
        End Property
        Public ReadOnly Property Max As gPoint
            Get
                Return If(mMax, New gPoint)
            End Get
        End Property
        Public ReadOnly Property Left As Double
            Get
                Return Min.x
            End Get
        End Property
        Public ReadOnly Property Right As Double
            Get
                Return Max.x
            End Get
        End Property
        Public ReadOnly Property Bottom As Double
            Get
                Return Min.y
            End Get
        End Property
        Public ReadOnly Property Top As Double
            Get
                Return Max.y
            End Get
        End Property
        Public ReadOnly Property Width As Double
            Get
                Return Max.x - Min.x
            End Get
        End Property
        Public ReadOnly Property Height As Double
            Get
                Return Max.y - Min.y
            End Get
        End Property

        Friend ReadOnly Property IsEmpty As Boolean
            Get
                Return mMin Is Nothing
            End Get
        End Property

        Friend Sub AddPoint(p As gPoint)
            If mMin Is Nothing Then
                mMin = New gPoint(p.x, p.y, p.z) : mMax = New gPoint(p.x, p.y, p.z)
            Else
                mMin = New gPoint(Math.Min(mMin.x, p.x), Math.Min(mMin.y, p.y), Math.Min(mMin.z, p.z))
                mMax = New gPoint(Math.Max(mMax.x, p.x), Math.Max(mMax.y, p.y), Math.Max(mMax.z, p.z))
            End If
        End Sub

        Friend Function Corners() As gPoint()
            Dim a As gPoint = Min, b As gPoint = Max
            Return {New gPoint(a.x, a.y, a.z), New gPoint(b.x, a.y, a.z), New gPoint(b.x, b.y, a.z), New gPoint(a.x, b.y, a.z),
                    New gPoint(a.x, a.y, b.z), New gPoint(b.x, a.y, b.z), New gPoint(b.x, b.y, b.z), New gPoint(a.x, b.y, b.z)}
        End Function

        ''' <summary>Replaces the box by the box around its transformed corners.</summary>
        Public Sub TransformBy(m As Matrix)
            If IsEmpty Then Return
            Dim c() As gPoint = Corners()
            mMin = Nothing
            For Each p As gPoint In c
                AddPoint(m.Transform(p))
            Next
        End Sub

        ''' <summary>Grows the box by w on every side (in X and Y).</summary>
        Public Sub AddWidth(w As Double)
            If IsEmpty Then Return
            mMin = mMin.Plus(-w, -w)
            mMax = mMax.Plus(w, w)
        End Sub
    End Class

End Namespace
