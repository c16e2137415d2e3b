' Persists the areas grid and footprint data into MeshGeometry.CurrentState, derives a single
' enclosing area when none has positive width, and computes vertical stress below each footprint
' with ProjectState.FootingStress.VerticalPressureBoussinesq. The 3D increment sums one stress
' term per footprint, and the stress-grid routine fills ProjectState.Points with one (x, y,
' stress) node per grid position. PzStratoS turns a depth into a layer index, and both stress
' routines use that index to pick a layer thickness. The Aree, Impronte and Points arrays are all
' read from index 1 upward, with slot 0 unused.
Partial Friend Class CedimentDiffForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Because these control fields are declared WithEvents, Handles clauses can bind their events.
    ''' </summary>
    Public WithEvents HeaderLabel2 As Label
    Public WithEvents SectionGroupBox2 As GroupBox
    Public WithEvents DepthTextBox2 As TextBox
    Public WithEvents WidthTextBox2 As TextBox
    Public WithEvents DepthLabel2 As Label
    Public WithEvents WidthLabel2 As Label
    Public WithEvents UnitComboBox2 As ComboBox
    Public WithEvents NoteTextBox2 As TextBox
    Public WithEvents NoteLabel2 As Label
    Public WithEvents UnitLabel2 As Label
    Friend WithEvents MeshPictureBox2 As PictureBox
    Friend WithEvents CurvePictureBox2 As PictureBox
    Friend WithEvents ComputeProgressBar2 As ProgressBar
    Friend WithEvents MeshCaptionLabel2 As Label
    Friend WithEvents MeshIconPictureBox2 As PictureBox
    Friend WithEvents CurveIconPictureBox2 As PictureBox
    Friend WithEvents CurveCaptionLabel2 As Label
    Public WithEvents CancelSectionLabel2 As Label
    Friend WithEvents GridContextMenu2 As ContextMenuStrip
    Friend WithEvents CopyMenuItem2 As ToolStripMenuItem
    Friend WithEvents PasteMenuItem2 As ToolStripMenuItem
    Friend WithEvents ThemeController2 As C1.Win.Themes.C1ThemeController


    Private Sub ChkSoloDeformata_CheckStateChanged(sender As Object, e As EventArgs) Handles SoloDeformataCheckBox.CheckStateChanged
        ' Redraw runs first, and only then does the 3D viewer receive the Refresh command.
        Redraw()

        _viewer.View3D(DrawingHelper.ViewCommand.Refresh)

    End Sub

    Private Sub ChKVisualizzaTabellaSezione_CheckStateChanged(sender As Object, e As EventArgs)
        ' CheckState is Unchecked = 0, Checked = 1 or Indeterminate = 2, so Category receives 0, 1
        ' or 2 before the 2D view is rebuilt.
        MeshGeometry.CurrentState.Input.Category = CShort(Math.Abs(ShowSectionTableCheckBox.CheckState))
        Mnu2D_Click()
    End Sub

    ''' <summary>
    ''' Both grids are saved first, so the bounding-area step below works on the freshly saved Aree
    ''' and Impronte arrays.
    ''' </summary>
    Private Sub SalvaAreeImpronte()

        Salva_Aree()
        Salva_Impronte()
        Dim XY(4) As Single, i As Short, NUmImp As Short
        Dim ExtraImpAdded As Boolean = False
        For i = 1 To UBound(MeshGeometry.CurrentState.Aree)
            ' An area counts as present only if its FrictionAngle is positive, because that field
            ' serves as the width in the area hit tests.
            If MeshGeometry.CurrentState.Aree(i).FrictionAngle > 0 Then ExtraImpAdded = True
        Next i

        ' Footprints use UnitWeight as left x, SaturatedUnitWeight as y, FrictionAngle as width
        ' and Depth as height.
        If Not ExtraImpAdded And UBound(MeshGeometry.CurrentState.Impronte) > 0 Then        'Se non viene aggiunta nessuna impronta imposto canche l'area inizi e finisca al di fuori della sezione

            NUmImp = UBound(MeshGeometry.CurrentState.Impronte)

            For i = 1 To NUmImp
                ' XY starts at zero, so the maxima never fall below 0 and the minima never rise
                ' above 0.
                XY(1) = Math.Max(MeshGeometry.CurrentState.Impronte(i).UnitWeight, XY(1))   'Ricerco il massimo di x
                XY(2) = Math.Min(MeshGeometry.CurrentState.Impronte(i).UnitWeight, XY(2))   'Ricerco il minimo di x
                XY(3) = Math.Max(MeshGeometry.CurrentState.Impronte(i).SaturatedUnitWeight, XY(3))   'Ricerco il massimo di y
                XY(4) = Math.Min(MeshGeometry.CurrentState.Impronte(i).SaturatedUnitWeight, XY(4))   'Ricerco il minimo di y
            Next i

            ' For example, footprints at x = 2 and 5, with the last one 3 wide, give a maximum of
            ' 5, then 5 + 3 + 2 = 10.
            XY(1) = XY(1) + MeshGeometry.CurrentState.Impronte(NUmImp).FrictionAngle + MeshGeometry.CurrentState.Impronte(1).UnitWeight
            XY(3) = XY(3) + MeshGeometry.CurrentState.Impronte(NUmImp).Depth + MeshGeometry.CurrentState.Impronte(1).SaturatedUnitWeight

            ' When Salva_Aree kept no rows, the array only has slot 0, so it grows to hold entry
            ' 1.
            If MeshGeometry.CurrentState.Aree.GetUpperBound(0) = 0 Then
                ReDim Preserve MeshGeometry.CurrentState.Aree(1)     'Delle aree ne usero' solo la prima terna
            End If
            MeshGeometry.CurrentState.Aree(1).UnitWeight = XY(2)     'Estremo sinistro
            MeshGeometry.CurrentState.Aree(1).SaturatedUnitWeight = XY(4)     'Estremo in basso
            MeshGeometry.CurrentState.Aree(1).FrictionAngle = XY(1)     'Estremo destro 
            MeshGeometry.CurrentState.Aree(1).Depth = XY(3)      'Estremo superiore
            Load_Aree()
        End If
    End Sub

    Private Sub cmd3d_Click()

    End Sub

    Private Function IncrementoTensione3d(ByRef XSin!, ByRef XDes!, ByRef B!, ByVal ff!, ByVal ffh!, ByVal X0!) As Single
        ' With On Error Resume Next, a failing statement is skipped and the sum keeps whatever it
        ' held before.
        On Error Resume Next

        Dim sig0var As Single, i As Short, S As Short, dZ As Single, PzStrato As Short
        Dim Xi!, Yi!, L!, D!, Alpha!, W0!, CF!, DeltaZt!

        For i = 1 To UBound(MeshGeometry.CurrentState.Impronte)

            Xi = MeshGeometry.CurrentState.Impronte(i).UnitWeight
            Yi = MeshGeometry.CurrentState.Impronte(i).SaturatedUnitWeight
            L = MeshGeometry.CurrentState.Impronte(i).FrictionAngle
            D = MeshGeometry.CurrentState.Impronte(i).Depth
            Alpha = Math.Abs(MeshGeometry.CurrentState.Impronte(i).Cohesion)

            ' W0 is the pressure at depth Alpha, and CF = Porosity − W0 scales this footprint's
            ' contribution.
            W0 = ProjectState.PressureCalc.Calcpress(_layerThickness, _layerBottomPressure, _layerTopPressure, FoundationAnalysis.LayerCount, Alpha, SoilData.FoundationLayer.WaterDepth, MsgBoxResult.Yes, 0)

            CF = MeshGeometry.CurrentState.Impronte(i).Porosity - W0

            If MeshGeometry.CurrentState.Impronte(i).Flag = 1 Then
                ' With Flag = 1, the load's second dimension is set equal to its first.
                D = L  'Se inserito il carico totalmente distribuito
            End If

            ' Alpha in (XSin, XDes] resets B and X0; for example, XSin 0, XDes 4 and Alpha 1 give
            ' B = 3 and X0 = 2.5. The new B is visible to the caller because B is ByRef.
            If Alpha > XSin And Alpha <= XDes Then
                B = XDes - Alpha 'Ingombro trasversale piano di carico
                X0 = Alpha + B * 0.5 'Fissa il punto di applicazione del carico concentrato
            End If

            ' This search uses inclusive bounds on the right x edge and the lower y edge.
            For S = 1 To UBound(MeshGeometry.CurrentState.Aree) 'Cerco lo strato iniziale
                If Xi <= MeshGeometry.CurrentState.Aree(S).UnitWeight + MeshGeometry.CurrentState.Aree(S).FrictionAngle And Xi > MeshGeometry.CurrentState.Aree(S).UnitWeight And Yi >= MeshGeometry.CurrentState.Aree(S).SaturatedUnitWeight And Yi < MeshGeometry.CurrentState.Aree(S).SaturatedUnitWeight + MeshGeometry.CurrentState.Aree(S).Depth Then Exit For
            Next S

            If S = 0 Then S = 1
            With MeshGeometry.CurrentState.Aree(S)

                'Valuto la distribuzione degli stati tensionali all'interno di una tensione concentrata all'interno del baricentro della fondazione
                Dim SezIst As Short = 1
                ' The depth X0 + Alpha is passed as an Object because PzStratoS takes its depth
                ' ByRef As Object.
                Dim LServ As Object = X0 + Alpha
                PzStrato = PzStratoS(SezIst, LServ)

                ' When no layer holds the depth, DeltaZt keeps its value from the previous
                ' footprint, or 0 on the first one.
                If PzStrato > 0 Then
                    DeltaZt = SoilData.Stratigraphies(1).Layers(PzStrato).Thickness
                End If

                dZ = X0 - Alpha 'Determino l'ingombro di ciascuna tensione concentrata
                ' Footprints with X0 ≤ Alpha add nothing to the sum.
                If dZ > 0 Then
                    sig0var = ProjectState.FootingStress.VerticalPressureBoussinesq(L, D, ff, ffh, dZ, Xi, Yi, FoundationAnalysis.Project.StressMethod, DeltaZt)
                    IncrementoTensione3d = IncrementoTensione3d + sig0var * CF 'Sommo gli effetti di tutte le tensioni concentrate
                End If
            End With
        Next i

    End Function

    ''' <summary>
    ''' Builds a stress grid under every footprint. Depth runs from DeltaX to Steps in steps of
    ''' Damping, and x runs from −2 to 12 in steps of Ratio.
    ''' </summary>
    Private Sub CmdTens_Click()
        Dim DXf As Single, DH As Single, RealizeaF As Short
        Dim Pz As Short
        Dim Z0!, H0!, Xsin!, XDes!
        Dim ZZ!, DeltaZt!
        Dim NodeIndex As Integer

        RealizeaF = 1

        ' CShort rounds, so B = 2.4 gives a margin of 2, and B = 2 gives Steps = 10.
        If ProjectState.GeneralParams.LateralMargin <= 0 Then ProjectState.GeneralParams.LateralMargin = CShort(FoundationAnalysis.Project.B)
        If ProjectState.GeneralParams.Steps <= 0 Then ProjectState.GeneralParams.Steps = CShort(5 * FoundationAnalysis.Project.B)

        ' Ratio and Damping are the loop steps, and a zero Step would never end the For loops.
        If ProjectState.GeneralParams.Ratio <= 0.05 Then ProjectState.GeneralParams.Ratio = 0.05
        If ProjectState.GeneralParams.Damping <= 0.05 Then ProjectState.GeneralParams.Damping = 0.05
        DXf = ProjectState.GeneralParams.Ratio
        DH = ProjectState.GeneralParams.Damping
        Dim DeltaX As Single = 0.05
        Dim DeltaZ As Single = ProjectState.GeneralParams.Steps

        Dim MinDepth As Single = -2
        Dim MaxDepth As Single = 12

        ' Earlier points are discarded, and new nodes start at index 1.
        ReDim ProjectState.Points(0)

        ' Any StressMethod other than 1 or 2 is reset to 1 after the message.
        If FoundationAnalysis.Project.StressMethod <> 1 And FoundationAnalysis.Project.StressMethod <> 2 Then
            MessageBox.Show(HelpModule.LookupTranslation(654, ""), StringTable.GetString(34828), MessageBoxButtons.OK, MessageBoxIcon.Information)
            FoundationAnalysis.Project.StressMethod = 1

        End If

        Dim BarWidth As Single = 0.5

        ' RealizeaF is reused as the footprint counter, so its earlier value of 1 is overwritten.
        For RealizeaF = 1 To UBound(MeshGeometry.CurrentState.Impronte)
            Xsin = MeshGeometry.CurrentState.Impronte(RealizeaF).UnitWeight
            Z0 = MeshGeometry.CurrentState.Impronte(RealizeaF).SaturatedUnitWeight
            XDes = MeshGeometry.CurrentState.Impronte(RealizeaF).FrictionAngle
            H0 = MeshGeometry.CurrentState.Impronte(RealizeaF).Depth
            For Pz = 1 To UBound(MeshGeometry.CurrentState.Aree)
                ' Unlike the 3D search, every bound here is strict, so a footprint corner lying
                ' exactly on an area edge is not matched.
                If Xsin < MeshGeometry.CurrentState.Aree(Pz).UnitWeight + MeshGeometry.CurrentState.Aree(Pz).FrictionAngle And Xsin > MeshGeometry.CurrentState.Aree(Pz).UnitWeight And Z0 > MeshGeometry.CurrentState.Aree(Pz).SaturatedUnitWeight And Z0 < MeshGeometry.CurrentState.Aree(Pz).SaturatedUnitWeight + MeshGeometry.CurrentState.Aree(Pz).Depth Then Exit For
            Next Pz
            ' Pz passes the upper bound only if no area matched; any points already added for
            ' earlier footprints remain.
            If Pz > UBound(MeshGeometry.CurrentState.Aree) Then
                MessageBox.Show(HelpModule.LookupTranslation(1193, StringTable.GetString(35019)), StringTable.GetString(34828), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            With MeshGeometry.CurrentState.Aree(Pz)
                For ZZ = DeltaX To DeltaZ Step DH
                    Dim Sezione As Short = 1
                    ' The layer depth is measured from the foundation level D.
                    Dim Lit As Object = ZZ + FoundationAnalysis.Project.D
                    Dim PzallStrato = PzStratoS(Sezione, Lit)

                    If PzallStrato > 0 Then
                        DeltaZt = SoilData.Stratigraphies(1).Layers(PzallStrato).Thickness
                    End If

                    ' With a step of 0.05, each depth row holds about 281 nodes.
                    For xx = MinDepth To MaxDepth Step DXf

                        NodeIndex = UBound(ProjectState.Points) + 1
                        ReDim Preserve ProjectState.Points(NodeIndex)
                        ProjectState.Points(NodeIndex).x = xx
                        ' y is measured downward from the footprint level Z0.
                        ProjectState.Points(NodeIndex).y = Z0 - ZZ
                        ProjectState.Points(NodeIndex).z = ProjectState.FootingStress.VerticalPressureBoussinesq(XDes, H0, xx, H0 * BarWidth, ZZ, Xsin, 0, FoundationAnalysis.Project.StressMethod, DeltaZt)

                    Next xx

                Next ZZ
            End With
        Next RealizeaF

    End Sub

    ''' <summary>
    ''' Builds cumulative layer tops and bottoms for stratigraphy RealizeaF over _layerCount layers
    ''' and returns the first layer whose interval (top, bottom] contains LIT, or 0 if none does.
    ''' For example, thicknesses 2 and 3 map LIT 2 to 1, LIT 2.5 to 2, and both LIT 0 and LIT 6 to
    ''' 0.
    ''' </summary>
    Public Function PzStratoS(ByRef RealizeaF As Short, ByRef LIT As Object) As Short
        Dim I As Short, IFIN As Short
        Dim STR1!(), STR2!()

        ReDim STR1(_layerCount), STR2(_layerCount)

        ' STR2(0) = 0 puts the top of the first layer at depth 0.
        STR2(0) = 0
        IFIN = 0
        For I = 1 To _layerCount
            STR1(I) = STR2(I - 1)
            STR2(I) = STR1(I) + SoilData.Stratigraphies(RealizeaF).Layers(I).Thickness
            If LIT > STR1(I) And LIT <= STR2(I) Then
                IFIN = I
                Exit For

            End If
        Next I

        PzStratoS = IFIN
    End Function

    Private Sub Salva_Aree()
        Dim n As Short, j As Short
        Dim KAree As Object

        ' The list ends at the first blank name. If no name cell is blank, every row is kept.
        j = AreeGrid.Rows.Count - 1
        For n = 1 To AreeGrid.Rows.Count - 1
            If Len(Trim(AreeGrid(n, 1))) = 0 Then
                j = n - 1
                Exit For
            End If
        Next

        ' Preserve keeps entries up to j and drops any beyond it; if the first name is blank, j =
        ' 0 and only slot 0 remains.
        ReDim Preserve MeshGeometry.CurrentState.Aree(j)

        For n = 1 To j
            MeshGeometry.CurrentState.Aree(n).SoilName = AreeGrid(n, 1)
            ' Column 2 holds ";"-separated values, such as "18;20;5".
            KAree = Split(AreeGrid(n, 2), ";")
            If UBound(KAree) = 2 Then
                MeshGeometry.CurrentState.Aree(n).UnitWeight = AppUtilities.ValR(KAree(0))
                MeshGeometry.CurrentState.Aree(n).SaturatedUnitWeight = AppUtilities.ValR(KAree(1))
                MeshGeometry.CurrentState.Aree(n).Cohesion = AppUtilities.ValR(KAree(2))
            ElseIf UBound(KAree) = 1 Then
                MeshGeometry.CurrentState.Aree(n).UnitWeight = AppUtilities.ValR(KAree(0))
                MeshGeometry.CurrentState.Aree(n).SaturatedUnitWeight = AppUtilities.ValR(KAree(1))
            End If

            KAree = Split(AreeGrid(n, 3), ";")
            ' Between three and five parts, only the first three are read.
            If UBound(KAree) = 2 Or UBound(KAree) = 3 Or UBound(KAree) = 4 Then
                MeshGeometry.CurrentState.Aree(n).FrictionAngle = AppUtilities.ValR(KAree(0))
                MeshGeometry.CurrentState.Aree(n).Depth = AppUtilities.ValR(KAree(1))
                MeshGeometry.CurrentState.Aree(n).Altezza = AppUtilities.ValR(KAree(2))
            ElseIf UBound(KAree) = 1 Then
                MeshGeometry.CurrentState.Aree(n).FrictionAngle = AppUtilities.ValR(KAree(0))
                MeshGeometry.CurrentState.Aree(n).Depth = AppUtilities.ValR(KAree(1))
            End If

            ' The cell colour is stored as an ARGB integer in Modulus.
            MeshGeometry.CurrentState.Aree(n).Modulus = GridHelpers.Flex_Get_Colore(AreeGrid, n, 4).ToArgb
            ' Val gives 0 for non-numeric text, so blank, zero or negative entries default to
            ' stratigraphy 1.
            MeshGeometry.CurrentState.Aree(n).StratigraphyIndex = Val(AreeGrid(n, 5))
            If MeshGeometry.CurrentState.Aree(n).StratigraphyIndex <= 0 Then MeshGeometry.CurrentState.Aree(n).StratigraphyIndex = 1
        Next
    End Sub

End Class
