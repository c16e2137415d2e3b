''' <summary>
''' Computes the settlement at one point under a foundation. It locates the soil layer at the
''' requested depth and gets the vertical stress there. It then builds the stress increment from the
''' net base pressure plus two optional extra loads, and applies either a logarithmic oedometric
''' formula or an elastic-modulus formula, with an optional creep term. Almost all inputs come from
''' shared state in FoundationAnalysis, SoilData, ProjectState and PileCalculator, and the results
''' go to FoundationAnalysis.Settlement. The depth, stressIncrement and verticalStress arguments are
''' also changed for the caller.
''' </summary>
Module SettlementModule

    Public Sub Cedimento_Edometrico(ByRef netLoad As Single _
                                  , ByRef depth As Single _
                                  , ByRef foundationWidth As Single _
                                  , ByRef foundationDepth As Single _
                                  , ByRef foundationLength As Single _
                                  , ByRef stressIncrement As Single _
                                  , ByVal offset As Single _
                                  , ByVal unitValue As Single _
                                  , ByRef pointX As Single _
                                  , ByRef pointY As Single _
                                  , ByRef verticalStress As Single)
        Dim netPressure, poisson, creepCoeff, depthBelowBase, influence As Single
        Dim layerIndex As Short
        Dim thickness As Single
        Dim baseStress As Single
        Dim layerTop() As Single
        Dim layerBottom() As Single
        Dim k As Short
        ' Layer bounds run from 0 at ground level. For example, thicknesses 2 and 3 give layers
        ' 0–2 and 2–5. Depth 2 falls in layer 1 because the upper bound is inclusive, and depth
        ' 2.1 falls in layer 2.
        ReDim layerTop(FoundationAnalysis.LayerCount), layerBottom(FoundationAnalysis.LayerCount)
        layerBottom(0) = 0
        layerIndex = 0

        For k = 1 To FoundationAnalysis.LayerCount
            layerTop(k) = layerBottom(k - 1)
            layerBottom(k) = layerTop(k) + SoilData.Layer(k).Thickness
            ' If depth is 0 or lies below the last layer, layerIndex stays 0 and the layer-0 data
            ' is used.
            If depth > layerTop(k) And depth <= layerBottom(k) Then
                layerIndex = k
                Exit For
            End If
        Next k
        ' spessore strato di riferimento
        thickness = SoilData.Layer(layerIndex).Thickness
        If layerIndex > 0 Then
            poisson = SoilData.Layer(layerIndex).PoissonRatio
        End If
        ' se il piano di posa cade nello strato si considera solo la parte sottostante
        If foundationDepth > layerTop(layerIndex) And foundationDepth < layerBottom(layerIndex) Then
            ' For example, a layer 2–5 with foundationDepth 3 gives thickness 2 and moves depth to
            ' 4. The caller sees the moved depth.
            thickness = layerBottom(layerIndex) - foundationDepth
            depth = foundationDepth + thickness * 0.5

        End If
        creepCoeff = SoilData.Layer(layerIndex).CreepCoefficient
        verticalStress = ProjectState.PressureCalc.Calcpress(FoundationAnalysis.LayerThickness, FoundationAnalysis.LayerWeight, FoundationAnalysis.LayerStrength, FoundationAnalysis.LayerCount, depth, SoilData.FoundationLayer.WaterDepth, MsgBoxResult.Yes, 0)
        ' Both the distance below the base and the base stress are taken from Project.D, not from
        ' the foundationDepth argument.
        depthBelowBase = depth - FoundationAnalysis.Project.D
        baseStress = ProjectState.PressureCalc.Calcpress(FoundationAnalysis.LayerThickness, FoundationAnalysis.LayerWeight, FoundationAnalysis.LayerStrength, FoundationAnalysis.LayerCount, FoundationAnalysis.Project.D, SoilData.FoundationLayer.WaterDepth, MsgBoxResult.Yes, 0)
        ' The net pressure is the applied load minus the stress already present at the base level.
        netPressure = netLoad - baseStress

        Dim embankmentA, embankmentLoad, embankmentC, embankmentD As Single
        ' When both flags are set, the second output of the PileCalculator routine is spread over
        ' Project.B and added to the net pressure.
        If PileCalculator.CurrentSurvey.Piles.IsActive = True And PileCalculator.CurrentSurvey.IsChecked = True Then
            Call PileCalculator.RilevatoPesoProprio(embankmentA, embankmentLoad, embankmentC, embankmentD)
            netPressure = netPressure + embankmentLoad / (FoundationAnalysis.Project.B * 1.0!)
        End If
        ' la pressione netta non puo' essere negativa
        If netPressure <= 0 Then
            netPressure = 0
        End If
        ' A Poisson ratio that is zero or unset, including the layerIndex 0 case, defaults to 0.3.
        If poisson <= 0 Then poisson = 0.3

        influence = ProjectState.FootingStress.VerticalPressureBoussinesq(foundationWidth, foundationLength, pointX, pointY, depthBelowBase, offset, unitValue, FoundationAnalysis.Project.StressMethod, poisson)
        Dim baseIncrement As Single
        ' The increment from the footing is the net pressure times the influence factor at the
        ' point and depth below the base.
        baseIncrement = netPressure * influence
        Dim surchargeBreadth As Single, surchargeHeight As Single
        Dim surchargeUnit As Single
        Dim upperIncrement As Single, lowerIncrement As Single
        'Caustica positiva
        With FoundationAnalysis.buf(1)
            If .LayerThickness > 0 And .Load > 0 Then
                ' offset is reused here. It is passed ByVal, so the caller's value is unaffected.
                ' Each extra load adds only when its LayerThickness and Load are both positive,
                ' and otherwise stays 0.
                offset = FoundationAnalysis.Profile.bwl(FoundationAnalysis.ProfileIndex) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor - .Weight - .Breadth
                surchargeBreadth = .Breadth
                surchargeHeight = .Height
                surchargeUnit = .Unit
                influence = ProjectState.FootingStress.VerticalPressureBoussinesq(surchargeBreadth, surchargeHeight, pointX, pointY, depthBelowBase, offset, surchargeUnit, FoundationAnalysis.Project.StressMethod, poisson)
                upperIncrement = influence * FoundationAnalysis.buf(1).Load
            End If
        End With

        'Caustica negativa
        With FoundationAnalysis.buf(2)
            If .LayerThickness > 0 And .Load > 0 Then
                ' The second load is positioned from the next profile entry plus Weight, whereas
                ' the first subtracted Weight and Breadth.
                offset = FoundationAnalysis.Profile.bwl(FoundationAnalysis.ProfileIndex + 1) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor + .Weight
                surchargeBreadth = .Breadth
                surchargeHeight = .Height
                surchargeUnit = .Unit
                influence = ProjectState.FootingStress.VerticalPressureBoussinesq(surchargeBreadth, surchargeHeight, pointX, pointY, depthBelowBase, offset, surchargeUnit, FoundationAnalysis.Project.StressMethod, poisson)
                lowerIncrement = influence * FoundationAnalysis.buf(2).Load
            End If
        End With
        stressIncrement = baseIncrement + upperIncrement + lowerIncrement
        ' Any ConsolidationGrade value other than 1 or 2 is forced to 2 in the shared state before
        ' the Select.
        If FoundationAnalysis.ConsolidationGrade <> 1 And FoundationAnalysis.ConsolidationGrade <> 2 Then FoundationAnalysis.ConsolidationGrade = 2
        Dim elasticModuli() As Single
        ReDim elasticModuli(UBound(SoilData.Layer))
        Select Case FoundationAnalysis.ConsolidationGrade
            Case 1
                'determinazione del tipo di terreno
                Dim soilKind As String
                soilKind = StringTable.erp(18152)
                ' Val reads the leading number of Description, and a value above 1 switches
                ' soilKind to the second string-table entry.
                If Val(SoilData.Layer(layerIndex).Description) > 1 Then '1<n<9
                    soilKind = StringTable.erp(18065)
                End If
                'calcolo del modulo edometrico
                Dim compressionRatio As Single
                ' Mode 2 takes a stored ratio for the soil kind. Other modes derive the ratio from
                ' the final stress over 0.435 times the oedometric modulus, and mode 3 and above
                ' give 0 when the modulus is not positive.
                If SoilData.Layer(layerIndex).CompressibilityMode = 1 Then
                    compressionRatio = (verticalStress + stressIncrement) / (0.435 * SoilData.Layer(layerIndex).OedometricModulus)
                ElseIf SoilData.Layer(layerIndex).CompressibilityMode = 2 Then
                    If soilKind = StringTable.erp(18152) Then ' 0<n<1
                        compressionRatio = SoilData.Layer(layerIndex).CompressionRatio
                    ElseIf soilKind = StringTable.erp(18065) Then '1<n<9
                        compressionRatio = SoilData.Layer(layerIndex).RecompressionRatio
                    Else
                        compressionRatio = (verticalStress + stressIncrement) / (0.435 * SoilData.Layer(layerIndex).OedometricModulus)
                    End If
                Else
                    If SoilData.Layer(layerIndex).OedometricModulus > 0 Then
                        compressionRatio = (verticalStress + stressIncrement) / (0.435 * SoilData.Layer(layerIndex).OedometricModulus)
                    Else
                        compressionRatio = 0
                    End If
                End If
                ' calcolo cedimenti edometrici
                If verticalStress > 0 Then
                    ' For example, thickness 2, ratio 0.1, σ 100 and Δσ 100 give 2·0.1·log10 2 ≈
                    ' 0.0602, which reads 6.0206 after the scaling below.
                    FoundationAnalysis.Settlement.SettlementOedometric = thickness * compressionRatio * Math.Log10((verticalStress + stressIncrement) / verticalStress)
                Else
                    FoundationAnalysis.Settlement.SettlementOedometric = 0
                End If
                If FoundationAnalysis.Project.SettlementTime > 0 Then
                    ' This runs before the x100 scaling, so SettlementOedometric is still in thickness units. A SettlementTime
                    ' of 1 gives log10(1) = 0, so there is no creep term.
                    FoundationAnalysis.Settlement.SettlementCreep = (thickness - FoundationAnalysis.Settlement.SettlementOedometric) * creepCoeff * Math.Log10(FoundationAnalysis.Project.SettlementTime / 1.0!)
                Else
                    FoundationAnalysis.Settlement.SettlementCreep = 0
                End If
            Case 2
                'calcolo del modulo elastico equivalente
                For k = 1 To UBound(SoilData.Layer)
                    elasticModuli(k) = SoilData.Layer(k).OedometricModulus
                Next
                If PileCalculator.CurrentSurvey.Piles.IsActive = True Then
                    ' When piles are active, the moduli array is replaced with PileCalculator's
                    ' result, so the divisor below may differ from the stored modulus.
                    elasticModuli = PileCalculator.CalcoloElasticitaEquivale(elasticModuli)
                End If
                'calcolo cedimenti
                If SoilData.Layer(layerIndex).OedometricModulus > 0 Then
                    ' The guard checks the stored modulus, not the adjusted one. For example, Δσ
                    ' 100, thickness 2 and E 5000 give 0.04, which reads 4 after scaling.
                    FoundationAnalysis.Settlement.SettlementOedometric = stressIncrement * thickness / elasticModuli(layerIndex)
                Else
                    FoundationAnalysis.Settlement.SettlementOedometric = 0
                End If
                FoundationAnalysis.Settlement.SettlementCreep = 0
                ' Creep uses the same formula as case 1, again before the scaling.
                If FoundationAnalysis.Project.SettlementTime > 0 Then FoundationAnalysis.Settlement.SettlementCreep = (thickness - FoundationAnalysis.Settlement.SettlementOedometric) * creepCoeff * Math.Log10(FoundationAnalysis.Project.SettlementTime / 1.0!)
            Case Else
                MessageBox.Show(HelpModule.LookupTranslation(754, ""), StringTable.erp(18070), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Select

        '-------------Moltiplicazione per 100 dei cedimenti in modo da leggere i centimetri------
        FoundationAnalysis.Settlement.SettlementOedometric = System.Math.Round(FoundationAnalysis.Settlement.SettlementOedometric * 100, 4)
        ' Both values are rounded to 4 decimals after scaling, so 0.003522 becomes 0.3522. SettlementFinal
        ' sums the rounded values.
        FoundationAnalysis.Settlement.SettlementCreep = System.Math.Round(FoundationAnalysis.Settlement.SettlementCreep * 100, 4)
        ' The final value adds the two rounded components.
        FoundationAnalysis.Settlement.SettlementFinal = FoundationAnalysis.Settlement.SettlementOedometric + FoundationAnalysis.Settlement.SettlementCreep
    End Sub
End Module
