' Plots the limit bearing pressure against foundation width for each enabled calculation method,
' as a borderless child window of the main MDI form. On load it fills in default width and scale
' ranges in the shared project state, builds the scale list and the right-click menu, then
' triggers the first redraw. Each redraw reads the selected list value, converts it to internal
' length units and dispatches on the project's ground type to the soil or rock routine. Both
' routines overwrite the project's B with each width in the sweep, run the bearing-capacity
' methods, store x/y column pairs in one table, restore B, and pass each pair to AddSeries.
Imports C1.Chart
Imports Dormeto.Translation

Friend Class GraphForm2
    Inherits System.Windows.Forms.Form
    Dim L_mw As Single
    ''' <summary>
    ''' Number of width steps in the sweep, (WidthMax - WidthMin) / WidthStep, set in Load; it sizes
    ''' the result table in both graph routines, and a value of zero or less blocks every redraw.
    ''' </summary>
    Dim L_Ew As Single
    ''' <summary>
    ''' Selected list value converted back to internal length units; it is passed as the c argument
    ''' to every bearing-capacity call of the current redraw.
    ''' </summary>
    Dim Lc As Single

    Private Const FORM_ID As Short = 681
    Private strChartTitle As String
    ''' <summary>
    ''' One menu instance is shared by Chart.ContextMenuStrip and the right-button MouseUp handler,
    ''' so items added in Load appear in both places.
    ''' </summary>
    Private MnuChart As ContextMenuStrip = New ContextMenuStrip

    ''' <summary>
    ''' Series colours are picked by series order modulo the array length, so with five soil methods
    ''' the fifth series (index 4 mod 4 = 0) reuses Blue.
    ''' </summary>
    Private nColors() As System.Drawing.Color = {Color.Blue, Color.DarkGreen, Color.Brown, Color.BlueViolet}

    Public Sub New()
        InitializeComponent()
        ' Showing the main form first means the chart opens inside it; the KeyDown hook lets a
        ' value typed into the list be applied with Enter.
        Me.MdiParent = My.Forms.MDIForm1
        CType(My.Forms.MDIForm1, Form).Show()
        AddHandler ScaleBox.KeyDown, AddressOf CmbL_KeyDown
    End Sub

    ''' <summary>
    ''' Enter in the width list redraws the chart for the current selection.
    ''' </summary>
    Private Sub CmbL_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        ' KeyEventArgs derives from EventArgs, so it can be passed straight to the selection
        ' handler.
        If e.KeyCode = Keys.Enter Then CmbL_SelectedIndexChanged(sender, e)
    End Sub

    Private Sub CmbL_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ScaleBox.SelectedIndexChanged

        ' Same guard as in Load: without a positive step count there is no valid table size, so
        ' nothing is drawn.
        If L_Ew <= 0 Then
            MessageBox.Show(LookupTranslation(621, ""), "Warning", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Val reads only a period as the decimal point, so pSeparator is swapped for cSeparator
        ' first; multiplying by LengthFactor undoes the division used when the list was filled,
        ' e.g. list text "1.500" with factor 1 gives Lc = 1.5.
        Lc = Val(Replace(ScaleBox.Text, pSeparator, cSeparator)) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor

        ' The title is built once per redraw and reused as the chart header, the tab text and,
        ' after the first draw, the form caption.
        strChartTitle = LookupTranslation(627, "") & " - B=" & Format(Lc, "#.000") & ProjectState.UnitConversions(ProjectState.UserUnit).LengthUnit & " - D=" & Format(FoundationAnalysis.Project.D, "#.000") & ProjectState.UnitConversions(ProjectState.UserUnit).LengthUnit


        ' Ground type 1 selects the soil methods and 2 the rock methods; any other value only
        ' shows a warning and leaves the current chart as it is.
        If FoundationAnalysis.Project.GroundType = 1 Then
            Call GraphEarthB(L_mw, L_Ew, Lc)
        ElseIf FoundationAnalysis.Project.GroundType = 2 Then
            Call GraphRockB(L_mw, L_Ew, Lc)
        Else
            MessageBox.Show(LookupTranslation(619, ""), "Warning", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        ' The tab is renamed only when the selected tab's Tag holds a form named FRM_GRAFICO2 in
        ' any letter case.
        If CType(CType(My.Forms.MDIForm1.DockingTabMain2.SelectedTab, TabPage).Tag, Form).Name.ToUpper = "FRM_GRAFICO2" Then
            My.Forms.MDIForm1.DockingTabMain2.SelectedTab.Text = strChartTitle
        End If

    End Sub

    Public Sub ResetCommandBars()

    End Sub

    ''' <summary>
    ''' Menu items carry their translation id in Tag, set in Load, and that id chooses the action;
    ''' items without a Tag or with an unknown id do nothing.
    ''' </summary>
    Public Sub mnuClick(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not IsNothing(sender.Tag) Then
            Select Case CInt(sender.Tag)
                Case 215 : ChartHelpers.ChartCopy(Chart)
                Case 158 : ChartHelpers.ChartPrintPreview(Chart)
                Case 352 : Me.Close()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Order matters here: defaults must be in place before L_Ew is derived, the list must be
    ''' filled before the first redraw, and the caption is taken from strChartTitle, which only that
    ''' redraw sets.
    ''' </summary>
    Private Sub frm_Grafico2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Call WindowCommands.SyncWindowIcon(Me)

        ' Lays the demo overlay over the form unless registration reports the full version.
        LoadCap.DormetoTrial.DemoOverlay.Cover(Me, Not (LoadCap.ClassRegistrazione.VersioneGPA_WP() = LoadCap.ClassRegistrazione.EVersion.FULL), ClassTranslate.Translate().CurrentLanguage)

        ' The label's Tag holds the translation id of its own text.
        TitleLabel.Text = LookupTranslation(TitleLabel.Tag, "")

        Dim itmCopy As New ToolStripMenuItem With {.Text = LookupTranslation(215, ""), .Name = "CopyimageFrmImage", .Tag = 215}
        Dim itmPrint As New ToolStripMenuItem With {.Text = "Anteprima di stampa tabella", .Name = "Anteprima", .Tag = 158}
        Dim itmClose As New ToolStripMenuItem With {.Text = LookupTranslation(352, ""), .Name = "frmClose", .Tag = 352}

        AddHandler itmCopy.Click, AddressOf mnuClick
        AddHandler itmPrint.Click, AddressOf mnuClick
        AddHandler itmClose.Click, AddressOf mnuClick

        With MnuChart
            .Items.Add(itmCopy)
            .Items.Add(itmPrint)
            .Items.Add(New ToolStripSeparator)
            .Items.Add(itmClose)
        End With

        Chart.ContextMenuStrip = MnuChart

        ' Defaults are written back into the shared parameters, so other code sees them too; only
        ' a WidthMin of exactly zero is replaced, a negative one is kept.
        If ProjectState.GeneralParams.WidthMax <= 0 Then ProjectState.GeneralParams.WidthMax = 4
        If ProjectState.GeneralParams.WidthMin = 0 Then ProjectState.GeneralParams.WidthMin = 0.1
        If ProjectState.GeneralParams.WidthStep = 0 Then
            ' A zero step becomes a quarter of the range, e.g. Max 4 and Min 0.1 give a step of
            ' 0.975 and so four intervals; if Max equals Min the step is still zero and the fixed
            ' range 1 to 8 by 0.5 is used.
            ProjectState.GeneralParams.WidthStep = (ProjectState.GeneralParams.WidthMax - ProjectState.GeneralParams.WidthMin) / 4
            If ProjectState.GeneralParams.WidthStep = 0 Then ProjectState.GeneralParams.WidthMax = 8 : ProjectState.GeneralParams.WidthMin = 1 : ProjectState.GeneralParams.WidthStep = 0.5
        End If
        ' Worked example: (4 - 0.1) / 0.975 = 4 steps; with the fallback range, (8 - 1) / 0.5 = 14
        ' steps.
        L_mw = 0 : L_Ew = (ProjectState.GeneralParams.WidthMax - ProjectState.GeneralParams.WidthMin) / ProjectState.GeneralParams.WidthStep
        If L_Ew <= 0 Then MessageBox.Show(LookupTranslation(621, ""), "Warning", MessageBoxButtons.OK, MessageBoxIcon.Information) : Exit Sub

        ' An empty or reversed scale range is replaced by 1 to 5 in steps of 0.2.
        If ProjectState.Limits.ScaleEnd - ProjectState.Limits.ScaleStart <= 0 Then ProjectState.Limits.ScaleEnd = 5 : ProjectState.Limits.ScaleStart = 1 : ProjectState.Limits.ScaleStep = 0.2
        ScaleBox.Items.Clear()
        For X As Single = ProjectState.Limits.ScaleStart To ProjectState.Limits.ScaleEnd Step ProjectState.Limits.ScaleStep
            ' Entries are divided by LengthFactor so the list shows user units; the selection
            ' handler multiplies the value back.
            ScaleBox.Items.Add(Format((X) / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor, "#0.000"))
        Next
        ' The explicit call right after selecting the first entry makes sure the chart is drawn
        ' once on load.
        ScaleBox.Text = ScaleBox.Items(0)
        Call CmbL_SelectedIndexChanged(ScaleBox, New System.EventArgs)

        ' Caption buttons and border are removed; the caption text is still set below from the
        ' chart title.
        Me.ControlBox = False
        Me.MinimizeBox = False
        Me.MaximizeBox = False
        Me.ControlBox = False
        Me.FormBorderStyle = FormBorderStyle.None
        Me.Text = strChartTitle.Trim
    End Sub

    Private Sub MSChart1_LostFocus()
        Me.Text = LookupTranslation(617, "")
    End Sub

    Private Sub MSChart1_MouseDown(ByRef Button As Short, ByRef Shift As Short, ByRef x As Single, ByRef y As Single)
    End Sub

    Private Sub MSChart1_PointSelected(ByRef Series As Short, ByRef DataPoint As Short, ByRef MouseFlags As Short, ByRef Cancel As Short)
        On Error Resume Next
    End Sub

    ''' <summary>
    ''' Soil routine: for each enabled option flag it runs one method across the width sweep and
    ''' stores widths and limit pressures in consecutive column pairs. b sets the table rows and c
    ''' is passed unchanged to every method call. Enabled methods take the next free pair, so
    ''' disabled ones leave no gap, e.g. only surcharge and water table on gives Terzaghi columns
    ''' 1–2 and Meyerhof columns 3–4.
    ''' </summary>
    Public Sub GraphEarthB(ByRef a As Object, ByRef b As Object, ByVal c As Single)
        Dim I As Short
        Dim L As Short
        Dim FsR(,) As Object
        Dim nSeries As Short
        Dim ii As Single
        Dim OldB As Single
        Dim GmonFS As Single
        Dim Lim As FoundationAnalysis.LimitStateResult
        Dim Dettagli() As Single = Nothing
        Dim Ris As LoadcapCore.BearingCapacitySoil.RisultatiStructure
        Dim VarTemp1 As Short
        Dim VarTemp2 As Short
        Dim VarTemp3 As Short
        Dim VarTemp4 As Short
        Dim VarTemp5 As Short
        Dim Azmolt As Short
        Dim LunMolt As Short
        Dim IfSer As Short
        Dim SottoSerie As Short
        Dim VarTemp7 As Short
        Dim SottoSerieAM As Short
        Dim VarTemp8 As Short
        Dim Sottoserievesic As Short
        Dim VarTemp9 As Short
        Dim SottoserieBrichHansen As Short
        Dim Title As String

        VarTemp1 = 0
        VarTemp2 = 0
        VarTemp4 = 0
        VarTemp5 = 0
        VarTemp3 = 0

        ' Flag-to-method mapping as used below: slope flag runs Hansen, surcharge runs Terzaghi,
        ' water table runs Meyerhof, seepage runs Vesic and inclination runs the Brinch-Hansen/EC8
        ' variant.
        If FoundationAnalysis.UseSlopeFlag = True Then
            VarTemp1 = 1
        End If

        If FoundationAnalysis.UseSurcharge = True Then
            VarTemp2 = 1
        End If

        If FoundationAnalysis.UseWaterTable = True Then
            VarTemp4 = 1
        End If

        If FoundationAnalysis.UseSeepage = True Then
            VarTemp5 = 1
        End If

        If FoundationAnalysis.UseInclination = True Then
            VarTemp3 = 1
        End If

        'calcolo il numero di serie
        nSeries = 2 * (VarTemp1 + VarTemp2 + VarTemp4 + VarTemp5 + VarTemp3)

        ' With no flag set there is nothing to plot, so a warning is shown and the chart is left
        ' untouched.
        If nSeries = 0 Then
            MessageBox.Show(LookupTranslation(628, ""), "E.P.T. - Warning", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Rows run 0 to b + 2 and columns 0 to nSeries; the loop fills rows from 1 and columns
        ' from 1, so row 0 and column 0 stay Nothing.
        ReDim FsR(b + 2, nSeries)
        ' B is saved so it can be restored after the sweep; the column indices start at zero
        ' because zero later means that a method did not run.
        L = 0 : OldB = FoundationAnalysis.Project.B : Azmolt = 0 : LunMolt = 0 : IfSer = 0 : SottoSerie = 0 : VarTemp7 = 0 : SottoSerieAM = 0 : VarTemp8 = 0 : Sottoserievesic = 0 : VarTemp9 = 0 : SottoserieBrichHansen = 0
        Ris = New LoadcapCore.BearingCapacitySoil.RisultatiStructure

        Dim nLayers As Short = UBound(SoilData.Layer)
        Dim Gam(nLayers) As Single
        Dim Fi(nLayers) As Single
        Dim dpth1(nLayers) As Single
        Dim e(nLayers) As Single
        Dim li(nLayers) As Single
        Dim Qlimqs(nLayers) As Single

        ' Layer arrays are filled from index 1, leaving index 0 at zero; only Gam, Fi and dpth1
        ' are passed on below.
        For I = 1 To nLayers
            Gam(I) = SoilData.Layer(I).Thickness
            Fi(I) = SoilData.Layer(I).UnitWeight
            dpth1(I) = SoilData.Layer(I).SaturatedUnitWeight
            e(I) = SoilData.Layer(I).FrictionAngle
            li(I) = SoilData.Layer(I).Cohesion
            Qlimqs(I) = SoilData.Layer(I).UndrainedCohesion
        Next I

        'intestazione
        Title = LookupTranslation(638, "")

        ' Single-precision sweep from WidthMin towards WidthMax; each pass is one table row.
        For ii = ProjectState.GeneralParams.WidthMin To ProjectState.GeneralParams.WidthMax Step ProjectState.GeneralParams.WidthStep

            ' The methods and CalcStrat read the width from the shared project, which is why B is
            ' overwritten here and restored after the loop.
            FoundationAnalysis.Project.B = ii
            ' GmonFS and the values derived by CalcStrat are recomputed for every width before any
            ' method runs.
            GmonFS = ProjectState.BearingSoil.Term_GammaD(FoundationAnalysis.Project.DrainageType, FoundationAnalysis.LayerCount, FoundationAnalysis.Project.EmbedmentType, FoundationAnalysis.Project.EmbedmentHeight, SoilData.FoundationLayer.WaterDepth, FoundationAnalysis.Project.D, Gam, Fi, dpth1)

            Call FoundationAnalysis.CalcStrat()

            ' Row index starts at 1, so a sweep with five widths fills rows 1 to 5.
            L = L + 1
            'se è attivo il metodo di Hansen
            If VarTemp1 = 1 Then
                Azmolt = 1 : LunMolt = 2
                ' x is stored in user units, the width divided by LengthFactor, e.g. 2.0 internal
                ' with factor 1 stays 2.0.
                FsR(L, Azmolt) = (ii / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor)
                Call ProjectState.BearingSoil.A_Hansen(GmonFS, FoundationAnalysis.Project.FoundationTypology, FoundationAnalysis.State.NgammaReducedPhi, FoundationAnalysis.DrainedCondition, FoundationAnalysis.CaseCode, FoundationAnalysis.State.SeismicKv, FoundationAnalysis.State.SeismicAnalysisType, FoundationAnalysis.State.SeismicKh, FoundationAnalysis.Project.DrainageType, FoundationAnalysis.MinOffsetRight, FoundationAnalysis.State.UnitDepthFactors, Title, FoundationAnalysis.EffectiveWidth, FoundationAnalysis.Project.GroundInclination, FoundationAnalysis.BearingPressure, FoundationAnalysis.IsShallow, FoundationAnalysis.UseTerzaghiCorrection, SoilData.FoundationLayer.Cohesion, SoilData.FoundationLayer.FrictionAngle, FoundationAnalysis.Project.bxn, 0, 0, 0, 0, FoundationAnalysis.Project.BaseInclination, FoundationAnalysis.Project.B, c, FoundationAnalysis.Project.D, Ris, Dettagli)
                ' LimiteConvert turns the method's result structure into a limit-state result; its
                ' pressure is divided by PressureFactor into user units.
                Lim = FoundationAnalysis.LimiteConvert(Ris)
                FsR(L, LunMolt) = (Lim.LimitPressure / ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor)
            End If
            'se è attivo il metodo di Terzaghi
            If VarTemp2 = 1 Then
                ' This pair starts right after the previous method's y column, which is still 0
                ' when Hansen is off, so Terzaghi then takes columns 1 and 2.
                IfSer = LunMolt + 1 : SottoSerie = IfSer + 1
                FsR(L, IfSer) = (ii / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor)
                Call ProjectState.BearingSoil.A_Terzaghi(GmonFS,
                    FoundationAnalysis.EffectiveWidth,
                    FoundationAnalysis.Project.GroundInclination,
                    FoundationAnalysis.Project.FoundationTypology,
                    FoundationAnalysis.MinOffsetRight,
                    FoundationAnalysis.IsShallow,
                    FoundationAnalysis.UseTerzaghiCorrection,
                    FoundationAnalysis.State.SeismicAnalysisType,
                    FoundationAnalysis.DrainedCondition,
                    FoundationAnalysis.CaseCode,
                    FoundationAnalysis.State.SeismicKh,
                    FoundationAnalysis.State.SeismicKv,
                    FoundationAnalysis.Project.DrainageType,
                    SoilData.FoundationLayer.Cohesion,
                    SoilData.FoundationLayer.FrictionAngle,
                    FoundationAnalysis.Project.B,
                    FoundationAnalysis.BearingPressure,
                    FoundationAnalysis.Project.D,
                    c,
                    FoundationAnalysis.Project.bxn,
                    Ris, Dettagli)
                Lim = FoundationAnalysis.LimiteConvert(Ris)
                FsR(L, SottoSerie) = (Lim.LimitPressure / ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor)
            End If
            'se è attivo il metodo di Meyerhof
            If VarTemp4 = 1 Then
                VarTemp7 = SottoSerie + 1 : SottoSerieAM = VarTemp7 + 1
                FsR(L, VarTemp7) = (ii / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor)
                Call ProjectState.BearingSoil.A_Meyerhof(GmonFS, FoundationAnalysis.Project.GroundInclination, FoundationAnalysis.Project.FoundationTypology, FoundationAnalysis.State.NgammaReducedPhi, FoundationAnalysis.DrainedCondition, FoundationAnalysis.CaseCode, FoundationAnalysis.State.UnitDepthFactors, FoundationAnalysis.State.SeismicAnalysisType, FoundationAnalysis.State.SeismicKh, FoundationAnalysis.State.SeismicKv, FoundationAnalysis.Project.DrainageType, FoundationAnalysis.MinOffsetRight, FoundationAnalysis.EffectiveWidth, Title, FoundationAnalysis.IsShallow, FoundationAnalysis.UseTerzaghiCorrection, 0, 0, 0, 0, FoundationAnalysis.BearingPressure, SoilData.FoundationLayer.Cohesion, SoilData.FoundationLayer.FrictionAngle, FoundationAnalysis.Project.BaseInclination, FoundationAnalysis.Project.B, c, FoundationAnalysis.Project.D, Ris, Dettagli)
                Lim = FoundationAnalysis.LimiteConvert(Ris)
                FsR(L, SottoSerieAM) = (Lim.LimitPressure / ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor)
            End If
            'se è attivo il metodo di Vesic
            If VarTemp5 = 1 Then
                VarTemp8 = SottoSerieAM + 1 : Sottoserievesic = VarTemp8 + 1
                FsR(L, VarTemp8) = (ii / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor)
                Call ProjectState.BearingSoil.A_Vesic(GmonFS, FoundationAnalysis.Project.FoundationTypology, SoilData.FoundationLayer.ElasticModulus, SoilData.FoundationLayer.PoissonRatio, FoundationAnalysis.State.NgammaReducedPhi, FoundationAnalysis.State.SeismicAnalysisType, FoundationAnalysis.CaseCode, FoundationAnalysis.State.SeismicKv, FoundationAnalysis.State.SeismicKh, FoundationAnalysis.DrainedCondition, FoundationAnalysis.MinOffsetRight, FoundationAnalysis.State.UnitDepthFactors, FoundationAnalysis.EffectiveWidth, FoundationAnalysis.IsShallow, FoundationAnalysis.UseTerzaghiCorrection, FoundationAnalysis.Project.DrainageType, Title, FoundationAnalysis.Project.GroundInclination, FoundationAnalysis.BearingPressure, SoilData.FoundationLayer.Cohesion, SoilData.FoundationLayer.FrictionAngle, FoundationAnalysis.Project.bxn, 0, 0, 0, 0, FoundationAnalysis.Project.BaseInclination, FoundationAnalysis.Project.B, c, FoundationAnalysis.Project.D, Ris, Dettagli)
                Lim = FoundationAnalysis.LimiteConvert(Ris)
                FsR(L, Sottoserievesic) = (Lim.LimitPressure / ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor)
            End If
            'se è attivo il metodo di Brich Hansen che comprende ec8
            If VarTemp3 = 1 Then
                VarTemp9 = Sottoserievesic + 1 : SottoserieBrichHansen = VarTemp9 + 1
                FsR(L, VarTemp9) = (ii / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor)
                ' This call also takes the project's l value and one more trailing zero than the
                ' other methods.
                Call ProjectState.BearingSoil.A_Brich_Hansen_Ec8(GmonFS, FoundationAnalysis.DrainedCondition, FoundationAnalysis.CaseCode, FoundationAnalysis.EffectiveWidth, FoundationAnalysis.MinOffsetRight, FoundationAnalysis.Project.B, FoundationAnalysis.Project.l, FoundationAnalysis.State.NgammaReducedPhi, FoundationAnalysis.IsShallow, FoundationAnalysis.UseTerzaghiCorrection, FoundationAnalysis.Project.DrainageType, FoundationAnalysis.State.SeismicAnalysisType, FoundationAnalysis.State.SeismicKh, FoundationAnalysis.State.SeismicKv, FoundationAnalysis.Project.FoundationTypology, FoundationAnalysis.Project.GroundInclination, FoundationAnalysis.BearingPressure, FoundationAnalysis.State.UnitDepthFactors, SoilData.FoundationLayer.Cohesion, SoilData.FoundationLayer.FrictionAngle, FoundationAnalysis.Project.bxn, 0, 0, 0, 0, 0, FoundationAnalysis.Project.BaseInclination, FoundationAnalysis.Project.B, c, FoundationAnalysis.Project.D, Ris, Dettagli, 0)
                Lim = FoundationAnalysis.LimiteConvert(Ris)
                FsR(L, SottoserieBrichHansen) = (Lim.LimitPressure / ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor)
            End If

        Next ii

        ' Restores the width saved before the sweep so the rest of the program sees the user's B
        ' again.
        FoundationAnalysis.Project.B = OldB

        ' tmp counts the series added so far and selects each series colour.
        Dim tmp As Short = -1
        With Chart
            .ChartType = ChartType.Area
            ' Stacked areas draw each later series on top of the ones before it, so the height of
            ' a band shows that method's own value.
            .Stacking = Stacking.Stacked
            .Series.Clear()
            ' A zero column index means the method was skipped, so no series is added for it.
            If Azmolt > 0 Then tmp += 1 : AddSeries(Chart, FsR, "Hansen", Azmolt, LunMolt, tmp)
            If IfSer > 0 Then tmp += 1 : AddSeries(Chart, FsR, "Terzaghi", IfSer, SottoSerie, tmp)
            If VarTemp7 > 0 Then tmp += 1 : AddSeries(Chart, FsR, "Meyerhof", VarTemp7, SottoSerieAM, tmp)
            If Sottoserievesic > 0 Then tmp += 1 : AddSeries(Chart, FsR, "Vesic", VarTemp8, Sottoserievesic, tmp)
            If SottoserieBrichHansen > 0 Then tmp += 1 : AddSeries(Chart, FsR, "Brich-Hansen", VarTemp9, SottoserieBrichHansen, tmp)
            .AxisX.Min = 0.01
            .Header.Content = strChartTitle
            .AxisX.Title = LookupTranslation(639, "") & ProjectState.UnitConversions(ProjectState.UserUnit).LengthUnit & LookupTranslation(679, "")
            .AxisY.Title = LookupTranslation(677, "") & ProjectState.UnitConversions(ProjectState.UserUnit).PressureUnit & LookupTranslation(679, "")
        End With

        ' Final styling pass, applied after all series and titles are set.
        Call ChartHelpers.CorreggiDesign(Chart)

    End Sub

    ''' <summary>
    ''' Rock routine: both rock methods always run, Terzaghi_Roccia into columns 1–2 and
    ''' Zienkiewicz_Rock into 3–4. GmonFS is computed once before the sweep and CalcStrat is not
    ''' called. b sizes the table and c is passed to both methods. Widths and restoration of B work
    ''' as in the soil routine.
    ''' </summary>
    Public Sub GraphRockB(ByRef a As Object, ByRef b As Object, ByRef c As Single)
        Dim FsR(,) As Object
        Dim Lim As FoundationAnalysis.LimitStateResult
        Dim Dettagli() As Single = Nothing
        Dim Ris As LoadcapCore.BearingCapacitySoil.RisultatiStructure

        Dim L As Short
        Dim ii As Single
        Dim I As Short
        Dim OldB As Single

        Dim nLayers As Short = UBound(SoilData.Layer)
        Dim Gam(nLayers) As Single
        Dim fim(nLayers) As Single
        Dim dpth1(nLayers) As Single
        Dim e(nLayers) As Single
        Dim li(nLayers) As Single
        Dim Qlimqs(nLayers) As Single

        Dim VarTemp1 As Short
        Dim VarTemp2 As Short
        Dim nSeries As Short
        Dim Ifser As Short
        Dim SottoSerieVes As Short
        Dim Azmolt As Short
        Dim LunMolt As Short
        Dim GmonFS As Single

        Dim Title As String

        For I = 1 To nLayers
            Gam(I) = CSng(SoilData.Layer(I).Thickness)
            fim(I) = CSng(SoilData.Layer(I).UnitWeight)
            dpth1(I) = CSng(SoilData.Layer(I).SaturatedUnitWeight)
            e(I) = CSng(SoilData.Layer(I).FrictionAngle)
            li(I) = CSng(SoilData.Layer(I).Cohesion)
            Qlimqs(I) = CSng(SoilData.Layer(I).UndrainedCohesion)
        Next I

        GmonFS = ProjectState.BearingSoil.Term_GammaD(FoundationAnalysis.Project.DrainageType, FoundationAnalysis.LayerCount, FoundationAnalysis.Project.EmbedmentType, FoundationAnalysis.Project.EmbedmentHeight, SoilData.FoundationLayer.WaterDepth, FoundationAnalysis.Project.D, Gam, fim, dpth1)

        'intestazione
        Title = LookupTranslation(638, "")
        ' T1 is a translated text passed to both rock methods.
        Dim T1 As String : T1 = LookupTranslation(1030, "")
        Dim Msg As String = LookupTranslation(786, "") & vbCr & LookupTranslation(760, "") & vbCr & LookupTranslation(761, "")
        Ris = New LoadcapCore.BearingCapacitySoil.RisultatiStructure

        'inizializzo...
        VarTemp1 = 0 : VarTemp2 = 0
        ' Both flags are forced on, so nSeries is always 4 and the table always has two column
        ' pairs.
        VarTemp1 = 1 : VarTemp2 = 1

        nSeries = 2 * (VarTemp1 + VarTemp2)

        If nSeries = 0 Then
            MessageBox.Show(LookupTranslation(628, ""), "E.P.T. - Warning", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ReDim FsR(b + 2, nSeries)
        L = 0 : OldB = FoundationAnalysis.Project.B : Azmolt = 0 : LunMolt = 0 : Ifser = 0 : SottoSerieVes = 0

        For ii = ProjectState.GeneralParams.WidthMin To ProjectState.GeneralParams.WidthMax Step ProjectState.GeneralParams.WidthStep

            'aggiorno variabile
            FoundationAnalysis.Project.B = ii
            L = L + 1

            If VarTemp1 = 1 Then
                Azmolt = 1 : LunMolt = 2
                FsR(L, Azmolt) = (ii / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor)
                Call ProjectState.BearingRock.Terzaghi_Roccia(GmonFS, FoundationAnalysis.Project.EmbedmentType, FoundationAnalysis.Project.D, FoundationAnalysis.Project.EmbedmentHeight, FoundationAnalysis.DrainedCondition, FoundationAnalysis.State.SeismicAnalysisType, FoundationAnalysis.State.SeismicKh, FoundationAnalysis.State.SeismicKv, FoundationAnalysis.Project.DrainageType, c, FoundationAnalysis.Project.B, SoilData.FoundationLayer.Cohesion, T1, SoilData.FoundationLayer.FrictionAngle, SoilData.FoundationLayer.UnitWeight, SoilData.FoundationLayer.ElasticModulus, SoilData.FoundationLayer.PoissonRatio, SoilData.FoundationLayer.AdhesionFactor, Ris, Dettagli, 0, 0, 0)
                Lim = FoundationAnalysis.LimiteConvert(Ris)
                ' Here the limit pressure is multiplied by PressureFactor when stored.
                FsR(L, LunMolt) = (Lim.LimitPressure * ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor)
            End If
            If VarTemp2 = 1 Then
                Ifser = LunMolt + 1 : SottoSerieVes = Ifser + 1
                FsR(L, Ifser) = (ii / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor)
                Call ProjectState.BearingRock.Zienkiewicz_Rock(FoundationAnalysis.DrainedCondition,
                    FoundationAnalysis.State.SeismicKh,
                    FoundationAnalysis.State.SeismicKv,
                    FoundationAnalysis.Project.DrainageType,
                    FoundationAnalysis.State.SeismicAnalysisType,
                    T1,
                    FoundationAnalysis.Project.EmbedmentType,
                    FoundationAnalysis.Project.D,
                    FoundationAnalysis.Project.EmbedmentHeight,
                    c,
                    FoundationAnalysis.Project.B,
                    SoilData.FoundationLayer.Cohesion,
                    SoilData.FoundationLayer.FrictionAngle,
                    SoilData.FoundationLayer.UnitWeight,
                    SoilData.FoundationLayer.ElasticModulus, SoilData.FoundationLayer.PoissonRatio, SoilData.FoundationLayer.AdhesionFactor, Ris, Dettagli)
                Lim = FoundationAnalysis.LimiteConvert(Ris)
                FsR(L, SottoSerieVes) = (Lim.LimitPressure * ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor)

            End If
        Next ii

        'ripristino il valore originario
        FoundationAnalysis.Project.B = OldB
        Dim tmp As Short = -1
        'adesso inizio il grafico
        With Chart

            .ChartType = ChartType.Area
            .Stacking = Stacking.Stacked
            .Series.Clear()
            ' Legend names for the rock series are the fixed labels "S - Cu" and "Z - Cu".
            If Azmolt > 0 Then tmp += 1 : AddSeries(Chart, FsR, "S - Cu", Azmolt, LunMolt, tmp)
            If Ifser > 0 Then tmp += 1 : AddSeries(Chart, FsR, "Z - Cu", Ifser, SottoSerieVes, tmp)
            .AxisX.Min = 0.01
            .Header.Content = strChartTitle
            ' The rock chart uses its own translated x-axis title; the y-axis title matches the
            ' soil chart.
            .AxisX.Title = LookupTranslation(1029, "") & ProjectState.UnitConversions(ProjectState.UserUnit).LengthUnit & LookupTranslation(679, "")
            .AxisY.Title = LookupTranslation(677, "") & ProjectState.UnitConversions(ProjectState.UserUnit).PressureUnit & LookupTranslation(679, "")
        End With

        Call ChartHelpers.CorreggiDesign(Chart)

    End Sub

    ''' <summary>
    ''' Builds one series from columns d (x) and e (y) of table b across all rows 0 to UBound(b),
    ''' names it c and colours it nColors(f mod 4). It adds the series to chart a and also returns
    ''' it. Rows the sweep did not fill hold Nothing, which CSng turns into 0, so they become (0, 0)
    ''' points.
    ''' </summary>
    Public Function AddSeries(ByRef a As C1.Win.Chart.FlexChart, ByRef b As Object(,), ByRef c As String, ByRef d As Short, ByRef e As Short, ByRef f As Short) As C1.Win.Chart.Series
        Dim SerieX As Single()
        Dim SerieY As Single()
        Dim j As Integer

        Dim aSerie As C1.Win.Chart.Series

        ReDim SerieX(UBound(b))
        ReDim SerieY(UBound(b))

        For j = 0 To UBound(b)
            SerieX(j) = CSng(b(j, d))
            SerieY(j) = CSng(b(j, e))
        Next

        aSerie = ChartHelpers.ChartCreateSeries(a, SerieX, SerieY, nColors(f Mod nColors.Length), c, True)

        With a.Series
            .Add(aSerie)
        End With

        AddSeries = aSerie
    End Function

    Private Sub ChartControl_MouseUp(sender As Object, e As MouseEventArgs) Handles Chart.MouseUp
        ' Only the right button opens the menu, at the pointer position inside the chart.
        If e.Button = MouseButtons.Right Then
            MnuChart.Show(Chart, e.Location)
        End If
    End Sub
End Class
