''' <summary>
''' Computes contact stresses under a circular footing through a shared pressure-distribution
''' calculator, and derives an equivalent rectangle for an eccentrically loaded circle. The stress
''' routine converts the radius to centimetres, sets up the calculator in a fixed order (type,
''' geometry, forces), runs it and rescales the outputs. The effective-dimension routine gets the
''' area and chord of the circular segment, then turns them into a width and a length.
''' </summary>
Module CircularFoundation
    ''' <summary>
    ''' A single instance is shared by every call, so each call replaces the type, geometry and
    ''' forces left by the previous one.
    ''' </summary>
    Dim calculator As New LoadcapCore.Preassuredistribution
    Public Sub TensioneCalcoloCircolare(ByRef radius As Single _
                                      , ByRef forceN As Single _
                                      , ByRef forceX As Single _
                                      , ByRef forceY As Single _
                                      , ByRef maxStress As Single _
                                      , ByRef minStress As Single _
                                      , ByRef contactValue As Single)
        Dim message As String = ""
        Dim outMin, outMax, outValue As Double

        Dim radiusCm As Single
        ' raggio in centimetri
        radiusCm = radius * 100.0!
        With calculator
            .FoundationType = LoadcapCore.Preassuredistribution.FoundationsType.Circular
            .GeometryCircular(radiusCm)
            .ForcesActing(forceN, forceX, forceY)
            .Calcultate()
            .GetOut(message, outMax, outMin, outValue, 0, 0, 0)
        End With
        ' The outputs are rescaled on return: both stresses are multiplied by 1000 and the third
        ' value is divided by 10000, so an outValue of 25000 comes back as 2.5.
        maxStress = outMax * 1000.0
        minStress = outMin * 1000.0
        contactValue = outValue / 10000.0
    End Sub

    Public Sub CircolareDimensioniEfficaci(ByRef radius As Single _
                                         , ByRef eccentricity As Single _
                                         , ByRef effectiveWidth As Single _
                                         , ByRef effectiveLength As Single)
        ' Dimensioni efficaci fondazioni circolari per fornire al metodo Brinch Hansen la geometria equivalente

        Dim area, chord As Single
        ' If radius <= 0 the segment routine exits early, so area and chord stay 0. The width is
        ' then 0 and effectiveLength keeps whatever value the caller passed in.
        AreaSegmentoCircolare(radius, eccentricity, area, chord)
        CircolareDimensioni_B_L(area, chord, effectiveWidth, effectiveLength)


    End Sub

    Public Function CircolareDimensioni_B_L(ByRef area As Single _
                                          , ByRef chord As Single _
                                          , ByRef width As Single _
                                          , ByRef length As Single) As Single
        Dim doubleArea As Single
        ' The width is 85% of the chord, and the length makes width times length equal to twice
        ' the segment area. For example, area 1.5 and chord 2 give width 1.7 and length 3/1.7 ≈
        ' 1.765.
        doubleArea = 2.0! * area
        width = 0.85 * chord
        If width > 0 Then
            length = doubleArea / width
        End If
        Return length
    End Function
    Public Function AreaSegmentoCircolare(ByRef radius As Single _
                                        , ByRef eccentricity As Single _
                                        , ByRef area As Single _
                                        , ByRef chord As Single) As Single
        ' calcola l'area del segmento circolare per l'eccentricita' data
        Dim piValue As Single = 3.14

        On Error Resume Next
        ' This early exit also prevents the division by radius below.
        If radius <= 0 Then Exit Function

        Dim angle, halfAngle As Single
        Dim rise As Single
        rise = radius - eccentricity
        ' ArcCos is treated as returning degrees, because the arc length below converts with
        ' angle/180*pi. Eccentricity 0 gives halfAngle 90, angle 180 and an arc of 3.14*radius.
        halfAngle = ProjectState.MathHelper.ArcCos(eccentricity / radius)
        angle = 2.0! * halfAngle
        Dim arcLength As Single
        arcLength = angle / 180.0! * piValue * radius

        If radius ^ 2 - eccentricity ^ 2 < 0 Then
            chord = 0
        Else
            chord = 2.0 * Math.Sqrt(radius ^ 2 - eccentricity ^ 2)
        End If
        ' With r=1 and e=0 the arc is 3.14, the chord 2 and the rise 1, so area = (1*1.14 + 2*1)/2
        ' = 1.57, which is half the circle with pi taken as 3.14.
        area = (radius * (arcLength - chord) + chord * rise) / 2.0!
        Return area

    End Function
End Module
