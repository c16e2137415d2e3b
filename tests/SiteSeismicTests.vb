Imports System.IO
Imports System.Reflection
Imports LoadCap
Imports Xunit

' The site and seismic jobs through the program's own forms and modules: liquefaction (LiquefactionForm), post-seismic
' settlement (PostSeismicSettlementForm), the seismic check table (SismicaForm), the general data's Confirm and the
' regulation's partial factors (GeneralDataForm over Dormeto.Standard.Geo.Reader).
Public Class SiteSeismicTests

    ' Three sandy layers 2, 3 and 5 m thick (bottoms at 2, 5 and 10 m), gamma 18 and gamma sat 20 kN/m3, SPT blows
    ' 10, 15 and 20, Dr class 5 (no cnr increment); footing 2 m wide at 1 m; water table at 2 m; ag = 0.25 g.
    ' The ninth-field curve data of each layer (pp;sp;al;Pw;parpost;tdin;dr;Angl;Tipo) feed the post-seismic job.
    Private Shared Sub SandyProfile()
        ProjectState.SetConversione()
        ProjectState.UserUnit = ProjectState.UnitUserE.SiUnits
        FoundationAnalysis.Project.B = 2
        FoundationAnalysis.Project.l = 2
        FoundationAnalysis.Project.D = 1
        FoundationAnalysis.Project.PeakGroundAcceleration = 0.25
        FoundationAnalysis.LayerCount = 3
        ReDim Global.SoilData.Layer(3)
        Dim thickness() As Single = {0, 2, 3, 5}
        Dim blows() As Short = {0, 10, 15, 20}
        For i As Integer = 1 To 3
            With Global.SoilData.Layer(i)
                .Thickness = thickness(i)
                .UnitWeight = 18
                .SaturatedUnitWeight = 20
                .FrictionAngle = 32
                .SptBlows = blows(i)
                .AdhesionFactor = 5
                .SoilType = 2
                .Description = "1;60;0;100;0.1;-1;" & blows(i) & ";0;0"
            End With
        Next
        Global.SoilData.FoundationLayer.WaterDepth = 2
        ReDim SeismicModule.Layers(0)
    End Sub

    <Fact>
    Public Sub LiquefactionOfAThreeLayerSandyProfile()
        SandyProfile()
        Using f As New LiquefactionForm
            f.Show()
            Application.DoEvents()
            Dim r = LiquefactionCalculator.Layers
            Assert.Equal(3, UBound(r))

            ' Layer 2 by hand, at its bottom z = 5 m: sigma v = 18 x 2 + 20 x 3 = 96 kPa, u = 9.807 x 3 = 29.421 kPa,
            ' sigma'v = 66.579 kPa; in the method's units (x 0.10197) 9.78912 and 6.78906.
            ' qc1 = 1.7 / (0.678906 + 0.7) x 15 = 18.4929; tau = 0.65 x 0.25 x (9.78912 / 6.78906) x (1 - 0.015 x 5) = 0.21673;
            ' CRR = 0.26 x (0.16 x sqrt(18.4929) + (0.21 x sqrt(18.4929))^14) = 0.26 x (0.68805 + 0.23993) = 0.24128;
            ' FS = 0.24128 / 0.21673 = 1.1133, between 1 and 1.25.
            Assert.Equal(5.0F, r(2).Depth)
            Assert.Equal(9.78912, r(2).EffectiveStress, 3)
            Assert.Equal(6.78906, r(2).PressureHead, 3)
            Assert.Equal(18.4929, r(2).MagnitudeScaling, 3)
            Assert.Equal(0.21673, r(2).CyclicStressRatio, 4)
            Assert.Equal(0.24128, r(2).CyclicResistance, 4)
            Assert.Equal(1.1133, r(2).SafetyFactor, 3)
            Assert.Equal(HelpModule.LookupTranslation(810, ""), r(2).Message)

            ' Layer 1 (bottom at the water table, FS 1.19, counted as not liquefiable) and layer 3 (FS 0.98).
            Assert.Equal(1.1927, r(1).SafetyFactor, 3)
            Assert.Equal(HelpModule.LookupTranslation(809, ""), r(1).Message)
            Assert.Equal(0.9806, r(3).SafetyFactor, 3)
            Assert.Equal(HelpModule.LookupTranslation(811, ""), r(3).Message)

            ' The form's table: one row per layer, stresses back in kPa (x 9.80665) for SI units.
            Assert.Equal("2", CStr(f.ResultGrid(2, 1)))
            Assert.Equal(96.0, CDbl(f.ResultGrid(2, 5)), 1)
            Assert.Equal(1.11, CDbl(f.ResultGrid(2, 9)), 2)
            Assert.Equal(r(3).Message, CStr(f.ResultGrid(3, 10)))
            ' In imperial units the report's stresses take the table's factor (x 0.14223), not 0.
            ProjectState.UserUnit = ProjectState.UnitUserE.S_IMPERIALE
            ReportHelpers.ReportPrinter = New Dormeto.Report.ClassPrintReport
            Dim tx As TXTextControl.TextControl = ReportHelpers.ReportPrinter.getTxTextControl
            ReportPrinter.Stampa_Liquefazione(tx, 0, 0)
            Dim table As TXTextControl.Table = tx.Tables.Cast(Of TXTextControl.Table)().Last()
            Assert.Equal(Format$(r(2).EffectiveStress * 0.14223, StringTable.erp(73904)), table.Cells.GetItem(3, 5).Text)
        End Using
    End Sub

    <Fact>
    Public Sub PostSeismicSettlementOfTheSameProfile()
        SandyProfile()
        Using f As New PostSeismicSettlementForm
            f.Show()
            Application.DoEvents()
            Dim s = SeismicModule.Layers
            Assert.Equal(3, UBound(s))

            ' Layer 2 by hand (Tipo 0, sands): sigma'v = 66.579 kPa at its bottom gives N1 = 15 x sqrt(100 / 66.579) = 18.383;
            ' a = 0.25 x 9.806 = 2.4515, a/g = 0.24990 reads 0.5 - 1.5 x 0.04990 = 0.42515 in the reduction table,
            ' x Pw 100 = 42.515; mid-depth 3.5 m: cyclic stress = 0.24990 x 15 x 3.5 x (1 - 0.015 x 3.5) / 42.515 = 0.2924,
            ' capped at 0.08; strain = 1.5 x exp(-0.369 x sqrt(18.383)) x 0.08 = 0.024665; x 3 m = 0.073994 m.
            Assert.Equal(18.383, s(2).Coefficient, 2)
            Assert.Equal(3.5, s(2).Depth, 4)
            Assert.Equal(0.024665, s(2).Settlement, 5)
            Assert.Equal(0.073994, s(2).Correction, 4)

            ' Per-layer settlements in mm and their total in the row below the layers.
            Dim total As Double = 0
            For i As Integer = 1 To 3
                Assert.True(s(i).Correction > 0)
                Assert.Equal(s(i).Correction * 1000.0, CDbl(f.Grid(i, 13)), 2)
                total += s(i).Correction
            Next
            Assert.Equal(total * 1000.0, CDbl(f.Grid(4, 13)), 1)
        End Using
        ' A type 1 layer with no blow count gets the message that it can't be computed, not an infinite settlement.
        FoundationAnalysis.State.EarthquakeMagnitude = 5
        Dim silt As New SeismicModule.LayerData With {.Category = 1, .Stress = 2.4515, .Modulus = 100, .Pressure = 15, .Depth = 3.5}
        SeismicModule.CalcoloDeformazionePostSismica(silt, 1)
        Assert.Equal(0.0, CDbl(silt.Settlement))
        Assert.Equal(HelpModule.LookupTranslation(1099, StringTable.erp(17532)) & StringTable.erp(19852), silt.Result)
        ' A layer that fails the liquefaction check (here a clay, type 1) gets no safety factor, not the layer above's.
        Global.SoilData.Layer(3).SoilType = 1
        Dim stress() As Single = Nothing, safety() As Single = Nothing
        LiquefactionCalculator.METODO_CNR(stress, safety)
        Assert.True(safety(2) > 0)
        Assert.Equal(0.0F, safety(3))
        Assert.Equal("", LiquefactionCalculator.Layers(3).Message)
    End Sub

    <Fact>
    Public Sub SeismicTableValidatesOneGoodAndOneOutOfRangeRow()
        ReDim FoundationAnalysis.LoadCases(0)
        ReDim FoundationAnalysis.LoadCases(0).Strata(0)
        Using f As New SismicaForm
            ' The grid's column layout is the hidden string erp(10763), so the grid keeps its default ten columns; the
            ' test gives it the columns the form's code uses (1 to 11 and the verdict in 12).
            f.DataGrid.Cols.Count = 13
            f.Show()
            Application.DoEvents()
            ' columns: 4 gamma sat (10-29), 5 load, 7 phi (6-60), 8 ast (3-60), 9 and 10 limit loads (1-10000)
            Dim good() As String = {"", "C1", "1", "2", "19", "100", "", "30", "10", "500", "400", "5"}
            Dim bad() As String = {"", "C2", "1", "2", "35", "20000", "", "70", "2", "0", "20000", "5"}
            For c As Integer = 1 To 11
                f.DataGrid(1, c) = good(c)
                f.DataGrid(2, c) = bad(c)
            Next
            f.Validazione(1)
            ' The mouse over the grid outside every cell leaves the tooltip as it is.
            GetType(Control).GetMethod("OnMouseMove", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.DataGrid, {New MouseEventArgs(MouseButtons.None, 0, -10, -10, 0)})
            Assert.Equal(-1, f.DataGrid.MouseRow)
            f.Validazione(2)
            Assert.Equal(StringTable.erp(26490), CStr(f.DataGrid(1, 12)))
            Assert.Equal(StringTable.erp(30874) & StringTable.erp(31003) & StringTable.erp(31130) & StringTable.erp(26209) &
                         StringTable.erp(26320) & StringTable.erp(26260), CStr(f.DataGrid(2, 12)))
        End Using
        ' On load the first row takes the element of least limit pressure of each type: of type 1, 5.7 (ratio 100), not 5.9.
        ReDim FoundationAnalysis.LoadCases(3)
        Dim pressures() As Single = {0, 100, 5.7F, 5.9F}
        For c As Integer = 1 To 3
            ReDim FoundationAnalysis.LoadCases(c).Strata(1)
            FoundationAnalysis.LoadCases(c).Index = If(c = 1, 2, 1)
            FoundationAnalysis.LoadCases(c).Strata(1).LimitState.LimitPressure = pressures(c)
            FoundationAnalysis.LoadCases(c).Strata(1).LimitState.byw = 1000000 * (c - 1)
        Next
        Using f As New SismicaForm
            f.DataGrid.Cols.Count = 13
            f.Show()
            Application.DoEvents()
            Assert.Equal(Format(100, StringTable.erp(30932)), CStr(f.DataGrid(1, 11)))
        End Using
    End Sub

    Private Shared Sub EmptyProjectForGeneralData()
        ProjectState.Factors.Inizialized()
        FoundationAnalysis.Project.GroundType = 1
        FoundationAnalysis.State.SeismicAnalysisType = 0
        FoundationAnalysis.State.NgammaReducedPhi = 0
        FoundationAnalysis.State.UnitDepthFactors = 1
        FoundationAnalysis.CaseCode = 0
        SeismicParameters.WorkingRecord.Latitude = 0
        SeismicParameters.WorkingRecord.Longitude = 0
    End Sub

    <Fact>
    Public Sub GeneralDataConfirmStoresCoordinatesAndCoefficients()
        EmptyProjectForGeneralData()
        Using f As New GeneralDataForm
            f.Show()
            Application.DoEvents()
            f.ZoneBox.Text = "Via Roma 1, Siena"
            f.LatitudeBox.Text = "43.3186"
            f.LongitudeBox.Text = "11.3306"
            f.ReferenceValueBox.Text = "0.25"
            f.SecondFactorBox.Text = "0.06"
            f.ThirdFactorBox.Text = "0.03"
            f.SiteClassCombo.SelectedIndex = 1
            f.ConfirmButton.PerformClick()
        End Using
        Assert.Equal("Via Roma 1, Siena", SeismicParameters.WorkingRecord.ckl)
        Assert.Equal(43.3186, SeismicParameters.WorkingRecord.Latitude, 4)
        Assert.Equal(11.3306, SeismicParameters.WorkingRecord.Longitude, 4)
        Assert.Equal(0.25F, FoundationAnalysis.Project.PeakGroundAcceleration)
        Assert.Equal(0.06, SeismicParameters.WorkingRecord.HorizontalSeismicCoefficient, 5)
        Assert.Equal(0.03, SeismicParameters.WorkingRecord.VerticalSeismicCoefficient, 5)
        Assert.Equal(2, CInt(FoundationAnalysis.Project.GroundType))
    End Sub

    <Fact>
    Public Sub RegulationPartialFactorsAreCopiedIntoTheProjectFactors()
        EmptyProjectForGeneralData()
        ' start from zeros, so that every copied factor shows
        ReDim ProjectState.Factors.StepFactors(2)
        ReDim ProjectState.Factors.ResistanceFactors(4)
        Dim folder As String = Path.Combine(Path.GetTempPath(), "loadcap-site-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data", "TEST.csv"), Path.Combine(folder, "TEST.csv"))
        Using f As New GeneralDataForm
            ' The form opens its reader on StartupPath & a hidden folder name; the test hands it one on the test folder
            ' and lists the standard under its own name (the combo's hidden item format is left out).
            GetType(GeneralDataForm).GetField("sistemaSismico", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(f, New Dormeto.Standard.Geo.Reader(folder))
            f.StandardCombo.Items.Add("TEST")
            f.StandardCombo.SelectedIndex = 0
        End Using
        Dim k = ProjectState.Factors
        Assert.Equal("TEST", k.StandardName)
        Assert.Equal(0, k.StandardIndex)
        Assert.Equal("GEO_M", ProjectState.NormativeCode.GM_M.Codice)
        ' GEO_M: G 1/1, FI 1/1.25, C 1/1.25, CU 1/1.4
        Assert.Equal({1.0F, 1.0F}, {k.StepFactors(1).Ground, k.StepFactors(2).Ground})
        Assert.Equal({1.0F, 1.25F}, {k.StepFactors(1).Seismic, k.StepFactors(2).Seismic})
        Assert.Equal({1.0F, 1.25F}, {k.StepFactors(1).Cohesion, k.StepFactors(2).Cohesion})
        Assert.Equal({1.0F, 1.4F}, {k.StepFactors(1).Load, k.StepFactors(2).Load})
        ' GR_SF: BC R1..R4 = 1|1.2, 1.8|1.8, 2.3|2.3, 1|1; SLID R1..R4 = 1, 1.1, 1.1, 1
        Assert.Equal({1.0F, 1.2F}, {k.ResistanceFactors(1).First.cwj, k.ResistanceFactors(1).First.cwk})
        Assert.Equal({1.8F, 1.8F}, {k.ResistanceFactors(2).First.cwj, k.ResistanceFactors(2).First.cwk})
        Assert.Equal({2.3F, 2.3F}, {k.ResistanceFactors(3).First.cwj, k.ResistanceFactors(3).First.cwk})
        Assert.Equal({1.0F, 1.0F}, {k.ResistanceFactors(4).First.cwj, k.ResistanceFactors(4).First.cwk})
        Assert.Equal({1.0F, 1.0F}, {k.ResistanceFactors(1).Second.cwj, k.ResistanceFactors(1).Second.cwk})
        Assert.Equal({1.1F, 1.1F}, {k.ResistanceFactors(2).Second.cwj, k.ResistanceFactors(2).Second.cwk})
        Assert.Equal({1.1F, 1.1F}, {k.ResistanceFactors(3).Second.cwj, k.ResistanceFactors(3).Second.cwk})
        Assert.Equal({1.0F, 1.0F}, {k.ResistanceFactors(4).Second.cwj, k.ResistanceFactors(4).Second.cwk})
    End Sub
End Class
