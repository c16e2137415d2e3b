''' <summary>
''' Geometry and numeric helpers: inverse cosine in radians or degrees, degree-to-radian conversion,
''' a 2×2 matrix product, line intersection, the direction angle of a vector, polygon area and an
''' in-place sort of paired coordinates. The methods don't call each other, except Ordinavettore,
''' which uses the Single Swap overload so each x moves with its y. The only state they share is the
''' pigreco constant. ProdMat and Ordinavettore use indices from 1, while CalcolaAreaPoligono uses
''' indices from 0.
''' </summary>
Public Class Class_Math
    Private Const pigreco As Double = 3.14159265358979

    Public Function ArcCosRad(x As Single) As Single
        ' Rounding to 8 decimals catches ±1, where the square root would be zero. Any other x uses
        ' atan(-x/√(1-x²)) + π/2; for example, x = 0 gives π/2.
        If Math.Round(x, 8) = 1 Then
            ArcCosRad = 0
        ElseIf Math.Round(x, 8) = -1 Then
            ArcCosRad = Math.PI
        Else
            ArcCosRad = CSng(Math.Atan((-x) / Math.Sqrt(-x * x + 1)) + 2 * Math.Atan(1))
        End If
    End Function

    ' Arco coseno
    Public Function ArcCos(ByVal x As Single) As Single

        On Error Resume Next

        If Math.Round(x, 8) = 1 Then
            ' Il coseno e` 1 per 0 o 360 gradi
            ArcCos = 0
        ElseIf Math.Round(x, 8) = -1 Then
            ' Il coseno e` -1 per 180 gradi
            ArcCos = 180
        Else
            ArcCos = Math.Atan(-x / Math.Sqrt(-x * x + 1)) + 2 * Math.Atan(1)

            ArcCos = Math.Atan(-x / Math.Sqrt(-x * x + 1)) + 2 * Math.Atan(1)
            ' Converts the radian result to degrees. For example, x = 0.5 gives atan(-0.577) + π/2
            ' = 1.0472, which becomes 60.
            ArcCos = ArcCos * 180 / pigreco
        End If

    End Function


    'MASSIMO DI 2 VALORI
    Public Function Max(ByRef v1 As Double,
                    ByRef v2 As Double) As Double

        If (v1 > v2) Then
            Max = v1
        Else
            Max = v2
        End If

    End Function

    'LOPGARITMO IN BASE 10 DI UN NUMERO
    Public Function Log10(ByRef x As Double) As Double

        ' For x ≤ 0 nothing is assigned, so the function returns 0.
        If (x > 0) Then Log10 = Math.Log(x) / Math.Log(10)

    End Function

    'CONVERSIONE DA GRADI A RADIANTI
    Public Function TrafGrRad(ByVal An As Single) As Single

        TrafGrRad = An * Math.PI / 180

    End Function

    ''' <summary>
    ''' Multiplies a·B into c with indices 1 to 2, so each array needs bounds of at least (2,2).
    ''' </summary>
    Public Sub ProdMat(ByRef a As Single(,),
                   ByRef B As Single(,),
                   ByRef c As Single(,))


        Dim i, j, k As Int16
        ' MOLTIPLICAZIONE DI DUE MATRICI SUP_I E SUP_IX
        For i = 1 To 2
            For j = 1 To 2
                c(i, j) = 0
                For k = 1 To 2
                    c(i, j) = c(i, j) + a(i, k) * B(k, j)
                Next
            Next
        Next

    End Sub

  Public Sub Intersezionirette(ByVal Ax As Single,
                              ByVal Ay As Single,
                              ByVal bx As Single,
                              ByVal By As Single,
                              ByVal Cx As Single,
                              ByVal Cy As Single,
                              ByVal Dx As Single,
                              ByVal Dy As Single,
                              ByRef Px As Single,
                              ByRef Py As Single,
                              ByRef R As Single,
                              ByRef S As Single)

    R = -1
    S = -1

    ' The denominator is the cross product of AB and CD. When it is zero the lines are parallel, R
    ' and S stay at -1, and Px, Py are left unchanged. For A(0,0) B(2,0) C(1,-1) D(1,1) the
    ' denominator is 4, R = S = 0.5 and P = (1,0). The crossing lies on both segments when R and S
    ' are both in 0..1.
    If ((bx - Ax) * (Dy - Cy) - (By - Ay) * (Dx - Cx) <> 0) Then
      R = ((Ay - Cy) * (Dx - Cx) - (Ax - Cx) * (Dy - Cy)) / ((bx - Ax) * (Dy - Cy) - (By - Ay) * (Dx - Cx))
      S = ((Ay - Cy) * (bx - Ax) - (Ax - Cx) * (By - Ay)) / ((bx - Ax) * (Dy - Cy) - (By - Ay) * (Dx - Cx))
      Px = Ax + R * (bx - Ax)
      Py = Ay + R * (By - Ay)
    End If

  End Sub

  ''' <summary>
  ''' Bubble-sorts xx ascending over indices 1..Nver and swaps yy in step. It repeats passes until
  ''' one pass makes no swap.
  ''' </summary>
  Public Sub Ordinavettore(ByVal Nver As Integer,
                           ByRef xx() As Single,
                           ByRef yy() As Single)


    Dim i, numautm As Integer


    Do
      numautm = 0

      For i = 1 To Nver - 1
        If (xx(i) > xx(i + 1)) Then
          Call Swap(xx(i), xx(i + 1))
          Call Swap(yy(i), yy(i + 1))
          numautm = -1
        End If
      Next

    Loop While (numautm = -1)

  End Sub

  Public Sub Swap(ByRef A As Double,
                  ByRef B As Double)

    Dim temp As Double

    temp = B
    B = A
    A = temp

  End Sub

  Public Sub Swap(ByRef A As Single,
                  ByRef B As Single)

    Dim temp As Single

    temp = B
    B = A
    A = temp

  End Sub

  'Conversione da gradi sessagesimali a radianti
  Public Function Rad(ByVal Ang As Single) As Single

    Rad = Ang * pigreco / 180

  End Function

  ''' <summary>
  ''' Returns the direction from (x1,y1) to (x2,y2) in radians within [0, 2π). Points on an axis are
  ''' set directly; any other point takes atan(|dy|/|dx|) and places it by quadrant. For example, dx
  ''' = dy = -1 gives π + π/4. Identical points assign nothing, so the result is 0.
  ''' </summary>
  Public Function Angle(ByVal x1 As Single,
                        ByVal y1 As Single,
                        ByVal x2 As Single,
                        ByVal y2 As Single) As Double

    Dim dx, dy As Single
    Dim diffx, diffy As Single
    Dim angLoc As Single
    Dim dist As Single

    dx = x2 - x1
    dy = y2 - y1

    diffx = Math.Abs(dx)
    diffy = Math.Abs(dy)
    dist = Math.Sqrt(Math.Pow(diffx, 2) + Math.Pow(diffy, 2))

    If (dx = 0 And dy > 0) Then
      Angle = pigreco / 2
    ElseIf (dx = 0 And dy < 0) Then
      Angle = 3 * pigreco / 2
    ElseIf (dy = 0 And dx > 0) Then
      Angle = 0
    ElseIf (dy = 0 And dx < 0) Then
      Angle = pigreco
    Else
      If (diffx <> 0) Then angLoc = System.Math.Atan(diffy / diffx)

      If (dx > 0 And dy > 0) Then
        Angle = angLoc
      ElseIf (dx > 0 And dy < 0) Then
        Angle = 2 * pigreco - angLoc
      ElseIf (dx < 0 And dy > 0) Then
        Angle = pigreco - angLoc
      ElseIf (dx < 0 And dy < 0) Then
        Angle = pigreco + angLoc
      End If

    End If

  End Function

  'calcola area di un poligono irregolare attraverso la formula di Gauss
  Public Function CalcolaAreaPoligono(ByVal X As Double(),
                                      ByVal Y As Double()) As Double
    'SOMMATORIA COORDINATE DEI VERTICI DEL POLIGONO
    Dim N As Integer = X.Length
    Dim area As Double = 0

    ' Shoelace sum, where j wraps to 0 so the last vertex joins the first. The unit square sums to
    ' 2, giving area 1, and Abs ignores the vertex order.
    For i As Integer = 0 To N - 1
      Dim j As Integer = (i + 1) Mod N
      area += X(i) * Y(j) - X(j) * Y(i)
    Next

    area = Math.Abs(area) / 2

    CalcolaAreaPoligono = area

  End Function


End Class
