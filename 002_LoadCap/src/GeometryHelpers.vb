''' <summary>
''' Computes two-dimensional intersections of segments and infinite lines from endpoint coordinates
''' passed by reference. Inters solves both segments parametrically and interpolates a Z value.
''' SEGMENT_INTERSECT only answers whether two segments cross, using side-of-line tests, and
''' LINE_INTERSECTION returns the crossing point of two infinite lines through slope and intercept.
''' The routines share no state and can be called in any order.
''' </summary>
Module GeometryHelpers
    ''' <summary>
    ''' Segment P1-P2 is written as P1 + m1*(P2-P1) and segment P3-P4 as P3 + m2*(P4-P3). NUMPUNTI
    ''' is set to 1 and the output point is written only when both parameters lie strictly between 0
    ''' and 1, so a touch at an endpoint is not counted. Z is interpolated along P1-P2 only. For
    ''' P1=(0,0,0), P2=(2,2,4), P3=(0,2), P4=(2,0), the denominator is -8 and m1=m2=0.5, which gives
    ''' (1,1,2).
    ''' </summary>
    Public Sub Inters(ByRef xP1 As Double, ByRef yP1 As Double, ByRef zP1 As Double, ByRef xP2 As Double, ByRef yP2 As Double, ByRef zP2 As Double, ByRef xP3 As Double, ByRef yP3 As Double, ByRef xP4 As Double, ByRef yP4 As Double, ByRef xOINT As Double, ByRef yOINT As Double, ByRef zOINT As Double, ByRef NUMPUNTI As Short)
        Dim m1, m2 As Double
        Dim xint, yint As Double
        NUMPUNTI = 0
        ' A zero cross product of the two directions means the segments are parallel or collinear,
        ' so no point is reported and the outputs keep their old values.
        If (((xP2 - xP1) * (yP4 - yP3)) - ((yP2 - yP1) * (xP4 - xP3))) = 0 Then Exit Sub
        m1 = ((yP1 - yP3) * (xP4 - xP3) - (xP1 - xP3) * (yP4 - yP3)) / (((xP2 - xP1) * (yP4 - yP3)) - ((yP2 - yP1) * (xP4 - xP3)))
        m2 = ((yP1 - yP3) * (xP2 - xP1) - (xP1 - xP3) * (yP2 - yP1)) / (((xP2 - xP1) * (yP4 - yP3)) - ((yP2 - yP1) * (xP4 - xP3)))
        If m1 > 0 And m1 < 1 And m2 > 0 And m2 < 1 Then
            NUMPUNTI = 1
            xint = xP1 + (m1 * (xP2 - xP1))
            yint = yP1 + (m1 * (yP2 - yP1))

            '******************ELABORAZIONE PUNTO TROVATO*****************

            xOINT = xint
            yOINT = yint
            zOINT = zP1 + (m1 * (zP2 - zP1))
        End If
    End Sub

    Function SEGMENT_INTERSECT(ByRef a As Double, ByRef b As Double, ByRef c As Double, ByRef d As Double, ByRef E As Double, ByRef f As Double, ByRef u As Double, ByRef v As Double) As Boolean
        Dim res_1, res_2 As Boolean
        ' And binds tighter than Or here, so two vertical segments, or two horizontal ones, are
        ' rejected even when they overlap.
        If (a = c) And (E = u) Or (b = d) And (f = v) Then
            SEGMENT_INTERSECT = False
            Exit Function
        End If
        If a = c Then
            res_1 = (E <= a) And (u >= a) Or (E >= a) And (u <= a)
        ElseIf b = d Then
            res_1 = (f <= b) And (v >= b) Or (f >= b) And (v <= b)
        Else
            ' Both endpoints of segment E-u are tested against the line through a-c. Their
            ' cross-product signs must differ or be zero, so touching counts as crossing.
            res_1 = ((E - a) * (d - b) >= (f - b) * (c - a)) And ((u - a) * (d - b) <= (v - b) * (c - a)) Or ((E - a) * (d - b) <= (f - b) * (c - a)) And ((u - a) * (d - b) >= (v - b) * (c - a))
        End If
        If E = u Then
            res_2 = (a <= E) And (c >= E) Or (a >= E) And (c <= E)
        ElseIf f = v Then
            res_2 = (b <= f) And (d >= f) Or (b >= f) And (d <= f)
        Else
            ' This is the same test the other way round, with a-c checked against the line through
            ' E-u. The segments cross only when each one straddles the other's line.
            res_2 = ((a - E) * (v - f) >= (b - f) * (u - E)) And ((c - E) * (v - f) <= (d - f) * (u - E)) Or ((a - E) * (v - f) <= (b - f) * (u - E)) And ((c - E) * (v - f) >= (d - f) * (u - E))
        End If
        SEGMENT_INTERSECT = res_1 And res_2
    End Function

    ''' <summary>
    ''' Returns True when the lines have no single crossing, which happens when both are vertical or
    ''' their slopes are exactly equal; int_x and int_y are then left unchanged. Otherwise it
    ''' returns False with the point filled in. For lines (0,0)-(2,2) and (0,2)-(2,0), m1=1, q1=0,
    ''' m2=-1 and q2=2, so int_x=(2-0)/(1+1)=1 and int_y=1.
    ''' </summary>
    Function LINE_INTERSECTION(ByRef a As Double, ByRef b As Double, ByRef c As Double, ByRef d As Double, ByRef E As Double, ByRef f As Double, ByRef u As Double, ByRef v As Double, ByRef int_x As Double, ByRef int_y As Double) As Boolean
        Dim m1, q1, m2, q2 As Double
        Dim riP1 As Boolean
        'Line intersection function
        If a = c Then
            If E = u Then
                riP1 = True
            Else
                int_x = a
                int_y = ((v - f) * (int_x - E) / (u - E)) + f
            End If
        Else
            If E = u Then
                int_x = E
                int_y = ((d - b) * (int_x - a) / (c - a)) + b
            Else
                m1 = (d - b) / (c - a)
                q1 = b - (a * m1)
                m2 = (v - f) / (u - E)
                q2 = f - (E * m2)
                ' The slope comparison is exact floating-point equality, so nearly parallel lines
                ' still yield a point, possibly a very distant one.
                If m1 = m2 Then
                    riP1 = True
                Else
                    int_x = (q2 - q1) / (m1 - m2)
                    int_y = (int_x * m1) + q1
                End If
            End If
        End If
        LINE_INTERSECTION = riP1
    End Function

End Module
