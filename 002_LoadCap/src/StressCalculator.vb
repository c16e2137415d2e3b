' Computes vertical stress under a footing on a grid of points and turns that field into contour
' lines. Genera_bulbi trims the footing width by Z0, calls Tensioni_B, finds the stress range,
' picks a contour step and triangulates ProjectState.Points. It then divides the triangle and
' curve x/y by the length factor. Tensioni_B rebuilds the points by adding the footing's own
' stress to that of two neighbouring loads in FoundationAnalysis.buf(1) and buf(2). PzStrato maps
' each depth to a soil layer so that layer's Poisson ratio reaches the stress call.
Imports DormetoTriangulate.Delaunay
Imports DORMETO_DLL
Imports LoadCap.LoadcapCore
Imports LoadCap.NewF
Imports TXTextControl
Imports VectorDraw.Geometry

Module StressCalculator

    Private coefficients() As LayerCoefficients

#Disable Warning IDE1006 ' Stili di denominazione
    ''' <summary>
    ''' Each grid node gets x as the horizontal position, y as the elevation Yf - z, and z as the
    ''' combined stress. Genera_bulbi passes its width as p, its At as ni and its p as alfa, so alfa
    ''' scales VisualLx in every stress call.
    ''' </summary>
    Public Sub Tensioni_B(ByVal p As Single,
                           ByRef VisualLx As Single,
                           ByRef ni As Single,
                           ByRef At As Single, ByVal xPuntoCarico As Single,
                           ByVal Yf As Single, ByRef giuntoA As Boolean,
                           ByRef giuntoB As Boolean, ByRef alfa As Single)
#Enable Warning IDE1006 ' Stili di denominazione


        ' A run-time error shows its message, and Resume Next continues with the next statement. A
        ' failed stress call therefore leaves that node's value unchanged while the grid is still
        ' built.
        On Error GoTo Tensioni_B_err

        Dim Gsoil As Single
        Dim z As Single, y As Single
        Dim PuntoDistanzaMin As Single, PuntoDistanzaMax As Single
        Dim stepp As Single, stepz As Single
        Dim i As Integer = 1
        Dim Zmin As Single, Zmax As Single
        Dim KPcorrente As Short
        Dim pLoad As Single, bLoad As Single, aLoad As Single
        Dim NNt, v As Integer
        Dim Ci() As CoordXYZ
        Dim CF() As CoordXYZ

        ' Unset margins are defaulted and written back for later calls. For example, B = 2 gives
        ' LateralMargin = 2 and ddq = 10.
        If (ProjectState.GeneralParams.LateralMargin <= 0) Then ProjectState.GeneralParams.LateralMargin = FoundationAnalysis.Project.B
        If (ProjectState.GeneralParams.Steps <= 0) Then ProjectState.GeneralParams.Steps = 5 * FoundationAnalysis.Project.B

        ' Ratio and Damping become the horizontal and vertical grid spacing. Both are raised to at
        ' least 0.1 and written back, because a zero step would keep the For loops below from
        ' advancing.
        If (ProjectState.GeneralParams.Ratio <= 0.1) Then ProjectState.GeneralParams.Ratio = 0.1
        If (ProjectState.GeneralParams.Damping <= 0.1) Then ProjectState.GeneralParams.Damping = 0.1
        stepp = ProjectState.GeneralParams.Ratio 'DeltaB
        stepz = ProjectState.GeneralParams.Damping 'DeltaZ

        Zmin = 0.05F
        Zmax = ProjectState.GeneralParams.Steps 'zmax
        ' For example, with xPuntoCarico = 0, LateralMargin = 2, B = 2 and BlindingOverhang = 0 the range is -2 to 4.
        ' With BlindingOverhang = 0.5 it is -2.5 to 5.
        PuntoDistanzaMin = xPuntoCarico - ProjectState.GeneralParams.LateralMargin - FoundationAnalysis.Parameters.BlindingOverhang
        If FoundationAnalysis.Parameters.BlindingOverhang = 0 Then
            PuntoDistanzaMax = xPuntoCarico + ProjectState.GeneralParams.LateralMargin + FoundationAnalysis.Project.B
        Else
            PuntoDistanzaMax = xPuntoCarico + FoundationAnalysis.Project.B + FoundationAnalysis.Parameters.BlindingOverhang * 2 + ProjectState.GeneralParams.LateralMargin
        End If

        ' Slot 0 is left unused and each node is appended from index 1. For example, Zmax = 10
        ' with stepz = 0.5 gives 20 rows (0.05 to 9.55), and a range of -2 to 4 with stepp = 0.5
        ' gives 13 columns, for 260 nodes.
        ReDim ProjectState.Points(0)

        For z = Zmin To Zmax Step stepz
            ' The layer is looked up by depth below ground, z + D. When PzStrato returns 0, the
            ' previous Poisson ratio is kept, or 0 if no layer has been found yet.
            KPcorrente = PzStrato(FoundationAnalysis.LayerCount, z + FoundationAnalysis.Project.D)
            If (KPcorrente > 0) Then Gsoil = SoilData.Layer(KPcorrente).PoissonRatio
            For y = PuntoDistanzaMin To PuntoDistanzaMax Step stepp
                i = UBound(ProjectState.Points) + 1
                ReDim Preserve ProjectState.Points(i)
                ProjectState.Points(i).x = y
                ProjectState.Points(i).y = Yf - z
                ProjectState.Points(i).z = ProjectState.FootingStress.VerticalPressureBoussinesq(p, VisualLx, y, VisualLx * alfa, z, xPuntoCarico, 0, FoundationAnalysis.Project.StressMethod, Gsoil)
            Next
        Next

        ' Ci and CF get one slot per node. Their loops repeat the same z and y sequence, so index
        ' v names the same node in all three arrays. A neighbouring load that is off leaves its
        ' array at zero.
        NNt = UBound(ProjectState.Points)
        ReDim Ci(NNt)
        ReDim CF(NNt)

        ' This neighbouring load counts only when both LayerThickness and Load are positive.
        ' Breadth, Height and Unit fill the argument slots that the main load fills with p,
        ' VisualLx and 0.
        With FoundationAnalysis.buf(1)
            If .LayerThickness > 0 And .Load > 0 Then
                ' xPuntoCarico is ByVal, so reusing it leaves the caller's value alone. The grid
                ' range was already fixed from its original value.
                xPuntoCarico = FoundationAnalysis.Profile.bwl(FoundationAnalysis.ProfileIndex) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor - .Weight - .Breadth
                pLoad = .Breadth
                bLoad = .Height
                aLoad = .Unit
                i = 0
                For z = Zmin To Zmax Step stepz
                    KPcorrente = PzStrato(FoundationAnalysis.LayerCount, z + FoundationAnalysis.Project.D)
                    If (KPcorrente > 0) Then
                        Gsoil = SoilData.Layer(KPcorrente).PoissonRatio
                    End If
                    For y = PuntoDistanzaMin To PuntoDistanzaMax Step stepp
                        i = i + 1
                        Ci(i).x = y
                        Ci(i).y = Yf - z
                        Ci(i).z = ProjectState.FootingStress.VerticalPressureBoussinesq(pLoad, bLoad, y, VisualLx * alfa, z, xPuntoCarico, aLoad, FoundationAnalysis.Project.StressMethod, Gsoil)
                    Next
                Next
            End If
        End With

        With FoundationAnalysis.buf(2)
            If .LayerThickness > 0 And .Load > 0 Then
                ' The second load starts at the next profile point plus Weight and fills CF by the
                ' same grid walk.
                xPuntoCarico = FoundationAnalysis.Profile.bwl(FoundationAnalysis.ProfileIndex + 1) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor + .Weight
                pLoad = .Breadth
                bLoad = .Height
                aLoad = .Unit
                i = 0
                For z = Zmin To Zmax Step stepz
                    KPcorrente = PzStrato(FoundationAnalysis.LayerCount, z + FoundationAnalysis.Project.D)
                    If (KPcorrente > 0) Then
                        Gsoil = SoilData.Layer(KPcorrente).PoissonRatio
                    End If
                    For y = PuntoDistanzaMin To PuntoDistanzaMax Step stepp
                        i = i + 1
                        CF(i).x = y
                        CF(i).y = Yf - z
                        CF(i).z = ProjectState.FootingStress.VerticalPressureBoussinesq(pLoad, bLoad, y, VisualLx * alfa, z, xPuntoCarico, aLoad, FoundationAnalysis.Project.StressMethod, Gsoil)
                    Next
                Next
            End If
        End With

        ' Stresses are superposed. For example, Ci = 0.2 with Load 10, CF = 0, and a main value of
        ' 0.5 with ni = 100 give 2 + 0 + 50 = 52.
        For v = 1 To UBound(ProjectState.Points)
            ProjectState.Points(v).z = Ci(v).z * FoundationAnalysis.buf(1).Load + CF(v).z * FoundationAnalysis.buf(2).Load + ProjectState.Points(v).z * ni
        Next v

        Exit Sub
Tensioni_B_err:

        MessageBox.Show(Err.Description, StringTable.erp(23198), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Resume Next

    End Sub

    ''' <summary>
    ''' Layer thicknesses are stacked from the surface, and the first layer with top &lt; depth
    ''' &lt;= bottom is returned. With thicknesses 2 and 3, a depth of 2 gives layer 1 and 2.5 gives
    ''' layer 2, while 0 or 6 give 0.
    ''' </summary>
    Public Function PzStrato(ByRef NumStrati As Short, ByRef Profondita As Object) As Short
        Dim i, Strato As Short
        Dim Ztop(NumStrati) As Single
        Dim Zbot(NumStrati) As Single
        Zbot(0) = 0
        Strato = 0
        For i = 1 To NumStrati
            Ztop(i) = Zbot(i - 1)
            Zbot(i) = Ztop(i) + SoilData.Layer(i).Thickness
            If Profondita > Ztop(i) And Profondita <= Zbot(i) Then
                Strato = i
                Exit For
            End If
        Next
        PzStrato = Strato
    End Function

#Disable Warning IDE1006 ' Stili di denominazione
    ''' <summary>
    ''' Builds the stress grid and triangulates it into contour curves. It then divides triangle and
    ''' curve x/y by LengthFactor, undoing the LengthFactor scaling applied to K0 and K1.
    ''' </summary>
    Public Sub Genera_bulbi(p As Single,
                            ByRef Z0 As Single, ByRef At As Single, ByRef div As Single)
#Enable Warning IDE1006 ' Stili di denominazione
        Dim i, NC As Integer
        Dim v As Integer
        Dim VMax, VMin, Cstep As Single
        Dim VisualBx As Single
        Dim VisualLx As Single
        Dim K0 As Single
        Dim K1 As Single
        Dim D3PuntiCi() As CoordXYZ

        VisualBx = FoundationAnalysis.Project.B + 2 * FoundationAnalysis.Parameters.BlindingOverhang
        VisualLx = FoundationAnalysis.Project.l + 2 * FoundationAnalysis.Parameters.BlindingOverhang

        K0 = FoundationAnalysis.Profile.bwl(FoundationAnalysis.ProfileIndex) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
        K1 = FoundationAnalysis.Profile.YCoordinates(FoundationAnalysis.ProfileIndex) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
        ' Either sign of Z0 narrows the width by 2·|Z0|, and a negative Z0 also shifts the start
        ' right. With VisualBx = 3, Z0 = 0.5 loads K0 to K0 + 2, and Z0 = -0.5 loads K0 + 1 to K0
        ' + 3.
        If (Z0 < 0) Then
            Tensioni_B(VisualBx + 2 * Z0, VisualLx, At, 1, K0 - 2 * Z0, K1, True, True, p)
        ElseIf (Z0 >= 0) Then
            Tensioni_B(VisualBx - 2 * Z0, VisualLx, At, 1, K0, K1, True, True, p)
        End If

        ReDim D3PuntiCi(0)

        ' The range starts from wide sentinels and scans from index 1. With no nodes, VMin stays
        ' above VMax and the step comes out negative.
        VMin = 3200000.0F
        VMax = -3200000.0F

        For i = 1 To UBound(ProjectState.Points) Step 1
            If VMin > ProjectState.Points(i).z Then VMin = ProjectState.Points(i).z
            If VMax < ProjectState.Points(i).z Then VMax = ProjectState.Points(i).z
        Next
        ' When div is unset, the range is cut into ten steps, so 0 to 50 gives 5. Otherwise the
        ' step is div × At, so 0.1 × 100 gives 10.
        If (div <= 0) Then
            Cstep = (VMax - VMin) / 10
        Else
            Cstep = div * At
        End If

        If (Cstep > 0) Then
            ProjectState.Triangulator.Triangoli(Nothing, ProjectState.Points, VMin, VMax, Cstep, ProjectState.Triangles, ProjectState.Curves, D3PuntiCi, TipoInterpolazioneCurve.Bezier, 0, StringTable.erp(18027))
        End If

        ' Only x and y go back to display units, and the stress in z is kept. Triangles are read
        ' from index 1, curves from 0, and each curve's points from 1.
        For v = 1 To UBound(ProjectState.Triangles)
            ProjectState.Triangles(v).a.x = (ProjectState.Triangles(v).a.x) / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
            ProjectState.Triangles(v).a.y = (ProjectState.Triangles(v).a.y) / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor

            ProjectState.Triangles(v).b.x = (ProjectState.Triangles(v).b.x) / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
            ProjectState.Triangles(v).b.y = (ProjectState.Triangles(v).b.y) / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor

            ProjectState.Triangles(v).c.x = (ProjectState.Triangles(v).c.x) / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
            ProjectState.Triangles(v).c.y = (ProjectState.Triangles(v).c.y) / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
        Next

        For v = 0 To UBound(ProjectState.Curves)
            NC = UBound(ProjectState.Curves(v).p)
            For i = 1 To NC
                ProjectState.Curves(v).p(i).x = (ProjectState.Curves(v).p(i).x / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor)
                ProjectState.Curves(v).p(i).y = (ProjectState.Curves(v).p(i).y / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor)
            Next
        Next

    End Sub

    Private Structure LayerCoefficients
        Public Alpha As Double
        Public Beta As Double
        Public Gamma As Double
    End Structure

End Module
