''' <summary>
''' Estimates post-seismic settlement layer by layer and adds it into a thickness-weighted total.
''' The per-layer routine reads its inputs from generic LayerData fields. It picks a pore-ratio path
''' from the safety factor and layer index, then a settlement formula from Category, and writes the
''' results back into the same record. The total routine calls it for each layer from index 1 and
''' builds each layer's thickness from the Depth values. A private piecewise-linear interpolator,
''' which extrapolates at both ends, serves every lookup table.
''' </summary>
Module SeismicModule
    Public Layers() As LayerData
    ''' <summary>
    ''' The same record is both input and output. Fields are read under different local names
    ''' (Thickness feeds the 1 + voidRatio denominator, Stress is the peak acceleration, Height the
    ''' compression index), and the results land in Displacement, Settlement, Correction,
    ''' Deformation and Result.
    ''' </summary>
    Public Structure LayerData

        Public Name As String
        Public Id As Short

        Public IsActive As Boolean

        'layers 
        Public LayerIndex As Short
        Public Thickness As Double
        Public Modulus As Double
        Public Stress As Double
        Public Height As Double
        Public Load As Double
        Public Depth As Double
        Public Pressure As Double
        Public Strain As Double
        Public Ratio As Double
        Public Factor As Double
        Public Sigma As Double

        'soil
        Public Weight As Double
        Public Coefficient As Single

        'caratteristiche drenaggi - postsismico
        Public Result As String
        Public Category As Short
        Public Moisture As Single
        Public Settlement As Double
        Public Deformation As Double
        Public Displacement As Single
        Public Correction As Single
    End Structure
    Public Sub CalcoloDeformazionePostSismica(ByRef layer As LayerData, ByVal index As Integer)
        Dim poreRatio, settlementRatio As Double
        Dim layerType As Short
        Dim voidRatio, scalingFactor, peakAcceleration, compressionIndex, safetyFactor, depth, stressRatio, plasticityIndex, correctionFactor, overconsolidationRatio As Double

        Dim layerFactor As Double = 0
        Dim postSettlement As Single = 0
        Dim message As String = ""

        Dim depthReduction, gravity, cyclicStress, shearStrain, recompressionIndex As Double
        Dim accelTable(4), reductionTable(4), strainTable(5), ratioTable(5) As Double
        Dim divisor, thresholdStrain, coeffA, coeffB As Double
        Dim piTable(3), coeffATable(3), coeffBTable(3) As Double
        ' Changing what a LayerData field holds changes the formula input it maps to here.
        layerType = layer.LayerIndex
        voidRatio = layer.Thickness
        scalingFactor = layer.Modulus
        peakAcceleration = layer.Stress

        compressionIndex = layer.Height
        safetyFactor = layer.Load
        depth = layer.Depth
        stressRatio = layer.Pressure

        plasticityIndex = layer.Strain
        overconsolidationRatio = layer.Ratio
        correctionFactor = layer.Factor
        layerFactor = layer.Sigma

        Dim slope, coefficient As Double
        Dim drainageType As Short
        Dim blowCount As Single
        Dim coneResistance As Single

        drainageType = layer.Category
        blowCount = layer.Coefficient
        coneResistance = layer.Moisture
        'errore parametro non valido
        layer.Settlement = -1
        'accelerazione di gravita'
        gravity = 9.81
        'valori sperimentali
        accelTable(1) = 0.1 : accelTable(2) = 0.2 : accelTable(3) = 0.3 : accelTable(4) = 0.4
        reductionTable(1) = 0.8 : reductionTable(2) = 0.5 : reductionTable(3) = 0.35 : reductionTable(4) = 0.28

        strainTable(1) = 0.0005 : strainTable(2) = 0.001 : strainTable(3) = 0.002 : strainTable(4) = 0.004 : strainTable(5) = 0.05
        ratioTable(1) = 0.2 : ratioTable(2) = 0.4 : ratioTable(3) = 0.6 : ratioTable(4) = 0.8 : ratioTable(5) = 0.95
        slope = 0.45
        piTable(1) = 20.0
        piTable(2) = 40.0
        piTable(3) = 55.0
        coeffATable(1) = 0.0004
        coeffATable(2) = 0.0012
        coeffATable(3) = 0.0025
        coeffBTable(1) = 0.0006
        coeffBTable(2) = 0.0011
        coeffBTable(3) = 0.0012
        coefficient = 1
        'coefficiente di riduzione con la profondita'
        depthReduction = 1 - 0.015 * depth
        If depthReduction <= 0 Then
            depthReduction = 0.6
        End If

        Dim finesTerm, normalizedStrain As Single
        Dim accelRatio As Double = peakAcceleration / gravity
        ' The reduction table is looked up with a/g. For example, a/g = 0.3 gives 0.35, which is
        ' then multiplied by scalingFactor. A zero divisor skips every formula and leaves
        ' poreRatio and postSettlement at 0.
        divisor = InterpolazioneLineare(accelTable, reductionTable, accelRatio) * scalingFactor
        If divisor <> 0 Then
            ' cyclicStress = (a/g)·stressRatio·depth·depthReduction/divisor. It drives the pore
            ' ratio, the strain and the capped term in drainage case 0.
            cyclicStress = peakAcceleration / gravity * stressRatio * depth * depthReduction / divisor
            shearStrain = 0.65 * cyclicStress
            recompressionIndex = 0.225 * compressionIndex
            ' A safety factor below 1, including 0, takes the table or threshold path chosen by
            ' layerType. A safety factor of 1 or more takes the power law in the ElseIf.
            If safetyFactor < 1 Then
                If layerType = 0 Then
                    ' A correctionFactor of -1 selects a default coefficient: 1 in this branch and
                    ' 1.25 in the other branch.
                    If correctionFactor = -1 Then
                        coefficient = 1
                    Else
                        coefficient = correctionFactor
                    End If
                    ' Cyclic stresses above 0.05 extrapolate past 0.95 and can reach 1 or more.
                    ' When that happens, the guard below keeps settlementRatio at 0.
                    poreRatio = InterpolazioneLineare(strainTable, ratioTable, cyclicStress)
                    settlementRatio = 0
                    If 1 - poreRatio > 0 Then
                        ' This branch takes log10, while the other two branches take the natural
                        ' log.
                        settlementRatio = coefficient * recompressionIndex / (1 + voidRatio) * Math.Log10(1 / (1 - poreRatio))
                    End If
                Else
                    coeffA = InterpolazioneLineare(piTable, coeffATable, plasticityIndex)
                    coeffB = InterpolazioneLineare(piTable, coeffBTable, plasticityIndex)
                    thresholdStrain = coeffA * (overconsolidationRatio - 1) + coeffB
                    ' Below the threshold, poreRatio is 0, so the log term is 0 and
                    ' settlementRatio stays 0. For the threshold, PI 40 gives 0.0012 and 0.0011,
                    ' and OCR 2 then gives 0.0012 + 0.0011 = 0.0023.
                    If cyclicStress / thresholdStrain < 1 Then
                        poreRatio = 0
                    Else
                        ' A ratio of 2 gives 0.45·ln 2 ≈ 0.312. A ratio of about 9.23 or more
                        ' gives a poreRatio of 1 or more, so no settlement follows.
                        poreRatio = slope * Math.Log(cyclicStress / thresholdStrain)
                    End If
                    If correctionFactor = -1 Then
                        coefficient = 1.25
                    Else
                        coefficient = correctionFactor
                    End If
                    settlementRatio = 0
                    If 1 - poreRatio > 0 Then
                        settlementRatio = coefficient * recompressionIndex / (1 + voidRatio) * Math.Log(1 / (1 - poreRatio))
                    End If
                End If
            ElseIf safetyFactor <> 0 Then
                ' A safety factor of 1 gives a poreRatio of 1, so the guard leaves the settlement
                ' at 0. A safety factor of 1.2 gives about 0.279. correctionFactor is used as
                ' given here, and a negative product is clamped to 0.
                poreRatio = safetyFactor ^ -7
                settlementRatio = 0
                If 1 - poreRatio > 0 Then
                    settlementRatio = correctionFactor * recompressionIndex / (1 + voidRatio) * Math.Log(1 / (1 - poreRatio))
                End If
                If settlementRatio < 0 Then
                    settlementRatio = 0
                End If
            End If
            message = ""
            ' Category chooses the formula. Any value other than 0, 1 or 2 leaves postSettlement
            ' at 0 and the message empty.
            Select Case drainageType
                Case 0
                    If blowCount > 0 Then
                        ' Blow count takes precedence over cone resistance, and cyclicStress is
                        ' capped at 0.08. For example, blowCount 16 gives exp(-1.476) ≈ 0.2285,
                        ' and 1.5·0.2285·0.08 ≈ 0.0274.
                        coeffA = -0.369 * Math.Sqrt(blowCount)
                        coeffB = Math.Min(0.08, cyclicStress)
                        postSettlement = 1.5 * Math.Exp(coeffA) * coeffB
                    ElseIf coneResistance > 21 Then
                        coeffA = 2.551 - 1.147 * coneResistance ^ 0.264
                        coeffB = Math.Min(0.08, cyclicStress)
                        postSettlement = 1.5 * Math.Exp(coeffA) * coeffB
                    Else
                        ' With neither a positive blow count nor a cone resistance above 21, only
                        ' a message from the string table is set and the settlement stays 0.
                        message = HelpModule.LookupTranslation(1099, StringTable.erp(17532)) & StringTable.erp(16427)
                    End If
                Case 1
                    ' The magnitude comes from shared FoundationAnalysis state. For example,
                    ' magnitude 6 gives (2)^2.17 ≈ 4.50, and (4.50/15)^0.45 ≈ 0.582. With
                    ' blowCount 20 the scale is 1, so the result is about 1.16·shearStrain.
                    If FoundationAnalysis.State.EarthquakeMagnitude > 4.1 AndAlso blowCount > 0 Then
                        Dim scaledStrain As Single = shearStrain * (blowCount / 20.0!) ^ -1.2
                        finesTerm = (FoundationAnalysis.State.EarthquakeMagnitude - 4.0!) ^ 2.17
                        normalizedStrain = scaledStrain * (finesTerm / 15.0!) ^ 0.45
                        postSettlement = 2.0! * normalizedStrain
                    Else
                        message = HelpModule.LookupTranslation(1099, StringTable.erp(17532)) & StringTable.erp(19852)
                    End If
                Case 2
                    ' The message warns about a zero settlementRatio, but the value is still
                    ' assigned.
                    If settlementRatio = 0 Then
                        message = HelpModule.LookupTranslation(1099, StringTable.erp(17532)) & StringTable.erp(19029) & HelpModule.LookupTranslation(989, StringTable.erp(19145)) & StringTable.erp(18738)
                    End If
                    postSettlement = settlementRatio
            End Select
        End If
        ' These outputs are written even when the divisor was 0. Correction scales the settlement
        ' by Weight, and Deformation scales the pore ratio by Sigma.
        layer.Displacement = poreRatio
        layer.Settlement = postSettlement
        layer.Correction = postSettlement * layer.Weight
        layer.Deformation = layerFactor * poreRatio
        layer.Result = message

    End Sub
    ''' <summary>
    ''' Each Depth is treated as the middle of its layer: bottom = Depth + (Depth − top). For
    ''' example, depths 1 and 3 give layers 0–2 and 2–4, each 2 thick. The total is the sum of
    ''' settlement times thickness.
    ''' </summary>
    Public Function CalcoloCedimentoTotale(ByRef layerList() As LayerData) As Double
        Dim k As Short
        Dim thickness As Double = 0
        Dim total As Double = 0

        Dim top, bottom As Double
        For k = 1 To UBound(layerList)

            CalcoloDeformazionePostSismica(layerList(k), k)
            If k = 1 Then
                top = 0
                bottom = 2 * layerList(k).Depth
            Else
                top = bottom
                bottom = layerList(k).Depth + (layerList(k).Depth - top)
            End If
            thickness = bottom - top
            ' Any layer whose Settlement equals -1 is left out of the sum.
            If layerList(k).Settlement <> -1 Then
                total = total + layerList(k).Settlement * thickness
            End If
        Next k

        CalcoloCedimentoTotale = total


    End Function

    ''' <summary>
    ''' Finds the interval [x(i), x(i+1)) from index 1. Below the first point it extrapolates with
    ''' the first segment's slope, and at or above the last point with the last segment's slope.
    ''' With accelTable and reductionTable, x 0.25 gives 0.425, x 0.05 gives 0.95 and x 0.5 gives
    ''' 0.21.
    ''' </summary>
    Private Function InterpolazioneLineare(ByRef xValues() As Double, ByRef yValues() As Double, ByRef x As Double) As Double
        Dim index As Short = -1, result As Double
        Dim i As Short

        For i = 1 To UBound(xValues) - 1
            If x >= xValues(i) And x < xValues(i + 1) Then
                index = i
                Exit For
            End If
        Next

        If index = -1 Then
            'x < xValues(1) oppure x >= xValues(ubound)
            If x < xValues(1) Then
                If xValues(2) - xValues(1) <> 0 Then
                    result = yValues(1) - (yValues(2) - yValues(1)) / (xValues(2) - xValues(1)) * Math.Abs(x - xValues(1))
                Else
                    result = yValues(1)
                End If
            Else
                ' The end index comes from yValues, so both arrays must have the same upper bound.
                If xValues(UBound(yValues)) - xValues(UBound(yValues) - 1) <> 0 Then
                    result = yValues(UBound(yValues)) + (yValues(UBound(yValues)) - yValues(UBound(yValues) - 1)) / (xValues(UBound(yValues)) - xValues(UBound(yValues) - 1)) * Math.Abs(x - xValues(UBound(yValues)))
                Else
                    result = yValues(UBound(yValues))
                End If
            End If

            InterpolazioneLineare = result
        Else
            ' Two equal consecutive x values return the left y instead of dividing by zero.
            If xValues(index + 1) - xValues(index) <> 0 Then
                result = yValues(index) + (yValues(index + 1) - yValues(index)) / (xValues(index + 1) - xValues(index)) * (x - xValues(index))
            Else
                result = yValues(index)
            End If

            InterpolazioneLineare = result
        End If
    End Function

    ''' <summary>
    ''' Sets the same eleven properties, named by string-table entries, on array slots 1 and 2
    ''' through late binding with CallType.Let. Slot 0 is not touched.
    ''' </summary>
    Public Sub InizializzaDatiProva()
        Dim materials(2) As Object
        CallByName(materials(1), StringTable.erp(18934), CallType.Let, 18)
        CallByName(materials(1), StringTable.erp(30526), CallType.Let, 25)
        CallByName(materials(1), StringTable.erp(30674), CallType.Let, 0.27)
        CallByName(materials(1), StringTable.erp(30714), CallType.Let, 0.68)
        CallByName(materials(1), StringTable.erp(30651), CallType.Let, 5896)
        CallByName(materials(1), StringTable.erp(30628), CallType.Let, 1)
        CallByName(materials(1), StringTable.erp(29819), CallType.Let, 2)
        CallByName(materials(1), StringTable.erp(29726), CallType.Let, 1.5)
        CallByName(materials(1), StringTable.erp(29750), CallType.Let, 2.5)
        CallByName(materials(1), StringTable.erp(29737), CallType.Let, 20)
        CallByName(materials(1), StringTable.erp(29844), CallType.Let, 1)
        CallByName(materials(2), StringTable.erp(18934), CallType.Let, 21)
        CallByName(materials(2), StringTable.erp(30526), CallType.Let, 20)
        CallByName(materials(2), StringTable.erp(30674), CallType.Let, 0.1)
        CallByName(materials(2), StringTable.erp(30714), CallType.Let, 0.38)
        CallByName(materials(2), StringTable.erp(30651), CallType.Let, 4359)
        CallByName(materials(2), StringTable.erp(30628), CallType.Let, 1.2)
        CallByName(materials(2), StringTable.erp(29819), CallType.Let, 8.5)
        CallByName(materials(2), StringTable.erp(29726), CallType.Let, 2.5)
        CallByName(materials(2), StringTable.erp(29750), CallType.Let, 3)
        CallByName(materials(2), StringTable.erp(29737), CallType.Let, 24)
        CallByName(materials(2), StringTable.erp(29844), CallType.Let, 1.25)
    End Sub
End Module
