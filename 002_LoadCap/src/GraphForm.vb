' Draws a chart of limit bearing pressure against foundation depth for one load and one base
' width, as a child window of the MDI parent. The Load handler fills in missing depth, width and
' scale parameters in ProjectState, fills the two combo boxes and calls the base-width handler
' once to draw the first chart. Each combo change recomputes pointCount and chooses GraphEarth or
' GraphRock from FoundationAnalysis.Project.GroundType. Both methods step
' FoundationAnalysis.Project.D through the depth range, call one bearing routine per enabled
' method, store depth/pressure pairs in a matrix and turn each column pair into a series through
' AddSeries. The click and mouse handlers highlight a series, show point values and open the
' context menu, and they share selectedSeriesIndex with the redraw methods.
Imports C1.Win.Chart
Imports Dormeto.Translation
Imports LoadCap.ClassRegistrazione

''' <summary>
''' Classe per generare grafici
''' </summary>
''' <remarks></remarks>
Friend Class GraphForm

    Private chartOffset As Single
    ''' <summary>
    ''' Load value read from LoadCombo2, in the units shown in the combo; it is multiplied by
    ''' LengthFactor only when passed to the graph methods.
    ''' </summary>
    Private currentLoad As Single
    ''' <summary>
    ''' Base width read from BaseCombo2. Load presets it to WidthMin, and the load handler uses
    ''' whatever value is stored here when it builds the title.
    ''' </summary>
    Private currentBase As Single
    ''' <summary>
    ''' Number of depths to plot, (DepthMax - DepthMin) / DepthStep + 1. It is passed to
    ''' GraphEarth/GraphRock, where it fixes the row bound of the data matrix.
    ''' </summary>
    Private pointCount As Short

    Private Const FormCode As Short = 681
    ''' <summary>
    ''' Built by the combo handlers and used as the chart header, the docking tab text and the form
    ''' text. GraphRock replaces it with a shorter title, which the handler then copies to the tab.
    ''' </summary>
    Private chartTitle As String

    ''' <summary>
    ''' Built in the Load handler and shown from ChartControl_MouseUp. The Tag of each item selects
    ''' the action in mnuClick.
    ''' </summary>
    Private chartMenu As New ContextMenuStrip()
    ''' <summary>
    ''' Indexed by series position. AddSeries receives the running series index as colorIndex, so
    ''' the click handler can restore a series' own colour from this array by its index. Five
    ''' colours cover the at most five series GraphEarth can add.
    ''' </summary>
    Private seriesColors() As Color = {Color.Blue, Color.DarkGreen, Color.Brown, Color.BlueViolet, Color.Aquamarine}
    Private randomGen As New Random()
    ''' <summary>
    ''' -1 means no series is highlighted. Both graph methods reset it after Series.Clear, because
    ''' indices from the old series no longer apply.
    ''' </summary>
    Private selectedSeriesIndex As Integer = -1 ' Indice dell'ultima serie cliccata
    Private highlightColor As Color = Color.Red ' Colore di evidenziazione

    ''' <summary>
    ''' Makes the form an MDI child of MDIForm1 and shows the parent, so the chart opens inside it.
    ''' </summary>
    Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent()
        Me.MdiParent = My.Forms.MDIForm1
        My.Forms.MDIForm1.Show()

        ' Wired by hand instead of with Handles, so that Enter in the base list goes through the
        ' same redraw as a selection change.
        AddHandler BaseCombo2.KeyDown, AddressOf Cmbbase_KeyDown
    End Sub

#Region "Controlli IDE"
    ''' <summary>
    ''' Enter in the base-width list redraws the chart for the current selection.
    ''' </summary>
    Private Sub Cmbbase_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        If e.KeyCode = Keys.Enter Then Cmbbase_SelectedIndexChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Reads both combos, checks that the depth range and both values are usable, then redraws. It
    ''' is also called directly from Load and from Cmbbase_KeyDown, so it must not depend on the
    ''' sender.
    ''' </summary>
    Private Sub Cmbbase_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BaseCombo2.SelectedIndexChanged

        'Calcolo numero di punti da calcolare
        pointCount = (ProjectState.GeneralParams.DepthMax - ProjectState.GeneralParams.DepthMin) / ProjectState.GeneralParams.DepthStep + 1

        ' A DepthMax below DepthMin leaves nothing to plot, so the chart is left as it is.
        If pointCount <= 0 Then Exit Sub

        currentLoad = AppUtilities.ValR(Me.LoadCombo2.Text)

        ' The text is run through a table-string replacement before Val. Val reads only a leading
        ' number and returns 0 when there is none, and the next check catches that 0.
        currentBase = Val(Replace(Me.BaseCombo2.Text, StringTable.erp(12709), StringTable.erp(15959))) 'Convertiamo la stringa in un valore numerico

        ' A zero load or base returns before any drawing, so the previous chart stays on screen.
        If currentLoad = 0 Or currentBase = 0 Then Exit Sub

        ' Title is the translated caption followed by the formatted base and load and the user's
        ' length unit.
        chartTitle = StringTable.erp(15957) & HelpModule.LookupTranslation(529, "") & StringTable.erp(15961) & Format(currentBase, StringTable.erp(16083)) & StringTable.erp(16076) & Format(currentLoad, StringTable.erp(16112)) & ProjectState.UnitConversions(ProjectState.UserUnit).LengthUnit

        ' GroundType selects the method family: 1 for soil, 2 for rock. Any other value only shows a
        ' message and leaves the previous chart in place.
        If FoundationAnalysis.Project.GroundType = 1 Then
            ' Load and base are scaled by the user's LengthFactor on the way in. GraphEarth takes
            ' pointCount, chartOffset and load ByRef, so the module fields are passed by
            ' reference.
            GraphEarth(pointCount, chartOffset, currentLoad * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor, currentBase * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor)
        ElseIf FoundationAnalysis.Project.GroundType = 2 Then
            GraphRock(pointCount, chartOffset, currentLoad * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor, currentBase * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor)
        Else
            MessageBox.Show(HelpModule.LookupTranslation(619, ""), StringTable.erp(16135), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        ' The tab text is changed only when the form in the selected tab's Tag has the expected
        ' name, compared in upper case. The Tag must hold a Form for the cast and the .Name
        ' access.
        If CType(My.Forms.MDIForm1.DockingTabMain2.SelectedTab.Tag, Form).Name.ToUpper = StringTable.erp(14888) Then My.Forms.MDIForm1.DockingTabMain2.SelectedTab.Text = chartTitle

    End Sub

    ''' <summary>
    ''' Same flow as the base handler, except that the title is built before BaseCombo2 is re-read.
    ''' It therefore shows the currentBase stored by the last base read, or WidthMin from Load.
    ''' </summary>
    Private Sub CmbL_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadCombo2.SelectedIndexChanged

        'Calcolo numero di punti da calcolare
        pointCount = (ProjectState.GeneralParams.DepthMax - ProjectState.GeneralParams.DepthMin) / ProjectState.GeneralParams.DepthStep + 1

        If pointCount <= 0 Then Exit Sub

        currentLoad = AppUtilities.ValR(Me.LoadCombo2.Text)

        chartTitle = StringTable.erp(15055) & HelpModule.LookupTranslation(529, "") & StringTable.erp(14976) & Format(currentBase, StringTable.erp(10084)) & StringTable.erp(9075) & Format(currentLoad, StringTable.erp(9077)) & ProjectState.UnitConversions(ProjectState.UserUnit).LengthUnit

        currentBase = Val(Replace(Me.BaseCombo2.Text, StringTable.erp(11897), StringTable.erp(11792))) 'Convertiamo la stringa in un valore numerico

        ' Only the base is checked here. A load of 0 still reaches the graph methods.
        If currentBase = 0 Then Exit Sub

        If FoundationAnalysis.Project.GroundType = 1 Then
            GraphEarth(pointCount, chartOffset, currentLoad * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor, currentBase * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor)
        ElseIf FoundationAnalysis.Project.GroundType = 2 Then
            GraphRock(pointCount, chartOffset, currentLoad * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor, currentBase * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor)
        Else
            MessageBox.Show(HelpModule.LookupTranslation(619, ""), StringTable.erp(12050), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        ' Here the form name is compared as is, with no ToUpper, so the case must match the table
        ' string exactly.
        If CType(My.Forms.MDIForm1.DockingTabMain2.SelectedTab.Tag, Form).Name = StringTable.erp(12058) Then My.Forms.MDIForm1.DockingTabMain2.SelectedTab.Text = chartTitle

    End Sub

    ''' <summary>
    ''' Shared Click handler for the three context-menu items. It is late-bound on sender.Tag, which
    ''' Load sets to 215, 158 or 352, the same numbers used to look up the item texts.
    ''' </summary>
    Public Sub mnuClick(ByVal sender As Object, ByVal e As EventArgs)

        If Not IsNothing(sender.Tag) Then
            Select Case CInt(sender.Tag)
                Case 215
                    ChartHelpers.ChartCopy(ChartView2)
                Case 158
                    ChartHelpers.ChartPrintPreview(ChartView2)
                Case 352
                    Me.Close()

            End Select
        End If

    End Sub

#End Region

    Private Sub MostraVecchiePropriet()
    End Sub

    Private Sub frm_Grafico_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Covers the form with the demo overlay when the licensed version is not FULL, in the
        ' current UI language.
        WindowCommands.SyncWindowIcon(Me)
        LoadCap.DormetoTrial.DemoOverlay.Cover(Me, VersioneGPA_WP() <> EVersion.FULL,
                                       ClassTranslate.Translate().CurrentLanguage)

        'Traslazione del form
        Me.LeftLabel2.Text = HelpModule.LookupTranslation(Me.LeftLabel2.Tag, "")
        Me.CenterLabel2.Text = HelpModule.LookupTranslation(Me.CenterLabel2.Tag, "")
        Me.SeriesLabel2.Text = ""
        Me.UnitLabelA2.Text = ProjectState.UnitConversions(ProjectState.UserUnit).LengthUnit
        Me.UnitLabelB2.Text = ProjectState.UnitConversions(ProjectState.UserUnit).LengthUnit

        ' Each Tag is stored as an Integer that matches a Case in mnuClick. Changing a Tag without
        ' changing mnuClick leaves the item doing nothing.
        Dim copyItem As New ToolStripMenuItem With {.Text = HelpModule.LookupTranslation(215, ""), .Name = StringTable.erp(10441), .Tag = CInt(215)}
        AddHandler copyItem.Click, AddressOf mnuClick
        Dim previewItem As New ToolStripMenuItem With {.Text = StringTable.erp(10470), .Name = StringTable.erp(10390), .Tag = CInt(158)}
        AddHandler previewItem.Click, AddressOf mnuClick
        Dim closeItem As New ToolStripMenuItem With {
         .Text = HelpModule.LookupTranslation(352, StringTable.erp(22494)),
         .Name = StringTable.erp(22464),
         .Tag = CInt(352)
     }
        AddHandler closeItem.Click, AddressOf mnuClick

        chartMenu.Items.Add(copyItem)
        chartMenu.Items.Add(previewItem)

        ' The strip is attached here, but the separator and Close item added afterwards still
        ' appear, since the items go into the same instance.
        ChartView2.ContextMenuStrip = chartMenu

        chartMenu.Items.Add(New ToolStripSeparator())

        chartMenu.Items.Add(closeItem)


        Dim layer As Short, totalDepth As Single
        Dim load As Single, baseWidth As Single

        chartOffset = 0

        totalDepth = 0
        ' Total thickness of layers 1..LayerCount, used to cap DepthMax just below.
        For layer = 1 To FoundationAnalysis.LayerCount
            totalDepth = totalDepth + SoilData.Layer(layer).Thickness
        Next layer

        ' This keeps the last plotted depth two steps above the bottom of the layers. Example:
        ' layers of 3 and 5 with DepthStep 0.5 give DepthMax = 7. It runs before DepthStep is defaulted below, so
        ' it uses DepthStep as loaded.
        If ProjectState.GeneralParams.DepthMax >= totalDepth Then
            ProjectState.GeneralParams.DepthMax = totalDepth - 2 * ProjectState.GeneralParams.DepthStep
        End If


        'Valori di default se non sono specificati nel file sorgente
        If ProjectState.GeneralParams.WidthMin <= 0 Then ProjectState.GeneralParams.WidthMin = 0.1
        ' Missing step values are derived from the range. This runs after the DepthMax cap above,
        ' so the cap used the step as loaded.
        If ProjectState.GeneralParams.DepthStep <= 0 Then
            ' This gives four steps, so five depths. Example: DepthMin 1 and DepthMax 5 give DepthStep 1, plotting
            ' depths 1, 2, 3, 4 and 5.
            ProjectState.GeneralParams.DepthStep = (ProjectState.GeneralParams.DepthMax - ProjectState.GeneralParams.DepthMin) / 4 'Tale da avere quattro punti sul grafico
            ' When DepthMax is not above DepthMin, the derived step is not positive, so a fixed
            ' range is used: 0.5 to 6 by 0.5, which gives 12 depths.
            If ProjectState.GeneralParams.DepthStep <= 0 Then
                ProjectState.GeneralParams.DepthMin = 0.5
                ProjectState.GeneralParams.DepthMax = 6
                ProjectState.GeneralParams.DepthStep = 0.5
            End If
        End If


        'Calcolo numero di punti da calcolare
        pointCount = (ProjectState.GeneralParams.DepthMax - ProjectState.GeneralParams.DepthMin) / ProjectState.GeneralParams.DepthStep + 1

        ' With no depths to plot, Load stops here after the message. The combos stay empty and no
        ' chart is drawn.
        If pointCount <= 0 Then
            MessageBox.Show(HelpModule.LookupTranslation(618, ""), StringTable.erp(22515), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        'Carichi in combo
        If ProjectState.Limits.ScaleStart <= 0 Then ProjectState.Limits.ScaleStart = 0.3
        ' ScaleEnd at or below 0.4 becomes four times ScaleStart. Example: with the 0.3 default it
        ' becomes 1.2.
        If ProjectState.Limits.ScaleEnd <= 0.4 Then ProjectState.Limits.ScaleEnd = 4 * ProjectState.Limits.ScaleStart
        If ProjectState.Limits.ScaleStep <= 0 Then ProjectState.Limits.ScaleStep = 0.5

        Me.LoadCombo2.Items.Clear()
        ' Single loop from ScaleStart to ScaleEnd. With 0.3, 1.2 and step 0.5 it adds 0.3 and 0.8,
        ' each scaled by LengthFactor and formatted before being listed.
        For load = ProjectState.Limits.ScaleStart To ProjectState.Limits.ScaleEnd Step ProjectState.Limits.ScaleStep
            Me.LoadCombo2.Items.Add(Format(load * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor, StringTable.erp(22405)))
        Next load

        ' Base widths are appended without clearing the list first, unlike the load list. They use
        ' WidthStep as loaded, because only WidthMin is defaulted above.
        For baseWidth = ProjectState.GeneralParams.WidthMin To ProjectState.GeneralParams.WidthMax Step ProjectState.GeneralParams.WidthStep
            Me.BaseCombo2.Items.Add(Format(baseWidth * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor, StringTable.erp(22405)))
        Next baseWidth


        ' Gives the load handler a base value in case it runs before BaseCombo2 has text.
        currentBase = ProjectState.GeneralParams.WidthMin
        ' Items(0) requires at least one entry. The load list always has one, because ScaleEnd is
        ' at least four times a positive ScaleStart.
        LoadCombo2.Text = CStr(LoadCombo2.Items(0))

        ' Pending window messages are processed before the base list is set.
        System.Windows.Forms.Application.DoEvents()
        BaseCombo2.Text = CStr(BaseCombo2.Items(0))


        ' Explicit call so the first chart and chartTitle exist before Me.Text is set below,
        ' whatever events the Text assignments raised.
        Cmbbase_SelectedIndexChanged(BaseCombo2, New System.EventArgs)

        ' The window chrome is removed, since the form is shown inside the MDI parent's tab.
        Me.ControlBox = False
        Me.MinimizeBox = False
        Me.MaximizeBox = False
        Me.ControlBox = False


        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None

        Me.Text = chartTitle

    End Sub

    Private Sub MSChart1_LostFocus()
        Me.Text = HelpModule.LookupTranslation(617, "")
    End Sub

    Public Sub GraphEarth(ByRef pointCount As Short, ByRef offset As Single, ByRef load As Single, ByVal baseWidth As Single)
        ' Column indices stay 0 for methods that are switched off. The series section below tests
        ' them against 0 to decide which curves to add.
        Dim hansenX, hansenY, terzaghiX, terzaghiY, meyerhofX, meyerhofY, vesicX, vesicY, brinchX, brinchY As Short
        Dim useHansen As Short, useTerzaghi As Short, useMeyerhof As Short, useVesic As Short, useBrinch As Short
        Dim limit As FoundationAnalysis.LimitStateResult
        Dim extra() As Single = Nothing
        useHansen = 0
        useTerzaghi = 0
        useMeyerhof = 0
        useVesic = 0
        useBrinch = 0
        ' Each analysis flag turns on one method: UseSlopeFlag gives Hansen, UseSurcharge
        ' Terzaghi, UseWaterTable Meyerhof, UseSeepage Vesic and UseInclination Brinch Hansen.
        If FoundationAnalysis.UseSlopeFlag = True Then
            useHansen = 1
        End If
        If FoundationAnalysis.UseSurcharge = True Then
            useTerzaghi = 1
        End If
        If FoundationAnalysis.UseWaterTable = True Then
            useMeyerhof = 1
        End If
        If FoundationAnalysis.UseSeepage = True Then
            useVesic = 1
        End If
        If FoundationAnalysis.UseInclination = True Then
            useBrinch = 1
        End If

        ' Two columns per enabled method, one for depth and one for pressure. With all five on
        ' this is 10, and the pairs sit at columns 1-2, 3-4, 5-6, 7-8 and 9-10.
        Dim columnCount As Short = 2 * (useHansen + useTerzaghi + useMeyerhof + useVesic + useBrinch)
        If columnCount = 0 Then
            MessageBox.Show(HelpModule.LookupTranslation(628, StringTable.erp(21515)), StringTable.erp(21996), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If


        ' Both bounds are inclusive, so the array is 0..pointCount by 0..columnCount. Row 0 and
        ' column 0 are never written, and AddSeries leaves out row 0 and unfilled rows. Rows 1 up to
        ' pointCount are filled, and a loop that produced more depths would index past the array.
        Dim chartData(pointCount, columnCount) As Single    'Matrice dati grafico limiti
        ' Filled with translated text and passed to the Hansen, Meyerhof and Vesic routines.
        Dim methodOptions As String    'Opzioni tipologia grafico
        Dim gammaD As Single
        Dim savedDepth As Single
        Dim depth As Single
        Dim layer As Short
        Dim row As Short
        Dim result As LoadcapCore.BearingCapacitySoil.RisultatiStructure  'portate limite edizione 2005

        row = 0
        ' Layers are read from index 1 up to the array's upper bound, so slot 0 of the copies is
        ' left unused.
        Dim lastLayer As Short = UBound(SoilData.Layer)
        ' 1-based copies of the layer properties. Thickness, unit weight and saturated unit weight
        ' go to Term_GammaD on each depth step.
        Dim layerDepth(lastLayer), layerT(lastLayer), layerU(lastLayer), layerS(lastLayer), layerV(lastLayer), layerW(lastLayer) As Single
        For layer = 1 To lastLayer
            layerDepth(layer) = SoilData.Layer(layer).Thickness
            layerT(layer) = SoilData.Layer(layer).UnitWeight
            layerU(layer) = SoilData.Layer(layer).SaturatedUnitWeight
            layerS(layer) = SoilData.Layer(layer).FrictionAngle
            layerV(layer) = SoilData.Layer(layer).Cohesion
            layerW(layer) = SoilData.Layer(layer).UndrainedCohesion
        Next layer
        methodOptions = HelpModule.LookupTranslation(638, StringTable.erp(21908))
        ' The loop writes each trial depth into the shared Project.D, so the project's own depth
        ' is kept here and put back after the loop.
        savedDepth = FoundationAnalysis.Project.D
        'Calcolo punti grafico------------------------------------------------------------------------
        For depth = ProjectState.GeneralParams.DepthMin To ProjectState.GeneralParams.DepthMax + 0.001 Step ProjectState.GeneralParams.DepthStep
            ' D must be set before Term_GammaD and CalcStrat, which read it. Example: DepthMin
            ' 0.5, DepthMax 6, step 0.5 run D through 0.5, 1.0 ... 6.0, giving 12 rows, which
            ' matches pointCount.
            FoundationAnalysis.Project.D = depth

            'Calcolo del peso di volume efficace
            gammaD = ProjectState.BearingSoil.Term_GammaD(FoundationAnalysis.Project.DrainageType, FoundationAnalysis.LayerCount, FoundationAnalysis.Project.EmbedmentType, FoundationAnalysis.Project.EmbedmentHeight, SoilData.FoundationLayer.WaterDepth, FoundationAnalysis.Project.D, layerDepth, layerT, layerU)

            'Aggiorno i livelli stratigrafici ed il peso di volume secondo D passato come parametro
            FoundationAnalysis.CalcStrat()
            ' Advanced once per depth, so row k holds the k-th depth. Rows run from 1 because row
            ' 0 is reserved.
            row = row + 1

            If useHansen = 1 Then     'Hansen
                hansenX = 1 : hansenY = 2
                ' Depth is divided by LengthFactor and pressure by PressureFactor to give the axis values in the
                ' user's units.
                chartData(row, hansenX) = depth / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
                ' The routine fills result ByRef for this depth, load and base. LimiteConvert then
                ' extracts LimitPressure, which is divided by PressureFactor for the Y column.
                ProjectState.BearingSoil.A_Hansen(gammaD, FoundationAnalysis.Project.FoundationTypology, FoundationAnalysis.State.NgammaReducedPhi, FoundationAnalysis.DrainedCondition, FoundationAnalysis.CaseCode, FoundationAnalysis.State.SeismicKv, FoundationAnalysis.State.SeismicAnalysisType, FoundationAnalysis.State.SeismicKh, FoundationAnalysis.Project.DrainageType, FoundationAnalysis.MinOffsetRight, FoundationAnalysis.State.UnitDepthFactors, methodOptions, FoundationAnalysis.EffectiveWidth, FoundationAnalysis.Project.GroundInclination, FoundationAnalysis.BearingPressure, FoundationAnalysis.IsShallow, FoundationAnalysis.UseTerzaghiCorrection, SoilData.FoundationLayer.Cohesion, SoilData.FoundationLayer.FrictionAngle, FoundationAnalysis.Project.bxn, 0, 0, 0, 0, FoundationAnalysis.Project.BaseInclination, baseWidth, load, FoundationAnalysis.Project.D, result, extra)
                limit = FoundationAnalysis.LimiteConvert(result)
                chartData(row, hansenY) = limit.LimitPressure / ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor
            End If
            If useTerzaghi = 1 Then     'Terzaghi
                ' Each method's X column is one past the Y column variable of the method before
                ' it. That variable is 0 when the earlier method is off.
                terzaghiX = hansenY + 1 : terzaghiY = terzaghiX + 1
                chartData(row, terzaghiX) = depth / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
                ProjectState.BearingSoil.A_Terzaghi(gammaD, FoundationAnalysis.EffectiveWidth, FoundationAnalysis.Project.GroundInclination, FoundationAnalysis.Project.FoundationTypology, FoundationAnalysis.MinOffsetRight, FoundationAnalysis.IsShallow, FoundationAnalysis.UseTerzaghiCorrection, FoundationAnalysis.State.SeismicAnalysisType, FoundationAnalysis.DrainedCondition, FoundationAnalysis.CaseCode, FoundationAnalysis.State.SeismicKh, FoundationAnalysis.State.SeismicKv, FoundationAnalysis.Project.DrainageType, SoilData.FoundationLayer.Cohesion, SoilData.FoundationLayer.FrictionAngle, baseWidth, FoundationAnalysis.BearingPressure, FoundationAnalysis.Project.D, load, FoundationAnalysis.Project.bxn, result, extra)
                limit = FoundationAnalysis.LimiteConvert(result)
                chartData(row, terzaghiY) = limit.LimitPressure / ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor
            End If
            If useMeyerhof = 1 Then     'Meyerhof
                meyerhofX = terzaghiY + 1 : meyerhofY = meyerhofX + 1
                chartData(row, meyerhofX) = depth / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
                ProjectState.BearingSoil.A_Meyerhof(gammaD, FoundationAnalysis.Project.GroundInclination, FoundationAnalysis.Project.FoundationTypology, FoundationAnalysis.State.NgammaReducedPhi, FoundationAnalysis.DrainedCondition, FoundationAnalysis.CaseCode, FoundationAnalysis.State.UnitDepthFactors, FoundationAnalysis.State.SeismicAnalysisType, FoundationAnalysis.State.SeismicKh, FoundationAnalysis.State.SeismicKv, FoundationAnalysis.Project.DrainageType, FoundationAnalysis.MinOffsetRight, FoundationAnalysis.EffectiveWidth, methodOptions, FoundationAnalysis.IsShallow, FoundationAnalysis.UseTerzaghiCorrection, 0, 0, 0, 0, FoundationAnalysis.BearingPressure, SoilData.FoundationLayer.Cohesion, SoilData.FoundationLayer.FrictionAngle, FoundationAnalysis.Project.BaseInclination, baseWidth, load, FoundationAnalysis.Project.D, result, extra)
                limit = FoundationAnalysis.LimiteConvert(result)
                chartData(row, meyerhofY) = limit.LimitPressure / ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor
            End If
            If useVesic = 1 Then     'Vesic
                vesicX = meyerhofY + 1 : vesicY = vesicX + 1
                chartData(row, vesicX) = depth / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
                ProjectState.BearingSoil.A_Vesic(gammaD, FoundationAnalysis.Project.FoundationTypology, SoilData.FoundationLayer.ElasticModulus, SoilData.FoundationLayer.PoissonRatio, FoundationAnalysis.State.NgammaReducedPhi, FoundationAnalysis.State.SeismicAnalysisType, FoundationAnalysis.CaseCode, FoundationAnalysis.State.SeismicKv, FoundationAnalysis.State.SeismicKh, FoundationAnalysis.DrainedCondition, FoundationAnalysis.MinOffsetRight, FoundationAnalysis.State.UnitDepthFactors, FoundationAnalysis.EffectiveWidth, FoundationAnalysis.IsShallow, FoundationAnalysis.UseTerzaghiCorrection, FoundationAnalysis.Project.DrainageType, methodOptions, FoundationAnalysis.Project.GroundInclination, FoundationAnalysis.BearingPressure, SoilData.FoundationLayer.Cohesion, SoilData.FoundationLayer.FrictionAngle, FoundationAnalysis.Project.bxn, 0, 0, 0, 0, FoundationAnalysis.Project.BaseInclination, baseWidth, load, FoundationAnalysis.Project.D, result, extra)
                limit = FoundationAnalysis.LimiteConvert(result)
                chartData(row, vesicY) = limit.LimitPressure / ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor
            End If
            If useBrinch = 1 Then     'Brinch Hansen
                brinchX = vesicY + 1 : brinchY = brinchX + 1
                chartData(row, brinchX) = depth / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
                ' Brinch Hansen routine with its own argument list. It takes B and l from the
                ' project as well as baseWidth, and has a trailing 0 after extra.
                ProjectState.BearingSoil.A_Brich_Hansen_Ec8(gammaD, FoundationAnalysis.DrainedCondition, FoundationAnalysis.CaseCode, FoundationAnalysis.EffectiveWidth, FoundationAnalysis.MinOffsetRight, FoundationAnalysis.Project.B, FoundationAnalysis.Project.l, FoundationAnalysis.State.NgammaReducedPhi, FoundationAnalysis.IsShallow, FoundationAnalysis.UseTerzaghiCorrection, FoundationAnalysis.Project.DrainageType, FoundationAnalysis.State.SeismicAnalysisType, FoundationAnalysis.State.SeismicKh, FoundationAnalysis.State.SeismicKv, FoundationAnalysis.Project.FoundationTypology, FoundationAnalysis.Project.GroundInclination, FoundationAnalysis.BearingPressure, FoundationAnalysis.State.UnitDepthFactors, SoilData.FoundationLayer.Cohesion, SoilData.FoundationLayer.FrictionAngle, FoundationAnalysis.Project.bxn, 0, 0, 0, 0, 0, FoundationAnalysis.Project.BaseInclination, baseWidth, load, FoundationAnalysis.Project.D, result, extra, 0)
                limit = FoundationAnalysis.LimiteConvert(result)
                chartData(row, brinchY) = limit.LimitPressure / ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor
            End If
        Next depth
        'Calcolo punti grafico------------------------------------------------------------------------

        FoundationAnalysis.Project.D = savedDepth
        ' Starts at -1 and is incremented before each AddSeries, so the first curve added gets
        ' index 0 and the first colour in seriesColors.
        Dim seriesIndex As Short = -1

        'Configurazione Grafico
        ChartView2.Series.Clear()
        selectedSeriesIndex = -1
        ChartView2.ChartType = C1.Chart.ChartType.Line
        ChartView2.Stacking = C1.Chart.Stacking.None

        ' Series are added in a fixed method order. Each is added only when its column index was
        ' set in the loop, that is, when the method was enabled.
        If hansenX > 0 Then
            seriesIndex = seriesIndex + 1
            AddSeries(ChartView2, chartData, StringTable.erp(21935), hansenX, hansenY, seriesIndex)
        End If
        If terzaghiX > 0 Then
            seriesIndex = seriesIndex + 1
            AddSeries(ChartView2, chartData, StringTable.erp(21060), terzaghiX, terzaghiY, seriesIndex)
        End If
        If meyerhofX > 0 Then
            seriesIndex = seriesIndex + 1
            AddSeries(ChartView2, chartData, StringTable.erp(21094), meyerhofX, meyerhofY, seriesIndex)
        End If
        If vesicY > 0 Then
            seriesIndex = seriesIndex + 1
            AddSeries(ChartView2, chartData, StringTable.erp(20992), vesicX, vesicY, seriesIndex)
        End If
        If brinchY > 0 Then
            seriesIndex = seriesIndex + 1
            AddSeries(ChartView2, chartData, StringTable.erp(21007), brinchX, brinchY, seriesIndex)
        End If

        ' Sets the X axis lower bound to 0.01.
        ChartView2.AxisX.Min = 0.01
        ChartView2.Header.Content = chartTitle

        'Titoli assi e finestra
        ChartView2.AxisX.Title = StringTable.erp(21042) & ProjectState.UnitConversions(ProjectState.UserUnit).LengthUnit & StringTable.erp(21050)
        ChartView2.AxisY.Title = StringTable.erp(21038) & ProjectState.UnitConversions(ProjectState.UserUnit).PressureUnit & StringTable.erp(21050)

        ChartView2.ToolTip.Content = StringTable.erp(21196)

        ' Applies the shared chart styling after all series exist. Invalidate then forces a
        ' repaint with the new data.
        ChartHelpers.CorreggiDesign(ChartView2)
        ChartView2.Invalidate()

    End Sub

    '-------------------------------------------------------------------------------------------------------------------------------------------------
    '--------------------------------------------------- SUBROUTINE PER AGGIORNARE LA SERIE COMPLETA --------------------------------
    '-------------------------------------------------------------------------------------------------------------------------------------------------

    Public Function AddSeries(ByRef chart As FlexChart, ByRef data(,) As Single, ByRef name As String, ByRef xColumn As Short, ByRef yColumn As Short, ByRef colorIndex As Short) As Series
        ' Collects one column pair into X and Y lists, then builds and adds one line series.
        Dim xList As New System.Collections.Generic.List(Of Single)
        Dim yList As New System.Collections.Generic.List(Of Single)
        ' Rows whose X and Y are both 0 are skipped. That drops row 0 and any rows the depth loop
        ' did not reach, and also a real point at depth 0 with a pressure of 0.
        For i = 1 To UBound(data, 1)
            If data(i, xColumn) <> 0 Or data(i, yColumn) <> 0 Then
                xList.Add(data(i, xColumn))
                yList.Add(data(i, yColumn))
            End If
        Next
        Dim xValues() As Single = xList.ToArray()
        Dim yValues() As Single = yList.ToArray()

        ' The colour comes from seriesColors by colorIndex, so colorIndex must be within 0 to 4.
        ' The new series is added to the chart here and also returned.
        Dim result As Series = ChartHelpers.ChartCreateSeries(chart, xValues, yValues, seriesColors(colorIndex), name, True)
        chart.Series.Add(result)
        Return result
    End Function

    Public Sub GraphRock(ByRef pointCount As Short, ByRef offset As Single, ByVal load As Single, ByVal baseWidth As Single)
        ' Rock version of GraphEarth. It plots the Terzaghi and Zienkiewicz rock methods in
        ' columns 1-2 and 3-4 over the same depth range.
        Dim useZienkiewicz As Short, useTerzaghi As Short, row As Short, layer As Short
        Dim savedDepth As Single, depth As Single
        Dim columnCount As Short
        Dim limit As FoundationAnalysis.LimitStateResult
        Dim extra() As Single = Nothing
        useTerzaghi = 0
        useZienkiewicz = 0

        'Verifica presenza della coesione
        If SoilData.FoundationLayer.AdhesionFactor <= 0 Then

            ' A non-positive AdhesionFactor triggers a warning and is set to 0.8 in the shared
            ' foundation-layer data. The new value stays there after this method returns.
            Call MessageBox.Show(HelpModule.LookupTranslation(1030, StringTable.erp(20865)) & StringTable.erp(24189) & AppUtilities.Bracket(StringTable.erp(24170), StringTable.erp(24081)), StringTable.erp(24087), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            SoilData.FoundationLayer.AdhesionFactor = 0.8

        End If
        'Fine verifica presenza della coesione

        useZienkiewicz = 1
        ' Both rock methods are always on, so columnCount is 4.
        useTerzaghi = 1
        columnCount = 2 * (useTerzaghi + useZienkiewicz)
        If columnCount = 0 Then
            MessageBox.Show(HelpModule.LookupTranslation(628, ""), StringTable.erp(24087), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Dim chartData(pointCount, columnCount) As Single    'Matrice dati grafico limiti
        Dim methodOptions As String    'Opzioni tipologia grafico
        Dim gammaD As Single
        Dim terzaghiX, terzaghiY, zienkiewiczX, zienkiewiczY As Short
        Dim result As LoadcapCore.BearingCapacitySoil.RisultatiStructure    'Portate ammissibili versione 2005

        row = 0
        ' Saved so that Project.D can be restored after the depth sweep, as in GraphEarth.
        savedDepth = FoundationAnalysis.Project.D

        Dim lastLayer As Short = UBound(SoilData.Layer)
        Dim layerDepth(lastLayer), layerT(lastLayer), layerU(lastLayer), layerS(lastLayer), layerV(lastLayer), layerW(lastLayer) As Single

        For layer = 1 To lastLayer
            layerDepth(layer) = SoilData.Layer(layer).Thickness      'Profondita dei piani
            layerT(layer) = SoilData.Layer(layer).UnitWeight
            layerU(layer) = SoilData.Layer(layer).SaturatedUnitWeight
            layerS(layer) = SoilData.Layer(layer).FrictionAngle
            layerV(layer) = SoilData.Layer(layer).Cohesion
            layerW(layer) = SoilData.Layer(layer).UndrainedCohesion
        Next

        HelpModule.LookupTranslation(638, StringTable.erp(24095))
        methodOptions = HelpModule.LookupTranslation(1030, StringTable.erp(20865))
        HelpModule.LookupTranslation(786, StringTable.erp(24277))
        HelpModule.LookupTranslation(760, "")
        HelpModule.LookupTranslation(761, "")

        ' As in GraphEarth, the +0.001 margin keeps Single rounding from dropping the last
        ' depth from the rock curves.
        For depth = ProjectState.GeneralParams.DepthMin To ProjectState.GeneralParams.DepthMax + 0.001 Step ProjectState.GeneralParams.DepthStep
            ' Unlike GraphEarth, there is no CalcStrat call here. The rock routines take D and the
            ' foundation layer's properties directly.
            FoundationAnalysis.Project.D = depth
            row = row + 1

            'Calcolo del peso di volume efficace
            gammaD = ProjectState.BearingSoil.Term_GammaD(FoundationAnalysis.Project.DrainageType, FoundationAnalysis.LayerCount, FoundationAnalysis.Project.EmbedmentType, FoundationAnalysis.Project.EmbedmentHeight, SoilData.FoundationLayer.WaterDepth, FoundationAnalysis.Project.D, layerDepth, layerT, layerU)

            If useTerzaghi = 1 Then     'Terzaghi
                ' Terzaghi uses columns 1 and 2, and Zienkiewicz follows at columns 3 and 4.
                terzaghiX = 1 : terzaghiY = 2
                chartData(row, terzaghiX) = depth / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
                ' Passes load, baseWidth, the foundation layer's strength and elastic properties,
                ' and the AdhesionFactor checked above. The result comes back ByRef.
                ProjectState.BearingRock.Terzaghi_Roccia(gammaD, FoundationAnalysis.Project.EmbedmentType, FoundationAnalysis.Project.D, FoundationAnalysis.Project.EmbedmentHeight, FoundationAnalysis.DrainedCondition, FoundationAnalysis.State.SeismicAnalysisType, FoundationAnalysis.State.SeismicKh, FoundationAnalysis.State.SeismicKv, FoundationAnalysis.Project.DrainageType, load, baseWidth, SoilData.FoundationLayer.Cohesion, methodOptions, SoilData.FoundationLayer.FrictionAngle, SoilData.FoundationLayer.UnitWeight, SoilData.FoundationLayer.ElasticModulus, SoilData.FoundationLayer.PoissonRatio, SoilData.FoundationLayer.AdhesionFactor, result, extra, 0, 0, 0)
                limit = FoundationAnalysis.LimiteConvert(result)
                chartData(row, terzaghiY) = limit.LimitPressure / ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor
            End If

            If useZienkiewicz = 1 Then     'Zienkiewicz
                zienkiewiczX = terzaghiY + 1 : zienkiewiczY = zienkiewiczX + 1
                chartData(row, zienkiewiczX) = depth / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor

                ProjectState.BearingRock.Zienkiewicz_Rock(FoundationAnalysis.DrainedCondition, FoundationAnalysis.State.SeismicKh, FoundationAnalysis.State.SeismicKv, FoundationAnalysis.Project.DrainageType, FoundationAnalysis.State.SeismicAnalysisType, methodOptions, FoundationAnalysis.Project.EmbedmentType, FoundationAnalysis.Project.D, FoundationAnalysis.Project.EmbedmentHeight, load, baseWidth, SoilData.FoundationLayer.Cohesion, SoilData.FoundationLayer.FrictionAngle, SoilData.FoundationLayer.UnitWeight, SoilData.FoundationLayer.ElasticModulus, SoilData.FoundationLayer.PoissonRatio, SoilData.FoundationLayer.AdhesionFactor, result, extra)

                limit = FoundationAnalysis.LimiteConvert(result)
                chartData(row, zienkiewiczY) = limit.LimitPressure / ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor

            End If

        Next

        FoundationAnalysis.Project.D = savedDepth
        ' Replaces the title set by the combo handler. The handler then writes this shorter title
        ' to the docking tab, and the chart header is left as it was.
        chartTitle = StringTable.erp(23072) & HelpModule.LookupTranslation(529, "")

        ChartView2.AxisX.Title = StringTable.erp(23259) & ProjectState.UnitConversions(ProjectState.UserUnit).LengthUnit & StringTable.erp(23294)
        ChartView2.AxisY.Title = StringTable.erp(22836) & ProjectState.UnitConversions(ProjectState.UserUnit).PressureUnit & StringTable.erp(23294)

        Dim seriesIndex As Short = -1
        ' Old series and the highlight index are cleared together, so the click handler never
        ' restores a series that no longer exists.
        ChartView2.Series.Clear()
        selectedSeriesIndex = -1

        If terzaghiX > 0 Then
            seriesIndex = seriesIndex + 1
            AddSeries(ChartView2, chartData, StringTable.erp(22932), terzaghiX, terzaghiY, seriesIndex)
        End If
        If zienkiewiczY > 0 Then
            seriesIndex = seriesIndex + 1
            AddSeries(ChartView2, chartData, StringTable.erp(22915), zienkiewiczX, zienkiewiczY, seriesIndex)
        End If

        ChartHelpers.CorreggiDesign(ChartView2)
    End Sub

    Private Sub FlexChart1_Click(sender As Object, e As EventArgs) Handles ChartView2.Click

        ' Click carries no coordinates, so the current cursor position is converted to chart
        ' coordinates and hit-tested.
        Dim clickPoint As Point = ChartView2.PointToClient(Control.MousePosition)
        Dim hti As C1.Chart.HitTestInfo = ChartView2.HitTest(clickPoint)

        If hti IsNot Nothing AndAlso hti.Series IsNot Nothing Then
            Dim idx As Integer = ChartView2.Series.IndexOf(CType(hti.Series, Series))

            ' Clicking the series that is already highlighted changes nothing. Clicking another
            ' one moves the highlight.
            If idx <> selectedSeriesIndex Then
                ' Ripristina la serie precedentemente selezionata (se valida)
                If selectedSeriesIndex >= 0 AndAlso selectedSeriesIndex < ChartView2.Series.Count Then
                    ' The previous series gets back its own colour, which is seriesColors at its
                    ' index because AddSeries coloured it by that index, and a width of 1.
                    ChartView2.Series(selectedSeriesIndex).Style.Stroke = New System.Drawing.SolidBrush(seriesColors(selectedSeriesIndex))
                    ChartView2.Series(selectedSeriesIndex).Style.StrokeWidth = 1
                End If

                selectedSeriesIndex = idx

                ' Evidenzia la serie appena selezionata
                If selectedSeriesIndex >= 0 Then
                    ' The new selection is drawn red at width 2, and the label below shows its
                    ' name.
                    ChartView2.Series(selectedSeriesIndex).Style.Stroke = New System.Drawing.SolidBrush(highlightColor)
                    ChartView2.Series(selectedSeriesIndex).Style.StrokeWidth = 2
                End If

                SeriesLabel2.Text = If(selectedSeriesIndex >= 0, String.Format(StringTable.erp(17938), ChartView2.Series(selectedSeriesIndex).Name), StringTable.erp(17993))
            End If
        End If
    End Sub


    Private Sub FlexChart1_MouseDown(sender As Object, e As MouseEventArgs) Handles ChartView2.MouseDown

        ' Only the left button shows values. The right button is handled in ChartControl_MouseUp.
        If e.Button = System.Windows.Forms.MouseButtons.Left Then

            Dim hti As C1.Chart.HitTestInfo = ChartView2.HitTest(e.Location)
            If hti IsNot Nothing AndAlso hti.Series IsNot Nothing Then

                If hti.PointIndex >= 0 Then
                    Dim content As String = String.Empty
                    Dim XVal As String = ""
                    For Each s As Series In ChartView2.Series

                        ' For every series, the item at the clicked point index is read by
                        ' reflection, using the property names in BindingX and Binding.
                        Dim dataObj As Object = s.DataSource(hti.PointIndex)
                        Dim dataType As Type = dataObj.GetType()

                        ' XVal is overwritten on each pass, so the message shows the X value of
                        ' the last series.
                        XVal = dataType.GetProperty(s.BindingX).GetValue(dataObj).ToString()

                        ' Get the property value with the assigned Binding  
                        Dim dataflowObj As Object = dataType.GetProperty(s.Binding).GetValue(dataObj)

                        content += String.Format(StringTable.erp(17923), s.Name, dataflowObj, Environment.NewLine)
                    Next
                    ' A single message lists the X value, then one formatted line per series with
                    ' its name and value at that point.
                    MessageBox.Show(String.Format(StringTable.erp(16969), XVal, Environment.NewLine, Environment.NewLine, content))

                End If
            End If

        End If

    End Sub

    Private Sub showPropertyGridForm(ByVal target As Object, ByVal title As String)
        ' Opens a modal window whose PropertyGrid fills the form and shows the target object's
        ' properties under the given title.
        Dim pg As New PropertyGrid()
        pg.SelectedObject = target
        pg.Dock = DockStyle.Fill
        pg.Size = New Size(100, 300)

        Dim gridForm As New Form() With {
         .Text = title
     }
        gridForm.Controls.Add(pg)
        gridForm.ShowDialog()

    End Sub

    Private Sub ChartControl_MouseUp(sender As Object, e As MouseEventArgs) Handles ChartView2.MouseUp

        ' A right-button release opens the context menu at the release point within ChartView2.
        If e.Button = System.Windows.Forms.MouseButtons.Right Then

            Me.chartMenu.Show(ChartView2, e.Location)

        End If
    End Sub

End Class
