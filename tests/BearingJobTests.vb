Imports System.Reflection
Imports LoadCap
Imports Xunit

' The bearing-capacity jobs through the program's own code: the combination form's calculation
' (CombinationForm.CalcoloCaricoLimite), its CSV import, the charts, the limit-pressure table and the
' stress bulbs. Base case: a 2 m × 2 m footing at 1 m depth on one sandy layer φ = 30°, c = 0,
' γ = 18 kN/m³, SI units, one vertical load of 1000 kN (design pressure 1000/4 = 250 kPa).
Public Class BearingJobTests

    Private Shared Sub Near(expected As Double, actual As Double, Optional relative As Double = 0.001)
        Assert.True(Math.Abs(actual - expected) <= relative * Math.Abs(expected) + 0.000001, $"expected {expected}, got {actual}")
    End Sub

    ' One layer 10 m thick; rectangular footing (shape 1) B = L = 2, D = 1; drained soil (GroundType 1);
    ' one combination with partial factors 1.
    Private Shared Sub SetUpSand(Optional phi As Single = 30, Optional c As Single = 0, Optional cu As Single = 0)
        ProjectState.SetConversione()
        ProjectState.UserUnit = ProjectState.UnitUserE.SiUnits
        FoundationAnalysis.LayerCount = 1
        ReDim SoilData.Layer(1)
        With SoilData.Layer(1)
            .Thickness = 10 : .UnitWeight = 18 : .SaturatedUnitWeight = 20
            .FrictionAngle = phi : .Cohesion = c : .UndrainedCohesion = cu
            .ElasticModulus = 20000 : .PoissonRatio = 0.3F
        End With
        SoilData.FoundationLayer = New SoilData.SoilLayer
        FoundationAnalysis.Project = New FoundationAnalysis.ProjectData2
        With FoundationAnalysis.Project
            .B = 2 : .l = 2 : .D = 1 : .FoundationTypology = 1 : .DrainageType = 1 : .GroundType = 1 : .EmbedmentType = 1 : .PeakGroundAcceleration = 1.8F
        End With
        FoundationAnalysis.State = New FoundationAnalysis.FoundationState
        FoundationAnalysis.EffectiveWidth = 1
        FoundationAnalysis.UseSlopeFlag = True : FoundationAnalysis.UseSurcharge = True
        FoundationAnalysis.UseWaterTable = True : FoundationAnalysis.UseSeepage = True
        FoundationAnalysis.UseInclination = True : FoundationAnalysis.UseShapeFactors = True
        FoundationAnalysis.UseDepthFactors = False : FoundationAnalysis.UseSoilLayers = False
        ReDim ProjectState.Layers(1)
        With ProjectState.Layers(1)
            .Caption = "C1"
            .Parameters.Length = 1000
            .Geometry.Initialize()
            .Geometry.Cs = 1
            .Geometry.PesoProprioStrutturale = 1 : .Geometry.Sisma = 1 : .Geometry.PermanentiStrutturali = 1
            .Geometry.PsiMax(1) = 1 : .Geometry.PsiMin(1) = 1
        End With
    End Sub

    Private Shared Sub Calculate()
        Using form As New CombinationForm()
            form.Mode2 = CombinationForm.CalculationMode.rps
            form.Show()
            Application.DoEvents()
            form.CalculateButton.PerformClick()
            Application.DoEvents()
            form.Close()
        End Using
    End Sub

    Private Shared Function Rad(deg As Double) As Double
        Return deg * Math.PI / 180
    End Function

    ' Limit pressure, design pressure and safety factor of the stratum that method k wrote.
    Private Shared Sub Check(k As Integer, qlim As Double, qd As Double)
        Dim st = FoundationAnalysis.LoadCases(1).Strata(k).LimitState
        Near(qlim, st.LimitPressure)
        Near(qd, st.SettlementMax)
        Assert.Equal(Math.Round(st.LimitPressure / qd, 2), CDbl(st.SafetyFactor))
    End Sub

    <Fact>
    Public Sub CombinationCalculationGivesEachMethodsLimitPressure()
        SetUpSand()
        Calculate()
        ' the switches on run Hansen, Terzaghi, Meyerhof, Vesic, Brinch-Hansen EC8, Meyerhof-Hanna, in that order
        Assert.Equal(6, FoundationAnalysis.LoadCases(1).Strata.GetUpperBound(0))
        ' Terzaghi by hand, square base (shape 1: sγ = 1 − 0.2 B/L = 0.8, sq = 1), q = γD = 18:
        ' Nq = e^(2(3π/4 − φ/2) tanφ) / (2 cos²(45° + φ/2)) = 22.456, Nγ = 15.7 (table) →
        ' 18·22.456 + ½·18·2·15.7·0.8 = 630.29; design pressure 1000 / (2·2) = 250; FS = 2.52.
        Dim nq As Double = Math.Exp(2 * (3 * Math.PI / 4 - Rad(30) / 2) * Math.Tan(Rad(30))) / (2 * Math.Cos(Rad(60)) ^ 2)
        Check(2, 18 * nq + 0.5 * 18 * 2 * 15.7 * 0.8, 250)
        Assert.Equal(2.52, CDbl(FoundationAnalysis.LoadCases(1).Strata(2).LimitState.SafetyFactor))
        ' the others, as LoadcapCore's formulas give them for this footing
        Check(1, 760.61, 250) ' Hansen
        Check(3, 866.26, 250) ' Meyerhof
        Check(4, 839.81, 250) ' Vesic
        Check(5, 821.71, 250) ' Brinch-Hansen EC8
        Check(6, 539.69, 250) ' Meyerhof-Hanna
        ' With a 0.25 m widening every combination has the design pressure of the widened 2.5 × 2.5 base: 1000/6.25 = 160.
        SetUpSand()
        FoundationAnalysis.Parameters.BlindingOverhang = 0.25
        ReDim Preserve ProjectState.Layers(2)
        ProjectState.Layers(2) = ProjectState.Layers(1)
        ProjectState.Layers(2).Caption = "C2"
        Calculate()
        FoundationAnalysis.Parameters.BlindingOverhang = 0
        Near(160, FoundationAnalysis.LoadCases(1).Strata(2).LimitState.SettlementMax)
        Near(160, FoundationAnalysis.LoadCases(2).Strata(2).LimitState.SettlementMax)
    End Sub

    ' The units the program starts with (technical, unitutente 1): the form shows the load in kgf and the pressure in
    ' kg/cm² and stores them back in kN and kPa, so the results are those of SI.
    <Fact>
    Public Sub TechnicalUnitsGiveTheSiResults()
        SetUpSand()
        ProjectState.UserUnit = ProjectState.UnitUserE.S_TECNICO
        Calculate()
        Near(1000, ProjectState.Layers(1).Parameters.Length)
        Check(2, 630.28, 250)
    End Sub

    <Fact>
    Public Sub UndrainedClayGivesTheCuBasedResult()
        SetUpSand(0, 0, 50)
        FoundationAnalysis.Project.DrainageType = 2
        Calculate()
        ' undrained: φ = 0, the layer's cu = 50 is the cohesion of every method, q = γsat·D = 20.
        ' Hansen by hand: (π + 2)·cu·(1 + 0.2 B/L + 0.4 D/B) + q = 5.14·50·1.4 + 20 = 379.8
        Dim hansen = FoundationAnalysis.LoadCases(1).Strata(1)
        Assert.Equal(0F, hansen.Stratum.FrictionAngle)
        Assert.Equal(50F, hansen.Stratum.Cohesion)
        Check(1, 5.14 * 50 * 1.4 + 20, 250)
        Check(2, 390.5, 250)  ' Terzaghi
        Check(3, 359.24, 250) ' Meyerhof
        Check(4, 379.8, 250)  ' Vesic
        Check(5, 328.4, 250)  ' Brinch-Hansen EC8
    End Sub

    <Fact>
    Public Sub RockMethods()
        SetUpSand(35, 100)
        With SoilData.Layer(1)
            .UnitWeight = 24 : .SaturatedUnitWeight = 24 : .ElasticModulus = 1000000 : .PoissonRatio = 0.25F : .AdhesionFactor = 1
        End With
        FoundationAnalysis.Project.GroundType = 2
        FoundationAnalysis.UseDepthFactors = True : FoundationAnalysis.UseSoilLayers = True
        Calculate()
        ' rock (ground type 2), c = 100, φ = 35, γ = 24, RQD 1: Zienkiewicz first, then Terzaghi's rock method
        Assert.Equal(2, FoundationAnalysis.LoadCases(1).Strata.GetUpperBound(0))
        Check(1, 9885.55, 250)
        Check(2, 9317.3, 250)
    End Sub
    ' Answers the modal windows a job opens as a user does: the confirmation with Yes, the file
    ' dialog with the file's path and Open.
    Private Shared Sub AnswerDialogs(owner As Form, path As String)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f Is owner OrElse Not f.Visible Then Continue For
            Dim all As New List(Of Control)
            Dim walk As Action(Of Control) = Sub(c)
                                                 all.Add(c)
                                                 For Each ch As Control In c.Controls : walk(ch) : Next
                                             End Sub
            walk(f)
            Dim name = all.OfType(Of ComboBox).LastOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
            If name IsNot Nothing Then name.Text = path
            For Each b In all.OfType(Of Button)()
                Dim t = b.Text.Replace("&", "")
                If t = "Yes" OrElse t = "Open" OrElse t = "OK" Then b.PerformClick() : Exit For
            Next
        Next
    End Sub

    ' CSV import of combinations (CombinationForm.ImportaCSV; ";"-separated, a header row
    ' "denominazione", then name; -; line load; N; Mx; My; Hx; Hy).
    <Fact>
    Public Sub CsvOfTwoCombinationsImports()
        SetUpSand()
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "loadcap-comb-" & Guid.NewGuid().ToString("N") & ".csv")
        IO.File.WriteAllLines(path, {"denominazione;tipo;q;N;Mx;My;Hx;Hy", "SLU 1;A1;0;1000;20;10;30;40", "SLU 2;A2;0;1500.5;0;0;0;0"})
        Using form As New CombinationForm()
            form.Show()
            Application.DoEvents()
            Dim answer As New Timer With {.Interval = 300}
            AddHandler answer.Tick, Sub() AnswerDialogs(form, path)
            answer.Start()
            GetType(CombinationForm).GetMethod("ImportaCSV", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, Nothing)
            answer.Stop()
            form.SaveAzioniResistenze()
            form.Close()
        End Using
        Assert.Equal(2, ProjectState.Layers.GetUpperBound(0))
        Assert.Equal("SLU 1", ProjectState.Layers(1).Caption)
        Assert.Equal("SLU 2", ProjectState.Layers(2).Caption)
        Assert.Equal(1000.0F, ProjectState.Layers(1).Parameters.Length)
        Assert.Equal(1500.5F, ProjectState.Layers(2).Parameters.Length)
        Assert.Equal(20.0F, ProjectState.Layers(1).Parameters.EccX)
        Assert.Equal(40.0F, ProjectState.Layers(1).Parameters.Slope)
    End Sub

    ' The limit-pressure table (ReportQamForm.View_report) fills each depth row with
    ' FoundationAnalysis.CaricolimiteV over the width range; its first row is depth 1 m here.
    <Fact>
    Public Sub LimitPressureTableFirstRow()
        SetUpSand()
        ProjectState.GeneralParams.WidthMin = 1 : ProjectState.GeneralParams.WidthMax = 3 : ProjectState.GeneralParams.WidthStep = 1
        Dim values() As Single = Nothing
        FoundationAnalysis.CaricolimiteV(1S, values, 2, 1, 0S, False) ' Terzaghi, L = 2
        ' Terzaghi by hand for B = 1, L = 2 (sγ = 1 − 0.2·1/2 = 0.9): 18·22.456 + ½·18·1·15.7·0.9 = 531.37
        Dim nq As Double = Math.Exp(2 * (3 * Math.PI / 4 - Rad(30) / 2) * Math.Tan(Rad(30))) / (2 * Math.Cos(Rad(60)) ^ 2)
        Near(18 * nq + 0.5 * 18 * 1 * 15.7 * 0.9, values(1))
        Near(630.28, values(2))
        Near(700.93, values(3))
        ' Hansen with no project load (only the guided project sets one): the combination's value for B = L = 2
        FoundationAnalysis.CaricolimiteV(0S, values, 2, 1, 0S, False)
        Near(760.61, values(2))
        ' the project's own width is put back
        Assert.Equal(2.0F, FoundationAnalysis.Project.B)
        ' Its form, for a ground type with no views, shows its message and opens empty.
        StartedProgram.ShownDrawingForm()
        FoundationAnalysis.Project.FoundationTypology = 1
        FoundationAnalysis.Project.GroundType = 0
        Dim closer As New MessageBoxCloser
        Dim errors As Integer = ClassPub.ElencoErrori.Count
        AddHandler Application.ThreadException, AddressOf ClassPub.ErrorHandler
        closer.Start()
        Using f As New ReportQamForm
            f.Show()
            Application.DoEvents()
            f.Close()
        End Using
        closer.Stop()
        RemoveHandler Application.ThreadException, AddressOf ClassPub.ErrorHandler
        Assert.Single(closer.Boxes)
        Assert.Equal(errors, ClassPub.ElencoErrori.Count)
    End Sub

    ' Newmark's influence factor of a uniform rectangle m·z × n·z at the corner, depth z (Boussinesq).
    Private Shared Function CornerInfluence(a As Double, b As Double, z As Double) As Double
        Dim m = a / z, n = b / z, r = Math.Sqrt(m * m + n * n + 1)
        Dim t = Math.Atan2(2 * m * n * r, m * m + n * n + 1 - m * m * n * n)
        Return (2 * m * n * r / (m * m + n * n + m * m * n * n + 1) * (m * m + n * n + 2) / (m * m + n * n + 1) + t) / (4 * Math.PI)
    End Function

    ' The bulbs (BulbSettingsControl → StressCalculator.Tensioni_B) fill ProjectState.Points with the
    ' vertical stress on a grid under the footing; under its centre the stress is Boussinesq's.
    <Fact>
    Public Sub BulbGridStressIsBoussinesqs()
        SetUpSand()
        FoundationAnalysis.Project.StressMethod = 1
        ProjectState.GeneralParams.LateralMargin = 2 : ProjectState.GeneralParams.Steps = 4
        ProjectState.GeneralParams.Ratio = 0.5 : ProjectState.GeneralParams.Damping = 0.5
        ' footing 2 m wide from x = 0, 2 m long, cut at half its length; pressure 100 kPa
        StressCalculator.Tensioni_B(2, 2, 100, 0, 0, 0, False, False, 0.5)
        Dim found = 0
        For Each pt In ProjectState.Points.Skip(1)
            If Math.Abs(pt.x - 1) < 0.001 Then
                Dim z As Double = -pt.y
                Near(100 * 4 * CornerInfluence(1, 1, z), pt.z)
                found += 1
            End If
        Next
        Assert.True(found > 0)
        ' A grid of more than 32767 points (101 columns x 326 rows) keeps every point.
        ProjectState.GeneralParams.LateralMargin = 4 : ProjectState.GeneralParams.Steps = 32.6F
        ProjectState.GeneralParams.Ratio = 0.1F : ProjectState.GeneralParams.Damping = 0.1F
        Dim closer As New MessageBoxCloser
        closer.Start()
        StressCalculator.Tensioni_B(2, 2, 100, 0, 0, 0, False, False, 0.5)
        closer.Stop()
        Assert.Empty(closer.Boxes)
        Assert.True(UBound(ProjectState.Points) > 32767)
        ' The bulb pane shows the vertical load of the combination picked.
        ReDim Preserve ProjectState.Layers(2)
        ProjectState.Layers(2) = ProjectState.Layers(1)
        ProjectState.Layers(2).Parameters.Length = 1500
        Using pane As New BulbSettingsControl
            pane.LoadDati()
            pane.CmbCombination.SelectedIndex = 1
            Assert.Equal(1500.0, CDbl(pane.TxtResult.Text), 3)
            ' On its host the pane offers percentages of the footing's length; picking one computes with it.
            Dim host As New Form
            host.Controls.Add(pane)
            closer.Start()
            host.Show()
            pane.CmbFoundationPercent.SelectedIndex = 4
            Assert.Equal(50.0F, ProjectState.GeneralParams.FoundationPercent)
            ' Lengths and cover typed with a decimal comma keep their decimals (stored as whole numbers).
            pane.TxtForceX.Text = "2,6" : pane.TxtCover.Text = "2,6"
            ' A load below the ground's weight leaves no bulbs, and OK with bulbs ticked says why.
            pane.TxtResult.Text = "0.01" : pane.ChkBulbVoltage.Checked = True
            pane.BtnOk.PerformClick()
            closer.Stop()
            host.Close()
            Assert.Equal({3S, 3S}, {ProjectState.GeneralParams.LateralMargin, CShort(ProjectState.GeneralParams.Mode)})
            Assert.False(FoundationAnalysis.UseGroundwater)
            Assert.Single(closer.Boxes.Where(Function(b) b.Contains("bulbs out")))
        End Using
    End Sub
End Class
