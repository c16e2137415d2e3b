Imports LoadCap
Imports Xunit

Public Class SettlementJobTests

    Private Shared Sub Near(expected As Double, actual As Double, Optional relative As Double = 0.0005)
        Assert.True(Math.Abs(expected - actual) <= relative * Math.Abs(expected) + 0.000001, "expected " & expected & ", got " & actual)
    End Sub

    ' Boussinesq (Newmark/Fadum) factor under the corner of an m·z × n·z rectangle.
    Private Shared Function Newmark(m As Double, n As Double) As Double
        Dim c1 = m * m + n * n + 1, c2 = (m * n) ^ 2
        Return (2 * m * n * Math.Sqrt(c1) / (c1 + c2) * (c1 + 1) / c1 + Math.Atan2(2 * m * n * Math.Sqrt(c1), c1 - c2)) / (4 * Math.PI)
    End Function

    ' A square footing B = L = 2 m in SI units on the given layers (thickness, γ, oedometric modulus).
    Private Shared Sub Project(d As Single, ParamArray layers As Single()())
        ProjectState.UserUnit = ProjectState.UnitUserE.SiUnits
        ProjectState.SetConversione()
        ReDim ProjectState.Layers(0)
        FoundationAnalysis.Project.B = 2
        FoundationAnalysis.Project.l = 2
        FoundationAnalysis.Project.D = d
        FoundationAnalysis.Project.StressMethod = 1
        FoundationAnalysis.Project.SettlementTime = 0
        FoundationAnalysis.Parameters.BlindingOverhang = 0
        SoilData.FoundationLayer.WaterDepth = 100
        FoundationAnalysis.LayerCount = CShort(layers.Length)
        ReDim SoilData.Layer(layers.Length)
        For i As Integer = 1 To layers.Length
            SoilData.Layer(i).Thickness = layers(i - 1)(0)
            SoilData.Layer(i).UnitWeight = layers(i - 1)(1)
            SoilData.Layer(i).OedometricModulus = layers(i - 1)(2)
            SoilData.Layer(i).CompressibilityMode = 1
            SoilData.Layer(i).PoissonRatio = 0.3
            SoilData.Layer(i).FrictionAngle = 30
        Next
        FoundationAnalysis.CalcStrat()
    End Sub

    <Fact>
    Public Sub ElasticSettlementOfASquareFootingAgainstTheFormula()
        Project(1, New Single() {10, 18, 0})
        ProjectState.Foundation.Footing = Nothing
        Using f As New SettlementForm()
            f.Show()
            f.PressureTextBox.Text = "150"
            f.ModulusTextBox.Text = "20000"
            f.RatioComboBox.Text = "0.3"
            f.LoadTextBox.Text = "5"
            f.DepthTextBox.Text = "100"
            f.CalculateButton.PerformClick()
            ' s = q·B·(1 − ν²)/E·Is·IF·1000 mm; D = 1 so the net pressure is 150 − γ·D = 150 − 18 = 132;
            ' Fox's factor IF = 0.776 (table, D/B = 0.5, L = B, ν < 0.4). Centre: 4 corner rectangles 1 × 1, Is(1, 2H/B = 5);
            ' edge box: the whole 2 × 2, Is(1, H/B = 2.5).
            Dim centre = 4 * 132 * 1 * 0.91 / 20000 * LoadcapCoreTests.Steinbrenner(1, 5, 0.3) * 0.776 * 1000
            Dim edge = 132 * 2 * 0.91 / 20000 * LoadcapCoreTests.Steinbrenner(1, 2.5, 0.3) * 0.776 * 1000
            Near(centre, ProjectState.Foundation.Footing.Depth)
            Near(edge, ProjectState.Foundation.Footing.Eccentricity)
            Near(Math.Round(centre, 2), AppUtilities.ValR(f._resultLowerTextBox2.Text), 0.001)
            Near(Math.Round(edge, 2), AppUtilities.ValR(f._resultUpperTextBox2.Text), 0.001)
            f.Close()
        End Using
    End Sub

    ' The pressure box follows the chosen combination: only those of type 1 are listed ("NV<n>; name; P= …").
    <Fact>
    Public Sub PressureOfTheChosenCombination()
        Project(1, New Single() {10, 18, 0})
        ReDim ProjectState.Layers(3)
        For i As Integer = 1 To 3
            ProjectState.Layers(i).Parameters.Kh = If(i = 1, 0S, 1S)
            ProjectState.Layers(i).Parameters.Ratio = 100 * i
        Next
        ProjectState.Foundation.Count = 0
        Using f As New SettlementForm()
            f.Show()
            Assert.Equal(200.0F, AppUtilities.ValR(f.PressureTextBox.Text))
            f.CombinationComboBox.SelectedIndex = 1
            Assert.Equal(300.0F, AppUtilities.ValR(f.PressureTextBox.Text))
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub OedometricSettlementOfTwoClayLayersAtTheCentre()
        ' Clay 2 m (γ 18, M 5000) over clay 4 m (γ 19, M 8000); footing base at D = 1, q = 150.
        Project(1, New Single() {2, 18, 5000}, New Single() {4, 19, 8000})
        FoundationAnalysis.ConsolidationGrade = 1
        Dim total As Double = 0
        Dim q As Single = 150, b As Single = 2, l As Single = 2, d As Single = 1, x As Single = 1, y As Single = 1
        Dim mid As Single = 0
        For j As Integer = 1 To 2
            mid += SoilData.Layer(j).Thickness
            Dim depth As Single = mid - SoilData.Layer(j).Thickness * 0.5F
            Dim dsig, sv As Single
            SettlementModule.Cedimento_Edometrico(q, depth, b, d, l, dsig, 0, 0, x, y, sv)
            total += FoundationAnalysis.Settlement.SettlementOedometric
        Next
        ' By hand: net pressure 150 − 18·1 = 132.
        ' Layer 1, the part below the base (1 m) at z = 0.5 below it: σ'v = 18·1.5 = 27, Δσ = 132·4·I(2, 2).
        Dim ds1 = 132 * 4 * Newmark(2, 2)
        Dim s1 = 1 * (27 + ds1) / (0.435 * 5000) * Math.Log10((27 + ds1) / 27)
        ' Layer 2, 4 m at its middle, z = 3 below the base: σ'v = 36 + 19·2 = 74, Δσ = 132·4·I(1/3, 1/3).
        Dim ds2 = 132 * 4 * Newmark(1 / 3, 1 / 3)
        Dim s2 = 4 * (74 + ds2) / (0.435 * 8000) * Math.Log10((74 + ds2) / 74)
        ' SettlementOedometric is in centimetres
        Near((s1 + s2) * 100, total, 0.001)
        ' The elastic method with no time given (SettlementTime 0) adds no creep.
        FoundationAnalysis.ConsolidationGrade = 2
        Dim dsig2, sv2 As Single
        SettlementModule.Cedimento_Edometrico(q, 1, b, d, l, dsig2, 0, 0, x, y, sv2)
        Assert.Equal(0.0F, FoundationAnalysis.Settlement.SettlementCreep)
        Assert.Equal(FoundationAnalysis.Settlement.SettlementOedometric, FoundationAnalysis.Settlement.SettlementFinal)
    End Sub

    <Fact>
    Public Sub ReinforcementTableFirstRow()
        Project(1, New Single() {10, 18, 10000})
        ReDim FoundationAnalysis.Profile.bwl(4)
        ReDim FoundationAnalysis.Profile.YCoordinates(4)
        ProjectState.Foundation.Length = 150
        ReinforcementModule.CurrentData.dhn = 3
        ReinforcementModule.CurrentData.dho = 0.5
        ReinforcementModule.CurrentData.dhp = 0.5
        ReinforcementModule.CurrentData.ElasticModulus = 500
        ReinforcementModule.ReinforceCalcle()
        Dim row = ReinforcementModule.CurrentData.dia
        Assert.True(row.GetUpperBound(0) >= 1)
        Assert.Equal(1.0F, row(1, 1))
        Assert.Equal(0.5F, row(1, 2))
        ' Δσ at 0.5 m below the base is part of the net pressure 150 − 18 = 132
        Assert.InRange(row(1, 3), 0.001F, 132.0F)
        ' σ'v at 1.5 m = 27; settlement Δσ·1.5/M (the layer from its top down to the row)
        Near(27, row(1, 4))
        Near(row(1, 3) * 1.5 / 10000, row(1, 5))
        ' stretch of the sagging row: (2·√(s² + 0.25²) + B − (B + 0.25))/(B + 0.25); force 500·2·stretch
        Dim diag = Math.Sqrt(row(1, 5) ^ 2 + 0.25 ^ 2)
        Near((2 * diag + 2 - 2.25) / 2.25, row(1, 6))
        Near(2 * row(1, 6), row(1, 7))
        Near(500 * row(1, 7), row(1, 9))
    End Sub
End Class
