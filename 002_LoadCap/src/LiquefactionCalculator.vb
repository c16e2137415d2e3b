' Runs a simplified cyclic-liquefaction check on each soil layer and stores one result record per
' layer in the shared Layers array. METODO_CNR walks the layers from the top and gets effective
' and total pressure at each layer's bottom depth from ProjectState.PressureCalc. From these it
' derives a normalised blow count, the cyclic stress and resistance ratios, and their quotient FS.
' The caller's SVR and cyc_reld arrays receive the effective pressure and FS.
Imports Dormeto
Imports LoadcapCore
Imports Dormeto.Utility
Imports System.Math
Imports Dormeto.Sismica
Imports Dormeto.Internationalization

Module LiquefactionCalculator

    '-------------------------------
    ' VARIABLES OF MODULE   
    '-------------------------------

#Region "Meccanismo Instabilita Meto CNR"
    '---------------------------------------------------------
    Public Structure LayerResult
        ''' <summary>
        ''' Some names differ from what METODO_CNR stores: Thickness holds the SPT blow count,
        ''' MagnitudeScaling the normalised count qc1, PressureHead the effective pressure and
        ''' EffectiveStress the total pressure.
        ''' </summary>
        Dim LayerIndex As Short
        Dim Thickness As Single
        Dim MagnitudeScaling As Single
        Dim ReservedFloat0 As Single
        Dim IsValid As Boolean
        Dim Depth As Single
        Dim EffectiveStress As Single
        Dim PressureHead As Single
        Dim CyclicStressRatio As Single
        Dim CyclicResistance As Single
        Dim SafetyFactor As Single
        Dim Message As String
        Dim ReservedFloat1 As Single
        Dim ReservedFloat2 As Single
        Dim ReservedFloat3 As Single
        Dim ReservedShort1 As Short
        Dim ReservedShort2 As Short
        Dim ReservedShort3 As Short
        Dim ReservedFloat4 As Single
    End Structure

    ''' <summary>
    ''' Index 0 is unused; entries 1 to LayerCount are the ones LiquefactionForm reads.
    ''' </summary>
    Public Layers() As LayerResult

    Public Sub METODO_CNR(ByRef SVR() As Single, ByRef cyc_reld() As Single)
        '-----Simplified procedure for evaluating liquefaction

        Dim indice As Int16
        Dim stringa As String = ""
        Dim Press_Tot As Single

        ReDim Layers(FoundationAnalysis.LayerCount)  ' redim the array with a given value

        ' SVR and cyc_reld are ByRef, so the caller's arrays are replaced rather than refilled.
        ReDim SVR(FoundationAnalysis.LayerCount)
        ReDim cyc_reld(FoundationAnalysis.LayerCount)

        '---------attribuzione per ogni Layer della pressione effettiva (in Tn)

        Dim h_Press, h_Press_rid, Siga_rid, qc1, cnr, Dr As Single
        Dim tau_cyc, tau_cycR, sigma_v, nl, Siga_max, FS As Single


        Dim act_SVR As Single
        h_Press = 0
        For indice = 1 To FoundationAnalysis.LayerCount
            ' act_SVR is the bottom depth of layer indice: thicknesses 2 and 3 put layer 2 at
            ' depth 5.
            h_Press = h_Press + SoilData.Layer(indice).Thickness
            act_SVR = h_Press
            SVR(indice) = ProjectState.PressureCalc.Calcpress(FoundationAnalysis.LayerThickness, FoundationAnalysis.LayerWeight, FoundationAnalysis.LayerStrength, FoundationAnalysis.LayerCount, act_SVR, SoilData.FoundationLayer.WaterDepth, MsgBoxResult.Yes, Press_Tot)
            h_Press_rid = SVR(indice) * 0.10197
            Siga_rid = h_Press_rid

            Dim Dato As Single
            sigma_v = Press_Tot * 0.10197
            Dato = SoilData.Layer(indice).SptBlows
            ' At Siga_rid 10 the factor is 1.7 / 1.7 = 1; at Siga_rid 3 it is 1.7, so 12 blows
            ' become 20.4.
            qc1 = 1.7 / (Siga_rid / 10 + 0.7) * Dato
            Dr = SoilData.Layer(indice).AdhesionFactor

            ' Increment by AdhesionFactor: 0 up to 5, Dr − 5 from 5 to 10, then 0.1 × Dr + 4 above
            ' 10, so Dr 30 adds 7.
            If Dr > 10 Then
                cnr = qc1 + (10 * (Dr / 100) + 4)
            ElseIf Dr = 10 Then
                cnr = qc1 + 5
            ElseIf Dr = 9 Then
                cnr = qc1 + 4
            ElseIf Dr = 8 Then
                cnr = qc1 + 3
            ElseIf Dr = 7 Then
                cnr = qc1 + 2
            ElseIf Dr = 6 Then
                cnr = qc1 + 1
            ElseIf Dr > 5 Then
                cnr = qc1 + (Dr - 5)
            ElseIf Dr <= 5 Then
                cnr = qc1 + 0
            End If
            ' The cycle ratios, FS and label are computed only when all five conditions hold; SoilType
            ' must equal 2 here, which the form's version does not require. A layer that fails keeps
            ' zeros and no label, not the previous layer's.
            tau_cyc = 0 : tau_cycR = 0 : FS = 0 : stringa = ""
            If act_SVR > FoundationAnalysis.Project.D And SoilData.Layer(indice).SptBlows > 0 And SoilData.Layer(indice).SoilType = 2 And FoundationAnalysis.Project.PeakGroundAcceleration <> 0 And act_SVR > SoilData.FoundationLayer.WaterDepth Then
                nl = act_SVR
                Siga_max = FoundationAnalysis.Project.PeakGroundAcceleration

                tau_cyc = 0.65 * Siga_max * (sigma_v / Siga_rid) * (1 - 0.015 * nl)
                ' With cnr 16 this gives 0.26 × (0.64 + 0.84^14 ≈ 0.087) ≈ 0.189; the power-14
                ' term takes over once cnr passes about 22.7.
                tau_cycR = 0.26 * (0.16 * Sqrt(cnr) + (0.21 * Sqrt(cnr)) ^ 14)
                FS = tau_cycR / tau_cyc

                If FS > 1.25 Then
                    stringa = HelpModule.LookupTranslation(809, "") 'not liq
                ElseIf FS >= 1 Then
                    stringa = HelpModule.LookupTranslation(810, "") 'liq in area grey
                ElseIf FS < 1 Then
                    stringa = HelpModule.LookupTranslation(811, "") '   liq
                End If
            End If
            cyc_reld(indice) = FS

            ' Every layer gets a record with IsValid and its depth, whether checked or not, so the
            ' form's Depth > 0 filter lists any layer at positive depth.
            With Layers(indice)
                .LayerIndex = indice
                .IsValid = True
                .Thickness = Dato
                .MagnitudeScaling = qc1
                .Depth = act_SVR
                .PressureHead = h_Press_rid
                .EffectiveStress = sigma_v
                .CyclicStressRatio = tau_cyc
                .CyclicResistance = tau_cycR
                .SafetyFactor = cyc_reld(indice)
                .Message = stringa

            End With

        Next indice

    End Sub


#End Region

End Module
