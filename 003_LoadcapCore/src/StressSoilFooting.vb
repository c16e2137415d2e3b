''' <summary>
''' Computes the vertical stress influence at depth z under a uniformly loaded rectangle with corner
''' (Xinit, Yinit) and sides B along x and L along y. VerticalPressureBoussinesq locates the point
''' relative to the rectangle, splits the area into rectangles that each have a corner above the
''' point, and adds or subtracts their corner values from ComputeInfluenceValue. JTipCalc picks the
''' Boussinesq (1) or Westergaard (2) corner formula, and only the latter reads PoissonX. fadum and
''' Westergaard evaluate the Westergaard corner expression directly, the latter scaled by a load q.
''' </summary>
Public Class StressSoilFooting
    Public Function VerticalPressureBoussinesq(
           ByVal B As Single, ByVal L As Single,
           ByVal x As Single, ByVal Y As Single, ByVal z As Single,
           ByVal Xinit As Single, ByVal Yinit As Single,
           ByRef JTipCalc As Integer, ByRef PoissonX As Single) As Single

        Dim passox, passoy As Single, q11, q12, q13, q14 As Single

        ' Inside the strip from Yinit to Yinit + L, the point splits the rectangle along y into
        ' lengths Yinit + L − Y and Y − Yinit.
        If (Y >= Yinit And Y <= (Yinit + L)) Then
            '-------------------------------------------------------
            'calcolo rettangolo centrale
            '-------------------------------------------------------
            'zona "a" quadrante sopra e a sx dell origine
            If (x < Xinit) Then
                ' Point left of the rectangle: rectangles reaching the far edge (width B + Xinit −
                ' x) minus those reaching only the near edge (Xinit − x) leave just the loaded
                ' area.
                passox = B + Xinit - x
                passoy = (Yinit + L) - Y
                q11 = ComputeInfluenceValue(passox, passoy, z, JTipCalc, PoissonX)
                passoy = Y - Yinit
                q12 = ComputeInfluenceValue(passox, passoy, z, JTipCalc, PoissonX)
                passox = Xinit - x
                passoy = (Yinit + L) - Y
                q13 = ComputeInfluenceValue(passox, passoy, z, JTipCalc, PoissonX)
                passoy = Y - Yinit
                q14 = ComputeInfluenceValue(passox, passoy, z, JTipCalc, PoissonX)
                VerticalPressureBoussinesq = q11 + q12 - (q13 + q14)
            End If
            '   zona "b" quadrante sotto e a sx dell origine
            If (x >= Xinit And x <= (Xinit + B)) Then
                ' Point over the loaded area: the four sub-rectangles meeting at the point are all
                ' loaded and simply add, e.g. at the centre of a 2 by 4 footing each is 1 by 2.
                passox = x - Xinit
                passoy = (Yinit + L) - Y
                q11 = ComputeInfluenceValue(passox, passoy, z, JTipCalc, PoissonX)
                passoy = Y - Yinit
                q12 = ComputeInfluenceValue(passox, passoy, z, JTipCalc, PoissonX)
                passox = Xinit + B - x
                passoy = (Yinit + L) - Y
                q13 = ComputeInfluenceValue(passox, passoy, z, JTipCalc, PoissonX)
                passoy = Y - Yinit
                q14 = ComputeInfluenceValue(passox, passoy, z, JTipCalc, PoissonX)
                VerticalPressureBoussinesq = q11 + q12 + q13 + q14
            End If
            '   zona "c" quadrante sotto e a dx dell origine
            If (x > (Xinit + B)) Then
                ' Mirror of the left case, with widths x − Xinit minus x − Xinit − B.
                passox = x - Xinit
                passoy = (Yinit + L) - Y
                q11 = ComputeInfluenceValue(passox, passoy, z, JTipCalc, PoissonX)
                passoy = Y - Yinit
                q12 = ComputeInfluenceValue(passox, passoy, z, JTipCalc, PoissonX)
                passox = x - Xinit - B
                passoy = (Yinit + L) - Y
                q13 = ComputeInfluenceValue(passox, passoy, z, JTipCalc, PoissonX)
                passoy = (Y - Yinit)
                q14 = ComputeInfluenceValue(passox, passoy, z, JTipCalc, PoissonX)
                VerticalPressureBoussinesq = q11 + q12 - (q13 + q14)
            End If
        Else
            '-------------------------------------------------------
            'calcolo rettangoli laterali (punto  rispetto al rettangolo centrale)
            '-------------------------------------------------------
            'rettangoli sopra e sotto il rettangolo centrale
            If (Y < Yinit) Then Y = 2 * Yinit - Y + L
            '----------------------------------
            'sotto
            If (Y > Yinit + L) Then
                '   zona "a" quadrante sopra e a sx dell origine
                If (x < Xinit) Then
                    ' A point a distance d before Yinit has been moved to d beyond Yinit + L,
                    ' which by symmetry gives the same stress; Y is ByVal, so the caller keeps its
                    ' value. The pieces along y run to Y − Yinit and Y − Yinit − L, and q11 + q14
                    ' − (q12 + q13) leaves only the loaded rectangle.
                    passox = B + Xinit - x
                    passoy = Y - Yinit
                    q11 = ComputeInfluenceValue(passox, passoy, z, JTipCalc, PoissonX)
                    passox = Xinit - x
                    passoy = Y - Yinit
                    q12 = ComputeInfluenceValue(passox, passoy, z, JTipCalc, PoissonX)
                    passox = B + Xinit - x
                    passoy = Y - Yinit - L
                    q13 = ComputeInfluenceValue(passox, passoy, z, JTipCalc, PoissonX)
                    passox = Xinit - x
                    passoy = Y - Yinit - L
                    q14 = ComputeInfluenceValue(passox, passoy, z, JTipCalc, PoissonX)
                    VerticalPressureBoussinesq = q11 + q14 - (q12 + q13)
                End If
                '   zona "b" quadrante sopra e a dx dell origine
                If (x >= Xinit And x <= (Xinit + B)) Then
                    ' Full-length pieces on both sides of x minus the pieces that stop at the near
                    ' edge in y.
                    passox = x - Xinit
                    passoy = Y - Yinit
                    q11 = ComputeInfluenceValue(passox, passoy, z, JTipCalc, PoissonX)
                    passox = B + Xinit - x
                    q12 = ComputeInfluenceValue(passox, passoy, z, JTipCalc, PoissonX)
                    passox = x - Xinit
                    passoy = Y - Yinit - L
                    q13 = ComputeInfluenceValue(passox, passoy, z, JTipCalc, PoissonX)
                    passox = B + Xinit - x
                    q14 = ComputeInfluenceValue(passox, passoy, z, JTipCalc, PoissonX)
                    VerticalPressureBoussinesq = q11 + q12 - (q13 + q14)
                End If
                ' zona "c" quadrante sopra e a sx destra dell origine
                If (x > (Xinit + B)) Then
                    ' Both directions are differences here, combined as in the left case.
                    passox = x - Xinit
                    passoy = Y - Yinit
                    q11 = ComputeInfluenceValue(passox, passoy, z, JTipCalc, PoissonX)
                    passox = (x - Xinit) - B
                    passoy = Y - Yinit
                    q12 = ComputeInfluenceValue(passox, passoy, z, JTipCalc, PoissonX)
                    passox = x - Xinit
                    passoy = Y - Yinit - L
                    q13 = ComputeInfluenceValue(passox, passoy, z, JTipCalc, PoissonX)
                    passox = x - Xinit - B
                    passoy = Y - Yinit - L
                    q14 = ComputeInfluenceValue(passox, passoy, z, JTipCalc, PoissonX)
                    VerticalPressureBoussinesq = q11 + q14 - (q12 + q13)
                End If
            End If
        End If
    End Function
    '------------------------------------------------
    Public Function fadum(ByRef B As Single,
           ByRef L As Single, ByRef z As Single, ByRef mu As Single) As Single

        Dim A, m, n As Single, C2 As Single
        'A. 6.2.2 (1)

        A = (1 - (2 * mu)) / (2 - (2 * mu))
        ' A depends only on mu, e.g. 0.25 gives 1/3; a depth of 0 or less returns 0.
        If z > 0 Then
            m = B / z
            n = L / z
            C2 = (m ^ 2) + (n ^ 2) + A
            fadum = CSng(Math.Atan(CSng(m * n / (Math.Sqrt(A) * Math.Sqrt(C2))))) / (2 * SoilFactorFunctions.PiValue)
        End If
    End Function
    '------------------------------------------------
    Public Function ComputeInfluenceValue(ByRef B As Single,
           ByRef L As Single, ByRef z As Single, ByRef Jcalc As Integer,
           ByRef PoissonX As Single) As Single


        'calcolo della tensione verticale
        'in una coordinata locale (x,y,z)
        'sotto un carico uniforme distribuito su un rettangolo


      Dim m, n, C1, C2, C3, q, T1, t2, t3 As Single


        ' z = 0 returns 0, as does any Jcalc other than 1 or 2; m and n are the sides divided by
        ' depth.
        If z <> 0 Then
            m = B / z
            n = L / z
            '------------------------------------------
            'formula di Boussinesq
            If Jcalc = 1 Then
                ' Example m = n = 1: C1 = 3, C2 = 1, T1 = 0.866, t2 = 1.333, t3 = atan(1.732) =
                ' 1.047, giving (1.155 + 1.047) / 4π ≈ 0.175.
                C1 = m ^ 2 + n ^ 2 + 1
                C2 = (m * n) ^ 2
                T1 = 2 * m * n * Math.Sqrt(C1) / (C1 + C2)
                t2 = (C1 + 1) / C1
                t3 = Math.Atan(CSng(Math.Sqrt(C1) * 2 * m * n / (C1 - C2)))
                ' When C2 exceeds C1 the arctangent argument is negative, so adding π keeps the
                ' angle in the second quadrant.
                If C2 > C1 Then t3 = t3 + SoilFactorFunctions.MathUtil.PI
                ComputeInfluenceValue = (T1 * t2 + t3) / (4 * SoilFactorFunctions.MathUtil.PI)
            End If
            '------------------------------------------
            'formula di Westergaard
            If Jcalc = 2 Then
                ' PoissonX is ByRef, so a value of 0 or less is replaced by 0.25 in the caller's
                ' variable as well.
                If PoissonX <= 0 Then PoissonX = 0.25
                C1 = (1 - 2 * (PoissonX)) / (2 - 2 * (PoissonX))
                C2 = (m * n)
                ' Example m = n = 1 with 0.25: C1 = 1/3, C3 = 0.577 × 1.528 = 0.882, and
                ' atan(1.134) / 2π ≈ 0.135.
                C3 = Math.Sqrt(C1) * (m ^ 2 + n ^ 2 + C1) ^ 0.5
                If C3 <> 0 Then
                    q = C2 / C3
                    ComputeInfluenceValue = 1 / (2 * SoilFactorFunctions.MathUtil.PI) * Math.Atan(q)
                End If
            End If
        End If
    End Function
    'Calcolo delle pressioni indotte al piano di posa della fondazione secondo Westergaard
    Public Sub Westergaard(ByRef q As Single, ByRef Poisson As Single,
                    ByRef B As Single, ByRef L As Single, ByRef Prof As Single,
                    ByRef Qv As Single, ByRef Lr_655 As String)

        Dim m, n, Coef1, Coef2, Coef3 As Single

        ' A Poisson ratio of 1 would divide by zero, so the Lr_655 text is shown and Qv keeps its
        ' previous value.
        If 2 - (2 * Poisson) = 0 Then
            MessageBoxHelper.Show(Lr_655, MsgBoxStyle.Information, Nothing)
            Exit Sub
        End If
        Coef1 = (1 - (2 * Poisson)) / (2 - 2 * Poisson)
        ' Qv is q times the same corner factor as fadum; a depth of 0 or less gives 0, and a zero
        ' Coef3 leaves Qv unchanged.
        If Prof > 0 Then
            m = B / Prof
            n = L / Prof
            Coef2 = (m * n)
            Coef3 = Math.Sqrt(Coef1) * ((m ^ 2 + (n ^ 2) + Coef1) ^ 0.5)
            If Coef3 <> 0 Then
                Qv = q / (2 * 3.1415927F) * Math.Atan(Coef2 / Coef3)
            End If
        Else
            Qv = 0
        End If
    End Sub
End Class
