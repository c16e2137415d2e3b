Imports System.IO
Imports System.Reflection
Imports LoadCap
Imports Xunit

' The drawing board (jobs 27-29): a pane's Apply and the redraw, the GFAS and Slope exports, the 3D toggle and the grid,
' through DrawingForm over the VectorDraw stand-in.
Public Class DrawingJobTests

    ' Message boxes the code shows while a test runs are closed as they appear (a modal box would block), and their texts kept.
    Private ReadOnly BoxCloser As New MessageBoxCloser

    ' A two-layer site: level 0 is the ground line, levels 1 and 2 the layer bottoms, each from x = 0 to x = 10.
    Private Shared Sub TwoLayerSection()
        ReDim ProjectState.LevelBlocks(2)
        Dim ys() As Single = {0, -2, -5}
        For k As Integer = 0 To 2
            ReDim ProjectState.LevelBlocks(k).Levels(2)
            ProjectState.LevelBlocks(k).Levels(1).X = 0
            ProjectState.LevelBlocks(k).Levels(1).Y = ys(k)
            ProjectState.LevelBlocks(k).Levels(2).X = 10
            ProjectState.LevelBlocks(k).Levels(2).Y = ys(k) + 0.5F
        Next
        FoundationAnalysis.LayerCount = 2
        FoundationAnalysis.Project.FoundationTypology = 1
        ReDim SoilData.Layer(2)
        For k As Integer = 1 To 2
            SoilData.Layer(k).UnitWeight = 18 + k
            SoilData.Layer(k).SaturatedUnitWeight = 20 + k
            SoilData.Layer(k).FrictionAngle = 28 + k
            SoilData.Layer(k).Cohesion = k
            SoilData.Layer(k).FormationName = ""
        Next
        ReDim ProjectState.Layers(0)
        ReDim SectionDrawer.Vertices(0)
        ReDim Preserve ProjectState.SeismicPoints(2)
        ProjectState.SeismicPoints(1).X = 0 : ProjectState.SeismicPoints(1).Y = -1
        ProjectState.SeismicPoints(2).X = 10 : ProjectState.SeismicPoints(2).Y = -1
    End Sub

    ' A wall (shape 5, not free-form) whose outline points 1 to 4 are (1,-1), (3,-1), (3,-0.5) and (1,0).
    Private Shared Sub WallOutline()
        FoundationAnalysis.Project.FoundationTypology = 5
        PileCalculator.CurrentSurvey.IsFreeform = False
        ReDim SectionDrawer.Vertices(4)
        Dim xs() As Double = {0, 1, 3, 3, 1}, ys() As Double = {0, -1, -1, -0.5, 0}
        For k As Integer = 1 To 4
            SectionDrawer.Vertices(k).X = xs(k) : SectionDrawer.Vertices(k).Y = ys(k)
        Next
    End Sub

    Private Shared Function Entities(f As DrawingForm) As Integer
        Return f.DrawingCanvas.ActiveDocument.ActiveLayOut.Entities.Count
    End Function

    <Fact>
    Public Sub OptionsPaneApplySetsTheFlagsAndTheRedrawAddsTheirLegendTexts()
        Dim f As DrawingForm = ShownDrawingForm()
        ' A two-layer project and its ground profile, as the geometry commands build it; the legend is on.
        FoundationAnalysis.Project.FoundationTypology = 1
        FoundationAnalysis.Project.B = 2
        FoundationAnalysis.Project.l = 3
        FoundationAnalysis.Project.D = 1.2F
        FoundationAnalysis.LayerCount = 2
        ReDim SoilData.Layer(2)
        For k As Integer = 1 To 2
            SoilData.Layer(k).Thickness = 2 * k
            SoilData.Layer(k).UnitWeight = 18 + k
            SoilData.Layer(k).Cohesion = k
        Next
        FoundationAnalysis.CoordinateDisegno(FoundationAnalysis.Profile.bwl, FoundationAnalysis.Profile.YCoordinates, FoundationAnalysis.Profile.PointCount)
        ConfigFile.Settings.MaterialA = 1
        ' Two surcharge blocks alike, 1 thick and 0.5 above the ground line.
        For k As Integer = 1 To 2
            With FoundationAnalysis.buf(k)
                .LayerThickness = 1 : .Load = 10 : .Weight = 0.5F : .Breadth = 1 : .LayerDepth = 0.5F : .Label = "Q" & k
            End With
        Next
        ' The drawing-options pane (Tag 588): unit weight (CheckOption9, ShowUnitWeight) and cohesion (CheckOption7, ShowCohesion) only.
        Dim pane As OptionsPanel = CType(GetType(DrawingForm).GetField("Options", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), OptionsPanel)
        f.Mostra_Pane(588)
        pane.LoadDati()
        For Each c As CheckBox In {pane.CheckOption1, pane.CheckOption2, pane.CheckOption3, pane.CheckOption4, pane.CheckOption5, pane.CheckOption6, pane.CheckOption7, pane.CheckOption8, pane.CheckOption9}
            c.Checked = c Is pane.CheckOption9 OrElse c Is pane.CheckOption7
        Next
        pane.ConfirmButton.PerformClick()
        Assert.True(ProjectState.DisplayFlags.ShowUnitWeight)
        Assert.True(ProjectState.DisplayFlags.ShowCohesion)
        Assert.False(ProjectState.DisplayFlags.ShowFrictionAngle)
        ' The redraw writes one legend line per layer for each flag on.
        Dim texts = f.DrawingCanvas.ActiveDocument.ActiveLayOut.Entities.Cast(Of Object).OfType(Of VectorDraw.Professional.vdFigures.vdMText).Select(Function(t) t.TextString).ToList()
        Assert.Equal(2, texts.Where(Function(t) t.StartsWith(StringTable.erp(29945))).Count())
        Assert.Equal(2, texts.Where(Function(t) t.StartsWith(StringTable.erp(30188))).Count())
        Assert.Empty(texts.Where(Function(t) t.StartsWith(StringTable.erp(29836))))
        ' Their labels, centred in the blocks, stand level.
        Dim labels = f.DrawingCanvas.ActiveDocument.ActiveLayOut.Entities.Cast(Of Object).OfType(Of VectorDraw.Professional.vdFigures.vdMText).Where(Function(t) t.TextString.StartsWith("Q")).ToList()
        Assert.Equal(2, labels.Count)
        Assert.Equal(labels(0).InsertionPoint.y, labels(1).InsertionPoint.y, 4)
        FoundationAnalysis.buf(1) = Nothing : FoundationAnalysis.buf(2) = Nothing
    End Sub

    <Fact>
    Public Sub GfasFileHoldsOnePolygonPerLayerWithTheSectionCoordinates()
        Dim f As DrawingForm = ShownDrawingForm()
        TwoLayerSection()
        Dim file As String = Path.Combine(Path.GetTempPath(), "loadcap-test.gfa")
        f.Salva_File_Gfas(file)
        Dim lines() As String = IO.File.ReadAllLines(file)
        ' The keywords are hidden strings: a polygon record starts with the placeholder of its key.
        Dim polygons = lines.Where(Function(l) l.StartsWith("""" & StringTable.erp(10975) & """")).ToList()
        Assert.Equal(2, polygons.Count)
        ' Layer 1: level 1 left to right, then level 0 right to left; its four vertices follow its record.
        Dim first As Integer = Array.IndexOf(lines, polygons(0))
        Assert.Contains(",4,", polygons(0))
        Dim pts = lines.Skip(first + 1).Take(4).Select(Function(l) l.Split(","c).Skip(2).Select(Function(s) Single.Parse(s, Globalization.CultureInfo.InvariantCulture)).ToArray()).ToList()
        Assert.Equal({0.0F, -2.0F}, pts(0))
        Assert.Equal({10.0F, -1.5F}, pts(1))
        Assert.Equal({10.0F, 0.5F}, pts(2))
        Assert.Equal({0.0F, 0.0F}, pts(3))
        ' A wall's outline is written the same way at each export.
        WallOutline()
        f.Salva_File_Gfas(file)
        Dim once As String = IO.File.ReadAllText(file)
        f.Salva_File_Gfas(file)
        Assert.Equal(once, IO.File.ReadAllText(file))
    End Sub

    <Fact>
    Public Sub SlopeFileHoldsOnePolygonPerLayerWithTheSectionCoordinates()
        Dim f As DrawingForm = ShownDrawingForm()
        TwoLayerSection()
        Dim file As String = Path.Combine(Path.GetTempPath(), "loadcap-test.slp")
        BoxCloser.Start()
        ' The private writer that SaveToSlope calls once its save dialog gives a name.
        GetType(DrawingForm).GetMethod("Salva_File_Slope", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {file})
        BoxCloser.Stop()
        ' The slope program's registry path is hidden, so the program is not found and the page offer is shown (and closed here).
        Assert.Single(BoxCloser.Boxes)
        Dim lines() As String = IO.File.ReadAllLines(file)
        ' After the layer marker: for each layer its point count and its points.
        Dim at As Integer = Array.LastIndexOf(lines, """" & StringTable.erp(9608) & """")
        Assert.True(at > 0)
        ' After the layer marker: for each layer its point count and the points of its bottom line.
        Assert.Equal({"2", "0,-2", "10,-1.5", "2", "0,-5", "10,-4.5"}, lines.Skip(at + 1).ToArray())
        ' The ground line is the profile, after its own marker.
        Dim prof As Integer = Array.LastIndexOf(lines, """" & StringTable.erp(14778) & """")
        Assert.Equal({"2", "0,0", "10,0.5"}, lines.Skip(prof + 1).Take(3).ToArray())
        ' A wall: after the layer marker its line comes first, each point with its X and Y.
        Dim slope As MethodInfo = GetType(DrawingForm).GetMethod("Salva_File_Slope", BindingFlags.NonPublic Or BindingFlags.Instance)
        WallOutline()
        BoxCloser.Start()
        slope.Invoke(f, {file})
        lines = IO.File.ReadAllLines(file)
        at = Array.LastIndexOf(lines, """" & StringTable.erp(9608) & """")
        Assert.Equal({"5", "0,0", "3,-0.5"}, lines.Skip(at + 1).Take(3).ToArray())
        ' An export that fails (no second base point) says so, and the next export can write its file.
        BoxCloser.Boxes.Clear()
        ReDim Preserve ProjectState.SeismicPoints(1)
        slope.Invoke(f, {file})
        TwoLayerSection()
        slope.Invoke(f, {file})
        BoxCloser.Stop()
        Assert.Contains(BoxCloser.Boxes, Function(b) b.Contains("Index was outside"))
        lines = IO.File.ReadAllLines(file)
        Assert.Equal({"2", "0,-2"}, lines.Skip(Array.LastIndexOf(lines, """" & StringTable.erp(9608) & """") + 1).Take(2).ToArray())
    End Sub

    ' The wedge under a 2 m footing (drawn when friction is shown) takes the friction angle of the layer at the footing's
    ' base, or the foundation layer's below every layer: its apex lies (B / 2) tan(45° + φ / 2) below the base.
    <Fact>
    Public Sub TheWedgeTakesTheAngleOfTheLayerAtTheFootingBase()
        Dim f As DrawingForm = ShownDrawingForm()
        TwoLayerSection()
        SoilData.Layer(1).Thickness = 2 : SoilData.Layer(2).Thickness = 3
        SoilData.FoundationLayer.FrictionAngle = 20
        Dim unit = ProjectState.UserUnit
        ProjectState.UserUnit = ProjectState.UnitUserE.S_IMPERIALE
        Dim half As Double = 1 / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
        For Each c In {New Single() {3, 30}, New Single() {6, 20}}
            FoundationAnalysis.Project.D = c(0)
            f.DrawingCanvas.ActiveDocument.ActiveLayOut.Entities.EraseAll()
            SectionDrawer.Draw_Cunei(f.Engine, 2, 0, 0, Nothing, Nothing)
            Dim apex = f.DrawingCanvas.ActiveDocument.ActiveLayOut.Entities.Cast(Of Object).OfType(Of VectorDraw.Professional.vdFigures.vdLine).First(Function(l) l.StartPoint.x = 0 AndAlso l.StartPoint.y = 0 AndAlso Math.Abs(l.EndPoint.x - half) < 0.001)
            Assert.Equal(-half * Math.Tan((45 + c(1) / 2) * Math.PI / 180), apex.EndPoint.y, 2)
        Next
        ProjectState.UserUnit = unit
    End Sub

    ' Select mode: a click on a layer's second water-line point, then a drag of the base line, each ask for the new value;
    ' Cancel keeps the value stored.
    <Fact>
    Public Sub ACancelledPromptKeepsTheWaterAngleAndDepth()
        Dim f As DrawingForm = ShownDrawingForm()
        TwoLayerSection()
        SoilData.Layer(1).WaterDepth = 12
        SoilData.FoundationLayer.WaterDepth = 2
        SectionDrawer.ActiveStyle = 0
        For Each setting In {New Object() {"SelectedLine", 1S}, New Object() {"SelectedPoint", 2S}, New Object() {"WaterTableMoved", False}, New Object() {"BaseMoved", True}}
            GetType(DrawingForm).GetField(CStr(setting(0)), BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(f, setting(1))
        Next
        Dim cancel As New Timer With {.Interval = 200}
        AddHandler cancel.Tick, Sub()
                                    For Each d As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToArray()
                                        d.Close()
                                    Next
                                End Sub
        cancel.Start()
        GetType(DrawingForm).GetMethod("VD_MouseUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {f.DrawingCanvas, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)})
        cancel.Stop()
        Assert.Equal({12.0F, 2.0F}, {SoilData.Layer(1).WaterDepth, SoilData.FoundationLayer.WaterDepth})
    End Sub

    ' Delete text (276) finds the text under the click: a text stands on its Y, its box Load wide and Weight high; the
    ' redraw keeps the box where it is.
    <Fact>
    Public Sub AClickOnATextFindsIt()
        Dim f As DrawingForm = ShownDrawingForm()
        ReDim ProjectState.Profiles(1)
        With ProjectState.Profiles(1)
            .TextContent = "Note" : .X = 2 : .Y = -1 : .Load = 1 : .Weight = 0.3F : .Angle = 0.25F : .Unit = "Arial" : .Index = Color.Black.ToArgb
        End With
        f.Canvas_Paint_Refresh()
        f.Canvas_Paint_Refresh()
        Assert.Equal(1, f.FindText(2.5, -0.85))
        Assert.Equal(0, f.FindText(2.5, -1.1))
        ' Apply with an entry's text emptied removes that entry and leaves the next one as it was.
        ReDim Preserve ProjectState.Profiles(2)
        ProjectState.Profiles(2) = ProjectState.Profiles(1)
        ProjectState.Profiles(2).TextContent = "Second"
        Dim panel As TextStylePanel = CType(GetType(DrawingForm).GetField("GruppoTesto", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), TextStylePanel)
        panel.StyleCode = 1
        panel.SampleText = ""
        f.TextApplica(Nothing, EventArgs.Empty)
        Assert.Equal(1, UBound(ProjectState.Profiles))
        Assert.Equal("Second", ProjectState.Profiles(1).TextContent)
    End Sub

    ' The chart-parameter pane shows lengths in the user's unit and stores them back as they were.
    <Fact>
    Public Sub ChartParametersKeepTheirLengthsInFeet()
        ProjectState.SetConversione()
        ProjectState.UserUnit = ProjectState.UnitUserE.S_IMPERIALE
        ProjectState.GeneralParams.DepthMin = 1 : ProjectState.GeneralParams.DepthMax = 6 : ProjectState.GeneralParams.DepthStep = 0.5F
        ProjectState.Limits.ScaleStart = 0.5F : ProjectState.Limits.ScaleEnd = 8 : ProjectState.Limits.ScaleStep = 0.5F
        Using pane As New ParameterChartControl
            pane.LoadDati()
            GetType(ParameterChartControl).GetMethod("cmdok_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(pane, {pane.OkButton2, EventArgs.Empty})
        End Using
        ProjectState.UserUnit = ProjectState.UnitUserE.SiUnits
        Assert.Equal(1.0, ProjectState.GeneralParams.DepthMin, 3)
        Assert.Equal(6.0, ProjectState.GeneralParams.DepthMax, 3)
        Assert.Equal(0.5, ProjectState.GeneralParams.DepthStep, 3)
        Assert.Equal(8.0, ProjectState.Limits.ScaleEnd, 3)
    End Sub

    <Fact>
    Public Sub ThreeDTogglesTheViewOnDoubleClick()
        Dim f As DrawingForm = ShownDrawingForm()
        Dim raise As MethodInfo = GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance)
        Dim was As Boolean = f.Engine.Getview3D()
        raise.Invoke(f.DrawingCanvas, {EventArgs.Empty})
        Assert.NotEqual(was, f.Engine.Getview3D())
        raise.Invoke(f.DrawingCanvas, {EventArgs.Empty})
        Assert.Equal(was, f.Engine.Getview3D())
    End Sub

    <Fact>
    Public Sub GridCommandsChangeTheGridSettings()
        Dim f As DrawingForm = ShownDrawingForm()
        Dim doc = f.DrawingCanvas.ActiveDocument
        ' What commands 1043 (on), 1044 (step) and 1045 (thickness) store and then hand to the drawing's Grid.
        ConfigFile.Settings.Code = 1
        ConfigFile.Settings.WidthStep = 2.5
        ConfigFile.Settings.Thickness = 0.5
        f.Engine.Grid(ConfigFile.Settings.Code, 0, 0, 0, 0, ConfigFile.Settings.WidthStep, ConfigFile.Settings.Thickness, Color.Black, Color.Black, VectorDraw.Render.vdRender.GridDrawingStyle.Lines)
        Assert.True(doc.GridMode)
        Assert.Equal(2.5, doc.GridSpaceX)
        Assert.Equal(0.5, doc.GridSpaceY)
        ConfigFile.Settings.Code = 0
        f.Engine.Grid(ConfigFile.Settings.Code, 0, 0, 0, 0, ConfigFile.Settings.WidthStep, ConfigFile.Settings.Thickness, Color.Black, Color.Black, VectorDraw.Render.vdRender.GridDrawingStyle.Lines)
        Assert.False(doc.GridMode)
    End Sub

End Class
