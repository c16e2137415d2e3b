''' <summary>
''' Stateless numeric helpers for bearing-capacity calculations: a tabulated coefficient looked up
''' by angle, a reduced friction angle, and reduction factors that fall from 1 toward 0 as a ratio
''' approaches the tangent of an angle. They also read a chart table by line intersection and give
''' circular-segment geometry. ComputeInfluenceFactors chooses among the factor routines by
''' calcType, and ComputeSectionProperties chains ComputeArcSegment into ComputeDimensionRatio. Most
''' results come back through ByRef arguments, and the shared MathUtil supplies PI, ArcCos and the
''' intersection routine.
''' </summary>
Friend Module SoilFactorFunctions
    Public Const PiValue As Single = 3.1415927
    Public MathUtil As New CMath
    Public PressureCalc As New CPressure
    '-------------------------------------
    Public Function LookupCoefficient(ByRef angle As Single) As Single
        ' Angles 0 to 50 in steps of 5 map to the table, and values between points are
        ' interpolated linearly, e.g. angle 12 gives 14.7 + 2 × (18.6 − 14.7) / 5 = 16.26. An
        ' angle outside 0 to 50 matches no interval and returns 0.
        Dim current, Phigr(20) As Single
        Dim stepSize, idx As Int16
        Dim angles(20) As Single
        stepSize = 5
        current = 0
        For idx = 1 To 11
            angles(idx) = current
            current = current + stepSize
        Next
        For idx = 1 To 11
            Phigr(1) = 10.8
            Phigr(2) = 12.2
            Phigr(3) = 14.7
            Phigr(4) = 18.6
            Phigr(5) = 25
            Phigr(6) = 35
            Phigr(7) = 52
            Phigr(8) = 82
            Phigr(9) = 141
            Phigr(10) = 298
            Phigr(11) = 800
        Next
        For idx = 1 To 11
            If angle = angles(idx) Then
                LookupCoefficient = Phigr(idx)
                Exit For
            Else
                If angle > angles(idx) And angle < angles(idx + 1) Then
                    Dim v As Single = angle - angles(idx)
                    Dim x As Single = Phigr(idx + 1) - Phigr(idx)
                    Dim xx As Single = angles(idx + 1) - angles(idx)
                    Dim c1 As Single = v * x / xx
                    LookupCoefficient = Phigr(idx) + c1
                End If
            End If
        Next
    End Function
    '----------------------------------
    Function ComputeInfluenceFactors(ByRef calcType As Single, ByRef ratio1 As Single, ByRef ratio2 As Single, ByVal angle As Single,
        ByRef mode As Int16, ByRef factor1 As Single, ByRef factor2 As Single, ByRef factor3 As Single) As Single
        ' The outputs start at 1, so a calcType other than 2, 3 or 4 leaves all three neutral;
        ' results come back only through the ByRef factors.
        factor1 = 1
        factor2 = 1
        factor3 = 1
        Dim shapeFactor As Single = 1
        ' Types 2 and 4 take all three factors from ratio2, then scale factor2 by the shape factor
        ' of ratio1, while type 3 sets only factor2 from both ratios.
        If calcType = 2 Or calcType = 4 Then
            ComputeCorrectionFactors(ratio2, angle, factor1, factor2, factor3)
            ComputeShapeFactor(ratio1, angle, shapeFactor)
            factor2 = factor2 * shapeFactor
        ElseIf calcType = 3 Then
            ComputeDepthFactor(ratio1, ratio2, angle, factor2)
        End If
    End Function
    '-------------------------------------
    Public Function ToRadians(ByVal ang_gradi As Single) As Single
        'converte da gradi sessadecimali
        'ai radianti
        'restituisce il valore dell'angolo in radianti
        ToRadians = ang_gradi * MathUtil.PI / 180
    End Function
    '-------------------------------------
    Public Function ComputeFrictionAngle(ByRef angle As Single) As Single
        Dim ang_att As Single
        'converte l'angolo  in radianti
        'e calcola l'angolo d'attrito ridotto
        ang_att = Math.Tan(ToRadians(angle))
        ' Example: 30 degrees has tangent 0.577, times 0.67 gives 0.387, whose arctangent rounds
        ' to about 21.14 degrees.
        ComputeFrictionAngle = Math.Round(CSng(Math.Atan(0.67 * ang_att) * (180 / PiValue)), 2)
    End Function
    '-------------------------------------
    Public Function ComputeShapeFactor(ByRef ratio As Single, ByVal angle As Single,
                                  ByRef result As Single) As Single
        ' angle goes straight to Math.Tan, so it is in radians; e.g. ratio 0.5 with tan(angle) = 1
        ' gives 0.5^0.45 ≈ 0.732, and the factor reaches 0 once ratio equals the tangent.
        Dim factor As Single
        'shape factor
        factor = 1
        If angle > 0 Then _
           factor = Math.Max(0, 1 - ratio / Math.Tan(angle)) ^ 0.45
        If factor < 0 Then factor = 0
        result = factor
    End Function
    '--------------------------------------
    Public Function ComputeDepthFactor(ByRef ratio1 As Single, ByRef ratio2 As Single,
                      ByVal angle As Single, ByRef result As Single) As Single
        'capacità portante della parte rotonda della fondazione
        'Ip (opposta alla precedente)
        '--------------------------------------
        On Error GoTo ERR_fu_iptrasl
        Dim R, S As Single
        result = 1 : R = 1 : S = 1
        If angle > 0 Then R = Math.Max(0, 1 - ratio1 / Math.Tan(angle)) ^ 0.45
        If R < 0 Then R = 0
        ' Example: ratio2 0.5 gives 0.65^5 ≈ 0.116; above about 1.43 the base is negative and the
        ' odd power stays negative, hence the clamp to 0.
        If ratio2 > 0 Then S = (1 - 0.7 * ratio2) ^ 5
        If S < 0 Then S = 0
        result = S * R
        Exit Function
ERR_fu_iptrasl:
        ' Any runtime error in the arithmetic yields a neutral factor of 1.
        result = 1
    End Function
    '----------------------------------
    Public Function ComputeCorrectionFactors(ByRef ratio As Single, ByVal angle As Single, ByRef shapeFactor As Single, ByRef depthFactor As Single, ByRef inclFactor As Single) As Single
        'Capacità portante della parte rotonda
        '(B > L / 2 oppure a < L / 2)
        '-----------------------------------
        On Error Resume Next
        'shape factor
        shapeFactor = 1
        depthFactor = 1
        inclFactor = 1
        Dim tanRatio As Single
        ' tanRatio stays 0 for angles of 0.01 or less, which keeps shapeFactor at 1; it is reduced
        ' only while 0 < tanRatio < 1, with exponent 0.35.
        If angle > 0.01 Then tanRatio = ratio / Math.Tan(angle)
        If tanRatio < 1 And tanRatio > 0 Then shapeFactor = (1 - tanRatio) ^ 0.35
        depthFactor = shapeFactor
        ' Depends on ratio alone and reaches 0 at ratio 3.125.
        inclFactor = 1 - 0.32 * ratio
        If inclFactor < 0 Then inclFactor = 0
        If shapeFactor < 0 Then shapeFactor = 0
        If depthFactor < 0 Then depthFactor = 0
    End Function
    '-------------------------------------
    Public Function InterpolateTableValue(ByRef angleRad As Single, ByRef ratio As Single) As Single
        'Cerca, tramite linee di interpolazione il valore del
        'fattore N incognito
        Dim column As Int16
        Dim row As Int16
        '---------------------------------------
        Dim N As Single, phi As Single
        Dim X(7) As Single, Y(7, 4) As Single
        Dim G1 As Single, CN1 As Single
        Dim fi1 As Single, fi2 As Single
        Dim N1 As Single, n2 As Single
        Dim StatoEsterniX1 As Single, StatoEsterniX2 As Single, StatoEsterniY1 As Single, StatoEsterniY2 As Single
        Dim Stato1 As Single, Stato2 As Single
        'converte in gradi
        phi = angleRad * 180 / PiValue
        X(1) = 20 : Y(1, 1) = 3.14 : Y(1, 2) = 2.32 : Y(1, 3) = 1.4 : Y(1, 4) = 0.81
        X(2) = 25 : Y(2, 1) = 3.84 : Y(2, 2) = 2.56 : Y(2, 3) = 1.74 : Y(2, 4) = 0.86
        X(3) = 30 : Y(3, 1) = 5.46 : Y(3, 2) = 3.37 : Y(3, 3) = 2.21 : Y(3, 4) = 0.93
        X(4) = 35 : Y(4, 1) = 8.14 : Y(4, 2) = 4.76 : Y(4, 3) = 2.91 : Y(4, 4) = 1.16
        X(5) = 40 : Y(5, 1) = 12.44 : Y(5, 2) = 7.09 : Y(5, 3) = 4.07 : Y(5, 4) = 1.86
        X(6) = 45 : Y(6, 1) = 20.35 : Y(6, 2) = 11.4 : Y(6, 3) = 5.81 : Y(6, 4) = 2.79
        X(7) = 50 : Y(7, 1) = 40 : Y(7, 2) = 19.07 : Y(7, 3) = 9.07 : Y(7, 4) = 4.19
        ' X lists angles 20 to 50 degrees, and each Y column is one curve for a band of ratio: 1
        ' or more, 0.4 to 1, 0.2 to 0.4, 0 to 0.2.
        If ratio >= 1 Then
            column = 1
        ElseIf ratio >= 0.4 And ratio < 1 Then
            column = 2
        ElseIf ratio >= 0.2 And ratio < 0.4 Then
            column = 3
        ElseIf ratio >= 0 And ratio < 0.2 Then
            column = 4
        End If
        'cerca mediante linee di interpolazione il valore di N
        For row = 1 To UBound(X) - 1
            ' Each pass intersects one segment of the chosen curve with a vertical line at phi
            ' running from y = −10 to 100, which spans every table value.
            fi1 = X(row)
            N1 = Y(row, column)
            fi2 = X(row + 1)
            n2 = Y(row + 1, column)
            StatoEsterniX1 = phi
            StatoEsterniY1 = -10
            StatoEsterniX2 = phi
            StatoEsterniY2 = 100
            MathUtil.Intersezionirette(fi1, N1, fi2, n2, StatoEsterniX1, StatoEsterniY1, StatoEsterniX2, StatoEsterniY2, G1, Stato2, CN1, Stato1)
            'verifica del punto di intersezione i valori di Statox e Statoy debbono essere compresi 0<S<1
            If CN1 >= 0 And CN1 <= 1 And Stato1 >= 0 And Stato1 <= 1 Then
                ' A crossing is accepted only when CN1 and Stato1 both lie in 0 to 1; if none is
                ' accepted, N keeps its initial 0.
                N = Stato2
                Exit For
            End If
        Next row
        InterpolateTableValue = N
    End Function
    '----------------------------------
    Public Sub ComputeSectionProperties(ByRef radius As Single, ByRef offset As Single, ByRef effLength As Single, ByRef ratio As Single)
        'trova efficace e nocciolo centrale
        Dim segArea As Single, chord As Single
        ' A radius of 0 or less leaves segArea and chord at 0, so effLength becomes 0 and ratio
        ' keeps the caller's value.
        ComputeArcSegment(radius, offset, segArea, chord)
        ComputeDimensionRatio(segArea, chord, effLength, ratio)
    End Sub
    '-------------------------------------------------
    Public Function ComputeArcSegment(ByRef radius As Single, ByRef offset As Single, ByRef segArea As Single, ByRef chord As Single) As Single
        'trova efficace e nocciolo centrale, calcolando il segmento AB o MP
        '-------------------------------------------------
        On Error Resume Next
        Dim ecc As Single, halfAngle As Single, arcAngle As Single, arcLength As Single
        If radius <= 0 Then Exit Function
        ecc = radius - offset
        halfAngle = MathUtil.ArcCos(offset / radius)
        arcAngle = 2 * halfAngle
        ' Dividing by 180 treats the ArcCos result as degrees. Example: radius 2, offset 0 and a
        ' 90 degree half angle give arcLength 6.283, chord 4, ecc 2 and segArea (2 × 2.283 + 8) /
        ' 2 = 6.283, half the disc.
        arcLength = arcAngle / 180 * 3.14159265359 * radius
        ' An offset beyond the radius would need the square root of a negative number, so the
        ' chord becomes 0.
        If (radius * radius) - (offset * offset) < 0 Then
            chord = 0
        Else
            chord = 2 * Math.Sqrt((radius * radius) - (offset * offset))
        End If
        segArea = (radius * (arcLength - chord) + chord * ecc) / 2
    End Function
    '--------------------------------------
    Public Function ComputeDimensionRatio(ByRef area As Single, ByRef chord As Single, ByRef effLength As Single, ByRef ratio As Single) As Single
        'trova i limiti dell'area efficace e del nocciolo
        Dim doubleArea As Single
        doubleArea = 2 * area
        ' Example: area 6.283 and chord 4 give effLength 3.4 and ratio 12.566 / 3.4 ≈ 3.70; a zero
        ' chord leaves ratio unchanged.
        effLength = 0.85 * chord
        If effLength > 0 Then ratio = doubleArea / effLength
    End Function
End Module
