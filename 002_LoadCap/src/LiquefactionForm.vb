' Shows the liquefaction check in a grid. On load the form translates itself and runs its own
' METODO_CNR to fill LiquefactionCalculator.Layers. It then writes one grid row per record whose
' Depth is above zero. That METODO_CNR evaluates only layers below the foundation depth D that
' have SPT blows, and leaves the other layers as default records, which the grid skips. Pressures
' are converted to the user's unit, while the ratios and FS are shown as computed.
Imports Dormeto.Translation
Imports Dormeto.Internationalization
Imports Dormeto.Report
Imports C1.Win.FlexGrid
Imports LoadCap.Language._3010
Imports Dormeto.Sismica
Imports System.Math
Imports Dormeto.Standard
Imports Dormeto.Utility

Partial Friend Class LiquefactionForm
    Inherits System.Windows.Forms.Form

    Private Sub FRM_LIQUEFAZIONE_Load(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MyBase.Load

        WindowCommands.SyncWindowIcon(Me)

        ' Oscuramento se versione trial/demo/lock-screen
        DormetoTrial.DemoOverlay.Cover(Me, ClassRegistrazione.VersioneGPA_WP() <> ClassRegistrazione.EVersion.FULL, ClassTranslate.Translate().CurrentLanguage)

        Me.Text = HelpModule.LookupTranslation(799, "")

        HelpModule.Translate_TranslateForm(Me)

        DescriptionBox.Text = HelpModule.LookupTranslation(840, "")

        ' Called before the liquefaction loop, which reads FoundationAnalysis.LayerCount and the
        ' layer arrays.
        FoundationAnalysis.CalcStrat()

        ' Resolves to this form's parameterless METODO_CNR, not the module version; the grid below
        ' reads the Layers array it rebuilds.
        METODO_CNR()

        '------------------------SCRIVO LA GRIGLIA------------------------
        With ResultGrid
            Dim indice As Single
            Dim coeffrid As Single


            GridHelpers.Flex_HeaderGriglia(ResultGrid, TextAlignEnum.CenterCenter, 80)
            ResultGrid.Rows(0).Height = 80
            ResultGrid(0, 1) = HelpModule.LookupTranslation(324, "")
            ResultGrid(0, 2) = HelpModule.LookupTranslation(807, "") + " [" + ProjectState.UnitConversions(ProjectState.UserUnit).LengthUnit + "]"
            ResultGrid(0, 3) = "[g/cmł]"
            ResultGrid(0, 4) = HelpModule.LookupTranslation(801, "")

            ResultGrid(0, 5) = HelpModule.LookupTranslation(1150, "") & " [" & ProjectState.UnitConversions(ProjectState.UserUnit).PressureUnit & "]"
            ResultGrid(0, 6) = HelpModule.LookupTranslation(1151, "") & " [" & ProjectState.UnitConversions(ProjectState.UserUnit).PressureUnit & "]"
            ResultGrid(0, 7) = HelpModule.LookupTranslation(1152, "")
            ResultGrid(0, 8) = HelpModule.LookupTranslation(1153, "")
            ResultGrid(0, 9) = HelpModule.LookupTranslation(1154, "")
            ResultGrid(0, 10) = HelpModule.LookupTranslation(790, "")
            ' Scales the two pressure columns: 0.1 for S_TECNICO, 9.80665 for SiUnits (9.80665 ×
            ' 0.10197 ≈ 1.000, cancelling METODO_CNR's factor), and 0.14223 otherwise. Any other
            ' setting is also overwritten with S_IMPERIALE in ProjectState, which affects every
            ' later use.
            Select Case ProjectState.UserUnit
                Case ProjectState.UnitUserE.S_TECNICO
                    coeffrid = 0.1
                Case ProjectState.UnitUserE.SiUnits
                    coeffrid = 9.80665
                Case Else
                    ProjectState.UserUnit = ProjectState.UnitUserE.S_IMPERIALE
                    coeffrid = 0.14223
            End Select

            Dim margine As Single
            ' UBound is 0 after the zero-acceleration early exit, so the loop runs no times and
            ' only the header remains.
            margine = UBound(LiquefactionCalculator.Layers)
            Dim i As Int16
            For indice = 1 To margine
                ' i counts only written rows, so rows stay compact while column 1 keeps the
                ' original layer number; for example, layers 3 and 5 land in rows 1 and 2.
                If LiquefactionCalculator.Layers(indice).Depth > 0 Then
                    i += 1

                    .Item(i, 1) = LiquefactionCalculator.Layers(indice).LayerIndex
                    ' Depth is divided by LengthFactor to show the user's length unit; columns 7
                    ' to 9 are ratios and are written unscaled.
                    .Item(i, 2) = Format(LiquefactionCalculator.Layers(indice).Depth / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor, my_double)
                    .Item(i, 3) = Format(LiquefactionCalculator.Layers(indice).Thickness, my_double)
                    .Item(i, 4) = Format(LiquefactionCalculator.Layers(indice).MagnitudeScaling, my_double)
                    .Item(i, 5) = Format(LiquefactionCalculator.Layers(indice).EffectiveStress * coeffrid, myDouble)
                    .Item(i, 6) = Format(LiquefactionCalculator.Layers(indice).PressureHead * coeffrid, myDouble)
                    .Item(i, 7) = Format(LiquefactionCalculator.Layers(indice).CyclicStressRatio, myDouble)
                    .Item(i, 8) = Format(LiquefactionCalculator.Layers(indice).CyclicResistance, myDouble)
                    .Item(i, 9) = Format(LiquefactionCalculator.Layers(indice).SafetyFactor, myDouble)
                    .Item(i, 10) = LiquefactionCalculator.Layers(indice).Message
                End If
            Next indice
        End With
    End Sub

    ''' <summary>
    ''' Rebuilds LiquefactionCalculator.Layers for the form. Unlike the module version, it takes no
    ''' arrays, needs no SoilType, and fills a record only for evaluated layers.
    ''' </summary>
    Public Sub METODO_CNR()
        '-----Simplified procedure for evaluating liquefaction
        Dim R_Press, Dato As Single
        Dim indice As Int16
        Dim stringa As String = ""

        ' With PeakGroundAcceleration of 0 only index 0 is left, so the grid gets no data rows.
        If FoundationAnalysis.Project.PeakGroundAcceleration = 0 Then
            ReDim LiquefactionCalculator.Layers(0)  ' redim the array with a given value
            Exit Sub
        Else
            ReDim LiquefactionCalculator.Layers(FoundationAnalysis.LayerCount)  ' redim the array with a given value
        End If

        '---------attribuzione per ogni Layer della pressione effettiva (in Tn)

        Dim h_Press, Siga_rid, qc1, cnr, Dr As Single
        Dim tau_cyc, tau_cycR, sigma_v, nl As Single
        Dim Press_Tot, Siga_max, FS As Single


        Dim act_SVR As Single
        h_Press = 0
        For indice = 1 To FoundationAnalysis.LayerCount
            h_Press = h_Press + SoilData.Layer(indice).Thickness
            act_SVR = h_Press
            ' Layers at or above D, or without blows, keep default records with Depth 0, which the
            ' grid omits.
            If act_SVR > FoundationAnalysis.Project.D And SoilData.Layer(indice).SptBlows > 0 And FoundationAnalysis.Project.PeakGroundAcceleration <> 0 Then
                ' Press_Tot is set nowhere else here, so sigma_v depends on this call filling it
                ' with the total pressure.
                R_Press = ProjectState.PressureCalc.Calcpress(FoundationAnalysis.LayerThickness, FoundationAnalysis.LayerWeight, FoundationAnalysis.LayerStrength, FoundationAnalysis.LayerCount, act_SVR, SoilData.FoundationLayer.WaterDepth, MsgBoxResult.Yes, Press_Tot) * 0.10197 ' pressione effettiva
                Siga_rid = R_Press
                sigma_v = Press_Tot * 0.10197

                Dato = SoilData.Layer(indice).SptBlows
                ' With Siga_rid 5 the factor is 1.7 / 1.2 ≈ 1.42, so 10 blows give qc1 ≈ 14.2.
                qc1 = 1.7 / (Siga_rid / 10 + 0.7) * Dato
                Dr = SoilData.Layer(indice).AdhesionFactor

                ' Dr 7 adds 2 and Dr 5.5 adds 0.5, so a qc1 of 14.2 becomes 16.2 or 14.7.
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

                nl = act_SVR
                Siga_max = FoundationAnalysis.Project.PeakGroundAcceleration

                ' For example, PeakGroundAcceleration 0.2, stress ratio 1.5 and depth 10 give 0.65 × 0.2 × 1.5 × 0.85
                ' ≈ 0.166.
                tau_cyc = 0.65 * Siga_max * (sigma_v / Siga_rid) * (1 - 0.015 * nl)
                ' For cnr 16.2, √cnr ≈ 4.02, giving 0.26 × (0.644 + 0.845^14 ≈ 0.095) ≈ 0.192.
                ' With the stress ratio 0.166 above, FS ≈ 1.16, which falls in the 1 to 1.25 band.
                tau_cycR = 0.26 * (0.16 * Sqrt(cnr) + (0.21 * Sqrt(cnr)) ^ 14)
                FS = tau_cycR / tau_cyc

                ' At or above the water table the layer gets key 809 whatever its FS. Below it, FS
                ' above 1.25, from 1 to 1.25, and below 1 pick keys 809, 810 and 811.
                If act_SVR > SoilData.FoundationLayer.WaterDepth Then
                    If FS > 1.25 Then
                        stringa = HelpModule.LookupTranslation(809, "")
                    ElseIf FS >= 1 Then
                        stringa = HelpModule.LookupTranslation(810, "")
                    ElseIf FS < 1 Then
                        stringa = HelpModule.LookupTranslation(811, "")
                    End If
                Else
                    stringa = HelpModule.LookupTranslation(809, "")
                End If

                ' PressureHead holds the effective pressure and EffectiveStress the total
                ' pressure, shown in grid columns 6 and 5.
                With LiquefactionCalculator.Layers(indice)
                    .LayerIndex = indice
                    .IsValid = True
                    .Thickness = Dato
                    .MagnitudeScaling = qc1
                    .Depth = act_SVR
                    .PressureHead = R_Press
                    .EffectiveStress = sigma_v
                    .CyclicStressRatio = tau_cyc
                    .CyclicResistance = tau_cycR
                    .SafetyFactor = FS
                    .Message = stringa
                End With

            End If
        Next indice

    End Sub

    Private Sub PushHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles HelpButton.Click
        HelpModule.HTMLHelpContextual(Me, 18900, "")
    End Sub

    Private Sub PushOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OkButton.Click
        Me.Close()
    End Sub

End Class
