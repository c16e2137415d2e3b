' Hosts the drawing canvas of a soil section next to a docking tab of settings panels, and routes
' canvas mouse events through the mode number held in SectionDrawer.ActiveStyle. Menu entry points
' mostly just set that mode. MouseDown records the press point, MouseMove previews drags with one
' temporary entity (TempEntity) that the next move removes, and MouseUp commits the edit to shared
' project arrays such as soil layers, text profiles and graph series. After an edit the form calls
' Canvas_Paint_Refresh, which rebuilds the whole drawing. Other members reset the project arrays,
' read penetrometric test files and single-layer parameter files, and write the section to two
' sequential export formats.
Imports C1.Win.Chart
Imports DormetoTriangulate.Delaunay

Friend Class DrawingForm
    ''' <summary>
    ''' Drawing helper created in Disegno_Load and bound to DrawingCanvas there. Zoom, copy, paste,
    ''' print preview, export and view changes all go through it, so none of them can run before the
    ''' form has loaded.
    ''' </summary>
    Public Engine As DrawingHelper
    ''' <summary>
    ''' TempEntity holds the preview entity of the current drag. VD_MouseMove removes it at the
    ''' start of every move and may create a new one, so at most one preview is on the canvas at a
    ''' time.
    ''' </summary>
    Dim TempEntity, HRUL As Object
    ''' <summary>
    ''' Flipped by HRUL_DblClick on each call.
    ''' </summary>
    Dim DragLine As Boolean
    Private colorDialog1 As New ColorDialog
    ''' <summary>
    ''' VA and VB are both set to the press point in VD_MouseDown, and VA is overwritten with the
    ''' cursor at the end of every VD_MouseMove. In mode 24, VB is therefore the press point and VA
    ''' the cursor position of the previous move.
    ''' </summary>
    Dim VA As Xy
    Dim VB As Xy
    '
    '
    Const VDC_METAFILE As Integer = 4096
    Const VDC_DEVICE_BITMAP As Integer = 8192
    Const VDC_RESERVED As Integer = 16
    Const VDPRSTYLEFLIPY As Integer = 32
    Const vdpsBitsPerPixel16 As Integer = 4
    Private Const NULLDOCUMENT As Short = 0
    Private Const BMP_DOCUMENT As Short = 1

    Private Const vdLineWidth As Integer = 0
    Private Const vdFileFlags As Integer = 1

    Private Const vdColorRed As Integer = 4
    Private Const vdColorGreen As Integer = 8
    Private Const vdColorBlue As Integer = 16
    Private Const vdColorAndPosition As Integer = 24
    Private Const vdColorGray As Integer = 32
    '
    Private Const CAPTEXTCURSOR As Short = 0
    Private Const NULLTEXTCURSOR As Short = 2
    Private Const BUTTON_HOVER As Short = 3
    Private Const CAPTEXTRECALL As Short = 4

    Dim ASVG1 As Single
    Dim Variabilex_1 As Single
    ''' <summary>
    ''' Set by SelKnot. A positive value is a ProfileSlices index, -2 marks the SeismicPoints pair,
    ''' and the value is left unchanged when nothing is hit.
    ''' </summary>
    Dim SelectedLine As Short
    ''' <summary>
    ''' These drag flags are raised in VD_MouseMove while the left button is held in mode 0.
    ''' VD_MouseUp reads them to choose which prompt to show, then clears them.
    ''' </summary>
    Dim PiezoDrag As Boolean
    Dim WaterTableMoved As Boolean
    Dim BaseMoved As Boolean
    ''' <summary>
    ''' Point index inside the line chosen by SelKnot. SelKnot resets it to 0 before searching, so 0
    ''' means no point was under the cursor and mode 0 drags are ignored.
    ''' </summary>
    Dim SelectedPoint As Short
    ''' <summary>
    ''' SelectedText is a ProjectState.Profiles index returned by FindText, with 0 meaning no text.
    ''' TextDragging keeps that choice fixed while a text is being dragged, because FindText is not
    ''' called again until the button is released.
    ''' </summary>
    Dim TextDragging As Boolean
    Dim SelectedText As Integer
    ''' <summary>
    ''' Index into ProjectState.PointCoords of the legend anchor nearest the cursor, found by
    ''' Legendax in mode 17.
    ''' </summary>
    Dim NearestLegend As Short
    ''' <summary>
    ''' TriangleIndex receives the triangle found under the cursor by the triangulator (0 when
    ''' outside). PointZ is the value interpolated on it, in stored units.
    ''' </summary>
    Dim TriangleIndex As Short
    Dim PointZ As Single
    Dim CLICK_POSX As Single
    Dim CLICK_POSY As Single
    Dim SIZEX As Short
    Dim sizepoly As Short
    ''' <summary>
    ''' Declared As Object, so the comparisons with 2 in the mouse handlers are late-bound.
    ''' VD_MouseDown sets it to 2 in text mode to start a rectangle.
    ''' </summary>
    Dim LoadcapFlags_DragLine As Object
    ''' <summary>
    ''' Corners of the text rectangle. VD_MouseDown sets all four, VD_MouseMove updates EndX and
    ''' EndY, and InsertText reorders them so StartX is left and StartY is top.
    ''' </summary>
    Dim StartX, EndX, StartY, EndY As Single
    Dim V1, V2 As Single
    Dim AltezzaRiferimento As Object
    ''' <summary>
    ''' The panels are created with the form, placed on the docking tab pages in CreateTab and
    ''' disposed in Disegno_FormClosed.
    ''' </summary>
    Private BulbSettings As New BulbSettingsControl
    Private ColorPairSettings As New ColorPairSettingsPanel
    Private FontColorSettings As New FontColorSettingsControl
    Private Options As New OptionsPanel
    Private ParameterChart As New ParameterChartControl
    Private GruppoTesto As New TextStylePanel
    Private TerrainList As New TerrainListControl
    ''' <summary>
    ''' Target of the late-bound property set in HexToLong. It is also passed to CentraZoom. It
    ''' starts as Nothing.
    ''' </summary>
    Dim TargetObject As Object = Nothing
    Private saveFileDialog1 As New SaveFileDialog()
    Private openFileDialog1 As New OpenFileDialog()

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        InitializeComponent()
        Me.MdiParent = My.Forms.MDIForm1
        Me.Left = 0
        Me.Top = 0
        Me.Size = My.Forms.MDIForm1.ClientSize
        My.Forms.MDIForm1.Show()
    End Sub

    Public Sub SetMouseIcon(ByRef iconIndex As Integer)
        Dim currentIcon As Integer = iconIndex
    End Sub

    Private Sub Info_ImportazioneProve()
        ' Shows translation 340 through the application's notifier. ImportaProve calls this before
        ' switching to the test-import mode.
        AppUtilities.NotifyTryArea(HelpModule.LookupTranslation(340, ""), 2000)
    End Sub

    ''' <summary>
    ''' Val parses the text, including VB hex literals such as "&amp;HFF", which gives 255. The
    ''' number is then treated as an OLE colour and assigned, by late binding, to the property of
    ''' TargetObject whose name comes from the string table. The parsed number is returned
    ''' unchanged.
    ''' </summary>
    Public Function HexToLong(ByVal hexValue As String) As Integer
        Dim colorValue As Integer = CInt(Val(hexValue))
        CallByName(TargetObject, StringTable.erp(2220), CallType.Let, ColorTranslator.FromOle(colorValue))
        Return colorValue
    End Function

    ''' <summary>
    ''' Resets the project to an empty state. It shrinks the shared arrays with ReDim, which
    ''' discards their contents, zeroes geometry and seismic values, restores the default analysis
    ''' flags, and finally refreshes the main ribbon. Disegno_Load calls it after CreateTab, because
    ''' the Mostra_Pane(588) call below needs the tab pages to be tagged already.
    ''' </summary>
    Public Sub InizializzaMatrici()
        ReDim SoilData.HatchLegend.HatchColors(0)
        ' A default pile group and foundation survey are built here from fixed values, so
        ' PileCalculator.CurrentSurvey is never Nothing after a reset. Salva_File_Slope reads its
        ' fields.
        Dim group As New PileCalculator.PileGroup(0.6F, 12.0F, 1.0F, 1.0F, 1, Color.Gray.ToArgb(), False, 1.0F, 1.0F, 1.0F, 1.0F, 0.0F, 200.0F)
        PileCalculator.CurrentSurvey = New PileCalculator.FoundationSurvey(18.0F, group, False, 45.0F, 0.0F, "", New PileCalculator.WaterFlow(0.1F, 0.001F))
        With ProjectState.Accelerogram
            ReDim .Thicknesses(0)
            ReDim .del(0)
            .Count = 0
        End With
        SectionDrawer.ActiveStyle = 0
        PageSeven.Enabled = False
        ' 588 is the tag CreateTab gives to PageFour, the options panel, so a reset brings that
        ' page to the front.
        Mostra_Pane(588)
        ProjectState.Factors.Inizialized()
        MapColorRenderer.LegendX = 0
        MapColorRenderer.LegendY = 0
        ' The With target is used only for .Text. The statements that follow address their modules
        ' by full name.
        With My.Forms.MDIForm1.TextBox3
            .Text = HelpModule.LookupTranslation(1003, StringTable.erp(2424))
            SeismicParameters.Parametri_Sismici_AzzeraVariabili()
            ReinforcementModule.ReinforcedInit()
            FoundationAnalysis.Project.D = 0
            FoundationAnalysis.Project.B = 0
            FoundationAnalysis.Project.ProjectName = ""
            ConfigFile.Settings.DimensionOffset = 0.4
            FoundationAnalysis.Project.FoundationTypology = 1
            FoundationAnalysis.Project.DrainageType = 1
            FoundationAnalysis.MinOffsetLeft = 0
            FoundationAnalysis.SlopeAngle = 0
            FoundationAnalysis.MinOffsetRight = 0
            FoundationAnalysis.Project.GroundInclination = 0
            FoundationAnalysis.Project.BaseInclination = 0
            FoundationAnalysis.State.SeismicKh = 0
            FoundationAnalysis.State.SeismicKv = 0
            FoundationAnalysis.Project.PeakGroundAcceleration = 0
            ProjectState.ScaleFactor = 0
            FoundationAnalysis.SlopeAngle = 0
            My.Forms.MDIForm1.AggioraStatusSisma()
            ReDim SeismicModule.Layers(0)
            ReDim XmlConfigReader.Characteristics(0)
            ReDim ProjectState.ProfileSlices(0)
            ReDim ProjectState.Layers(0)
            ReDim FoundationAnalysis.LoadCases(0)
            ReDim FoundationAnalysis.LoadCases(0).Strata(0)
            ReDim ProjectState.Foundation.LayerSettlements(0)
            ReDim LiquefactionCalculator.Layers(0)
            ReDim ProjectState.Triangles(0)
            ReDim ProjectState.Curves(0)
            ReDim ProjectState.LevelBlocks(0)
            ReDim GraphRenderer.SeriesList(0)
            ' Captions keeps six elements (0 to 5), unlike the other arrays, which are cut to a
            ' single element.
            ReDim ProjectState.Captions(5)
            ReDim GraphRenderer.SeriesList(0)
            ReDim ProjectState.Profiles(0)
            ReDim MeshGeometry.CurrentState.Coordinates(0)
            ReDim MeshGeometry.CurrentState.Curves(0)
            ReDim MeshGeometry.CurrentState.Curves(0)
            ReDim MeshGeometry.CurrentState.Fondo(0)
            ReDim MeshGeometry.CurrentState.Aree(0)
            MeshGeometry.CurrentState.Aree(0).Initialize()
            ReDim MeshGeometry.CurrentState.Impronte(0)
            MeshGeometry.CurrentState.Impronte(0).Initialize()
            ' Stratigraphies gets elements 0 and 1, and CurrentIndex is set to 1 below, so the
            ' current index always points at an existing element after a reset.
            ReDim SoilData.Stratigraphies(1)
            ReDim SoilData.Stratigraphies(1).Layers(0)
            ReDim MeshGeometry.CurrentState.Quota_Limiti(0)
            SoilData.CurrentIndex = 1
            MapColorRenderer.LegendY = 0
            MeshGeometry.CurrentState.Input.Length = 0
            MeshGeometry.CurrentState.Input.WallHeight = 0
            MeshGeometry.CurrentState.Input.Area = 0
            MeshGeometry.CurrentState.Input.Load = 0
            ' Array.Clear zeroes every element of buf but keeps its length.
            Array.Clear(FoundationAnalysis.buf, 0, FoundationAnalysis.buf.Length)
            FoundationAnalysis.LayerCount = 0
            MapColorRenderer.LegendY = 0
            FoundationAnalysis.Project.B = 0
            FoundationAnalysis.Project.l = 0
            SoilData.FoundationLayer.WaterDepth = 0
            FoundationAnalysis.Project.GroundType = 1
            FoundationAnalysis.UseGroundwater = False
            FoundationAnalysis.UseFriction = False
            FoundationAnalysis.UseSeismicLoad = False
            FoundationAnalysis.UseCohesion = False
            FoundationAnalysis.UseSlopeFlag = True
            FoundationAnalysis.UseSurcharge = True
            FoundationAnalysis.UseWaterTable = True
            FoundationAnalysis.UseSeepage = True
            FoundationAnalysis.UseInclination = True
            FoundationAnalysis.UseShapeFactors = True
            FoundationAnalysis.UseDepthFactors = True
            FoundationAnalysis.UseSoilLayers = True
            ProjectState.Foundation.Footing.Width = 0
            ProjectState.Foundation.Footing.Stress = 0
            ' This second ReDim replaces the earlier one-element LevelBlocks with two elements.
            ' Element 1 gets a one-element Levels array, while element 0 is left without Levels.
            ReDim ProjectState.LevelBlocks(1)
            ReDim ProjectState.LevelBlocks(1).Levels(0)
            ReDim SoilData.Layer(0)
            My.Forms.MDIForm1.Updatecontrol(My.Forms.MDIForm1.MainRibbon)
        End With
    End Sub

    ''' <summary>
    ''' Asks each settings panel to reload from the shared project data, except the text panel. That
    ''' panel is filled from ProjectState.Profiles by the mouse handlers instead.
    ''' </summary>
    Public Sub LoadDatiControl()
        BulbSettings.LoadDati()
        FontColorSettings.LoadDati()
        Options.LoadDati()
        ParameterChart.LoadDati()
        ColorPairSettings.LoadDati()
        TerrainList.LoadDati()
    End Sub

    Public Sub BulbiCaricaDati()
        ' Used by C1DockingTab1_Click when the second tab is clicked.
        BulbSettings.LoadDati()
    End Sub

    ''' <summary>
    ''' Mode 18 is handled on the next VD_MouseUp, which opens the file dialog and places the test
    ''' at the release point.
    ''' </summary>
    Public Sub ImportaProve()
        Info_ImportazioneProve()
        SectionDrawer.ActiveStyle = 18
    End Sub

    ''' <summary>
    ''' Mode 14 deletes the text under the release point in VD_MouseUp.
    ''' </summary>
    Public Sub CancellaTesto()
        SectionDrawer.ActiveStyle = 14
        Mostra_Pane(588)
    End Sub

    ''' <summary>
    ''' Selects each docking tab page whose Tag equals code; with duplicate tags the last match
    ''' stays selected. Tag is an Object, so the comparison is late-bound. When a page matches, the
    ''' first tab of the main window's docking tab is selected too. When none matches, nothing
    ''' changes.
    ''' </summary>
    Public Sub Mostra_Pane(ByVal code As SectionDrawer.ElementCode)
        For Each page As C1.Win.Command.C1DockingTabPage In DockingTab.TabPages
            If page.Tag = code Then
                Dim pageIndex As Integer = page.TabIndex
                DockingTab.SelectedTab = page
                My.Forms.MDIForm1.DockingTabMain2.SelectedIndex = 0
            End If
        Next
    End Sub

    ''' <summary>
    ''' Tags and captions share the same numbers, so a translation id also works as the key that
    ''' Mostra_Pane searches for. PageSix holds the text panel plus an apply button wired to
    ''' TextApplica. PageSeven holds the terrain list and starts disabled, because VD_MouseUp
    ''' enables it only in mode 22.
    ''' </summary>
    Private Sub CreateTab()
        Dim applyButton As Button
        DockingTab.CanAutoHide = True
        PageOne.Tag = CType(849, SectionDrawer.ElementCode)
        PageOne.Controls.Add(ColorPairSettings)
        PageOne.Text = HelpModule.LookupTranslation(849, "")
        PageTwo.Tag = CType(465, SectionDrawer.ElementCode)
        PageTwo.Controls.Add(BulbSettings)
        PageTwo.Text = HelpModule.LookupTranslation(465, "")
        PageThree.Tag = CType(702, SectionDrawer.ElementCode)
        PageThree.Controls.Add(FontColorSettings)
        PageThree.Text = HelpModule.LookupTranslation(702, "")
        PageFour.Tag = CType(588, SectionDrawer.ElementCode)
        PageFour.Controls.Add(Options)
        PageFour.Text = HelpModule.LookupTranslation(588, "")
        PageFive.Tag = CType(460, SectionDrawer.ElementCode)
        PageFive.Text = HelpModule.LookupTranslation(460, "")
        PageFive.Controls.Add(ParameterChart)
        PageSix.Text = HelpModule.LookupTranslation(725, "")
        ' PageSix's tag is a plain Integer rather than an ElementCode, so it matches a
        ' Mostra_Pane(275) call only through the late-bound comparison.
        PageSix.Tag = 275
        PageSix.Controls.Add(GruppoTesto)
        applyButton = New Button()
        applyButton.FlatStyle = FlatStyle.System
        ' The button sits 1.2 button widths in from the panel's right edge and 1.2 button heights
        ' below the panel's bottom. With a 300 x 200 panel and the default 75 x 23 button it lands
        ' at (210, 228).
        applyButton.Location = New Point(CInt(GruppoTesto.Width - 1.2 * applyButton.Width), CInt(GruppoTesto.Height + 1.2 * applyButton.Height))
        applyButton.Text = HelpModule.LookupTranslation(724, StringTable.erp(2556))
        AddHandler applyButton.Click, AddressOf TextApplica
        PageSix.Controls.Add(applyButton)
        PageSeven.Controls.Add(TerrainList)
        PageSeven.Text = HelpModule.LookupTranslation(283, "")
        PageSeven.Tag = CType(283, SectionDrawer.ElementCode)
        PageSeven.Enabled = False
    End Sub

    ''' <summary>
    ''' Enters text mode (13). StyleCode 0 tells TextApplica that the panel holds a new text to
    ''' append rather than an existing profile to edit.
    ''' </summary>
    Public Sub InserisciTesto()
        SectionDrawer.ActiveStyle = 13
        GruppoTesto.StyleCode = 0
        GruppoTesto.OffsetX = 0
        GruppoTesto.OffsetY = 0
        GruppoTesto.SampleText = ""
    End Sub

    ''' <summary>
    ''' Callers pass the maximum before the minimum on each axis. This method reorders them to the
    ''' min-X, min-Y, max-X, max-Y order that Engine.Zoom takes.
    ''' </summary>
    Public Sub CentraZoom(ByRef target As Object, ByVal maxX As Single, ByVal minX As Single, ByVal maxY As Single, ByVal minY As Single, Optional ByRef zoomLevel As Single = 0)
        Engine.Zoom(StringTable.erp(2463), minX, minY, maxX, maxY)
    End Sub

    Private Sub Disegno_KeyDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
    End Sub

    ''' <summary>
    ''' Order matters here. The engine must exist before anything draws, CreateTab must tag the
    ''' pages before InizializzaMatrici calls Mostra_Pane, and the context menu is attached to the
    ''' canvas before the reset.
    ''' </summary>
    Private Sub Disegno_Load(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        WindowCommands.SyncWindowIcon(Me)
        Engine = New DrawingHelper()
        'initialized canvas
        Engine.Init(DrawingCanvas, False, True)

        LayoutTable.Dock = System.Windows.Forms.DockStyle.Fill
        DockingTab.Dock = System.Windows.Forms.DockStyle.Fill
        DrawingCanvas.Dock = System.Windows.Forms.DockStyle.Fill

        CreateTab()
        DockingTab.BackColor = System.Drawing.SystemColors.Control

        DrawingCanvas.ContextMenuStrip = CreateContextMenu()
        ' Index 3 is the fourth tab page in the docking tab's order.
        DockingTab.SelectedIndex = 3

        ' A non-positive bsl setting is replaced by 0.3 before the reset, so the drawing never
        ' starts with a zero or negative value.
        If ConfigFile.Settings.bsl <= 0 Then ConfigFile.Settings.bsl = 0.3
        InizializzaMatrici()

        FoundationAnalysis.EffectiveWidth = 1

        ' The form has no caption buttons or border, because it fills the MDI parent's client
        ' area.
        ControlBox = False
        MinimizeBox = False
        MaximizeBox = False
        FormBorderStyle = System.Windows.Forms.FormBorderStyle.None

        Me.Text = HelpModule.LookupTranslation(1124, StringTable.erp(2482))

        DrawingCanvas.AllowDrop = True
        My.Forms.MDIForm1.Inizializza_FileList()
    End Sub

    ''' <summary>
    ''' Applies the text panel to ProjectState.Profiles. With blank text and StyleCode 0 nothing
    ''' happens. With blank text and StyleCode above 0 that profile is deleted: with three profiles
    ''' and StyleCode 2, profile 3 moves to slot 2 and the upper bound drops to 2. Otherwise the
    ''' profile is updated, or appended when StyleCode is 0.
    ''' </summary>
    Public Sub TextApplica(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim inext As Integer ' se è più grande dell'upper bound massimo lo fa diventare uguale

        inext = GruppoTesto.StyleCode
        If GruppoTesto.SampleText.Trim.Length = 0 And inext = 0 Then Exit Sub

        If GruppoTesto.SampleText.Trim.Length = 0 And inext > 0 Then
            For i As Integer = inext To UBound(ProjectState.Profiles) - 1
                ProjectState.Profiles(i) = ProjectState.Profiles(i + 1)
            Next
            ReDim Preserve ProjectState.Profiles(UBound(ProjectState.Profiles) - 1)
            Canvas_Paint_Refresh()
            Exit Sub
        End If

        ' Clamps an out-of-range code: StyleCode 7 with four profiles edits profile 4.
        If inext > UBound(ProjectState.Profiles) Then inext = UBound(ProjectState.Profiles)

        ' A new text goes to UBound+1. StyleCode is updated to that slot, so pressing Apply again
        ' edits the same entry instead of appending another.
        If inext = 0 Then
            inext = ProjectState.Profiles.GetUpperBound(0) + 1
            ReDim Preserve ProjectState.Profiles(inext)
            GruppoTesto.StyleCode = inext
        End If


        ' Profile fields are reused for text. Unit holds the font name, Angle the font size, Index
        ' the ARGB colour, Weight the box height and Load the box width. FindText and InsertText
        ' rely on the same mapping.
        With ProjectState.Profiles(inext)
            .TextContent = GruppoTesto.SampleText
            .Unit = GruppoTesto.FontName
            .Angle = GruppoTesto.FontSize
            .Index = GruppoTesto.PreviewColor.ToArgb
            .Weight = GruppoTesto.ShapeHeight
            .Load = GruppoTesto.ShapeWidth
            ' The offsets go through CStr and ValR, so they are parsed the same way as typed
            ' input.
            .X = AppUtilities.ValR(CStr(GruppoTesto.OffsetX))
            .Y = AppUtilities.ValR(CStr(GruppoTesto.OffsetY))
        End With
        Canvas_Paint_Refresh()
    End Sub

    ''' <summary>
    ''' Chooses a cursor icon number from the active mode. The first call passes 0, which stays in
    ''' effect for modes 15, 16, 17, 20 and any mode not listed.
    ''' </summary>
    Public Sub Cursor_Select()
        Dim Myvar As Integer = 0
        SetMouseIcon(Myvar)
        Select Case SectionDrawer.ActiveStyle
            Case 11
                Myvar = 5
                SetMouseIcon(Myvar)

            Case 10
                Myvar = 6
                SetMouseIcon(Myvar)

            Case 12
                Myvar = 4
                SetMouseIcon(Myvar)

            Case 13
                Myvar = 1
                SetMouseIcon(Myvar)

            Case 14, 19, 21
                Myvar = 3
                SetMouseIcon(Myvar)

            Case 22
                Myvar = 10
                SetMouseIcon(Myvar)

            Case 23
                Myvar = 11
                SetMouseIcon(Myvar)

            Case 18 ' Carica prove
                Myvar = 8
                SetMouseIcon(Myvar)

            Case 15, 16, 17, 20

        End Select
    End Sub

    ''' <summary>
    ''' Hit test for texts. Each profile's box runs from (X, Y) to (X + Load, Y + Weight); a box at
    ''' X 10, Y 5 with Load 20 and Weight 4 contains (15, 7) but not (31, 7). Missing sizes are
    ''' measured by the engine and written back. The loop does not stop at a hit, so the highest
    ''' matching index wins. The result is 0 when nothing matches.
    ''' </summary>
    Public Function FindText(ByRef vdx As Double, ByRef vdy As Double) As Integer

        Dim i As Integer

        FindText = 0


        For i = 1 To UBound(ProjectState.Profiles)

            With ProjectState.Profiles(i)

                If .Load <= 0 Then .Load = Engine.Textwidth(ProjectState.Profiles(i).TextContent)

                If .Weight <= 0 Then .Weight = Engine.TextHeight(ProjectState.Profiles(i).TextContent)

                If vdx >= .X And vdx <= .X + .Load And vdy >= .Y And vdy <= .Y + .Weight Then FindText = i
            End With

        Next

    End Function


    ''' <summary>
    ''' A context-menu item that gives the dispatcher its command number through Id, as a ribbon item does.
    ''' </summary>
    Public Class CommandMenuItem
        Inherits ToolStripMenuItem

        Public Sub New(text As String)
            MyBase.New(text)
        End Sub

        ''' <summary>
        ''' Returns the Tag that Addcontrol sets to the menu's translation id, so the shared click
        ''' handler can tell the items apart.
        ''' </summary>
        Public ReadOnly Property Id As Object
            Get
                Return Tag
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Creates one context-menu item whose caption is translation IDMenu and whose Tag is IDMenu.
    ''' It wires the shared click handler to it and, when asked, appends a separator right after it.
    ''' The item is returned so callers can adjust it.
    ''' </summary>
    Public Function Addcontrol(ByVal cm As ContextMenuStrip, ByVal IDMenu As Integer, ByVal GestoreClick As EventHandler, Optional ByVal IsSeparator As Boolean = False) As ToolStripMenuItem
        Dim tx As String
        Dim kid As ToolStripMenuItem
        tx = ""
        kid = New CommandMenuItem(HelpModule.LookupTranslation(IDMenu, tx))
        kid.Tag = IDMenu
        cm.Items.Add(kid)
        AddHandler kid.Click, GestoreClick
        If IsSeparator = True Then cm.Items.Add(New ToolStripSeparator)
        Return kid
    End Function

    ''' <summary>
    ''' Every item routes to MDIForm1.CommandBars_Excute, which tells them apart by Id. Each item
    ''' except the first is followed by a separator.
    ''' </summary>
    Public Function CreateContextMenu() As ContextMenuStrip
        Dim EventClick As EventHandler = AddressOf My.Forms.MDIForm1.CommandBars_Excute
        Dim contextMenu_1 As New ContextMenuStrip()
        Addcontrol(contextMenu_1, 453, EventClick, False)
        Addcontrol(contextMenu_1, 841, EventClick, True)
        Addcontrol(contextMenu_1, 244, EventClick, True)
        Addcontrol(contextMenu_1, 245, EventClick, True)
        Addcontrol(contextMenu_1, 246, EventClick, True)
        Addcontrol(contextMenu_1, 247, EventClick, True)
        Addcontrol(contextMenu_1, 248, EventClick, True)
        Addcontrol(contextMenu_1, 251, EventClick, True)
        Addcontrol(contextMenu_1, 252, EventClick, True)
        Addcontrol(contextMenu_1, 253, EventClick, True)
        Addcontrol(contextMenu_1, 254, EventClick, True)
        Addcontrol(contextMenu_1, 258, EventClick, True)
        Addcontrol(contextMenu_1, 701, EventClick, True)
        Addcontrol(contextMenu_1, 695, EventClick, True)

        Addcontrol(contextMenu_1, 259, EventClick, True)
        Addcontrol(contextMenu_1, 260, EventClick, True)

        Addcontrol(contextMenu_1, 338, EventClick, True)


        Return contextMenu_1
    End Function

    ''' <summary>
    ''' Rebuilds the drawing from scratch. It erases all entities of the active layout, adds the two
    ''' named layers, enables profile nodes, has SectionDrawer redraw the section through Engine,
    ''' and repaints the canvas. On error a message is shown and Resume Next goes on with the
    ''' following statement, so one failing step does not stop the rest. The edit handlers call this
    ''' after each change.
    ''' </summary>
    Public Sub Canvas_Paint_Refresh()
        On Error GoTo err_Canvas_Paint_Refresh

        If DrawingCanvas.ActiveDocument.ActiveLayOut.Entities.Count > 0 Then DrawingCanvas.ActiveDocument.ActiveLayOut.Entities.EraseAll()
        DrawingCanvas.ActiveDocument.Layers.Add("Grid Display")
        DrawingCanvas.ActiveDocument.Layers.Add("Tabella")
        FoundationAnalysis.ShowProfileNodes = True
        SectionDrawer.RedraW1(Engine, 0, 1)

        DrawingCanvas.Redraw()

        Exit Sub
err_Canvas_Paint_Refresh:
        MessageBox.Show(Err.Description, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Resume Next
    End Sub

    Private Sub Disegno_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing

        Exit Sub
    End Sub

    Private Sub Griglia(ByRef Doc As Object, ByRef esc As Single, ByRef di As Integer)
        'Disegna le griglie
    End Sub

    ''' <summary>
    ''' Returns the 1-based index of the point closest to (a1, b1), or 0 when the array has no
    ''' element above index 0. From (0, 0) with points (3, 4) and (1, 1) the distances are 5 and
    ''' about 1.41, so 2 is returned. Points farther than 320000 are never chosen, and on a tie the
    ''' first point found is kept.
    ''' </summary>
    Private Function Legendax(ByRef a1 As Single, ByRef b1 As Single, ByRef xy() As ProjectState.PointCoord) As Short
        ' ritorna il numero della pole più vicina.
        Dim Dist1 As Single
        Dim kMin As Single, [out] As Short
        Dim K As Short
        kMin = 320000
        [out] = 0
        For K = 1 To UBound(xy)
            Dist1 = CSng(Math.Sqrt(Math.Pow(a1 - xy(K).X, 2) + Math.Pow(b1 - xy(K).Y, 2)))
            If Dist1 < kMin Then
                [out] = K
                kMin = Dist1
            End If
        Next K
        Legendax = [out]
    End Function

    ''' <summary>
    ''' Finishes a text rectangle drawn in mode 13. It draws the rectangle, orders the corners, and
    ''' appends a profile at the top-left corner with the box size. The panel is then filled with a
    ''' sample text and with the font, size and colour of the previous profile (index 0 when this is
    ''' the first text). On Error Resume Next lets the method continue past any failing statement.
    ''' </summary>
    Public Sub InsertText()
        On Error Resume Next
        ' Inserisce un testo temporaneo

        TempEntity = DrawingHelpers.VDRerect(DrawingCanvas.ActiveDocument, StartX, StartY, EndX, EndY)
        ' This rectangle becomes TempEntity, so the next VD_MouseMove removes it. The redraw below
        ' then shows the stored text instead.
        TempEntity.Update()
        TempEntity.LineType = DrawingCanvas.ActiveDocument.LineTypes.FindName("Altro")
        ' A drag from (2, 1) to (6, 4) swaps the Y values to StartY 4 and EndY 1. The profile then
        ' gets X 2, Y 4, Weight 3 and Load 4.
        If EndY > StartY Then ProjectState.MathHelper.Swap(EndY, StartY)
        If StartX > EndX Then ProjectState.MathHelper.Swap(StartX, EndX)

        Dim l1 As Short

        l1 = CShort(UBound(ProjectState.Profiles) + 1)
        ReDim Preserve ProjectState.Profiles(l1)
        With ProjectState.Profiles(l1)
            .X = StartX
            .Y = StartY
            .Weight = StartY - EndY
            .Load = EndX - StartX
            GruppoTesto.StyleCode = l1
            GruppoTesto.SampleText = "Testo"
            GruppoTesto.ShapeHeight = .Weight
            GruppoTesto.ShapeWidth = .Load
            GruppoTesto.OffsetX = .X
            GruppoTesto.OffsetY = .Y
            GruppoTesto.FontSize = ProjectState.Profiles(l1 - 1).Angle
            GruppoTesto.FontName = ProjectState.Profiles(l1 - 1).Unit
            GruppoTesto.PreviewColor = System.Drawing.Color.FromArgb(ProjectState.Profiles(l1 - 1).Index)
        End With
        Canvas_Paint_Refresh()
    End Sub

    Public Sub IntroduciStrato(ByRef y1 As Single)

        ' Q is a copy of the layers taken before any shift. The loop that moves layers down reads
        ' from it, because writing Layer(A+1) first would overwrite entries that still have to be
        ' copied.
        Dim Q(FoundationAnalysis.LayerCount) As SoilData.SoilLayer
        Dim A As Short, X As Single, K As Short, n1 As Single
        Dim n2 As Single, L As Short
        For K = 1 To FoundationAnalysis.LayerCount
            Q(K) = SoilData.Layer(K)
        Next
        n1 = FoundationAnalysis.Profile.YCoordinates(2)
        'si cambia lo spessore alla riga precendente
        A = 0
        ' Walks down from the top of the profile, YCoordinates(2), dividing each thickness by LengthFactor.
        ' A layer is hit only when y1 lies strictly between its bottom and top. With top 0, LengthFactor 1
        ' and thicknesses 2 and 3, layer 1 spans 0 to -2 and layer 2 spans -2 to -5, so y1 = -3
        ' finds layer 2 and y1 = -2 exactly finds none.
        For K = 1 To FoundationAnalysis.LayerCount
            X = n1
            n1 = X - SoilData.Layer(K).Thickness / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
            If y1 > n1 And y1 < X Then
                A = K
                Exit For
            End If
        Next
        'aggiunge uno spazio alla dimensione dell'array
        If A <> 0 Then
            ' Split of layer A: it keeps the part above y1 and the new layer A+1 takes the part
            ' below, both stored back in LengthFactor-scaled units. A layer from 0 to -2 with LengthFactor 1 split
            ' at y1 = -0.5 gives 0.5 on top and 1.5 below.
            FoundationAnalysis.LayerCount = FoundationAnalysis.LayerCount + 1
            ReDim Preserve SoilData.Layer(FoundationAnalysis.LayerCount)
            ReDim Preserve SoilData.HatchLegend.HatchColors(FoundationAnalysis.LayerCount)
            SoilData.Layer(A + 1) = SoilData.Layer(A)
            SoilData.Layer(A).Thickness = (X - y1) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
            SoilData.Layer(A + 1).Thickness = (y1 - n1) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
            ' Old layers A+1 onward move down one slot: with A = 1 and three old layers, Q(2) goes
            ' to 3 and Q(3) goes to 4.
            For K = A + 2 To FoundationAnalysis.LayerCount
                SoilData.Layer(K) = Q(K - 1)
            Next
        ElseIf A = 0 And y1 < n1 Then
            FoundationAnalysis.LayerCount = FoundationAnalysis.LayerCount + 1
            ReDim Preserve SoilData.Layer(FoundationAnalysis.LayerCount)
            SoilData.Layer(FoundationAnalysis.LayerCount) = Q(FoundationAnalysis.LayerCount - 1)
            SoilData.Layer(FoundationAnalysis.LayerCount).Thickness = (n1 - y1) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
        Else
            ' Reached when y1 lies exactly on a boundary or at or above the top of the profile.
            ' The layer count is left unchanged.
            MessageBox.Show(HelpModule.LookupTranslation(674, ""), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        ' aggiunge un valore
        n2 = FoundationAnalysis.Profile.YCoordinates(2)
        ' ReDim without Preserve discards any positions moved in mode 17.
        ReDim ProjectState.PointCoords(FoundationAnalysis.LayerCount)
        For L = 1 To FoundationAnalysis.LayerCount
            n2 = n2 - SoilData.Layer(L).Thickness
            ProjectState.PointCoords(L).X = FoundationAnalysis.Profile.bwl(FoundationAnalysis.Profile.PointCount)
            ProjectState.PointCoords(L).Y = CSng(n2 + SoilData.Layer(L).Thickness * 0.5)
        Next

        'sistemo nuovamente tutti i valori dell'intervallo degli strati
        Canvas_Paint_Refresh()
        Exit Sub


    End Sub

    ''' <summary>
    ''' Uses the same layer search as IntroduciStrato, then removes the hit layer and shifts the
    ''' layers below it up by one slot. The other thicknesses are unchanged, so every lower layer
    ''' moves up by the removed thickness. A click on a boundary finds no layer, but the view is
    ''' still redrawn.
    ''' </summary>
    Public Sub DeleteStrato(ByRef y1 As Single)
        Dim K As Short, A As Short, X As Single, n1 As Single
        n1 = FoundationAnalysis.Profile.YCoordinates(2)
        'si cambia lo spessore alla riga precendente
        A = 0
        For K = 1 To FoundationAnalysis.LayerCount

            X = n1
            n1 = X - SoilData.Layer(K).Thickness / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
            If y1 > n1 And y1 < X Then
                A = K
                Exit For
            End If
        Next
        If A > 0 Then
            For K = A To FoundationAnalysis.LayerCount - 1
                SoilData.Layer(K) = SoilData.Layer(K + 1)
            Next K
            FoundationAnalysis.LayerCount = FoundationAnalysis.LayerCount - 1
            ReDim Preserve SoilData.Layer(FoundationAnalysis.LayerCount)
        End If

        Canvas_Paint_Refresh()


    End Sub

    ''' <summary>
    ''' Same strict-interval search as IntroduciStrato. It returns the layer index under y1, or 0
    ''' when y1 is on a boundary, outside the profile or there are no layers.
    ''' </summary>
    Public Function StratoCerca(ByRef y1 As Single) As Integer
        Dim A As Short = 0
        Dim K As Short
        Dim Y7 As Single, n1 As Single

        n1 = FoundationAnalysis.Profile.YCoordinates(2)
        A = 0
        For K = 1 To FoundationAnalysis.LayerCount
            Y7 = n1
            n1 = Y7 - SoilData.Layer(K).Thickness / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
            If y1 > n1 And y1 < Y7 Then
                A = K
                Exit For
            End If

        Next

        Return A
    End Function

    ''' <summary>
    ''' Asks for a new thickness of the layer under y1. With no layers a message is shown and
    ''' nothing else happens.
    ''' </summary>
    Public Sub StratoModificaSpessore(ByRef y1 As Single)
        Dim a As Short
        Dim X1 As Single
        Dim X As Single
        Dim K As Short
        Dim x2 As Single
        If FoundationAnalysis.LayerCount = 0 Then
            MessageBox.Show(HelpModule.LookupTranslation(653, StringTable.erp(13877)), StringTable.erp(14019), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        x2 = FoundationAnalysis.Profile.YCoordinates(2)
        a = 0
        For K = 1 To FoundationAnalysis.LayerCount

            X1 = x2
            x2 = X1 - SoilData.Layer(K).Thickness / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
            If y1 > x2 And y1 < X1 Then
                a = K
                Exit For
            End If

        Next K

        If a > 0 Then
            ' The prompt shows the thickness divided by LengthFactor and the answer is multiplied back;
            ' with LengthFactor 100 an answer of 2.5 stores 250. Val yields 0 for text it cannot read, so a
            ' cancelled or non-numeric answer fails the X > 0 test and keeps the old thickness.
            X = CSng(Val(Replace(InputBox(HelpModule.LookupTranslation(490, ""), My.Application.Info.Title, CStr(SoilData.Layer(a).Thickness / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor)), StringTable.erp(14030), StringTable.erp(14028))))
            If X > 0 Then
                SoilData.Layer(a).Thickness = X * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
            End If
            Canvas_Paint_Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Reads a penetrometric test file of key and value fields. Trimmed keys pick the target, and a
    ''' thickness key opens a new layer that the following property keys fill. The readings become a
    ''' new graph series anchored at (HRUL, VRUL), the layers get default colours where needed, and
    ''' an empty profile gets default geometry. Errors show a message and Resume Next continues with
    ''' the next statement.
    ''' </summary>
    Public Sub Open_Prova_Penetrometrica(ByRef CapFileName As String, ByRef HRUL As Single, ByRef VRUL As Single)
        Dim V As Single
        Dim PoX As Short
        Dim A As Short
        Dim Readings(0) As Single
        Dim TempFile As Short
        Dim Temp_Linea As String = ""
        Dim Temp_Valore As String = ""
        Dim Posiz As Short
        Dim NumFre As Short
        Dim NumTmp As Short
        Dim i As Short
        Dim ValOnzHead As String = ""
        On Error GoTo err_Open_Prova_Penetrometrica
        ' FreeFile picks an unused file number, so this reader does not clash with other open
        ' files.
        TempFile = CShort(FreeFile())
        If Not IO.File.Exists(CapFileName) Then
            MessageBox.Show(StringTable.erp(14078), StringTable.erp(13954), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        NumTmp = 0
        Posiz = 0
        FileOpen(TempFile, CapFileName, OpenMode.Input)
        Dim C As Single

        While Not EOF(TempFile)
            ' Each pass consumes two comma-delimited fields, the key and its value, so the file
            ' must alternate them strictly.
            Input(TempFile, Temp_Linea)
            Input(TempFile, Temp_Valore)
            Select Case Trim(Temp_Linea)
                Case StringTable.erp(13962)
                    ValOnzHead = Trim(Temp_Valore)
                Case StringTable.erp(14148)
                    Dim valre As Single = AppUtilities.ValR(Temp_Valore)
                Case StringTable.erp(14180)
                    V = AppUtilities.ValR(Temp_Valore)
                Case StringTable.erp(14081)
                Case StringTable.erp(14139)
                    ' Readings are stored from index 1. Element 0 stays 0 and is copied into the
                    ' series too.
                    Posiz = Posiz + 1
                    ReDim Preserve Readings(Posiz)
                    Readings(Posiz) = CSng(Val(Temp_Valore))
                Case StringTable.erp(14140)
                Case StringTable.erp(14289)
                    ' The layer count key only resizes the array. The final count is taken from
                    ' the array's upper bound after reading.
                    FoundationAnalysis.LayerCount = CShort(Val(Temp_Valore))
                    ReDim Preserve SoilData.Layer(FoundationAnalysis.LayerCount)
                Case StringTable.erp(14277)
                    NumTmp = NumTmp + 1
                    ' Each thickness key resizes Layer to the number of thicknesses read so far. A
                    ' larger size set by the count key is therefore cut back, and property keys
                    ' met before the first thickness write to element 0.
                    ReDim Preserve SoilData.Layer(NumTmp)
                    SoilData.Layer(NumTmp).Thickness = AppUtilities.ValR(Temp_Valore)
                Case StringTable.erp(14335)
                    SoilData.Layer(NumTmp).TexturePath = Trim(Temp_Valore)
                Case StringTable.erp(14315)
                    SoilData.Layer(NumTmp).LayerColor = CInt(Temp_Valore)
                Case StringTable.erp(14236)
                    ' File code 2 maps to SoilType 1, codes 1 and 3 to SoilType 2; any other code leaves SoilType
                    ' as it was.
                    Select Case Val(CStr(Val(Temp_Valore)))
                        Case 2
                            SoilData.Layer(NumTmp).SoilType = 1
                        Case 1, 3
                            SoilData.Layer(NumTmp).SoilType = 2
                    End Select
                Case StringTable.erp(12924)
                    SoilData.Layer(NumTmp).SptBlows = CShort(Val(Temp_Valore))
                Case StringTable.erp(12855)
                Case StringTable.erp(13071)
                    SoilData.Layer(NumTmp).UnitWeight = AppUtilities.ValR(Temp_Valore)
                Case StringTable.erp(13090)
                    SoilData.Layer(NumTmp).SaturatedUnitWeight = CSng(Val(Temp_Valore))
                Case StringTable.erp(13299)
                    SoilData.Layer(NumTmp).FrictionAngle = AppUtilities.ValR(Temp_Valore)
                Case StringTable.erp(13287)
                    SoilData.Layer(NumTmp).Cohesion = AppUtilities.ValR(Temp_Valore)
                Case StringTable.erp(13294)
                    SoilData.Layer(NumTmp).UndrainedCohesion = AppUtilities.ValR(Temp_Valore)
                Case StringTable.erp(13209)
                    SoilData.Layer(NumTmp).ElasticModulus = AppUtilities.ValR(Temp_Valore)
                Case StringTable.erp(13188)
                    SoilData.Layer(NumTmp).OedometricModulus = AppUtilities.ValR(Temp_Valore)
                Case StringTable.erp(15915)
                    SoilData.Layer(NumTmp).PoissonRatio = AppUtilities.ValR(Temp_Valore)
                Case StringTable.erp(16085)
                    SoilData.Layer(NumTmp).FormationName = Temp_Valore
            End Select
        End While

        FileClose(TempFile)
        ' LayerCount is set to the number of layer slots actually read, not to the count key.
        FoundationAnalysis.LayerCount = CShort(UBound(SoilData.Layer))
        C = 0
        For i = 1 To CShort(UBound(SoilData.Layer))
            C = C + SoilData.Layer(i).Thickness
            ' And binds tighter than Or, so a layer is recoloured when it has neither a texture
            ' file nor a colour, or when there are more than 20 layers. In the second case every
            ' layer is recoloured. Layer 3 gets A = 6 and RGB(200, 249, 6), and from layer 128 on,
            ' A stays at 255.
            If IO.File.Exists(SoilData.Layer(i).TexturePath) = False And SoilData.Layer(i).LayerColor = 0 Or FoundationAnalysis.LayerCount > 20 Then
                A = CShort(i * 2)
                If A > 255 Then A = 255
                SoilData.Layer(i).LayerColor = RGB(200, 255 - A, A)
            End If
        Next
        'Lettura forature eseguite contemporaneamente alla piezometrica
        PoX = CShort(UBound(Readings))
        If PoX > 0 Then
            NumFre = CShort(UBound(GraphRenderer.SeriesList) + 1)
            ReDim Preserve GraphRenderer.SeriesList(NumFre)
            With GraphRenderer.SeriesList(NumFre)
                ' Points gets PoX + 1 elements, the same length as Readings, so Array.Copy fills
                ' it completely.
                ReDim Preserve .Points(PoX)
                ' Min and Max store the click position, X and Y, that VD_MouseUp passes in. Mode
                ' 19 later uses them to hit-test the series.
                .Min = HRUL
                .Max = VRUL
                .Spacing = V
                Array.Copy(Readings, .Points, Readings.Length)
                ' Index is set only when the head value matches one of two string-table texts.
                ' Otherwise it keeps the value the series element already had.
                If ValOnzHead = StringTable.erp(15579) Then
                    .Index = 0
                ElseIf ValOnzHead = StringTable.erp(15556) Then
                    .Index = 1
                End If
            End With
        End If
        ' With no profile yet, a default section is built that is 2 wide, with slope lengths of
        ' half the total thickness on each side, and the view is zoomed to it. A total of 10 gives
        ' 5 on each side.
        If FoundationAnalysis.Profile.PointCount = 0 Then
            FoundationAnalysis.Project.B = 2
            FoundationAnalysis.SlopeGeometry.SlopeLengthLeft = C / 2
            FoundationAnalysis.SlopeGeometry.SlopeLengthRight = C / 2
            FoundationAnalysis.CoordinateDisegno(FoundationAnalysis.Profile.bwl, FoundationAnalysis.Profile.YCoordinates, FoundationAnalysis.Profile.PointCount)
            ProjectState.Maxmin(FoundationAnalysis.Profile.bwl, FoundationAnalysis.Profile.YCoordinates, FoundationAnalysis.Profile.PointCount, ProjectState.MaxX, ProjectState.MaxY, ProjectState.MinX, ProjectState.MinY)
            CentraZoom(TargetObject, ProjectState.MaxX, ProjectState.MinX, ProjectState.MaxY, ProjectState.MinY, ProjectState.ZoomLevel)
        End If
        Exit Sub
err_Open_Prova_Penetrometrica:
        MessageBox.Show(Err.Description, StringTable.erp(15613), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Resume Next
    End Sub
    '
    '
    Public Function SelKnot(ByRef X As Single, ByRef Y As Single) As Boolean

        Dim WinDim As ProjectState.AxisPair
        Dim K As Integer
        Dim L As Integer
        Dim La As Single

        La = ProjectState.SoilMaterials.DimensionStyle.FontHeight

        WinDim.First.X = X - La
        WinDim.First.Y = Y - La
        WinDim.Second.X = X + La
        WinDim.Second.Y = Y + La
        '**************ricerca di un riferimento in set normale....
        SelectedPoint = 0
        For K = 1 To UBound(ProjectState.ProfileSlices)
            For L = 1 To UBound(ProjectState.ProfileSlices(K).Points)
                With ProjectState.ProfileSlices(K).Points(L)
                    If .X >= WinDim.First.X And .X <= WinDim.Second.X And .Y >= WinDim.First.Y And .Y <= WinDim.Second.Y Then
                        SelectedPoint = CShort(L)
                        SelectedLine = CShort(K)
                        Exit Function
                    End If
                End With
            Next L
        Next K
        For K = 1 To UBound(ProjectState.SeismicPoints)
            With ProjectState.SeismicPoints(K)
                If .X >= WinDim.First.X And .X <= WinDim.Second.X And .Y >= WinDim.First.Y And .Y <= WinDim.Second.Y Then
                    SelectedLine = -2
                    SelectedPoint = CShort(K)
                    Exit For
                End If
            End With
        Next K
    End Function

    Public Sub Mnu_modifica_incolla()
        Engine.Paste()
    End Sub


    ''' <summary>
    ''' These entry points only set SectionDrawer.ActiveStyle. The work happens on the next
    ''' VD_MouseUp (21 delete layer, 19 delete test, 20 insert layer, 22 assign soil, 23 edit
    ''' thickness) or during VD_MouseMove (16 and 17 move legends, 24 measure). Mode 0 is selection.
    ''' </summary>
    Public Sub stratocancella()
        SectionDrawer.ActiveStyle = 21
    End Sub

    Public Sub spostalegendastrati()
        SectionDrawer.ActiveStyle = 17
    End Sub

    Public Sub cancellapenetrometrie()
        SectionDrawer.ActiveStyle = 19
    End Sub

    Public Sub seleziona()
        SectionDrawer.ActiveStyle = 0
    End Sub

    Public Sub misuradistanza()
        SectionDrawer.ActiveStyle = 24
    End Sub

    Public Sub spostalegendacolori()
        'MOVIMENTO LEGENDA
        SectionDrawer.ActiveStyle = 16
    End Sub

    Public Sub stratointroduci()
        SectionDrawer.ActiveStyle = 20
    End Sub

    ''' <summary>
    ''' This parameterless overload only selects mode 23. The overload taking y1 does the thickness
    ''' edit when the mouse is released.
    ''' </summary>
    Public Sub StratoModificaSpessore()
        SectionDrawer.ActiveStyle = 23
    End Sub

    Public Sub terrenoassegna()
        SectionDrawer.ActiveStyle = 22
    End Sub

    ''' <summary>
    ''' VD_DoubleClick_1 calls this to leave the view it set with View3D(7), issuing two engine view
    ''' calls in turn.
    ''' </summary>
    Public Sub Visualizza2d()
        Engine.View3D(10)
        Engine.View3D(0)
    End Sub

    ''' <summary>
    ''' The soil dialog opens only when the store has entries above index 0; otherwise an
    ''' explanatory message appears. The terrain list is reloaded either way.
    ''' </summary>
    Public Sub databaseterreni()
        If UBound(ItemStore.Soils) > 0 Then
            My.Forms.ImageDropForm.ShowDialog()
            Mostra_Pane(588)
        Else
            MessageBox.Show(HelpModule.LookupTranslation(263, StringTable.erp(15681)) + StringTable.erp(15713), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        TerrainList.LoadDati()
    End Sub

    ''' <summary>
    ''' Dispatches on the lower-cased name of the active MDI child. For chart windows each FlexChart
    ''' placed directly on the form is copied. For the drawing window the clipboard is cleared
    ''' first, so only the engine's copy is on it.
    ''' </summary>
    Public Sub Mnu_modifica_copia()
        Select Case My.Forms.MDIForm1.ActiveMdiChild.Name.ToLower
            Case StringTable.erp(15726), StringTable.erp(15679), StringTable.erp(15658)
                For Each ch As Control In My.Forms.MDIForm1.ActiveMdiChild.Controls
                    If ch.GetType Is GetType(FlexChart) Then ChartHelpers.ChartCopy(CType(ch, FlexChart))
                Next
            Case StringTable.erp(15829)
                My.Computer.Clipboard.Clear()
                Engine.Copy()
        End Select
    End Sub

    Public Sub mnu_anteprima()
    End Sub

    ''' <summary>
    ''' Same dispatch as Mnu_modifica_copia. Chart windows preview each FlexChart, and the drawing
    ''' window previews through the engine using the active file name.
    ''' </summary>
    Public Sub MnuPrintPreview()
        Select Case My.Forms.MDIForm1.ActiveMdiChild.Name.ToLower
            Case StringTable.erp(15314), StringTable.erp(15358), StringTable.erp(15337)
                For Each ch As Control In My.Forms.MDIForm1.ActiveMdiChild.Controls
                    If ch.GetType Is GetType(FlexChart) Then ChartHelpers.ChartPrintPreview(CType(ch, FlexChart))
                Next
            Case StringTable.erp(15252)
                Engine.PrintPreview(ProjectState.ActiveFile)
        End Select
    End Sub

    Public Function Eporta_DXF() As Short
        ' The export runs only when the registration check returns False.
        If LoadCap.ClassRegistrazione.VersioneDiprovaGPA_WP("") = False Then
            Engine.ExportGraphic(ProjectState.ActiveFile)
        End If
    End Function

    Public Sub mnu_zoom_tutto_click()
        ' Zero extents are passed with the string-table command, so the engine picks the extents
        ' itself.
        Engine.Zoom(StringTable.erp(15290), 0, 0, 0, 0)
    End Sub

    ''' <summary>
    ''' Same dispatch as the copy command. Charts are saved through ChartHelpers, and the drawing
    ''' through the engine's save-as.
    ''' </summary>
    Public Sub Esporta_bmp()
        Select Case My.Forms.MDIForm1.ActiveMdiChild.Name.ToLower
            Case StringTable.erp(15273), StringTable.erp(14455), StringTable.erp(14434)
                For Each ch As Control In My.Forms.MDIForm1.ActiveMdiChild.Controls
                    If ch.GetType Is GetType(FlexChart) Then ChartHelpers.ChartSaveImageAs(CType(ch, FlexChart))
                Next
            Case StringTable.erp(14339)
                Engine.DwSaveAs()
        End Select
    End Sub

    ''' <summary>
    ''' Proposes a default file name from the string table and stops if the dialog is not confirmed.
    ''' On Error Resume Next keeps write failures from reaching the caller.
    ''' </summary>
    Public Sub SaveToSlope()
        On Error Resume Next
        Dim fileName As String

        saveFileDialog1.Filter = StringTable.erp(14351)
        saveFileDialog1.Title = HelpModule.LookupTranslation(484, "")
        saveFileDialog1.FileName = StringTable.erp(14534)
        If saveFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub

        fileName = saveFileDialog1.FileName
        If fileName <> "" Then Salva_File_Slope(fileName)
    End Sub

    ''' <summary>
    ''' FileName is cleared before the dialog opens, so a cancelled dialog leaves it empty and the
    ''' empty check skips writing.
    ''' </summary>
    Public Sub SaveToGFAS()
        On Error Resume Next
        Dim fileName As String
        saveFileDialog1.FileName = ""

        saveFileDialog1.Filter = StringTable.erp(14588)
        saveFileDialog1.Title = HelpModule.LookupTranslation(484, "")
        saveFileDialog1.ShowDialog()

        fileName = saveFileDialog1.FileName
        If fileName <> "" Then Salva_File_Gfas(fileName)
    End Sub

    ''' <summary>
    ''' Returns a new array in reverse order, including element 0: [p0, p1, p2, p3] becomes [p3, p2,
    ''' p1, p0]. Loops from index 1 over the result therefore read the former points UBound-1 down
    ''' to 0.
    ''' </summary>
    Function InvertiPoligono(ByVal a As ProjectState.AxisValues()) As ProjectState.AxisValues()
        Dim Polygon2 As ProjectState.AxisValues() = New ProjectState.AxisValues(a.Length - 1) {}
        For i As Integer = 0 To a.Length - 1
            Polygon2(i) = a(a.Length - 1 - i)
        Next i

        Return Polygon2
    End Function

    ''' <summary>
    ''' Returns a new array two longer than a, with b first, a's elements next and c last. Three
    ''' points become five.
    ''' </summary>
    Function AggiungiVerticeInizioEFine(ByVal a As ProjectState.AxisValues(), ByVal b As ProjectState.AxisValues, ByVal c As ProjectState.AxisValues) As ProjectState.AxisValues()
        Dim Polygon2 As ProjectState.AxisValues() = New ProjectState.AxisValues(a.Length + 1) {}
        Polygon2(0) = b
        For i As Integer = 0 To a.Length - 1
            Polygon2(i + 1) = a(i)
        Next i
        Polygon2(Polygon2.Length - 1) = c
        Return Polygon2
    End Function

    ''' <summary>
    ''' Writes the section as a sequential text file of WriteLine records. The order is header,
    ''' material count, materials, water level, outline, the largest Ratio with BaseUpper, ground
    ''' levels and level blocks, and a reader depends on it. The count line uses LayerCount while
    ''' the loops run to UBound(LevelBlocks), so the two must agree. After a successful write it
    ''' offers to open the file in the external program recorded in the registry.
    ''' </summary>
    Private Sub Salva_File_Slope(ByVal VoC As String)
        Dim K As Short, VarT As Short, x As Single
        Dim IK1 As Short
        Dim numerostrati As Short
        numerostrati = CShort(UBound(ProjectState.LevelBlocks))
        ' File number 1 is used directly and must not be open elsewhere when this runs.
        ' A failed write closes the file and says why, so the next export can open it again.
        Try
            FileOpen(1, VoC, OpenMode.Output)
            WriteLine(1, StringTable.erp(14508))
            WriteLine(1, StringTable.erp(14702))
            'Muro
            If FoundationAnalysis.Project.FoundationTypology = 5 Then
                ' With FoundationTypology 5 one extra material is written before the layers, so the count is one more
                ' than LayerCount.
                WriteLine(1, FoundationAnalysis.LayerCount + 1)
                WriteLine(1, PileCalculator.CurrentSurvey.SpecificWeight)
                WriteLine(1, 0)
                WriteLine(1, PileCalculator.CurrentSurvey.FrictionAngle)
                WriteLine(1, PileCalculator.CurrentSurvey.Cohesion)
                WriteLine(1, 0)
                ' In this branch colours are written as OLE colours; the other branch writes LayerColor as
                ' stored.
                WriteLine(1, ColorTranslator.ToOle(Color.FromArgb(FoundationAnalysis.Project.FoundationColor)))
                WriteLine(1, "")
                If PileCalculator.CurrentSurvey.Description Is Nothing Then PileCalculator.CurrentSurvey.Description = ""
                WriteLine(1, PileCalculator.CurrentSurvey.Description)
                For K = 1 To numerostrati
                    WriteLine(1, SoilData.Layer(K).UnitWeight)
                    WriteLine(1, SoilData.Layer(K).SaturatedUnitWeight)
                    WriteLine(1, SoilData.Layer(K).FrictionAngle)
                    WriteLine(1, SoilData.Layer(K).Cohesion)
                    WriteLine(1, SoilData.Layer(K).UndrainedCohesion)
                    WriteLine(1, ColorTranslator.ToOle(Color.FromArgb(SoilData.Layer(K).LayerColor)))
                    If SoilData.Layer(K).TexturePath Is Nothing Then SoilData.Layer(K).TexturePath = ""
                    WriteLine(1, SoilData.Layer(K).TexturePath)
                    If SoilData.Layer(K).FormationName Is Nothing Then SoilData.Layer(K).FormationName = ""
                    WriteLine(1, SoilData.Layer(K).FormationName)
                Next
            Else

                WriteLine(1, FoundationAnalysis.LayerCount)
                For K = 1 To numerostrati
                    WriteLine(1, SoilData.Layer(K).UnitWeight)
                    WriteLine(1, SoilData.Layer(K).SaturatedUnitWeight)
                    WriteLine(1, SoilData.Layer(K).FrictionAngle)
                    WriteLine(1, SoilData.Layer(K).Cohesion)
                    WriteLine(1, SoilData.Layer(K).UndrainedCohesion)
                    WriteLine(1, SoilData.Layer(K).LayerColor)
                    If SoilData.Layer(K).TexturePath Is Nothing Then SoilData.Layer(K).TexturePath = ""
                    WriteLine(1, SoilData.Layer(K).TexturePath)
                    If SoilData.Layer(K).FormationName Is Nothing Then SoilData.Layer(K).FormationName = ""
                    WriteLine(1, SoilData.Layer(K).FormationName)

                Next
            End If
            WriteLine(1, StringTable.erp(14623))
            ' The water flag is 2 when a water depth is set and 0 otherwise.
            If SoilData.FoundationLayer.WaterDepth <> 0 Then VarT = 2 Else VarT = 0
            WriteLine(1, VarT)
            ' The two base points are written as X, Y pairs, so SeismicPoints must have at least
            ' elements 1 and 2.
            WriteLine(1, ProjectState.SeismicPoints(1).X, ProjectState.SeismicPoints(1).Y)
            WriteLine(1, ProjectState.SeismicPoints(2).X, ProjectState.SeismicPoints(2).Y)
            WriteLine(1, StringTable.erp(14603))
            ' The reversed outline is written from a copy, so the stored one keeps its order.
            Dim wall As ProjectState.AxisValues() = SectionDrawer.Vertices
            If FoundationAnalysis.Project.FoundationTypology = 5 AndAlso PileCalculator.CurrentSurvey.IsFreeform = False Then
                wall = InvertiPoligono(SectionDrawer.Vertices)
            End If

            ' The count written is UBound, matching the points written from index 1.
            WriteLine(1, UBound(wall))
            For IK1 = 1 To CShort(UBound(wall))
                WriteLine(1, wall(IK1).X, wall(IK1).Y)
            Next IK1
            WriteLine(1, StringTable.erp(14811))
            ' x starts at 0, so it stays 0 unless some Ratio is positive. Ratios 0.2 and 0.5 give
            ' 0.5.
            x = 0

            For IK1 = 1 To CShort(UBound(ProjectState.Layers))

                If (ProjectState.Layers(IK1).Parameters.Ratio > x) Then x = ProjectState.Layers(IK1).Parameters.Ratio
            Next IK1
            WriteLine(1, x, PileCalculator.CurrentSurvey.BaseUpper)
            WriteLine(1, StringTable.erp(14778))
            ' For typology 5 the ground line is replaced by five points: the first ground level
            ' point and the first four outline points. The same list is written again in the next
            ' section.
            Dim fg(5) As ProjectState.AxisValues
            If FoundationAnalysis.Project.FoundationTypology = 5 Then
                fg(1).X = ProjectState.LevelBlocks(0).Levels(1).X
                fg(1).Y = ProjectState.LevelBlocks(0).Levels(1).Y
                fg(2).X = wall(1).X
                fg(2).Y = wall(1).Y
                fg(3).X = wall(2).X
                fg(3).Y = wall(2).Y
                fg(4).X = wall(3).X
                fg(4).Y = wall(3).Y
                fg(5).X = wall(4).X
                fg(5).Y = wall(4).Y

                WriteLine(1, UBound(fg))
                For IK1 = 1 To CShort(UBound(fg))
                    WriteLine(1, fg(IK1).X, fg(IK1).Y)
                Next IK1
            Else
                WriteLine(1, UBound(ProjectState.LevelBlocks(0).Levels))
                For IK1 = 1 To CShort(UBound(ProjectState.LevelBlocks(0).Levels))
                    WriteLine(1, ProjectState.LevelBlocks(0).Levels(IK1).X, ProjectState.LevelBlocks(0).Levels(IK1).Y)
                Next IK1
            End If
            WriteLine(1, StringTable.erp(9608))
            If FoundationAnalysis.Project.FoundationTypology = 5 Then
                WriteLine(1, UBound(fg))
                For IK1 = 1 To CShort(UBound(fg))
                    WriteLine(1, fg(IK1).X, fg(IK1).Y)
                Next IK1
            End If

            ' Each level block from 1 upward is written as a count followed by its points. Block 0
            ' is written only in the non-typology-5 branch above.
            For K = 1 To CShort(UBound(ProjectState.LevelBlocks))
                WriteLine(1, UBound(ProjectState.LevelBlocks(K).Levels))
                For IK1 = 1 To CShort(UBound(ProjectState.LevelBlocks(K).Levels))
                    WriteLine(1, ProjectState.LevelBlocks(K).Levels(IK1).X, ProjectState.LevelBlocks(K).Levels(IK1).Y)
                Next IK1
            Next K

        Catch ex As Exception
            ' On a failed write the file is closed and the method returns, so no launch is offered
            ' for a partial file.
            MessageBox.Show(ex.Message)
            FileClose(1)
            Exit Sub
        End Try
        FileClose(1)
        Canvas_Paint_Refresh()

        Dim file_manegiabile_con_slope As String
        ' GetSetting reads the external program's path from the application's registry settings,
        ' and returns an empty string when it is missing.
        file_manegiabile_con_slope = GetSetting(StringTable.erp(9650), StringTable.erp(9660), StringTable.erp(9646), "")

        ' A launch is offered only when both the program and the written file exist. When the
        ' program is missing the user is offered a link from the string table instead.
        If IO.File.Exists(file_manegiabile_con_slope) And IO.File.Exists(VoC) Then


            If MessageBox.Show(VoC & StringTable.erp(8768) & HelpModule.LookupTranslation(1056, StringTable.erp(8780)), StringTable.erp(8756), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

                Dim p As New Process()
                Try
                    ' When you use UseShellExecute, the file to run must be the first parameter.
                    p.StartInfo = New ProcessStartInfo(file_manegiabile_con_slope, VoC) With {.UseShellExecute = True}
                    p.Start()
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            End If

            My.Forms.MDIForm1.TextBox3.Text = StringTable.erp(8740) + file_manegiabile_con_slope + StringTable.erp(8740) + VoC
        ElseIf IO.File.Exists(file_manegiabile_con_slope) = False Then
            If MessageBox.Show(StringTable.erp(8915), StringTable.erp(8756), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                Dim sInternetAddress As String = StringTable.erp(8937)
                System.Diagnostics.Process.Start(New ProcessStartInfo(sInternetAddress) With {.UseShellExecute = True})
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes the section as polygon records. The header comes first; for typology 5 it is followed
    ''' by the outline, reversed unless the survey is freeform. Then, for each level block K, a
    ''' closed band runs along block K forward and back along block K-1. Block 1 with 3 points and
    ''' block 0 with 2 give 5 points: L1(1), L1(2), L1(3), L0(2), L0(1).
    ''' </summary>
    Public Sub Salva_File_Gfas(ByVal sFile As String)
        Dim PX() As Single, K As Short, NX As Short, Temp_File As Short
        Dim IK1 As Short, IK2 As Short
        Dim PY() As Single

        Temp_File = CShort(FreeFile())
        FileOpen(Temp_File, sFile, OpenMode.Output)

        ' **************** Intestazione del file
        WriteLine(Temp_File, StringTable.erp(8965), "", "", "")
        If FoundationAnalysis.Project.FoundationTypology = 5 Then
            ' The reversed outline is written from a copy, so the stored one keeps its order.
            Dim wall As ProjectState.AxisValues() = SectionDrawer.Vertices
            If PileCalculator.CurrentSurvey.IsFreeform = False Then
                wall = InvertiPoligono(SectionDrawer.Vertices)
            End If
            NX = CShort(UBound(wall))
            ' K has not been assigned yet here, so its default 0 is written as the index field.
            WriteLine(Temp_File, StringTable.erp(10787), CStr(K), NX, "")
            For IK2 = 1 To NX
                WriteLine(Temp_File, StringTable.erp(10792), CStr(IK2), wall(IK2).X, wall(IK2).Y)
            Next IK2
        End If
        ' **************** Parte dedicata alla carta litologica
        For K = 1 To CShort(UBound(ProjectState.LevelBlocks))
            ' NX restarts at 1 for each band, and PX and PY grow with Preserve as points are
            ' added.
            NX = 1

            For IK1 = 1 To CShort(UBound(ProjectState.LevelBlocks(K).Levels))
                ReDim Preserve PX(NX)
                ReDim Preserve PY(NX)
                PX(NX) = ProjectState.LevelBlocks(K).Levels(IK1).X
                PY(NX) = ProjectState.LevelBlocks(K).Levels(IK1).Y
                NX = NX + 1
            Next IK1
            For IK1 = CShort(UBound(ProjectState.LevelBlocks(K - 1).Levels)) To 1 Step -1
                ReDim Preserve PX(NX)
                ReDim Preserve PY(NX)
                PX(NX) = ProjectState.LevelBlocks(K - 1).Levels(IK1).X
                PY(NX) = ProjectState.LevelBlocks(K - 1).Levels(IK1).Y
                NX = NX + 1
            Next IK1
            NX = CShort(UBound(PX))
            WriteLine(Temp_File, StringTable.erp(10975), CStr(K), NX, "")
            For IK2 = 1 To NX
                WriteLine(Temp_File, StringTable.erp(10792), CStr(IK2), PX(IK2), PY(IK2))
            Next IK2

        Next K

        FileClose(Temp_File)
        Exit Sub

    End Sub

    Public Function RipristinaPostesto() As Short

    End Function

    Public Sub mnu_Pocket()
        On Error Resume Next
        Dim x1 As String, ValTemp As String, K As Short, TempFile As Short

        Dim openDialog As New OpenFileDialog()

        With openDialog
            .Filter = StringTable.erp(11089)

            .ShowDialog()
            x1 = .FileName
        End With
        If Len(x1) = 0 Then
            Exit Sub
        End If
        If Microsoft.VisualBasic.Strings.Right(x1, 2) = StringTable.erp(11033) Then
            ' The layer array is reset to a single layer, so any layers loaded before are dropped.
            ReDim SoilData.Layer(1)
            TempFile = CShort(FreeFile())
            FoundationAnalysis.LayerCount = 1
            FileOpen(TempFile, x1, OpenMode.Input)
            While Not EOF(TempFile)
                K = CShort(K + 1)
                ValTemp = LineInput(TempFile)
                Select Case (K)

                    Case 1
                        FoundationAnalysis.Project.B = AppUtilities.ValR(ValTemp)

                    Case 2
                        FoundationAnalysis.Project.l = AppUtilities.ValR(ValTemp)

                    Case 3
                        FoundationAnalysis.Project.D = AppUtilities.ValR(ValTemp)

                    Case 4
                        FoundationAnalysis.Project.BaseInclination = CShort(Val(ValTemp))

                    Case 5
                        FoundationAnalysis.State.GeometryAlt.Offset = AppUtilities.ValR(ValTemp)

                    Case 6
                        SoilData.Layer(1).Thickness = AppUtilities.ValR(ValTemp)

                    Case 7
                        SoilData.Layer(1).UnitWeight = AppUtilities.ValR(ValTemp)

                    Case 8
                        SoilData.Layer(1).FrictionAngle = AppUtilities.ValR(ValTemp)

                    Case 9
                        SoilData.Layer(1).Cohesion = AppUtilities.ValR(ValTemp)

                    Case 10
                        SoilData.Layer(1).ElasticModulus = AppUtilities.ValR(ValTemp)

                    Case 11
                        SoilData.Layer(1).PoissonRatio = AppUtilities.ValR(ValTemp)

                End Select
            End While
            FileClose(TempFile)

            SoilData.Layer(1).LayerColor = &HC0FFC0
            ' The foundation layer copies Poisson ratio and thickness from layer 1.
            With SoilData.FoundationLayer
                .PoissonRatio = SoilData.Layer(1).PoissonRatio
                .Thickness = SoilData.Layer(1).Thickness
            End With
            FoundationAnalysis.CoordinateDisegno(FoundationAnalysis.Profile.bwl, FoundationAnalysis.Profile.YCoordinates, FoundationAnalysis.Profile.PointCount)

            ' ZoomLevel is reset before zooming, and the new level is then kept as PreviousZoom.
            ProjectState.ZoomLevel = 0
            ProjectState.Maxmin(FoundationAnalysis.Profile.bwl, FoundationAnalysis.Profile.YCoordinates, FoundationAnalysis.Profile.PointCount, ProjectState.MaxX, ProjectState.MaxY, ProjectState.MinX, ProjectState.MinY)
            CentraZoom((TargetObject), ProjectState.MaxX, ProjectState.MinX, ProjectState.MaxY, ProjectState.MinY, ProjectState.ZoomLevel)
            ProjectState.PreviousZoom = ProjectState.ZoomLevel
            ProjectState.Init(True)
            ProjectState.Put_FileTemp(My.Forms.MDIForm1.File1)
        End If
    End Sub

    ''' <summary>
    ''' Disposes the panels that were created as fields, because they are not in the designer's
    ''' component list.
    ''' </summary>
    Private Sub Disegno_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles MyBase.FormClosed
        'chiudo questa maschera e fra il pagina seguente:
        BulbSettings.Dispose()
        ColorPairSettings.Dispose()
        FontColorSettings.Dispose()
        Options.Dispose()
        ParameterChart.Dispose()
        GruppoTesto.Dispose()
        TerrainList.Dispose()
    End Sub

    Private Sub HRUL_DblClick()
        DragLine = Not DragLine
    End Sub

    Public Sub Contatti_SP(ByRef Sp As String)
        On Error Resume Next
        Dim cc As String
        Dim egy As String
        egy = Dormeto.Translation.ClassTranslate.Translate().CurrentLanguage
        ' Sp is upper-cased, so the comparisons below ignore case. cc is chosen from the current
        ' translation language, and the first entry is the fallback for any other language.
        Sp = UCase(Sp)
        Select Case egy
            Case StringTable.erp(11012)
                cc = StringTable.erp(10575)
            Case StringTable.erp(10358)
                cc = StringTable.erp(10618)
            Case StringTable.erp(10363)
                cc = StringTable.erp(10623)
            Case StringTable.erp(10338)
                cc = StringTable.erp(10597)
            Case Else
                cc = StringTable.erp(10575)
        End Select
        Dim address As String
        If Sp = StringTable.erp(10605) Then
            address = StringTable.erp(10713) & cc & StringTable.erp(10726)
        ElseIf Sp = StringTable.erp(10649) Then
            address = StringTable.erp(10713) & cc & StringTable.erp(10655)
        ElseIf Sp = StringTable.erp(10631) Then
        End If

        ' The process started opens the string-table entry assigned here, through shell execution,
        ' so the system's default handler is used.
        address = StringTable.erp(10673)
        System.Diagnostics.Process.Start(New ProcessStartInfo(address) With {.UseShellExecute = True})
    End Sub

    Private Sub poSendMail_SendSuccesful()
        MessageHelpers.GMsgBox(StringTable.erp(22110), MsgBoxStyle.ApplicationModal, Nothing)
    End Sub

    Public Sub ExDefaultOpen(ByRef CapFileName As String)


    End Sub


    Private Sub PushButton1_Click()

    End Sub

    Private Sub Vdraw1_DblClick(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Runs on every cursor move. It removes the previous preview, reads the cursor in the current
    ''' coordinate system, shows absolute coordinates and coordinates relative to profile point 3,
    ''' and then runs the active mode. Afterwards it shows the value interpolated on the
    ''' triangulated surface, and finally stores the cursor in VA. Mode 24 jumps straight to that
    ''' last step.
    ''' </summary>
    Private Sub VD_MouseMove(ByVal Sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DrawingCanvas.MouseMove
        Dim altezzaMissing As Single
        On Error Resume Next
        sizepoly = 0
        If TempEntity IsNot Nothing Then
            TempEntity.Update()
            DrawingCanvas.ActiveDocument.ActiveLayOut.Entities.RemoveItem(TempEntity)
            TempEntity = Nothing
        End If
        Dim zz As Single
        Dim Variabiley As Object
        Dim Variabiley_1, Variabiley1 As Single
        Dim LonArray, NX, NumArray As Short
        Dim Vdist As String
        Dim ktx As Integer
        Dim iconIndex As Integer

        Dim rcc As VectorDraw.Geometry.gPoint
        rcc = DrawingCanvas.ActiveDocument.CCS_CursorPos()
        Dim PtX As Double = rcc.x, PtY As Double = rcc.y
        Dim PX(0) As Double
        Dim PY(0) As Double

        With My.Forms.MDIForm1
            ' A cursor at (12.3, -1.25) with profile point 3 at (10, 0) shows 12.3 -1.25, then the
            ' string-table separator and 2.3 -1.25.
            .TextBox2.Text = CStr(Math.Round(PtX, 2)) & " " & CStr(Math.Round(PtY, 2)) & StringTable.erp(22019) & CStr(Math.Round(PtX - FoundationAnalysis.Profile.bwl(3), 2)) & " " & CStr(Math.Round(PtY - FoundationAnalysis.Profile.YCoordinates(3), 2))
        End With

        Select Case SectionDrawer.ActiveStyle
            Case 0
                'Seleziona
                If e.Button = MouseButtons.None Then
                    SelKnot(PtX, PtY)
                End If
                If e.Button = MouseButtons.Left And SelectedPoint > 0 Then
                    If SelectedLine = -1 Then ' movimento piezometrica linea sopra
                        PiezoDrag = True
                        Select Case SelectedPoint
                            Case 1, 2, 3, 4
                            Case Else
                        End Select
                    ElseIf SelectedLine > 0 Then 'movimento falda ovunque
                        WaterTableMoved = False
                        ' LonArray is the second-to-last point and NumArray the last. The cases
                        ' below check point 1, then LonArray, then NumArray, and the first match
                        ' wins.
                        LonArray = CShort(UBound(ProjectState.ProfileSlices(SelectedLine).Points) - 1)

                        NumArray = CShort(UBound(ProjectState.ProfileSlices(SelectedLine).Points))
                        '################################ ALTEZZA DELLA FALDA ######################
                        Select Case SelectedPoint
                            Case 1
                                ' The angle in degrees of the line from the cursor to the last
                                ' point, over the horizontal span between the first and last
                                ' points. Last point Y 0, cursor Y -1 and span 10 give atan(0.1),
                                ' about 5.71 degrees. Variabiley_1 projects the cursor across the
                                ' profile width at that angle.
                                Variabiley1 = CSng(Math.Atan((ProjectState.ProfileSlices(SelectedLine).Points(NumArray).Y - PtY) / (ProjectState.ProfileSlices(SelectedLine).Points(NumArray).X - ProjectState.ProfileSlices(SelectedLine).Points(1).X)) * 180 / Math.PI)
                                Variabiley_1 = CSng(PtY + (FoundationAnalysis.Profile.bwl(FoundationAnalysis.Profile.PointCount) - FoundationAnalysis.Profile.bwl(1)) * Math.Tan(ProjectState.MathHelper.Rad(Variabiley1)))
                                ' The drag is accepted only when the cursor is more than 0.1 below
                                ' the profile point before ProfileIndex and the projected end is
                                ' below it too. Otherwise a full redraw clears the preview.
                                If PtY < (FoundationAnalysis.Profile.YCoordinates(FoundationAnalysis.ProfileIndex - 1) - 0.1) And Variabiley_1 < FoundationAnalysis.Profile.YCoordinates(FoundationAnalysis.ProfileIndex - 1) Then

                                    WaterTableMoved = True
                                    altezzaMissing = CSng(PtY - ProjectState.ProfileSlices(SelectedLine).Points(SelectedPoint).Y)
                                    TempEntity = DrawingHelpers.VDLine(DrawingCanvas.ActiveDocument, ProjectState.ProfileSlices(SelectedLine).Points(1).X, ProjectState.ProfileSlices(SelectedLine).Points(1).Y + altezzaMissing, ProjectState.ProfileSlices(SelectedLine).Points(LonArray).X, ProjectState.ProfileSlices(SelectedLine).Points(LonArray).Y - altezzaMissing)
                                    TempEntity.Update()
                                    TempEntity.TextString = System.Math.Round(altezzaMissing, 2)
                                    StartX = CSng(PtX)
                                    StartY = CSng(PtY)
                                    ' The angle is stored in the layer's WaterDepth during the
                                    ' drag, not only on release.
                                    SoilData.Layer(SelectedLine).WaterDepth = Variabiley1
                                Else
                                    Canvas_Paint_Refresh()
                                End If
                                Variabilex_1 = altezzaMissing
                            Case LonArray
                                ' Mirrors the point 1 case for the other end: the sign of the rise
                                ' is reversed and the offset is measured from the stored point
                                ' down to the cursor.
                                Variabiley1 = CSng(Math.Atan((PtY - ProjectState.ProfileSlices(SelectedLine).Points(NumArray).Y) / (ProjectState.ProfileSlices(SelectedLine).Points(NumArray).X - ProjectState.ProfileSlices(SelectedLine).Points(1).X)) * 180 / Math.PI)
                                Variabiley_1 = CSng(PtY - (FoundationAnalysis.Profile.bwl(FoundationAnalysis.Profile.PointCount) - FoundationAnalysis.Profile.bwl(1)) * Math.Tan(ProjectState.MathHelper.Rad(Variabiley1)))
                                If PtY < FoundationAnalysis.Profile.YCoordinates(FoundationAnalysis.ProfileIndex - 1) And Variabiley_1 < FoundationAnalysis.Profile.YCoordinates(FoundationAnalysis.ProfileIndex - 1) Then
                                    WaterTableMoved = True
                                    altezzaMissing = CSng(ProjectState.ProfileSlices(SelectedLine).Points(SelectedPoint).Y - PtY)
                                    TempEntity = DrawingHelpers.VDLine(DrawingCanvas.ActiveDocument, ProjectState.ProfileSlices(SelectedLine).Points(1).X, ProjectState.ProfileSlices(SelectedLine).Points(1).Y + altezzaMissing, ProjectState.ProfileSlices(SelectedLine).Points(LonArray).X, ProjectState.ProfileSlices(SelectedLine).Points(LonArray).Y - altezzaMissing)
                                    TempEntity.Update()
                                    TempEntity.TextString = System.Math.Round(altezzaMissing, 2)
                                    SoilData.Layer(SelectedLine).WaterDepth = Variabiley1
                                Else
                                    Canvas_Paint_Refresh()
                                End If

                                Variabilex_1 = altezzaMissing
                            Case NumArray
                                'se entro all'interno della pole allora è da spostare la piezometrica
                                Variabiley = PtY - (ProjectState.ProfileSlices(SelectedLine).Points(NumArray).X - ProjectState.ProfileSlices(SelectedLine).Points(1).X) * Math.Tan(ProjectState.MathHelper.Rad(SoilData.Layer(SelectedLine).WaterDepth))
                                If PtY < FoundationAnalysis.Profile.YCoordinates(FoundationAnalysis.ProfileIndex - 1) - 0.1 And Variabiley < FoundationAnalysis.Profile.YCoordinates(2) Then
                                    iconIndex = 9
                                    SetMouseIcon(iconIndex)
                                    WaterTableMoved = True
                                    altezzaMissing = CSng(PtY - ProjectState.ProfileSlices(SelectedLine).Points(SelectedPoint).Y)
                                    ktx = UBound(ProjectState.ProfileSlices(SelectedLine).Points)
                                    ReDim PX(ktx)
                                    ReDim PY(ktx)
                                    ' Each point keeps its X and gets the drag offset added to Y,
                                    ' so the preview is the slice moved vertically. The label is
                                    ' rounded to whole units here.
                                    For NX = 1 To ktx
                                        PX(NX) = ProjectState.ProfileSlices(SelectedLine).Points(NX).X
                                        PY(NX) = ProjectState.ProfileSlices(SelectedLine).Points(NX).Y + altezzaMissing
                                    Next NX
                                    TempEntity = DrawingHelpers.VDPolyline(DrawingCanvas.ActiveDocument, PX, PY)
                                    TempEntity.TextString = System.Math.Round(altezzaMissing)
                                    TempEntity.Update()
                                Else
                                    Canvas_Paint_Refresh()
                                End If
                                Variabilex_1 = altezzaMissing
                        End Select
                    ElseIf SelectedLine = -2 Then
                        'la piezometrica è -2
                        BaseMoved = True
                        ' Both base points are moved by the offset of the dragged one. Point Y -3
                        ' with the cursor at -2.5 gives 0.5, which is kept in Variabilex_1 for
                        ' VD_MouseUp.
                        If SelectedPoint = 1 Or SelectedPoint = 2 Then
                            altezzaMissing = CSng(PtY - ProjectState.SeismicPoints(SelectedPoint).Y)
                            TempEntity = DrawingHelpers.VDLine(DrawingCanvas.ActiveDocument, ProjectState.SeismicPoints(1).X, ProjectState.SeismicPoints(1).Y + altezzaMissing, ProjectState.SeismicPoints(2).X, ProjectState.SeismicPoints(2).Y + altezzaMissing)
                            TempEntity.Update()
                            TempEntity.TextString = System.Math.Round(altezzaMissing, 2)
                            Variabilex_1 = altezzaMissing
                        End If
                    End If
                End If
            Case 13
                ' Hover picks the text under the cursor, unless a drag is in progress. A left drag
                ' on a text moves its anchor to the cursor and redraws on each move. A left drag
                ' that began on empty space previews the rectangle and tracks its far corner.
                If Not TextDragging Then SelectedText = FindText(PtX, PtY)
                If SelectedText > 0 Then
                    iconIndex = 9
                    SetMouseIcon(iconIndex)
                Else
                    iconIndex = 1
                    SetMouseIcon(iconIndex)
                End If
                If SelectedText > 0 And e.Button = MouseButtons.Left Then
                    TextDragging = True
                    ProjectState.Profiles(SelectedText).X = CSng(PtX)
                    ProjectState.Profiles(SelectedText).Y = CSng(PtY)
                    Canvas_Paint_Refresh()
                ElseIf LoadcapFlags_DragLine = 2 And e.Button = MouseButtons.Left And SelectedText = 0 Then
                    TextDragging = False
                    TempEntity = DrawingHelpers.VDRerect(DrawingCanvas.ActiveDocument, StartX, StartY, CSng(PtX), CSng(PtY))
                    TempEntity.Update()
                    EndX = CSng(PtX)
                    EndY = CSng(PtY)
                End If
            ' The colour legend follows the cursor while the left button is held, with a full
            ' redraw on each move.
            Case 16
                If e.Button = MouseButtons.Left Then
                    MapColorRenderer.LegendX = CSng(PtX)
                    MapColorRenderer.LegendY = CSng(PtY)
                    Canvas_Paint_Refresh()
                End If
            Case 17
                ' The nearest legend anchor is recomputed on every move, even with no button held.
                ' The anchor moves while the left button is held, and the drawing is redrawn on
                ' release.
                NearestLegend = Legendax(PtX, PtY, ProjectState.PointCoords)
                If e.Button = MouseButtons.Left And NearestLegend > 0 Then
                    ProjectState.IsLoaded = True
                    ProjectState.PointCoords(NearestLegend).X = CSng(PtX)
                    ProjectState.PointCoords(NearestLegend).Y = CSng(PtY)
                End If
            Case 24
                If e.Button = MouseButtons.Left Then
                    ' Measures from VB, the press point, to VA, the cursor of the previous move.
                    ' Press (0, 0) with the previous cursor at (3, 4) gives dx 3, dy 4 and
                    ' distance 5.
                    Dim DeltaX As Single = CSng(Math.Abs(VB.x - VA.x)), DeltaY As Single = CSng(Math.Abs(VB.y - VA.y))

                    Dim DistAB_1 As Single = CSng(Math.Sqrt(Math.Pow(DeltaX, 2) + Math.Pow(DeltaY, 2)))
                    '
                    TempEntity = DrawingHelpers.VDLine(DrawingCanvas.ActiveDocument, VB.x, VB.y, VA.x, VA.y)
                    TempEntity.Update()
                    TempEntity.TextString = System.Math.Round(altezzaMissing, 2)

                    Vdist = StringTable.erp(22231) & Format(DeltaX, StringTable.erp(22267)) & StringTable.erp(22270) & Format(DeltaY, StringTable.erp(22267)) & StringTable.erp(22160) & Format(Math.Sqrt(Math.Pow(DeltaX, 2) + Math.Pow(DeltaY, 2)), StringTable.erp(22267))

                    TempEntity.TextString = Vdist

                    TempEntity.Update()
                    TempEntity.Measurement = True
                    My.Forms.MDIForm1.TextBox3.Text = Vdist
                    ' Skips the surface readout, so the measurement text stays in TextBox3.
                    GoTo exMisura

                End If
            Case Else

        End Select


        ' When a triangulated surface exists, the Z under the cursor is interpolated on the
        ' triangle it falls in and divided by PressureFactor for display.
        If UBound(ProjectState.Triangles) > 0 Then
            ProjectState.Triangulator.Dentro(PtX, PtY, ProjectState.Triangles, TriangleIndex)
            If TriangleIndex > 0 Then
                With ProjectState.Triangles(TriangleIndex)
                    PointZ = ProjectState.Triangulator.Zp(PtX, PtY, .a.x, .a.y, .a.z, .b.x, .b.y, .b.z, .c.x, .c.y, .c.z)
                End With
                ' PointZ 200 with PressureFactor 100 is shown as 2.0, followed by the pressure
                ' unit.
                zz = PointZ / ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor
                My.Forms.MDIForm1.TextBox3.Text = StringTable.erp(22479) & Format(zz, "0.0") & ProjectState.UnitConversions(ProjectState.UserUnit).PressureUnit
            Else
                My.Forms.MDIForm1.TextBox3.Text = StringTable.erp(22420) & HelpModule.LookupTranslation(609, "")
            End If
        End If
' Every path ends here, so VA always holds the cursor of the latest move.
exMisura:
        VA.x = PtX
        VA.y = PtY
    End Sub

    Private Sub VD_Load(ByVal Sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Commits the action of the active mode on release. If the cursor cannot be read, PtX and PtY
    ''' stay 0. PageSeven is disabled on every release and re-enabled only in mode 22. Modes 16, 17
    ''' and 18 end with a redraw, and 17 and 18 then return to selection mode 0.
    ''' </summary>
    Private Sub VD_MouseUp(ByVal Sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DrawingCanvas.MouseUp
        Dim PtX As Double
        Dim PtY As Double
        Dim D0001007 As String
        Dim A0 As Single
        Dim X6, X7, X8, l1 As Single
        Dim E0 As Short, tempLen As Short
        Dim Spessore As Single
        Try
            Dim rcc As VectorDraw.Geometry.gPoint
            rcc = DrawingCanvas.ActiveDocument.CCS_CursorPos()
            PtX = rcc.x
            PtY = rcc.y
        Catch ex As Exception

        End Try
        Me.PageSeven.Enabled = False

        Select Case SectionDrawer.ActiveStyle
            Case 0
                'START MODALITA' SELEZIONA
                If SelectedPoint = 2 And Not WaterTableMoved And SelectedLine > 0 Then
                    ' A click on the second point without a drag only asks for the angle; Cancel keeps it.
                    D0001007 = InputBox(HelpModule.LookupTranslation(795, ""), My.Application.Info.Title, CStr(SoilData.Layer(SelectedLine).WaterDepth))
                    If D0001007 <> "" Then SoilData.Layer(SelectedLine).WaterDepth = AppUtilities.ValR(D0001007)
                    Canvas_Paint_Refresh()
                    WaterTableMoved = False
                    Variabilex_1 = 0
                End If
                ' After a water-table drag, releasing on an end point or on point 2 asks for the
                ' angle. Releasing on the last point asks for a thickness, defaulting to the
                ' current thickness minus the drag offset. Either way a temporary copy is saved.
                If WaterTableMoved Then
                    If SelectedPoint = 1 Or SelectedPoint = UBound(ProjectState.ProfileSlices(SelectedLine).Points) - 1 Or SelectedPoint = 2 Then
                        'se scelgo una delle pole estreme della piezometrica allora
                        D0001007 = InputBox(HelpModule.LookupTranslation(795, ""), My.Application.Info.Title, CStr(SoilData.Layer(SelectedLine).WaterDepth))
                        If D0001007 <> "" Then SoilData.Layer(SelectedLine).WaterDepth = AppUtilities.ValR(D0001007)
                        Canvas_Paint_Refresh()
                        WaterTableMoved = False
                        Variabilex_1 = 0
                    ElseIf SelectedPoint = UBound(ProjectState.ProfileSlices(SelectedLine).Points) Then
                        '
                        D0001007 = HelpModule.LookupTranslation(490, "") & StringTable.erp(21978)
                        ' Thickness 5 with a drag offset of 1.2 proposes 3.8. An answer that is
                        ' not positive, or cannot be read, keeps the old thickness.
                        A0 = SoilData.Layer(SelectedLine).Thickness - Variabilex_1
                        Spessore = AppUtilities.ValR(InputBox(D0001007, My.Application.Info.Title, CStr(A0)))
                        '
                        If Spessore > 0 Then
                            'Modifico il valore di Spessore derivato dall'ulteriore profondità desiderata
                            SoilData.Layer(SelectedLine).Thickness = Spessore
                        End If
                        Canvas_Paint_Refresh()
                        WaterTableMoved = False
                        Variabilex_1 = 0
                    End If
                    ProjectState.Put_FileTemp(My.Forms.MDIForm1.File1)
                End If
                If BaseMoved Then
                    ' The drag offset is subtracted to form the prompt default; an answer replaces it
                    ' and Cancel keeps it. A depth of 2 dragged up 0.5 offers 1.5.
                    SoilData.FoundationLayer.WaterDepth = SoilData.FoundationLayer.WaterDepth - Variabilex_1
                    D0001007 = InputBox(HelpModule.LookupTranslation(371, StringTable.erp(22005)), My.Application.Info.Title, CStr(SoilData.FoundationLayer.WaterDepth))
                    If D0001007 <> "" Then SoilData.FoundationLayer.WaterDepth = AppUtilities.ValR(D0001007)
                    Canvas_Paint_Refresh()
                    Variabilex_1 = 0
                    BaseMoved = False
                End If
            Case 16
                Canvas_Paint_Refresh()
            Case 17
                Canvas_Paint_Refresh()
                SectionDrawer.ActiveStyle = 0
            Case 14
                ' The text under the release point is removed and later texts move down one slot,
                ' as in TextApplica's delete case.
                SelectedText = FindText(PtX, PtY)
                If SelectedText > 0 Then
                    For tempLen = CShort(SelectedText) To UBound(ProjectState.Profiles) - 1
                        ProjectState.Profiles(tempLen) = ProjectState.Profiles(tempLen + 1)
                    Next
                    ReDim Preserve ProjectState.Profiles(UBound(ProjectState.Profiles) - 1)
                    Canvas_Paint_Refresh()
                End If
            Case 13 ' SCRIVI IL TESTO SE SEI DECISO A SCRIVERE
                ' Releasing after a rectangle drag on empty space creates the text. A click on an
                ' existing text without dragging loads it into the panel for editing.
                If LoadcapFlags_DragLine = 2 And SelectedText = 0 Then
                    InsertText()
                ElseIf SelectedText > 0 And Not TextDragging Then
                    '
                    GruppoTesto.StyleCode = SelectedText

                    With ProjectState.Profiles(SelectedText)

                        GruppoTesto.SampleText = .TextContent
                        GruppoTesto.OffsetX = .X
                        GruppoTesto.OffsetY = .Y
                        GruppoTesto.ShapeHeight = CStr(.Weight)
                        GruppoTesto.ShapeWidth = CStr(.Load)
                        GruppoTesto.FontSize = .Angle
                        GruppoTesto.FontName = .Unit
                        GruppoTesto.PreviewColor = System.Drawing.Color.FromArgb(.Index)
                    End With

                End If
                TextDragging = False
                ProjectState.Put_FileTemp(My.Forms.MDIForm1.File1)

            Case 18 ' DIGITARE IL FILE CHE CONTIENE LE PROVE PENETROMETRICHE
                Dim openDialog As New OpenFileDialog()
                ' The Y of the click is capped at 0 and becomes the series' Max. The mode returns
                ' to 0 even when the dialog is cancelled.
                If PtY > 0 Then PtY = 0
                With openDialog
                    .Filter = HelpModule.LookupTranslation(1015, StringTable.erp(21903))
                    .FileName = ""
                    .ShowDialog()
                    If Len(.FileName) > 0 Then Open_Prova_Penetrometrica(.FileName, PtX, PtY)
                End With
                Canvas_Paint_Refresh()
                SectionDrawer.ActiveStyle = 0

            Case 19
                'MODALITA' 'Cancella prova
                Dim Pro_pen As Short = 0
                ' Each series has a hit box 4 units to each side of Min in X and from Max-4 up to
                ' Max in Y: Min 10 and Max 0 give X 6 to 14 and Y -4 to 0. The last matching
                ' series is deleted.
                For E0 = 1 To UBound(GraphRenderer.SeriesList)
                    X6 = GraphRenderer.SeriesList(E0).Min - 4
                    X7 = GraphRenderer.SeriesList(E0).Max
                    X8 = GraphRenderer.SeriesList(E0).Min + 4
                    l1 = GraphRenderer.SeriesList(E0).Max - 4
                    If PtX > X6 And PtX < X8 And PtY > l1 And PtY < X7 Then Pro_pen = E0
                Next E0
                If Pro_pen > 0 Then
                    For E0 = Pro_pen To UBound(GraphRenderer.SeriesList) - 1

                        GraphRenderer.SeriesList(E0) = GraphRenderer.SeriesList(E0 + 1)
                    Next E0
                    ReDim Preserve GraphRenderer.SeriesList(UBound(GraphRenderer.SeriesList) - 1)
                    Canvas_Paint_Refresh()
                End If
            Case 20    ' stratointroduci
                ' The default is the depth of the click below profile point 2. Top 0 with a click
                ' at -2.3 proposes 2.3; an answer of 3 inserts the layer at Y -3. An empty, zero
                ' or negative answer leaves the method.
                Dim X_insert_new_row As Single = CSng(FoundationAnalysis.Profile.YCoordinates(2) - PtY)

                Dim inputNewStrato As String = InputBox(HelpModule.LookupTranslation(604, ""), My.Application.Info.Title, CStr(X_insert_new_row))
                If inputNewStrato = "" Then Exit Sub
                X_insert_new_row = CSng(Val(Replace(inputNewStrato, StringTable.erp(21331), StringTable.erp(21322))))
                If Not X_insert_new_row > 0 Then Exit Sub
                PtY = FoundationAnalysis.Profile.YCoordinates(2) - X_insert_new_row
                IntroduciStrato(PtY)
                ProjectState.Put_FileTemp(My.Forms.MDIForm1.File1)

            Case 21
                ' DeleteStrato already redraws, so this release redraws twice.
                DeleteStrato(PtY)
                ProjectState.Put_FileTemp(My.Forms.MDIForm1.File1)
                Canvas_Paint_Refresh()

            Case 22
                ' The terrain page is enabled only for this mode. When a layer lies under the
                ' click, the terrain list moves to that layer's index.
                Me.PageSeven.Enabled = True
                Mostra_Pane(283)

                Dim iprova_anomala As Integer = StratoCerca(PtY)
                If iprova_anomala > 0 Then
                    Mostra_Pane(283)
                    TerrainList.CurrentIndex = iprova_anomala
                End If
                ProjectState.Put_FileTemp(My.Forms.MDIForm1.File1)

                Canvas_Paint_Refresh()
            Case 23
                StratoModificaSpessore(PtY)

                ProjectState.Put_FileTemp(My.Forms.MDIForm1.File1)

                Canvas_Paint_Refresh()
            Case 10, 11, 12, 15

        End Select
    End Sub

    Private Sub VD_DoubleClick_1(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles DrawingCanvas.DoubleClick
        ' Static keeps the toggle across double-clicks: the first one switches to View3D(7), and
        ' the next returns through Visualizza2d.
        Static Finestra3D As Boolean

        If Finestra3D = False Then
            Engine.View3D(7)
        Else
            Visualizza2d()
        End If
        Finestra3D = Not Finestra3D
    End Sub

    Private Sub VD_DoubleClick(ByVal Sender As Object, ByVal e As System.EventArgs)
        Engine.Rotate()
    End Sub

    ''' <summary>
    ''' In mode 0, clicking inside the region between profile points 2 and 4, below the water depth
    ''' and above profile point 4, opens a colour dialog for the bss setting, stored as an OLE
    ''' colour. A cancelled dialog returns the colour it was given, so the setting is unchanged.
    ''' </summary>
    Private Sub VD_MouseDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DrawingCanvas.MouseDown
        On Error Resume Next

        Dim rcc As VectorDraw.Geometry.gPoint
        rcc = DrawingCanvas.ActiveDocument.CCS_CursorPos()
        Dim PtX As Double = rcc.x, PtY As Double = rcc.y

        Select Case SectionDrawer.ActiveStyle
            Case 0
                If SoilData.FoundationLayer.WaterDepth > 0 Then
                    With FoundationAnalysis.Profile
                        If PtX > .bwl(2) And PtX < .bwl(4) Then
                            If PtY > .YCoordinates(4) And PtY < .YCoordinates(2) - SoilData.FoundationLayer.WaterDepth Then
                                colorDialog1.Color = System.Drawing.ColorTranslator.FromOle(ConfigFile.Settings.bss)
                                colorDialog1.ShowDialog()
                                ConfigFile.Settings.bss = ColorTranslator.ToOle(colorDialog1.Color)
                                Canvas_Paint_Refresh()
                            End If
                        End If
                    End With
                End If
            Case 12
                ' Mode 12 only records where the button went down.
                CLICK_POSX = CSng(PtX)
                CLICK_POSY = CSng(PtY)
            Case 13
                ' Pressing on empty space starts a rectangle with all corners at the press point
                ' and sets the drag flag. Pressing on a text loads it into the panel so the
                ' release or drag can act on it.
                If e.Button = MouseButtons.Left And SelectedText = 0 And Not TextDragging Then
                    '
                    StartX = CSng(PtX)
                    StartY = CSng(PtY)
                    EndX = CSng(PtX)
                    EndY = CSng(PtY)
                    LoadcapFlags_DragLine = 2
                ElseIf SelectedText > 0 And e.Button = MouseButtons.Left Then
                    '
                    GruppoTesto.StyleCode = SelectedText
                    With ProjectState.Profiles(SelectedText)
                        GruppoTesto.SampleText = .TextContent
                        GruppoTesto.OffsetX = .X
                        GruppoTesto.OffsetY = .Y
                        GruppoTesto.ShapeHeight = CStr(.Weight)
                        GruppoTesto.ShapeWidth = CStr(.Load)
                        GruppoTesto.FontSize = .Angle
                        GruppoTesto.FontName = .Unit
                        GruppoTesto.PreviewColor = System.Drawing.Color.FromArgb(.Index)
                    End With
                End If
            Case 10
            Case 11
        End Select


        ' Both VA and VB start at the press point, so a measurement begins at zero length.
        VB.x = PtX
        VB.y = PtY
        VA.x = PtX
        VA.y = PtY
    End Sub

    Friend Sub C1DockingTab1_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles DockingTab.Click

        ' Only tabs 0, 1 and 4 reload their data on click; the others keep what they loaded last.
        Select Case DockingTab.SelectedIndex
            Case 0
                ColorPairSettings.LoadDati()
            Case 1
                BulbiCaricaDati()
            Case 4
                ParameterChart.LoadDati()
        End Select
    End Sub

    Private Sub VD_Load_1(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles DrawingCanvas.Load
    End Sub

    Private Sub FRM_DISEGNO_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' The recent-file list is written while the form is closing, before it is gone.
        LoadCap.RecentDocument.WriteRecentFile()
    End Sub

    Private Sub FRM_DISEGNO_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        openFileDialog1 = Nothing
    End Sub

End Class
