''' <summary>
''' Holds the shared computation state, its record types and three routines that work on a triangle
''' mesh stored from index 1. The first routine intersects a plan section line with every triangle
''' edge and collects the distinct 3D crossing points. The second turns those points into a profile:
''' plan distances from a reference point, sorted ascending and shifted so the nearest is 0, each
''' paired with its height. The third finds which triangle contains a plan point. Slot 0 of every
''' array is left unused.
''' </summary>
Module MeshGeometry

    ''' <summary>
    ''' Public module-level field, so one instance is shared by every caller in the program.
    ''' </summary>
    Public CurrentState As ComputationState

    Public Sub Sezioni(ByRef triangles() As DormetoTriangulate.Delaunay.Triangolo _
                     , ByRef x1 As Double _
                     , ByRef y1 As Double _
                     , ByRef x2 As Double _
                     , ByRef y2 As Double _
                     , ByRef points() As Point3D)
        ' questa sub calcola i punti di intersezione della linea di sezione
        ' con i lati di ciascun triangolo
        ' triangles() ; triangoli della mesh
        ' x1,y1,x2,y2 ; punti estremi della linea di sezione
        Dim pointCount, j, k, triangleCount, intersects, found As Short
        Dim px, py, pz As Double
        Dim tolerance As Single
        ' The output is rebuilt on every call as a one-element array. Slot 0 stays empty and
        ' crossings are appended from index 1.
        points = Nothing
        ReDim points(0)
        ' Triangles are read from index 1 to UBound, so slot 0 of the triangle array is ignored.
        triangleCount = UBound(triangles)
        ' Two crossings within 0.1 of each other in X, Y and Z count as one point, so a crossing
        ' on an edge shared by two triangles is stored only once. For example, (5.00,2.00,1.00)
        ' and (5.05,2.02,1.00) merge.
        tolerance = 0.1
        ' ciclo antiorario
        For k = 1 To triangleCount
            ' The three edges a-b, b-c and c-a are tested in turn. This first call passes the
            ' section line as x1,y1 to x2,y2, while the other two calls pass it reversed.
            ' intersects = 1 means px, py and pz hold the crossing.
            Call GeometryHelpers.Inters(triangles(k).a.x, triangles(k).a.y, triangles(k).a.z, triangles(k).b.x, triangles(k).b.y, triangles(k).b.z _
                         , x1, y1, x2, y2, px, py, pz, intersects)
            If intersects = 1 Then
                found = 0
                ' pointCount is 0 until the first append, so the duplicate scan is skipped for the
                ' first crossing.
                For j = 1 To pointCount
                    If Math.Abs(points(j).X - px) < tolerance And Math.Abs(points(j).Y - py) < tolerance And Math.Abs(points(j).Z - pz) < tolerance Then
                        found = 1
                    End If
                Next j
                If found = 0 Then
                    ' Each new point grows the array by one with ReDim Preserve, so pointCount
                    ' always equals UBound(points) right after an append.
                    pointCount = UBound(points) + 1
                    ReDim Preserve points(pointCount)
                    points(pointCount).X = px
                    points(pointCount).Y = py
                    points(pointCount).Z = pz
                End If
            End If
            Call GeometryHelpers.Inters(triangles(k).b.x, triangles(k).b.y, triangles(k).b.z, triangles(k).c.x, triangles(k).c.y, triangles(k).c.z _
                         , x2, y2, x1, y1, px, py, pz, intersects)
            If intersects = 1 Then
                found = 0
                For j = 1 To pointCount
                    If Math.Abs(points(j).X - px) < tolerance And Math.Abs(points(j).Y - py) < tolerance And Math.Abs(points(j).Z - pz) < tolerance Then
                        found = 1
                    End If
                Next j
                If found = 0 Then
                    pointCount = UBound(points) + 1
                    ReDim Preserve points(pointCount)
                    points(pointCount).X = px
                    points(pointCount).Y = py
                    points(pointCount).Z = pz
                End If
            End If
            Call GeometryHelpers.Inters(triangles(k).c.x, triangles(k).c.y, triangles(k).c.z, triangles(k).a.x, triangles(k).a.y, triangles(k).a.z _
                         , x2, y2, x1, y1, px, py, pz, intersects)
            If intersects = 1 Then
                found = 0
                For j = 1 To pointCount
                    If Math.Abs(points(j).X - px) < tolerance And Math.Abs(points(j).Y - py) < tolerance And Math.Abs(points(j).Z - pz) < tolerance Then
                        found = 1
                    End If
                Next j
                If found = 0 Then
                    pointCount = UBound(points) + 1
                    ReDim Preserve points(pointCount)
                    points(pointCount).X = px
                    points(pointCount).Y = py
                    points(pointCount).Z = pz
                End If
            End If
        Next k
    End Sub

    ''' <summary>
    ''' Input points are read from 1 to pointCount. The caller must pass a count that does not
    ''' exceed UBound(points).
    ''' </summary>
    Public Sub Dist(ByRef xRef As Double _
                  , ByRef yRef As Double _
                  , ByRef pointCount As Short _
                  , ByRef points() As Point3D _
                  , ByRef distances() As SortedDistance)

        ' distances is resized to pointCount+1 slots before the zero check, so with no points the
        ' caller still gets a single empty entry at index 0.
        ReDim distances(pointCount) ' numero dei punti
        If pointCount = 0 Then Exit Sub
        Dim aux As SortedDistance
        Dim j, i, gio As Short
        Dim primadistanza, aus As Single
        ' calcola le distanze dal punto di riferimento
        ' e le scrive in distances
        For j = 1 To pointCount
            ' Only X and Y enter the distance. Z travels with it as Height, so each
            ' distance/height pair stays together through the sort.
            aus = Math.Sqrt((points(j).X - xRef) * (points(j).X - xRef) + (points(j).Y - yRef) * (points(j).Y - yRef))
            distances(j).Distance = aus
            distances(j).Height = points(j).Z
        Next j
        ' ordina secondo il metodo più diretto (bolla)

        For i = 1 To pointCount - 1
            For gio = i + 1 To pointCount
                If distances(gio).Distance < distances(i).Distance Then
                    aux = distances(i)
                    distances(i) = distances(gio)
                    distances(gio) = aux
                End If
            Next gio
        Next i
        ' le distanze vengono riscritte a partire dalla prima,
        ' in modo che siano maggiori o uguali a zero
        primadistanza = distances(1).Distance
        ' For example, sorted distances 3, 5 and 8 become 0, 2 and 5.
        For i = 1 To pointCount
            distances(i).Distance = distances(i).Distance - primadistanza
        Next i

    End Sub
    ''' <summary>
    ''' The first triangle that contains the point wins. If no triangle contains it, index keeps the
    ''' value the caller passed in.
    ''' </summary>
    Public Sub Dentro(ByRef x As Single _
                    , ByRef y As Single _
                    , ByRef triangles() As DormetoTriangulate.Delaunay.Triangolo _
                    , ByRef index As Short)
        ' restituisce in index il triangolo che contiene il punto x,y
        Dim i As Short, dx, dy, ux, uy, vx, vy, u, v As Double

        For i = 1 To UBound(triangles)
            dx = x - triangles(i).a.x
            dy = y - triangles(i).a.y
            ux = triangles(i).b.x - triangles(i).a.x
            uy = triangles(i).b.y - triangles(i).a.y
            vx = triangles(i).c.x - triangles(i).a.x
            vy = triangles(i).c.y - triangles(i).a.y
            ' These solve d = v·(b−a) + u·(c−a) with 2D cross products, so u weights edge a-c and
            ' v weights edge a-b. With a=(0,0), b=(1,0), c=(0,1) and the point (0.25,0.25), both
            ' come out as 0.25.
            u = (dx * uy - dy * ux) / (vx * uy - vy * ux)
            v = (dx * vy - dy * vx) / (ux * vy - uy * vx)
            ' Because the sum test is strict, a point lying exactly on edge b-c is not matched.
            ' Points on the two edges through vertex a are matched.
            If u >= 0 And u <= 1 And v >= 0 And v <= 1 And u + v < 1 Then
                index = i
                Exit Sub
            End If
        Next i
    End Sub
#Region "Types"

    Public Structure SoilLayer
        Public UnitWeight As Single
        Public SaturatedUnitWeight As Single
        Public Cohesion As Single
        Public FrictionAngle As Single
        Public Depth As Single
        Public Modulus As Single
        Public SoilCode As Short
        Public SoilName As String
        Public StratigraphyIndex As Short
        Public Porosity As Single
        Public Altezza As Single
        <VBFixedArray(10)> Public ExtraValues() As Object
        Public Flag As Short

        ''' <summary>
        ''' Array fields of a structure start as Nothing, so this must be called before ExtraValues
        ''' is indexed. It allocates 11 slots, 0 to 10.
        ''' </summary>
        Public Sub Initialize()
            ReDim ExtraValues(10)
        End Sub
    End Structure

    ''' <summary>
    ''' One profile entry filled by Dist, holding a plan distance from the first point and the
    ''' point's Z.
    ''' </summary>
    Public Structure SortedDistance
        Public Distance As Double
        Public Height As Double
    End Structure

    Public Structure Point3D
        Public X As Double
        Public Y As Double
        Public Z As Double
    End Structure

    Public Structure ProjectInput
        Public Name As String
        Public Length As Double
        Public WallHeight As Double
        Public Width As Double
        Public Area As Double
        Public Load As Double
        Public Stress As Double
        Public Strain As Double
        Public Moisture As Double
        Public Temperature As Double
        Public [Type] As Short
        Public Category As Short
        Public Factor As Single
    End Structure

    Public Structure GridIndex

        Public Row As Integer
        Public Column As Integer
    End Structure

    Public Structure Coordinate2D
        Public X As Single
        Public Y As Single
    End Structure

    ''' <summary>
    ''' Points is Nothing until the owner allocates it.
    ''' </summary>
    Public Structure LayerProfile
        Public Offset As Single
        Public Points() As Coordinate2D
    End Structure

    Public Structure Vector3D
        Public X As Double
        Public Y As Double
        Public Z As Double
    End Structure

    Public Structure Vector3Set
        Public Origin As Vector3D
        Public Axis As Vector3D
        Public Normal As Vector3D
    End Structure

    Public Structure AnalysisSettings
        Public MinimumArea As Double
        Public MaximumArea As Double

        Public Iterations As Short
        Public SampleCount As Integer
        Public Scale As Single
        Public Mode As Short
        Public Level As Short
        Public Seed As Integer
        Public Ratio As Single
        Public Shift As Single
        Public Limit As Single
    End Structure

    ''' <summary>
    ''' Groups the arrays and settings a single analysis works on. Every array field is Nothing
    ''' until assigned, so callers must allocate it before indexing.
    ''' </summary>
    Public Structure ComputationState

        Public Aree() As SoilLayer
        Public Impronte() As SoilLayer
        Public Input As ProjectInput
        Public Fondo() As SortedDistance
        Public Coordinates() As DormetoTriangulate.Delaunay.CoordXYZ
        Public Quota_Limiti() As DormetoTriangulate.Delaunay.Triangolo
        Public Curves() As DormetoTriangulate.Delaunay.Bezier
        Public MeshFlag As Short
        Public Settings As AnalysisSettings

    End Structure
#End Region


End Module
