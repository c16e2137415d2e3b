' Stand-in for the maker's triangulation library (DormetoTriangulate.Delaunay): a Delaunay triangulation of the
' points (Bowyer-Watson), point-in-triangle, the height on a triangle's plane and the contour lines (marching
' triangles, optionally smoothed) that the program draws.
Namespace DormetoTriangulate

    Public Class Delaunay

        ' Value types: the program ReDims arrays of them, writes fields without New and FilePut/FileGets triangles.
        Public Structure CoordXYZ
            Public x As Double
            Public y As Double
            Public z As Double
        End Structure

        Public Structure Triangolo
            Public a As CoordXYZ
            Public b As CoordXYZ
            Public c As CoordXYZ
        End Structure

        Public Structure Xy
            Public x As Double
            Public y As Double
        End Structure

        ''' <summary>One contour line: its points (from index 1) and its level.</summary>
        Public Structure Bezier
            Public p() As Xy
            Public q As Double
        End Structure

        Public Enum TipoInterpolazioneCurve
            LINEARE = 0
            Bezier = 1
        End Enum

        Private Structure Tri
            Public i, j, k As Integer
            Public cx, cy, r2 As Double
        End Structure

        ''' <summary>
        ''' Triangulates points (used from index 1) into triangles (from index 1, counter-clockwise) and draws the
        ''' contour lines zMin, zMin + zStep, ... up to zMax into curves (from index 0; each curve's points from 1).
        ''' owner, extra, n and s are not used by this stand-in; extra is left as given.
        ''' </summary>
        Public Sub Triangoli(owner As Form, points() As CoordXYZ, zMin As Single, zMax As Single, zStep As Single,
                             ByRef triangles() As Triangolo, ByRef curves() As Bezier, ByRef extra() As CoordXYZ,
                             mode As TipoInterpolazioneCurve, Optional n As Integer = 0, Optional s As String = "")
            Dim pts As New List(Of CoordXYZ)
            If points IsNot Nothing Then
                For i As Integer = 1 To points.Length - 1
                    pts.Add(points(i))
                Next
            End If
            Dim tris As List(Of Tri) = Triangulate(pts)
            ReDim triangles(tris.Count)
            For t As Integer = 0 To tris.Count - 1
                triangles(t + 1).a = pts(tris(t).i)
                triangles(t + 1).b = pts(tris(t).j)
                triangles(t + 1).c = pts(tris(t).k)
            Next
            Dim lines As New List(Of Bezier)
            If zStep > 0 Then
                Dim k As Integer = 0
                Do
                    Dim level As Double = zMin + k * CDbl(zStep)
                    If level > zMax + zStep * 0.000001 Then Exit Do
                    For Each line As List(Of Xy) In Contour(pts, tris, level)
                        If mode = TipoInterpolazioneCurve.Bezier Then line = Smooth(line)
                        Dim b As New Bezier With {.q = level}
                        ReDim b.p(line.Count)
                        For i As Integer = 0 To line.Count - 1
                            b.p(i + 1) = line(i)
                        Next
                        lines.Add(b)
                    Next
                    k += 1
                Loop
            End If
            curves = lines.ToArray()
        End Sub

        ''' <summary>index = first triangle (from 1) holding (x, y), edges included; 0 when none does.</summary>
        Public Sub Dentro(x As Double, y As Double, triangles() As Triangolo, ByRef index As Short)
            index = 0
            If triangles Is Nothing Then Return
            For i As Integer = 1 To triangles.Length - 1
                With triangles(i)
                    Dim d As Double = Cross(.a.x, .a.y, .b.x, .b.y, .c.x, .c.y)
                    If d = 0 Then Continue For
                    Dim tol As Double = Math.Abs(d) * 0.000000001
                    Dim w1 As Double = Cross(x, y, .b.x, .b.y, .c.x, .c.y) * Math.Sign(d)
                    Dim w2 As Double = Cross(.a.x, .a.y, x, y, .c.x, .c.y) * Math.Sign(d)
                    Dim w3 As Double = Cross(.a.x, .a.y, .b.x, .b.y, x, y) * Math.Sign(d)
                    If w1 >= -tol AndAlso w2 >= -tol AndAlso w3 >= -tol Then
                        index = CShort(i)
                        Return
                    End If
                End With
            Next
        End Sub

        ''' <summary>z at (x, y) on the plane through the three points (their mean z if they are collinear).</summary>
        Public Function Zp(x As Double, y As Double, x1 As Double, y1 As Double, z1 As Double,
                           x2 As Double, y2 As Double, z2 As Double, x3 As Double, y3 As Double, z3 As Double) As Single
            Dim ux As Double = x2 - x1, uy As Double = y2 - y1, uz As Double = z2 - z1
            Dim vx As Double = x3 - x1, vy As Double = y3 - y1, vz As Double = z3 - z1
            Dim nx As Double = uy * vz - uz * vy, ny As Double = uz * vx - ux * vz, nz As Double = ux * vy - uy * vx
            If nz = 0 Then Return CSng((z1 + z2 + z3) / 3)
            Return CSng(z1 - (nx * (x - x1) + ny * (y - y1)) / nz)
        End Function

        Private Shared Function Cross(ax As Double, ay As Double, bx As Double, by As Double, cx As Double, cy As Double) As Double
            Return (bx - ax) * (cy - ay) - (by - ay) * (cx - ax)
        End Function

        ' Bowyer-Watson over the points sorted by x: a triangle whose circumcircle lies wholly left of the point being
        ' inserted can take no later point and is set aside. Duplicate points (same x, y) are skipped.
        Private Shared Function Triangulate(pts As List(Of CoordXYZ)) As List(Of Tri)
            Dim result As New List(Of Tri)
            Dim n As Integer = pts.Count
            If n < 3 Then Return result
            Dim order As Integer() = Enumerable.Range(0, n).OrderBy(Function(i) pts(i).x).ThenBy(Function(i) pts(i).y).ToArray()
            Dim xs(n + 2) As Double, ys(n + 2) As Double
            For i As Integer = 0 To n - 1
                xs(i) = pts(i).x : ys(i) = pts(i).y
            Next
            Dim minX As Double = xs.Take(n).Min(), maxX As Double = xs.Take(n).Max()
            Dim minY As Double = ys.Take(n).Min(), maxY As Double = ys.Take(n).Max()
            Dim dm As Double = Math.Max(Math.Max(maxX - minX, maxY - minY), 1.0E-30)
            Dim mx As Double = (minX + maxX) / 2, my As Double = (minY + maxY) / 2
            ' super-triangle, vertices n, n+1, n+2, far enough that the hull triangles survive its removal
            xs(n) = mx - 1000 * dm : ys(n) = my - 1000 * dm
            xs(n + 1) = mx : ys(n + 1) = my + 1000 * dm
            xs(n + 2) = mx + 1000 * dm : ys(n + 2) = my - 1000 * dm
            Dim active As New List(Of Tri) From {MakeTri(n, n + 1, n + 2, xs, ys)}
            Dim eps As Double = dm * 0.0000000001
            Dim prev As Integer = -1
            For Each p As Integer In order
                If prev >= 0 AndAlso Math.Abs(xs(p) - xs(prev)) <= eps AndAlso Math.Abs(ys(p) - ys(prev)) <= eps Then Continue For
                prev = p
                Dim edges As New Dictionary(Of Long, Integer())
                Dim keep As New List(Of Tri)(active.Count + 2)
                For Each t As Tri In active
                    Dim dx As Double = xs(p) - t.cx
                    If dx > 0 AndAlso dx * dx > t.r2 Then
                        result.Add(t)
                        Continue For
                    End If
                    Dim dy As Double = ys(p) - t.cy
                    If dx * dx + dy * dy <= t.r2 * (1 + 0.000000000001) Then
                        AddEdge(edges, t.i, t.j) : AddEdge(edges, t.j, t.k) : AddEdge(edges, t.k, t.i)
                    Else
                        keep.Add(t)
                    End If
                Next
                For Each e As Integer() In edges.Values
                    If e(2) = 1 Then keep.Add(MakeTri(e(0), e(1), p, xs, ys))
                Next
                active = keep
            Next
            result.AddRange(active)
            result.RemoveAll(Function(t) t.i >= n OrElse t.j >= n OrElse t.k >= n OrElse
                                         Math.Abs(Cross(xs(t.i), ys(t.i), xs(t.j), ys(t.j), xs(t.k), ys(t.k))) <= eps * dm)
            Return result
        End Function

        Private Shared Sub AddEdge(edges As Dictionary(Of Long, Integer()), a As Integer, b As Integer)
            Dim key As Long = CLng(Math.Min(a, b)) << 32 Or CLng(Math.Max(a, b))
            Dim e As Integer() = Nothing
            If edges.TryGetValue(key, e) Then
                e(2) += 1
            Else
                edges.Add(key, New Integer() {a, b, 1})
            End If
        End Sub

        Private Shared Function MakeTri(a As Integer, b As Integer, c As Integer, xs() As Double, ys() As Double) As Tri
            If Cross(xs(a), ys(a), xs(b), ys(b), xs(c), ys(c)) < 0 Then
                Dim tmp As Integer = b : b = c : c = tmp
            End If
            Dim t As New Tri With {.i = a, .j = b, .k = c}
            Dim ax As Double = xs(a), ay As Double = ys(a)
            Dim bx As Double = xs(b) - ax, by As Double = ys(b) - ay, cx As Double = xs(c) - ax, cy As Double = ys(c) - ay
            Dim d As Double = 2 * (bx * cy - by * cx)
            If d = 0 Then
                t.cx = ax : t.cy = ay : t.r2 = Double.MaxValue
            Else
                Dim b2 As Double = bx * bx + by * by, c2 As Double = cx * cx + cy * cy
                Dim ux As Double = (cy * b2 - by * c2) / d, uy As Double = (bx * c2 - cx * b2) / d
                t.cx = ax + ux : t.cy = ay + uy : t.r2 = ux * ux + uy * uy
            End If
            Return t
        End Function

        ' Marching triangles: a vertex counts as above the level when z >= level, so every crossing lies inside an
        ' edge whose ends are on opposite sides; crossings are keyed by edge and chained into polylines.
        Private Shared Function Contour(pts As List(Of CoordXYZ), tris As List(Of Tri), level As Double) As List(Of List(Of Xy))
            Dim segs As New List(Of Long())
            Dim byEdge As New Dictionary(Of Long, List(Of Integer))
            For Each t As Tri In tris
                Dim v() As Integer = {t.i, t.j, t.k}
                Dim cut As New List(Of Long)
                For e As Integer = 0 To 2
                    Dim a As Integer = v(e), b As Integer = v((e + 1) Mod 3)
                    If (pts(a).z >= level) <> (pts(b).z >= level) Then cut.Add(CLng(Math.Min(a, b)) << 32 Or CLng(Math.Max(a, b)))
                Next
                If cut.Count = 2 Then
                    segs.Add(cut.ToArray())
                    For Each key As Long In cut
                        If Not byEdge.ContainsKey(key) Then byEdge(key) = New List(Of Integer)
                        byEdge(key).Add(segs.Count - 1)
                    Next
                End If
            Next
            Dim used(segs.Count - 1) As Boolean
            Dim lines As New List(Of List(Of Xy))
            For s As Integer = 0 To segs.Count - 1
                If used(s) Then Continue For
                used(s) = True
                Dim keys As New LinkedList(Of Long)(segs(s))
                For Each forward As Boolean In {True, False}
                    Dim cur As Long = If(forward, keys.Last.Value, keys.First.Value)
                    Do
                        Dim nextSeg As Integer = -1
                        For Each cand As Integer In byEdge(cur)
                            If Not used(cand) Then nextSeg = cand
                        Next
                        If nextSeg < 0 Then Exit Do
                        used(nextSeg) = True
                        cur = If(segs(nextSeg)(0) = cur, segs(nextSeg)(1), segs(nextSeg)(0))
                        If forward Then keys.AddLast(cur) Else keys.AddFirst(cur)
                    Loop
                Next
                Dim line As New List(Of Xy)
                For Each key As Long In keys
                    Dim a As CoordXYZ = pts(CInt(key >> 32)), b As CoordXYZ = pts(CInt(key And &HFFFFFFFFL))
                    Dim f As Double = (level - a.z) / (b.z - a.z)
                    line.Add(New Xy With {.x = a.x + f * (b.x - a.x), .y = a.y + f * (b.y - a.y)})
                Next
                ' a level met only at one vertex (a peak or a pit) gives a line of one repeated point: no contour
                If line.Any(Function(q) q.x <> line(0).x OrElse q.y <> line(0).y) Then lines.Add(line)
            Next
            Return lines
        End Function

        ' Quadratic Bezier pieces between the midpoints of the polyline's sides, its vertices as control points; an
        ' open line keeps its ends, a closed one stays closed.
        Private Shared Function Smooth(line As List(Of Xy)) As List(Of Xy)
            Dim m As Integer = line.Count - 1
            If m < 2 Then Return line
            Dim res As New List(Of Xy)
            If line(0).x = line(m).x AndAlso line(0).y = line(m).y Then
                res.Add(MidPoint(line(m - 1), line(0)))
                For i As Integer = 0 To m - 1
                    AddQuad(res, line(i), MidPoint(line(i), line(i + 1)))
                Next
            Else
                res.Add(line(0))
                For i As Integer = 1 To m - 1
                    AddQuad(res, line(i), If(i = m - 1, line(m), MidPoint(line(i), line(i + 1))))
                Next
            End If
            Return res
        End Function

        Private Shared Function MidPoint(p As Xy, q As Xy) As Xy
            Return New Xy With {.x = (p.x + q.x) / 2, .y = (p.y + q.y) / 2}
        End Function

        Private Shared Sub AddQuad(res As List(Of Xy), c As Xy, p2 As Xy)
            Dim p0 As Xy = res(res.Count - 1)
            For k As Integer = 1 To 4
                Dim u As Double = k / 4.0
                res.Add(New Xy With {.x = (1 - u) * (1 - u) * p0.x + 2 * u * (1 - u) * c.x + u * u * p2.x,
                                     .y = (1 - u) * (1 - u) * p0.y + 2 * u * (1 - u) * c.y + u * u * p2.y})
            Next
        End Sub

    End Class

End Namespace
