''' <summary>
''' Holds the application's shared state as module fields and moves it to and from a binary project
''' file. Legge_Dati reads a fixed sequence of fields into this module and into other modules, fixes
''' out-of-range values, and then calls CompatibilitaVersioni to fill defaults that older files
''' leave zero or empty. Scrive_Dati writes the same sequence back, so the two must stay in step
''' field for field. Put_FileTemp and Get_FileTemp use these two routines to keep numbered snapshot
''' files, listed in a FileListBox, and to step through them, redrawing through Maxmin and Init.
''' Main sets up registry entries, translation, licensing, number culture and the unit table from
''' SetConversione before it runs the main form.
''' </summary>
Module ProjectState
    Public NormativeCode As Dormeto.Standard.Geo.Normativa
    Private Const PiApprox As Double = 3.1415
    Public ModeCode As Short
    Public ResultCode As Short
    Public ScaleFactor As Single
    Public ElapsedTicks As Long
    Public SavedTicks As Long
    Public StateFlag As Boolean
    Public Factors As FactorSet
    Public UnitSystem As ModeOption
    Public ProjectInfo As ProjectHeader
    Public ProjectSettings As Settings
    ''' <summary>
    ''' Holds the load layers. Element 0 goes to the file with the rest of the array, but
    ''' CompatibilitaVersioni treats an upper bound of 0 as having no layers and builds entries 1
    ''' and 2.
    ''' </summary>
    Public Layers() As Layer
    ''' <summary>
    ''' Saved and loaded as a value of its own, apart from the size of Layers, so nothing here keeps
    ''' the two equal.
    ''' </summary>
    Public LayerCount As Short
    Public Foundation As FoundationData
    Public Pressures As AxisPair
    Public ProfileSlices() As ProfileSlice
    ''' <summary>
    ''' Position in the snapshot list. Put_FileTemp sets it to the list count, and the second mode
    ''' of Get_FileTemp clamps it and moves it forward one.
    ''' </summary>
    Public FileIndex As Short
    Public SoilMaterials As MaterialSet
    Public DisplayFlags As DisplayOptions
    Public UserUnit As UnitUserE
    Public IsLoaded As Boolean
    Public Points() As DormetoTriangulate.Delaunay.CoordXYZ
    Public Triangles() As DormetoTriangulate.Delaunay.Triangolo
    Public Curves() As DormetoTriangulate.Delaunay.Bezier
    Public GeneralParams As GeneralParameters
    Public Limits As Limits2
    Public LevelBlocks() As LevelBlock
    ''' <summary>
    ''' Read and written as a whole array, preceded by its upper bound. Maxmin scans entries from 1,
    ''' so entry 0 never widens the drawing bounds.
    ''' </summary>
    Public Profiles() As ProfilePoint
    ''' <summary>
    ''' Init gives one entry per soil layer: the middle of that layer, placed at the x of the last
    ''' profile point.
    ''' </summary>
    Public PointCoords() As PointCoord
    ''' <summary>
    ''' CompatibilitaVersioni recreates this array with six empty entries on every call.
    ''' </summary>
    Public Captions() As Caption
    ''' <summary>
    ''' Get_FileTemp resets this to 0 before CentraZoom, and PreviousZoom copies it right after that
    ''' call.
    ''' </summary>
    Public ZoomLevel As Single
    Public PreviousZoom As Single
    ''' <summary>
    ''' These four bounds are filled by Maxmin and passed to CentraZoom in Get_FileTemp.
    ''' </summary>
    Public MaxX As Single
    Public MaxY As Single
    Public MinX As Single
    Public MinY As Single
    Public ActiveFile As String
    Public IsSeismic As Boolean
    Public Accelerogram As SoilLayers
    Public FileFilter As String = StringTable.erp(29408)
    ''' <summary>
    ''' These calculation objects are created once, when the module is first used, and every caller
    ''' shares them.
    ''' </summary>
    Public MathHelper As New LoadCap.Class_Math()
    Public BearingSoil As New LoadcapCore.BearingCapacitySoil()
    Public BearingRichards As New LoadcapCore.BearingCapacityRichards()
    Public BearingRock As New LoadcapCore.BearingCapacityRock()
    Public SlidingCheck As New LoadcapCore.Sliding()
    Public FootingStress As New LoadcapCore.StressSoilFooting()
    Public PressureCalc As New LoadcapCore.CPressure()
    Public SeismicPoints(2) As AxisValues
    Public ExtraLayerProps(4) As AxisValues
    ''' <summary>
    ''' Four slots. SetConversione fills 1 to 3 so that a UnitUserE value can index a row directly.
    ''' </summary>
    Public UnitConversions(3) As UnitConversion
    Public Triangulator As New DormetoTriangulate.Delaunay()

    ''' <summary>
    ''' Loads one project file into this module and into FoundationAnalysis, Global.SoilData,
    ''' MeshGeometry and the seismic, pile and reinforcement modules, then repairs values. An empty
    ''' path or a missing file returns without touching any state. The path is taken ByRef but is
    ''' not changed.
    ''' </summary>
    Public Sub Legge_Dati(ByRef filePath As String)
        ' nRecords is reused. After its second read it holds the stratigraphy upper bound, and the
        ' check after the file is closed tests that value.
        Dim nRecords, nItems, nMesh As Short
        If Not (filePath.Length = 0 Or Not IO.File.Exists(filePath)) Then
            ' Only a path with the extension from the string table joins the recent-documents
            ' list. Files with other extensions, such as snapshots, are still loaded.
            If IO.Path.GetExtension(filePath) = StringTable.erp(29463) Then
                LoadCap.RecentDocument.recentDocuments.Update(filePath)
            End If
            Dim k As Short
            ' FreeFile gives an unused file number. Label 10 is where the file is closed, and
            ' every Try block below leads there.
            Dim nFile As Integer = FreeFile()
            FileOpen(nFile, filePath, OpenMode.Binary, OpenAccess.Read)
            Dim idx As Integer
            ' FileGet reads on from the current position. Each read must match Scrive_Dati in type
            ' and order, because one mismatch shifts every field after it.
            FileGet(nFile, FoundationAnalysis.Project)
            FileGet(nFile, Global.SoilData.FoundationLayer)
            FileGet(nFile, FoundationAnalysis.Eccentricity)
            FileGet(nFile, FoundationAnalysis.LayerCount)
            ' The soil layer array is sized to LayerCount and filled from 1, so element 0 is
            ' neither read nor written, just as in Scrive_Dati.
            ReDim Global.SoilData.Layer(FoundationAnalysis.LayerCount)
            For k = 1 To FoundationAnalysis.LayerCount
                FileGet(nFile, Global.SoilData.Layer(k))
            Next
            FileGet(nFile, GeneralParams)
            FileGet(nFile, MapColorRenderer.LegendX)
            FileGet(nFile, MapColorRenderer.LegendY)
            FileGet(nFile, Limits)
            FileGet(nFile, FoundationAnalysis.ConsolidationGrade)
            FileGet(nFile, FoundationAnalysis.UseTerzaghiCorrection)
            FileGet(nFile, FoundationAnalysis.IsShallow)
            FileGet(nFile, FoundationAnalysis.EccentricityAux)
            ' Array counts in the file are upper bounds, not lengths. The array is resized to that
            ' bound before one FileGet fills it, so the reader takes the same number of elements,
            ' element 0 included, that FilePut wrote.
            FileGet(nFile, nRecords)
            ReDim Profiles(nRecords)
            FileGet(nFile, Profiles)
            FileGet(nFile, DisplayFlags)
            FileGet(nFile, SoilMaterials)
            FileGet(nFile, FoundationAnalysis.MinOffsetRight)
            FileGet(nFile, FoundationAnalysis.Parameters)
            FileGet(nFile, FoundationAnalysis.ShearTerms)
            FileGet(nFile, FoundationAnalysis.SettlementLimit)
            FileGet(nFile, FoundationAnalysis.AllowableStress)
            FileGet(nFile, FoundationAnalysis.SlopeGeometry)
            FileGet(nFile, FoundationAnalysis.State)
            FileGet(nFile, FoundationAnalysis.buf)
            FileGet(nFile, FoundationAnalysis.EffectiveWidth)
            FileGet(nFile, nRecords)
            ReDim Global.SoilData.Stratigraphies(nRecords)
            FileGet(nFile, Global.SoilData.Stratigraphies)
            FileGet(nFile, Global.SoilData.CurrentIndex)
            ' Each mesh list is stored as its upper bound followed by elements 1 to n, one at a
            ' time. After the ReDim, element 0 stays empty, and a stored 0 gives an array with
            ' only that empty element.
            FileGet(nFile, nMesh)
            ReDim MeshGeometry.CurrentState.Aree(nMesh)
            For idx = 1 To nMesh
                FileGet(nFile, MeshGeometry.CurrentState.Aree(idx))
            Next
            FileGet(nFile, nMesh)
            ReDim MeshGeometry.CurrentState.Impronte(nMesh)
            For idx = 1 To nMesh
                FileGet(nFile, MeshGeometry.CurrentState.Impronte(idx))
            Next
            FileGet(nFile, nMesh)
            ReDim MeshGeometry.CurrentState.Quota_Limiti(nMesh)
            For idx = 1 To nMesh
                FileGet(nFile, MeshGeometry.CurrentState.Quota_Limiti(idx))
            Next
            FileGet(nFile, nMesh)
            ReDim MeshGeometry.CurrentState.Coordinates(nMesh)
            For idx = 1 To nMesh
                FileGet(nFile, MeshGeometry.CurrentState.Coordinates(idx))
            Next
            FileGet(nFile, nMesh)
            ReDim MeshGeometry.CurrentState.Fondo(nMesh)
            For idx = 1 To nMesh
                FileGet(nFile, MeshGeometry.CurrentState.Fondo(idx))
            Next
            FileGet(nFile, MeshGeometry.CurrentState.MeshFlag)
            FileGet(nFile, MeshGeometry.CurrentState.Settings)
            FileGet(nFile, FoundationAnalysis.UseSlopeFlag)
            FileGet(nFile, FoundationAnalysis.UseSurcharge)
            FileGet(nFile, FoundationAnalysis.UseWaterTable)
            FileGet(nFile, FoundationAnalysis.UseSeepage)
            FileGet(nFile, FoundationAnalysis.UseInclination)
            FileGet(nFile, FoundationAnalysis.UseDepthFactors)
            FileGet(nFile, FoundationAnalysis.UseSoilLayers)
            FileGet(nFile, ProjectSettings)
            FileGet(nFile, LayerCount)
            FileGet(nFile, nItems)
            ReDim Layers(nItems)
            FileGet(nFile, Layers)
            FileGet(nFile, nItems)
            ReDim FoundationAnalysis.LoadCases(nItems)
            FileGet(nFile, FoundationAnalysis.LoadCases)
            FileGet(nFile, Foundation)
            FileGet(nFile, nItems)
            ReDim LiquefactionCalculator.Layers(nItems)
            FileGet(nFile, LiquefactionCalculator.Layers)
            FileGet(nFile, nItems)
            ReDim SeismicModule.Layers(nItems)
            FileGet(nFile, SeismicModule.Layers)
            FileGet(nFile, ProjectInfo)
            ' UnitSystem is stored as a Short. nMesh carries it here, and the cast turns it back
            ' into a ModeOption.
            FileGet(nFile, nMesh)
            UnitSystem = CType(nMesh, ModeOption)
            FileGet(nFile, SeismicParameters.WorkingRecord)
            FileGet(nFile, SeismicParameters.CoefficientParams)
            FileGet(nFile, ScaleFactor)
            FileGet(nFile, FoundationAnalysis.SlopeAngle)
            FileGet(nFile, FoundationAnalysis.MinOffsetLeft)
            FileGet(nFile, SeismicParameters.AuxiliaryValues)
            FileGet(nFile, ModeCode)
            FileGet(nFile, ReinforcementModule.CurrentData)
            FileGet(nFile, FoundationAnalysis.SchmertmannMode)
            FileGet(nFile, Accelerogram)
            FileGet(nFile, FoundationAnalysis.CaseCode)
            ' The fields from here on can be missing in older files. Each read sits in a Try, and
            ' a failure jumps straight to closing the file, so the fields after it keep whatever
            ' values they held before this call.
            Try
                FileGet(nFile, Global.SoilData.HatchLegend)
            Catch ex As Exception
                GoTo 10
            End Try
            Try
                ' When Factors cannot be read, it is reset with Inizialized before the jump, so in
                ' that case it does not keep values from the project loaded before.
                FileGet(nFile, Factors)
            Catch ex As Exception
                Factors.Inizialized()
                GoTo 10
            End Try
            Try
                FileGet(nFile, MeshGeometry.CurrentState.Input)
            Catch ex As Exception
                GoTo 10
            End Try
            Try
                FileGet(nFile, FoundationAnalysis.UseShapeFactors)
            Catch ex As Exception
                GoTo 10
            End Try
            Try
                ' A missing survey record is replaced by a fixed default object. This is the last
                ' read, so the catch simply falls through to closing the file.
                FileGet(nFile, PileCalculator.CurrentSurvey)
            Catch ex As Exception
                PileCalculator.CurrentSurvey = New PileCalculator.FoundationSurvey(18.0F, New PileCalculator.PileGroup(0.6F, 12.0F, 1.0F, 1.0F, CType(1, PileCalculator.PileKind), Color.Gray.ToArgb(), False, 1.0F, 1.0F, 1.0F, 1.0F, 0.0F, 200.0F), False, 45.0F, 0.0F, "", New PileCalculator.WaterFlow(0.1F, 0.001F))
            End Try
10:         FileClose(nFile)
            ' A dimension font name that is empty or equal to one table string is swapped for
            ' another. Because of this, the empty-name check for this style in
            ' CompatibilitaVersioni does not fire when called from here.
            If SoilMaterials.DimensionStyle.FontName = StringTable.erp(29448) Or SoilMaterials.DimensionStyle.FontName = "" Then
                SoilMaterials.DimensionStyle.FontName = StringTable.erp(29492)
            End If
            ' nRecords now holds the stratigraphy upper bound. Zero or less means the file holds
            ' no stratigraphy list, so one is built from the single Layer array. With LayerCount
            ' 3, both Layer and Stratigraphies(1).Layers have 4 elements, and all 4 are copied.
            ' This stratigraphy becomes current, and the mesh arrays are reset to one empty
            ' element.
            If nRecords <= 0 Then
                ReDim Global.SoilData.Stratigraphies(1)
                ReDim Preserve Global.SoilData.Stratigraphies(1).Layers(FoundationAnalysis.LayerCount)
                Array.Copy(Global.SoilData.Layer, Global.SoilData.Stratigraphies(1).Layers, Global.SoilData.Layer.Length)
                Global.SoilData.Stratigraphies(1).Number = 1
                Global.SoilData.Stratigraphies(1).LayerCount = FoundationAnalysis.LayerCount
                Global.SoilData.Stratigraphies(1).Name = StringTable.erp(29651)
                Global.SoilData.CurrentIndex = 1
                ReDim MeshGeometry.CurrentState.Coordinates(0)
                ReDim MeshGeometry.CurrentState.Curves(0)
                ReDim MeshGeometry.CurrentState.Curves(0)
                ReDim MeshGeometry.CurrentState.Fondo(0)
                ReDim MeshGeometry.CurrentState.Impronte(0)
                ReDim Preserve Global.SoilData.Stratigraphies(1)
                ReDim Preserve Global.SoilData.Stratigraphies(1).Layers(FoundationAnalysis.LayerCount)
                ReDim MeshGeometry.CurrentState.Quota_Limiti(0)
            End If
            ' A left offset above 300 or at most 0 becomes 0, so 350 and -1 both become 0. The
            ' slope lengths below use the same range but fall back to 6.
            If FoundationAnalysis.MinOffsetLeft > 300 Or FoundationAnalysis.MinOffsetLeft <= 0 Then
                FoundationAnalysis.MinOffsetLeft = 0
            End If
            If FoundationAnalysis.SlopeGeometry.SlopeLengthRight > 300 Or FoundationAnalysis.SlopeGeometry.SlopeLengthRight <= 0 Then
                FoundationAnalysis.SlopeGeometry.SlopeLengthRight = 6
            End If
            If FoundationAnalysis.SlopeGeometry.SlopeLengthLeft > 300 Or FoundationAnalysis.SlopeGeometry.SlopeLengthLeft <= 0 Then
                FoundationAnalysis.SlopeGeometry.SlopeLengthLeft = 6
            End If
            ' Both values must lie between 0 and 1. Out of range, UnitDepthFactors becomes 1 and
            ' NgammaReducedPhi becomes 0, so 1.5 turns into 1 and 0 respectively.
            If FoundationAnalysis.State.UnitDepthFactors < 0 Or FoundationAnalysis.State.UnitDepthFactors > 1 Then
                FoundationAnalysis.State.UnitDepthFactors = 1
            End If
            If FoundationAnalysis.State.NgammaReducedPhi < 0 Or FoundationAnalysis.State.NgammaReducedPhi > 1 Then
                FoundationAnalysis.State.NgammaReducedPhi = 0
            End If
            ' The status refresh runs before CompatibilitaVersioni, so it sees the values as
            ' loaded, before any defaults are filled in.
            My.Forms.MDIForm1.AggioraStatusSisma()
            CompatibilitaVersioni()
        End If
    End Sub

    ''' <summary>
    ''' Fills defaults into fields that are zero, empty or out of range after a load. On an error
    ''' the handler shows the message and Resume Next goes on with the next statement, so one
    ''' failing step does not stop the later defaults.
    ''' </summary>
    Public Sub CompatibilitaVersioni()
        Dim nCaptions As Short
        On Error GoTo ErrHandler
        If FoundationAnalysis.EffectiveWidth <= 0 Then
            FoundationAnalysis.EffectiveWidth = 1
        End If
        ' nCaptions is never assigned, so it is 0 here. The test therefore always passes, and
        ' Captions is recreated with six empty entries on every call.
        If nCaptions < 5 Then
            ReDim Captions(5)
        End If
        With FoundationAnalysis.Project
            If .ProjectName = "" Then
                .ProjectName = StringTable.erp(32497)
            End If
            ' GroundType and ConsolidationGrade accept only 1 or 2. Any other value, including 0
            ' from an older file, becomes 1 for the ground type and 2 for the grade.
            If Not (.GroundType = 1) And Not (.GroundType = 2) Then
                .GroundType = 1
            End If
        End With
        If Not (FoundationAnalysis.ConsolidationGrade = 1) And Not (FoundationAnalysis.ConsolidationGrade = 2) Then
            FoundationAnalysis.ConsolidationGrade = 2
        End If
        With SoilMaterials
            ' Each style with no font name gets the same table font. Label and tertiary styles get
            ' height 0.1, and the dimension style gets 0.14.
            If Len(.LabelStyle.FontName) = 0 Then
                .LabelStyle.FontHeight = 0.1F
                .LabelStyle.FontName = StringTable.erp(32049)
            End If
            If Len(.Tertiary.FontName) = 0 Then
                .Tertiary.FontHeight = 0.1F
                .Tertiary.FontName = StringTable.erp(32049)
            End If
            If Len(.DimensionStyle.FontName) = 0 Then
                .DimensionStyle.FontHeight = 0.14F
                .DimensionStyle.FontName = StringTable.erp(32049)
            End If
        End With
        With DisplayFlags
            ' When all five settings are off or zero, the display options are taken as never set:
            ' three columns are turned on and both legend positions become 1. If any one of them
            ' differs, nothing is changed.
            If .ShowUnitWeight = False And .ShowFrictionAngle = False And .ShowCohesion = False And .LegendVerticalPosition = 0 And .LegendHorizontalPosition = 0 Then
                .ShowUnitWeight = True
                .ShowFrictionAngle = True
                .ShowCohesion = True
                .LegendVerticalPosition = 1
                .LegendHorizontalPosition = 1
            End If
        End With
        ' The flag group for the current ground type is turned on only when every flag in it is
        ' off. The other group is left alone, unlike SelectMetodX, which also turns it off.
        If FoundationAnalysis.Project.GroundType = 1 Then
            If Not FoundationAnalysis.UseSlopeFlag And Not FoundationAnalysis.UseSurcharge And Not FoundationAnalysis.UseWaterTable And Not FoundationAnalysis.UseSeepage And Not FoundationAnalysis.UseInclination Then
                FoundationAnalysis.UseSlopeFlag = True
                FoundationAnalysis.UseSurcharge = True
                FoundationAnalysis.UseWaterTable = True
                FoundationAnalysis.UseSeepage = True
                FoundationAnalysis.UseInclination = True
            End If
        ElseIf FoundationAnalysis.Project.GroundType = 2 Then
            If Not FoundationAnalysis.UseDepthFactors And Not FoundationAnalysis.UseSoilLayers Then
                FoundationAnalysis.UseDepthFactors = True
                FoundationAnalysis.UseSoilLayers = True
            End If
        End If
        ' An upper bound of 0 means no layer past the empty element 0, so two default layers are
        ' built at 1 and 2. Each gets Psi arrays with elements 0 and 1, and only element 1 is set.
        If UBound(Layers, 1) = 0 Then
            ReDim Layers(2)
            ReDim Layers(1).Geometry.PsiMin(1)
            ReDim Layers(1).Geometry.PsiMax(1)
            ReDim Layers(2).Geometry.PsiMin(1)
            ReDim Layers(2).Geometry.PsiMax(1)
            Layers(1).Parameters.Kind = 1
            Layers(1).Caption = StringTable.erp(31251)
            Layers(1).Parameters.Kh = 0
            Layers(1).Geometry.PermanentiStrutturali = 1
            Layers(1).Geometry.Sisma = 1
            Layers(1).Geometry.Cs = 2
            Layers(1).Geometry.PsiMin(1) = 1.1F
            Layers(1).Geometry.PsiMax(1) = 2.3F
            Layers(1).Color = ColorTranslator.ToOle(Color.Red)
            ' For typologies 1, 3 and 4, layer 1 takes only the ratio from Geometry. For typology
            ' 2 its ratio is forced to 0, and offset, slope and length come from Geometry. Any
            ' other typology leaves these fields at 0.
            Select Case FoundationAnalysis.Project.FoundationTypology
                Case 1, 3, 4
                    Layers(1).Parameters.Ratio = FoundationAnalysis.State.Geometry.Ratio
                Case 2
                    Layers(1).Parameters.Ratio = 0
                    Layers(1).Parameters.OffsetValue = FoundationAnalysis.State.Geometry.Offset
                    Layers(1).Parameters.Slope = FoundationAnalysis.State.Geometry.Slope
                    Layers(1).Parameters.Length = FoundationAnalysis.State.Geometry.Length
            End Select
            ' Layer 2 mirrors layer 1 with Kind 2 and Kh 1 and reads GeometryAlt. For typology 2
            ' it keeps that ratio instead of setting it to 0.
            Layers(2).Parameters.Kind = 2
            Layers(2).Caption = StringTable.erp(31258)
            Layers(2).Parameters.Kh = 1
            Layers(2).Geometry.PermanentiStrutturali = 1
            Layers(2).Geometry.Sisma = 1
            Layers(2).Geometry.Cs = 2
            Layers(2).Geometry.PsiMin(1) = 1.1F
            Layers(2).Geometry.PsiMax(1) = 2.3F
            Layers(2).Color = ColorTranslator.ToOle(Color.Red)
            Select Case FoundationAnalysis.Project.FoundationTypology
                Case 1, 3, 4
                    Layers(2).Parameters.Ratio = FoundationAnalysis.State.GeometryAlt.Ratio
                Case 2
                    Layers(2).Parameters.Ratio = FoundationAnalysis.State.GeometryAlt.Ratio
                    Layers(2).Parameters.OffsetValue = FoundationAnalysis.State.GeometryAlt.Offset
                    Layers(2).Parameters.Slope = FoundationAnalysis.State.GeometryAlt.Slope
                    Layers(2).Parameters.Length = FoundationAnalysis.State.GeometryAlt.Length
            End Select
            ' Together with the default layers, the shear coefficients are reset to 1. Load cases,
            ' their strata, settlements and liquefaction layers shrink to one empty element each,
            ' so code that reads element 0 still finds one.
            FoundationAnalysis.ShearTerms.CoefficientB = 1
            FoundationAnalysis.ShearTerms.CoefficientA = 1
            FoundationAnalysis.ShearTerms.CoefficientC = 1
            ReDim FoundationAnalysis.LoadCases(0)
            ReDim FoundationAnalysis.LoadCases(0).Strata(0)
            ReDim Foundation.LayerSettlements(0)
            ReDim LiquefactionCalculator.Layers(0)
            ReDim Foundation.LayerSettlements(0)
        End If
        Exit Sub
ErrHandler:
        MessageBox.Show(Err.Description, StringTable.erp(31283), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Resume Next
    End Sub

    ''' <summary>
    ''' Writes the project in the exact order Legge_Dati reads it. Each count is taken with UBound,
    ''' so it is an upper bound that matches the ReDim on the reading side. An empty path writes
    ''' nothing.
    ''' </summary>
    Public Sub Scrive_Dati(ByRef filePath As String)
        ' Notes is rebuilt from the application title, major, minor and revision numbers, and
        ' three registry values. This runs before the path is checked, so it changes even when
        ' nothing is saved.
        ProjectInfo.Notes = My.Application.Info.Title & StringTable.erp(31603) & My.Application.Info.Version.Major & StringTable.erp(28665) & My.Application.Info.Version.Minor & StringTable.erp(28665) & My.Application.Info.Version.Revision & StringTable.erp(28653) & GetSetting(LoadCap.ClassPub.Aggiornamenti.KeyReg, StringTable.erp(28554), StringTable.erp(28593), "") & StringTable.erp(28606) & GetSetting(LoadCap.ClassPub.Aggiornamenti.KeyReg, StringTable.erp(28554), StringTable.erp(28582), "") & StringTable.erp(28584) & GetSetting(LoadCap.ClassPub.Aggiornamenti.KeyReg, StringTable.erp(28554), StringTable.erp(27734), "")
        If filePath <> "" Then
            If IO.Path.GetExtension(filePath) = StringTable.erp(27742) Then
                LoadCap.RecentDocument.recentDocuments.Update(filePath)
            End If
            Dim nRecords, nItems, k, nLayer, nMesh As Short
            Dim nFile As Integer = FreeFile()
            FileOpen(nFile, filePath, OpenMode.Binary, OpenAccess.Write)
            FilePut(nFile, FoundationAnalysis.Project)
            FilePut(nFile, Global.SoilData.FoundationLayer)
            FilePut(nFile, FoundationAnalysis.Eccentricity)
            FilePut(nFile, FoundationAnalysis.LayerCount)
            ' Soil layers are written from 1 to LayerCount, so element 0 is left out, matching the
            ' loop in Legge_Dati.
            For nLayer = 1 To FoundationAnalysis.LayerCount
                FilePut(nFile, Global.SoilData.Layer(nLayer))
            Next
            FilePut(nFile, GeneralParams)
            FilePut(nFile, MapColorRenderer.LegendX)
            FilePut(nFile, MapColorRenderer.LegendY)
            FilePut(nFile, Limits)
            FilePut(nFile, FoundationAnalysis.ConsolidationGrade)
            FilePut(nFile, FoundationAnalysis.UseTerzaghiCorrection)
            FilePut(nFile, FoundationAnalysis.IsShallow)
            FilePut(nFile, FoundationAnalysis.EccentricityAux)
            nRecords = CShort(UBound(Profiles, 1))
            FilePut(nFile, nRecords)
            FilePut(nFile, Profiles)
            FilePut(nFile, DisplayFlags)
            FilePut(nFile, SoilMaterials)
            FilePut(nFile, FoundationAnalysis.MinOffsetRight)
            FilePut(nFile, FoundationAnalysis.Parameters)
            FilePut(nFile, FoundationAnalysis.ShearTerms)
            FilePut(nFile, FoundationAnalysis.SettlementLimit)
            FilePut(nFile, FoundationAnalysis.AllowableStress)
            FilePut(nFile, FoundationAnalysis.SlopeGeometry)
            FilePut(nFile, FoundationAnalysis.State)
            FilePut(nFile, FoundationAnalysis.buf)
            FilePut(nFile, FoundationAnalysis.EffectiveWidth)
            nRecords = CShort(UBound(Global.SoilData.Stratigraphies, 1))
            FilePut(nFile, nRecords)
            FilePut(nFile, Global.SoilData.Stratigraphies)
            FilePut(nFile, Global.SoilData.CurrentIndex)
            ' Mesh lists are written as their upper bound followed by elements 1 to n, one at a
            ' time, matching the reads done per element.
            nMesh = CShort(UBound(MeshGeometry.CurrentState.Aree, 1))
            FilePut(nFile, nMesh)
            For k = 1 To nMesh
                FilePut(nFile, MeshGeometry.CurrentState.Aree(k))
            Next
            nMesh = CShort(UBound(MeshGeometry.CurrentState.Impronte, 1))
            FilePut(nFile, nMesh)
            For k = 1 To nMesh
                FilePut(nFile, MeshGeometry.CurrentState.Impronte(k))
            Next
            nMesh = CShort(UBound(MeshGeometry.CurrentState.Quota_Limiti, 1))
            FilePut(nFile, nMesh)
            For k = 1 To nMesh
                FilePut(nFile, MeshGeometry.CurrentState.Quota_Limiti(k))
            Next
            nMesh = CShort(UBound(MeshGeometry.CurrentState.Coordinates, 1))
            FilePut(nFile, nMesh)
            For k = 1 To nMesh
                FilePut(nFile, MeshGeometry.CurrentState.Coordinates(k))
            Next
            nMesh = CShort(UBound(MeshGeometry.CurrentState.Fondo, 1))
            FilePut(nFile, nMesh)
            ReDim Preserve MeshGeometry.CurrentState.Fondo(nMesh)
            For k = 1 To nMesh
                FilePut(nFile, MeshGeometry.CurrentState.Fondo(k))
            Next
            FilePut(nFile, MeshGeometry.CurrentState.MeshFlag)
            FilePut(nFile, MeshGeometry.CurrentState.Settings)
            FilePut(nFile, FoundationAnalysis.UseSlopeFlag)
            FilePut(nFile, FoundationAnalysis.UseSurcharge)
            FilePut(nFile, FoundationAnalysis.UseWaterTable)
            FilePut(nFile, FoundationAnalysis.UseSeepage)
            FilePut(nFile, FoundationAnalysis.UseInclination)
            FilePut(nFile, FoundationAnalysis.UseDepthFactors)
            FilePut(nFile, FoundationAnalysis.UseSoilLayers)
            FilePut(nFile, ProjectSettings)
            FilePut(nFile, LayerCount)
            nItems = CShort(UBound(Layers, 1))
            FilePut(nFile, nItems)
            FilePut(nFile, Layers)
            nItems = CShort(UBound(FoundationAnalysis.LoadCases, 1))
            FilePut(nFile, nItems)
            FilePut(nFile, FoundationAnalysis.LoadCases)
            FilePut(nFile, Foundation)
            nItems = CShort(UBound(LiquefactionCalculator.Layers, 1))
            FilePut(nFile, nItems)
            FilePut(nFile, LiquefactionCalculator.Layers)
            nItems = CShort(UBound(SeismicModule.Layers, 1))
            FilePut(nFile, nItems)
            FilePut(nFile, SeismicModule.Layers)
            FilePut(nFile, ProjectInfo)
            ' The enum goes into the file as a Short, through the reused nMesh.
            nMesh = CShort(UnitSystem)
            FilePut(nFile, nMesh)
            FilePut(nFile, SeismicParameters.WorkingRecord)
            FilePut(nFile, SeismicParameters.CoefficientParams)
            FilePut(nFile, ScaleFactor)
            FilePut(nFile, FoundationAnalysis.SlopeAngle)
            FilePut(nFile, FoundationAnalysis.MinOffsetLeft)
            FilePut(nFile, SeismicParameters.AuxiliaryValues)
            FilePut(nFile, ModeCode)
            FilePut(nFile, ReinforcementModule.CurrentData)
            FilePut(nFile, FoundationAnalysis.SchmertmannMode)
            FilePut(nFile, Accelerogram)
            FilePut(nFile, FoundationAnalysis.CaseCode)
            ' These trailing fields are always written, so a file saved here has all of them, and
            ' the Try blocks in Legge_Dati succeed on it.
            FilePut(nFile, Global.SoilData.HatchLegend)
            FilePut(nFile, Factors)
            FilePut(nFile, MeshGeometry.CurrentState.Input)
            FilePut(nFile, FoundationAnalysis.UseShapeFactors)
            FilePut(nFile, PileCalculator.CurrentSurvey)
            FileClose(nFile)
            Exit Sub
            MessageBox.Show(Err.Description, StringTable.erp(27712), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Resume Next
        End If
    End Sub

    ''' <summary>
    ''' Loads one snapshot file from a folder below the application folder, picked by sMode and the
    ''' list's Tag or FileIndex. It then recomputes drawing coordinates, fits the zoom and redraws.
    ''' Under On Error Resume Next, any failing step is skipped and the rest still run.
    ''' </summary>
    Public Sub Get_FileTemp(ByRef lstFiles As LoadCap.FileListBox, ByRef sMode As String)
        On Error Resume Next
        Dim sFile As String
        Dim nIndex As Integer
        Dim sDir As String = My.Application.Info.DirectoryPath & StringTable.erp(27973)
        ' In the first mode the index comes from Tag and is copied into FileIndex, and Tag drops
        ' by one, so repeated calls walk back one file at a time. With Tag 3, the third listed
        ' file (item 2) loads and Tag becomes 2.
        If sMode = StringTable.erp(28016) Then
            nIndex = CInt(Val(lstFiles.Tag))
            FileIndex = CShort(nIndex)
            lstFiles.Tag = nIndex - 1
        ElseIf sMode = StringTable.erp(28022) Then
            If FileIndex >= lstFiles.Items.Count Then
                FileIndex = CShort(lstFiles.Items.Count - 1)
            End If
            nIndex = FileIndex + 1
            FileIndex = CShort(nIndex)
            lstFiles.Tag = FileIndex - 1
        End If
        ' nIndex is 1-based. A value of 0, a value past the count, or a mode matching neither
        ' string leaves without loading anything.
        If nIndex <= 0 Or nIndex > lstFiles.Items.Count Then
            Exit Sub
        End If
        sFile = sDir & lstFiles.Items(nIndex - 1)
        Legge_Dati(sFile)
        lstFiles.Refresh()
        ' Drawing coordinates are rebuilt from the loaded profile before Maxmin reads them for the
        ' bounds.
        FoundationAnalysis.CoordinateDisegno(FoundationAnalysis.Profile.bwl, FoundationAnalysis.Profile.YCoordinates, FoundationAnalysis.Profile.PointCount)
        ZoomLevel = 0
        Maxmin(FoundationAnalysis.Profile.bwl, FoundationAnalysis.Profile.YCoordinates, FoundationAnalysis.Profile.PointCount, MaxX, MaxY, MinX, MinY)
        My.Forms.DrawingForm.CentraZoom(Nothing, MaxX, MinX, MaxY, MinY, ZoomLevel)
        PreviousZoom = ZoomLevel
        ' Init rebuilds layer label positions and the result summary, then repaints.
        Init(True)
    End Sub

    ''' <summary>
    ''' Deletes the files at list positions nFrom to nTo, inclusive, and skips any that are missing.
    ''' The list is refreshed only after the loop, so positions stay the same while files are
    ''' removed.
    ''' </summary>
    Public Sub DeleteFileListBox(ByRef lstFiles As LoadCap.FileListBox, ByRef nFrom As Short, ByRef nTo As Short)
        Dim sDir As String = My.Application.Info.DirectoryPath & StringTable.erp(28020)
        For k As Short = nFrom To nTo
            If IO.File.Exists(sDir & lstFiles.Items(k)) Then
                Kill(sDir & lstFiles.Items(k))
            End If
        Next
        lstFiles.Refresh()
    End Sub

    ''' <summary>
    ''' Saves the current project as a new numbered snapshot and points the list state at it. Under
    ''' On Error Resume Next, a failing step is skipped.
    ''' </summary>
    Public Sub Put_FileTemp(ByRef lstFiles As LoadCap.FileListBox)
        On Error Resume Next
        Dim sFile As String
        ' With more than 20 snapshots, all of them are deleted. The refresh that follows brings
        ' the count back to 0, so numbering restarts at 1.
        If lstFiles.Items.Count > 20 Then
            DeleteFileListBox(lstFiles, 0, CShort(lstFiles.Items.Count - 1))
        End If
        lstFiles.Refresh()
        ' The number is the count plus 1, and the prefix depends on whether the count is below 9.
        ' With 4 files listed, the new file is number 5 with the first prefix; with 12, it is
        ' number 13 with the second.
        If lstFiles.Items.Count < 9 Then
            sFile = My.Application.Info.DirectoryPath & StringTable.erp(28003) & CStr(Val(CStr(lstFiles.Items.Count)) + 1) & StringTable.erp(28011)
        Else
            sFile = My.Application.Info.DirectoryPath & StringTable.erp(28014) & CStr(Val(CStr(lstFiles.Items.Count)) + 1) & StringTable.erp(28011)
        End If
        Scrive_Dati(sFile)
        lstFiles.Refresh()
        ' After the refresh lists the new file, Tag becomes count minus 1 and FileIndex becomes
        ' the count. With 5 files, that gives Tag 4 and FileIndex 5, so the first mode of
        ' Get_FileTemp next loads file 4, the snapshot before the one just saved.
        lstFiles.Tag = lstFiles.Items.Count - 1
        FileIndex = CShort(lstFiles.Items.Count)
    End Sub

    Public Sub ZoomDyn(ByRef picBox As PictureBox, ByVal nZoom As Single)
    End Sub

    ''' <summary>
    ''' Computes the drawing bounds into the four ByRef outputs. Points 1 to nPoints set the width
    ''' and the top, total soil thickness sets the bottom, grid margins are added, and Profiles
    ''' entries can widen the result.
    ''' </summary>
    Public Sub Maxmin(ByRef xs() As Single, ByRef ys() As Single, ByRef nPoints As Short, ByRef dMaxX As Single, ByRef dMaxY As Single, ByRef dMinX As Single, ByRef dMinY As Single)
        ' Starting at 0 and 32000 means the maxima never end below 0. If every x is negative,
        ' dMaxX stays 0.
        dMaxX = 0
        dMaxY = 0
        dMinX = 32000
        dMinY = 32000
        Dim k As Short
        Dim sumThickness As Single
        Dim p As Short
        For k = 1 To nPoints
            If xs(k) > dMaxX Then
                dMaxX = xs(k)
            End If
            If ys(k) > dMaxY Then
                dMaxY = ys(k)
            End If
            If xs(k) < dMinX Then
                dMinX = xs(k)
            End If
            If ys(k) < dMinY Then
                dMinY = ys(k)
            End If
        Next
        ' The bottom is the highest point minus the total layer thickness, replacing the lowest
        ' point found above.
        For k = 1 To FoundationAnalysis.LayerCount
            sumThickness += Global.SoilData.Layer(k).Thickness
        Next
        dMinY = dMaxY - sumThickness
        ' Margins apply to the left, top and bottom only. With x from 0 to 10, y from 5 to 8,
        ' layers totalling 12 and a margin of 2, the bounds come out as minX -2, maxX 10, maxY 11
        ' and minY -7.
        dMinX = dMinX - ConfigFile.Settings.GridMargin
        dMaxY = dMaxY + 1.5 * ConfigFile.Settings.GridMargin
        dMinY = dMinY - 1.5 * ConfigFile.Settings.GridMargin
        ' Profile points are compared without any margin. The loop starts at 1, so entry 0 is
        ' never used.
        For p = 1 To UBound(Profiles, 1)
            dMaxX = Math.Max(Profiles(p).X, dMaxX)
            dMaxY = Math.Max(Profiles(p).Y, dMaxY)
            dMinX = Math.Min(Profiles(p).X, dMinX)
            dMinY = Math.Min(Profiles(p).Y, dMinY)
        Next
    End Sub

    ''' <summary>
    ''' Returns sText between two table strings. The ByRef argument is not changed.
    ''' </summary>
    Public Function Parentesi(ByRef sText As String) As String
        Dim sResult As String = StringTable.erp(40221) & sText & StringTable.erp(40201)
        Return sResult
    End Function

    ''' <summary>
    ''' Same as Parentesi, but with a different pair of table strings around the text.
    ''' </summary>
    Public Function ParentesiQ(ByRef sText As String) As String
        Dim sResult As String = StringTable.erp(40252) & sText & StringTable.erp(40226)
        Return sResult
    End Function

    ''' <summary>
    ''' Sets all seven method flags from GroundType: 1 turns five on and two off, and 2 does the
    ''' reverse. Any other value leaves every flag as it was.
    ''' </summary>
    Public Sub SelectMetodX()
        Select Case FoundationAnalysis.Project.GroundType
            Case 1
                FoundationAnalysis.UseSlopeFlag = True
                FoundationAnalysis.UseSurcharge = True
                FoundationAnalysis.UseWaterTable = True
                FoundationAnalysis.UseSeepage = True
                FoundationAnalysis.UseInclination = True
                FoundationAnalysis.UseDepthFactors = False
                FoundationAnalysis.UseSoilLayers = False
            Case 2
                FoundationAnalysis.UseSlopeFlag = False
                FoundationAnalysis.UseSurcharge = False
                FoundationAnalysis.UseWaterTable = False
                FoundationAnalysis.UseSeepage = False
                FoundationAnalysis.UseInclination = False
                FoundationAnalysis.UseDepthFactors = True
                FoundationAnalysis.UseSoilLayers = True
        End Select
    End Sub

    Public Sub StatoBCircular()
    End Sub

    <STAThread>
    Public Sub Main()
        Try
            Application.EnableVisualStyles()
            LoadCap.ClassPub.Aggiornamenti = New LoadCap.Class_Aggiornamenti_SenzaClickOnce(StringTable.erp(40224), StringTable.erp(40400), 13)
            Dim sArg, sLanguage As String
            Dim oCulture As Globalization.CultureInfo
            Dim sFile, sSysDir As String
            ' Each argument is split on a table separator. When the part before it matches a key,
            ' ignoring case, the part after it is passed, behind a table prefix, to a program in
            ' the system folder, and the application ends without opening a window.
            For Each sArg In Environment.GetCommandLineArgs()
                If sArg.Split({StringTable.erp(40370)}, StringSplitOptions.None)(0).ToLower() = StringTable.erp(40358) Then
                    sFile = sArg.Split({StringTable.erp(40370)}, StringSplitOptions.None)(1)
                    sSysDir = Environment.GetFolderPath(Environment.SpecialFolder.System)
                    Process.Start(New ProcessStartInfo(sSysDir & StringTable.erp(39777), StringTable.erp(34318) & sFile))
                    Application.Exit()
                    End
                End If
            Next
            ' Startup path, product ID and version are written to the registry on every start,
            ' under the update object's key.
            SaveSetting(LoadCap.ClassPub.Aggiornamenti.KeyReg, StringTable.erp(34145), StringTable.erp(34055), Application.StartupPath & StringTable.erp(34254))
            SaveSetting(LoadCap.ClassPub.Aggiornamenti.KeyReg, StringTable.erp(34145), StringTable.erp(34297), CStr(LoadCap.ClassPub.Aggiornamenti.ProductID))
            SaveSetting(LoadCap.ClassPub.Aggiornamenti.KeyReg, StringTable.erp(34145), StringTable.erp(34188), Application.ProductVersion)
            Dormeto.Translation.ClassTranslate.Translate().init(LoadCap.ClassPub.Aggiornamenti.ProductID, Application.StartupPath & StringTable.erp(34215), StringTable.erp(33355), True)
            ' Translation checking is turned on when the first translated string matches either of
            ' two table values. Both compare the upper-cased lookup, but only the first table
            ' value is upper-cased too.
            If HelpModule.LookupTranslation(1, "").ToUpper() = StringTable.erp(33304).ToUpper() OrElse HelpModule.LookupTranslation(1, "").ToUpper() = StringTable.erp(33343) Then
                Dormeto.Translation.ClassTranslate.Translate().CheckTranslate = True
            End If
            sLanguage = Dormeto.Translation.ClassTranslate.Translate().CurrentLanguage
            CaricaHelp(sLanguage)
            LoadCap.ClassRegistrazione.LicenzaGPA_WP = New DormetoLicenseWP.Class_WPActivation()
            LoadCap.ClassRegistrazione.LicenzaGPA_WP.Init(LoadCap.ClassPub.Aggiornamenti.ProductID, sLanguage, LoadCap.ClassRegistrazione.URLPATH, StringTable.erp(48788))
            ' The licence version keeps only the part before the first plus sign, so a version
            ' such as X+Y becomes X.
            LoadCap.ClassRegistrazione.LicenzaGPA_WP.version = Application.ProductVersion.Split({"+"c}, StringSplitOptions.None)(0)
            LoadCap.ClassRegistrazione.LicenzaGPA_WP.KeyRegSoft_DTR = 15
            LoadCap.ClassRegistrazione.LicenzaGPA_WP.keysoft = LoadCap.ClassPub.Aggiornamenti.KeyReg
            LoadCap.ClassPub.showSplash("")
            Application.DoEvents()
            ' A copy of the current culture gets its decimal and group separators from the table
            ' and is set on this thread. From then on, culture-aware formatting and parsing on the
            ' UI thread uses those separators.
            oCulture = New Globalization.CultureInfo(Threading.Thread.CurrentThread.CurrentCulture.Name)
            oCulture.NumberFormat.NumberDecimalSeparator = StringTable.erp(48556)
            oCulture.NumberFormat.NumberGroupSeparator = StringTable.erp(47704)
            Threading.Thread.CurrentThread.CurrentCulture = oCulture
            ' The unit table must be filled before the main form runs, because Init divides by
            ' these factors.
            SetConversione()
            ' Unhandled exceptions on the UI thread go to ErrorHandler. Exceptions before this
            ' point end in the Catch below.
            AddHandler Application.ThreadException, AddressOf LoadCap.ClassPub.ErrorHandler
            Application.Run(My.Forms.MDIForm1)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the help file path from the product name and a language code. The code is lowercased,
    ''' and any code outside the four in the table falls back to the second one.
    ''' </summary>
    Public Sub CaricaHelp(ByVal sLanguage As String)
        Dim sCode As String = sLanguage.ToLower()
        If Array.IndexOf(New String() {StringTable.erp(47712), StringTable.erp(47725), StringTable.erp(47674), StringTable.erp(47824)}, sCode) < 0 Then
            sCode = StringTable.erp(47725)
        End If
        Dim sProduct As String = Application.ProductName.Replace(StringTable.erp(47766), "").ToLower()
        ' The language code appears in the path between two copies of the same table string, and
        ' the whole path is lowercased.
        LoadCap.ClassPub.HelpFile = (StringTable.erp(47764) & sProduct & StringTable.erp(47799) & sCode & StringTable.erp(47799)).ToLower()
    End Sub

    ''' <summary>
    ''' Rows 1 to 3 follow the UnitUserE values and row 0 is never filled. Row 2 has every factor at
    ''' 1, so its values show unchanged. Example from Init: a pressure of 98.0665 with UserUnit 1 is
    ''' divided by PressureFactor and shows as 1.
    ''' </summary>
    Public Sub SetConversione()
        UnitConversions(1).ForceUnit = StringTable.erp(47954)
        UnitConversions(1).ForceFactor = 0.00980665F
        UnitConversions(1).UnitWeightUnit = StringTable.erp(47453)
        UnitConversions(1).UnitWeightFactor = 0.00980665F
        UnitConversions(1).PressureUnit = StringTable.erp(47430)
        UnitConversions(1).PressureFactor = 98.0665F
        UnitConversions(1).Label4 = StringTable.erp(47438)
        UnitConversions(1).Factor4 = 9806.65F
        ' Label5 reuses the PressureUnit string, with a factor of its own.
        UnitConversions(1).Label5 = StringTable.erp(47430)
        UnitConversions(1).Factor5 = 0.010197F
        ' Rows 1 and 2 share the length, settlement and Label8 strings, all with factor 1, so they
        ' differ only in the force, weight and pressure entries.
        UnitConversions(1).LengthUnit = StringTable.erp(47478)
        UnitConversions(1).LengthFactor = 1
        UnitConversions(1).SettlementUnit = StringTable.erp(47466)
        UnitConversions(1).SettlementFactor = 1
        UnitConversions(1).Label8 = StringTable.erp(47471)
        UnitConversions(1).Factor8 = 1
        UnitConversions(2).ForceUnit = StringTable.erp(47468)
        UnitConversions(2).ForceFactor = 1
        UnitConversions(2).UnitWeightUnit = StringTable.erp(47377)
        UnitConversions(2).UnitWeightFactor = 1
        UnitConversions(2).PressureUnit = StringTable.erp(47386)
        UnitConversions(2).PressureFactor = 1
        UnitConversions(2).Label4 = StringTable.erp(47377)
        UnitConversions(2).Factor4 = 1
        UnitConversions(2).Label5 = StringTable.erp(47363)
        UnitConversions(2).Factor5 = 1
        UnitConversions(2).LengthUnit = StringTable.erp(47478)
        UnitConversions(2).LengthFactor = 1
        UnitConversions(2).SettlementUnit = StringTable.erp(47466)
        UnitConversions(2).SettlementFactor = 1
        UnitConversions(2).Label8 = StringTable.erp(47471)
        UnitConversions(2).Factor8 = 1
        UnitConversions(3).ForceUnit = StringTable.erp(47367)
        UnitConversions(3).ForceFactor = 0.00444822F
        UnitConversions(3).UnitWeightUnit = StringTable.erp(47371)
        UnitConversions(3).UnitWeightFactor = 0.1571F
        UnitConversions(3).PressureUnit = StringTable.erp(47411)
        UnitConversions(3).PressureFactor = 0.04788026F
        UnitConversions(3).Label4 = StringTable.erp(47415)
        UnitConversions(3).Factor4 = 271.447F
        UnitConversions(3).Label5 = StringTable.erp(47578)
        UnitConversions(3).Factor5 = 0.00689476F
        UnitConversions(3).LengthUnit = StringTable.erp(42606)
        UnitConversions(3).LengthFactor = 0.3048F
        ' In row 3, SettlementUnit and Label8 use the same string but factors 2.54 and 25.4, ten
        ' times apart.
        UnitConversions(3).SettlementUnit = StringTable.erp(42515)
        UnitConversions(3).SettlementFactor = 2.54F
        UnitConversions(3).Label8 = StringTable.erp(42515)
        UnitConversions(3).Factor8 = 25.4F
    End Sub

    ''' <summary>
    ''' Refreshes state that other code reads after a load or an edit. No return value is assigned,
    ''' so callers receive 0. The error handler shows the message and resumes at the next statement.
    ''' </summary>
    Public Function Init(Optional ByRef bRefresh As Boolean = True) As Short
        On Error GoTo ErrHandler
        ' ProfileSlices shrinks to one empty element on every call.
        ReDim ProfileSlices(0)
        If FoundationAnalysis.Project.FoundationTypology = 0 Then
            FoundationAnalysis.Project.FoundationTypology = 1
        End If
        ' These four flags are cleared on every call, whatever the loaded file held.
        FoundationAnalysis.UseGroundwater = False
        FoundationAnalysis.UseSeismicLoad = False
        FoundationAnalysis.UseCohesion = False
        FoundationAnalysis.UseFriction = False
        ' Zero values get defaults. FoundationPercent and WidthStep also replace negative values,
        ' while the others are replaced only when exactly 0.
        If GeneralParams.FoundationPercent <= 0 Then
            GeneralParams.FoundationPercent = 50
        End If
        If GeneralParams.LateralMargin = 0 Then
            GeneralParams.LateralMargin = 2
        End If
        If GeneralParams.Steps = 0 Then
            GeneralParams.Steps = 10
        End If
        If GeneralParams.Ratio = 0 Then
            GeneralParams.Ratio = 0.5F
        End If
        If GeneralParams.Damping = 0 Then
            GeneralParams.Damping = 0.5F
        End If
        If GeneralParams.Distance = 0 Then
            GeneralParams.Distance = 0.1F
        End If
        If GeneralParams.Mode = 0 Then
            GeneralParams.Mode = 10
        End If
        If GeneralParams.WidthMax = 0 Then
            GeneralParams.WidthMax = 4
        End If
        If GeneralParams.WidthStep <= 0 Then
            GeneralParams.WidthStep = 1
        End If
        Dim k As Short
        ' Label heights run down from the profile's second y. With a top of 10 and layers of 2 and
        ' 3, layer 1 gets 8 + 1 = 9 and layer 2 gets 5 + 1.5 = 6.5.
        Dim dY As Single = FoundationAnalysis.Profile.YCoordinates(2)
        ReDim PointCoords(FoundationAnalysis.LayerCount)
        Dim sText As String
        Dim dLoad As Single
        For k = 1 To FoundationAnalysis.LayerCount
            dY -= Global.SoilData.Layer(k).Thickness
            PointCoords(k).X = FoundationAnalysis.Profile.bwl(FoundationAnalysis.Profile.PointCount)
            PointCoords(k).Y = dY + Global.SoilData.Layer(k).Thickness * 0.5
        Next
        ' The summary needs a LoadCases upper bound above 0, though only case 0 is read, and a
        ' governing stratum between 1 and the upper bound of its Strata. The limit pressure is
        ' divided by the user unit's PressureFactor, so 196.133 with UserUnit 1 shows as 2.
        If UBound(FoundationAnalysis.LoadCases, 1) > 0 Then
            If FoundationAnalysis.LoadCases(0).GoverningStratum > 0 And FoundationAnalysis.LoadCases(0).GoverningStratum <= UBound(FoundationAnalysis.LoadCases(0).Strata, 1) Then
                dLoad = FoundationAnalysis.LoadCases(0).Strata(FoundationAnalysis.LoadCases(0).GoverningStratum).LimitState.LimitPressure / UnitConversions(UserUnit).PressureFactor
                ' A result of zero or less leaves the text box as it was.
                If dLoad > 0 Then
                    sText = FoundationAnalysis.LoadCases(0).CaseLabel & StringTable.erp(42516)
                    sText = sText & HelpModule.LookupTranslation(945, StringTable.erp(42299)) & StringTable.erp(42453) & FoundationAnalysis.LoadCases(0).Strata(FoundationAnalysis.LoadCases(0).GoverningStratum).Description & StringTable.erp(42516)
                    sText = sText & HelpModule.LookupTranslation(128, StringTable.erp(42485)) & StringTable.erp(42375) & Format(dLoad, StringTable.erp(41289)) & StringTable.erp(42516) & UnitConversions(UserUnit).PressureUnit
                    My.Forms.MDIForm1.TextBox3.Text = sText
                End If
            End If
        End If
        ' With bRefresh False, the state is updated without a repaint.
        If bRefresh Then
            My.Forms.DrawingForm.Canvas_Paint_Refresh()
        End If
        Exit Function
ErrHandler:
        MessageBox.Show(Err.Description, StringTable.erp(41292), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Resume Next
    End Function

    ''' <summary>
    ''' Partial factors saved as one record, just after the hatch legend. Legge_Dati calls
    ''' Inizialized when this record is missing.
    ''' </summary>
    Public Structure FactorSet
        Public ResistanceFactors() As LoadPair
        Public StepFactors() As StepFactor
        Public Extra() As ExtraFactors
        Public StandardName As String
        Public StandardIndex As Integer

        ''' <summary>
        ''' Index 0 of all three arrays stays unset. Step row 1 is all 1. Step row 2 raises Seismic
        ''' and Cohesion to 1.25 and Load to 1.4. Extra rows 1 and 2 are all 1.
        ''' </summary>
        Public Sub Inizialized()
            StandardName = ""
            StandardIndex = -1
            ReDim StepFactors(2)
            StepFactors(1).Ground = 1
            StepFactors(1).Water = 1
            StepFactors(1).Seismic = 1
            StepFactors(1).Cohesion = 1
            StepFactors(1).Load = 1
            StepFactors(2).Ground = 1
            StepFactors(2).Water = 1
            StepFactors(2).Seismic = 1.25F
            StepFactors(2).Cohesion = 1.25F
            StepFactors(2).Load = 1.4F
            ReDim ResistanceFactors(4)
            Dim k As Integer
            For k = 1 To 4
                ResistanceFactors(k).First.cwj = 1
                ResistanceFactors(k).First.cwk = 1
                ResistanceFactors(k).Second.cwj = 1
                ResistanceFactors(k).Second.cwk = 1
            Next
            ' Row 3 is overwritten after the loop that set every resistance row to 1.
            ResistanceFactors(3).First.cwj = 2.3F
            ResistanceFactors(3).First.cwk = 1.8F
            ResistanceFactors(3).Second.cwj = 1.1F
            ResistanceFactors(3).Second.cwk = 1.1F
            ReDim Extra(2)
            For k = 1 To 2
                Extra(k).Alpha = 1
                Extra(k).Beta = 1
                Extra(k).Gamma = 1
                Extra(k).Delta = 1
                Extra(k).Epsilon = 1
                Extra(k).Zeta = 1
            Next
        End Sub
    End Structure

    ''' <summary>
    ''' VBFixedArray(3) gives PsiMax and PsiMin four elements, 0 to 3, in file reads and writes.
    ''' Initialize allocates them that size, while the default layers in CompatibilitaVersioni
    ''' allocate only elements 0 and 1.
    ''' </summary>
    Public Structure LayerGeometry
        Public PesoProprioStrutturale As Single
        Public Sisma As Single
        Public PermanentiStrutturali As Single
        Public PermanentiNonStrutturali_G2 As Single
        Public Accidentale As Single
        <VBFixedArray(3)> Public PsiMax() As Single
        <VBFixedArray(3)> Public PsiMin() As Single
        Public Cs As Short

        Public Sub Initialize()
            ReDim PsiMax(3)
            ReDim PsiMin(3)
        End Sub
    End Structure

    ''' <summary>
    ''' These values index rows of UnitConversions directly.
    ''' </summary>
    Public Enum UnitUserE As Integer
        S_TECNICO = 1
        SiUnits = 2
        S_IMPERIALE = 3
    End Enum

    Public Structure Point2
        Public cwj As Single
        Public cwk As Single
    End Structure

    Public Structure LoadPair
        Public First As Point2
        Public Second As Point2
    End Structure

    Public Structure StepFactor
        Public Ground As Single
        Public Water As Single
        Public Seismic As Single
        Public Cohesion As Single
        Public Load As Single
    End Structure

    Public Structure ExtraFactors
        Public Alpha As Single
        Public Beta As Single
        Public Gamma As Single
        Public Delta As Single
        Public Epsilon As Single
        Public Zeta As Single
    End Structure

    ''' <summary>
    ''' Stored in the project file as a Short. The value 8 has no member.
    ''' </summary>
    Public Enum ModeOption As Long
        Mode0 = 0
        Mode1 = 1
        Mode2 = 2
        Mode3 = 3
        Mode4 = 4
        Mode5 = 5
        Mode6 = 6
        Mode7 = 7
        Mode9 = 9
    End Enum

    ''' <summary>
    ''' Saved whole. Scrive_Dati overwrites Notes before every save.
    ''' </summary>
    Public Structure ProjectHeader
        Public Title As String
        Public Tag As Object
        Public Author As String
        Public Version As Short
        Public Description As String
        Public Location As String
        Public Notes As String
        Public Revision As Integer
    End Structure

    Public Structure Settings
        Public cxs As String
        Public cxt As String
        Public cxu As String
        Public cxv As String
        Public cxw As Object
        Public cxx As Short
        Public Reference As String
        Public Region As String
        Public Country As String
        Public MinLevel As Short
        Public MaxLevel As Short
    End Structure

    Public Structure LoadCase
        Public Kind As Short
        Public Ratio As Single
        Public Length As Single
        Public EccX As Single
        Public EccY As Single
        Public OffsetValue As Single
        Public Slope As Single
        Public Kh As Short
    End Structure

    ''' <summary>
    ''' Read and written as one record through the Layers array. Field order and types set its
    ''' layout in the file, so changing them shifts every field read after it.
    ''' </summary>
    Public Structure Layer
        Public Index As Short
        Public Caption As String
        Public Color As Integer
        Public Parameters As LoadCase
        Public Geometry As LayerGeometry
        Public Description As String
        Public LayerKind As Short
        Public Mode As Short
        Public Thickness As Single
        Public Depth As Single
    End Structure

    Public Structure Strip
        Public StartIndex As Short
        Public EndIndex As Short
        Public StripWidth As Single
        Public Xs() As Single
        Public Ys() As Single
    End Structure

    Public Structure LoadItem
        Public [Type] As Short
        Public Direction As Short
        Public Magnitude As Single
        Public Eccentricity As Single
        Public Distance As Single
        Public Label As String
        Public Area As Single
        Public Ordinate As Single
        Public SlopeValue As Single
        Public LoadStrip As Strip
        Public Spacing As Single
        Public OffsetLoad As Single
        Public Angle As Single
        Public LoadHeight As Single
        Public Weight As Single
    End Structure

    Public Structure FootingGeometry
        Public Length As Single
        Public Width As Single
        Public Depth As Single
        Public Eccentricity As Single
        Public Inclination As Single
        Public Code As String
        Public Name As String
        Public Thickness As Single
        Public Cohesion As Single
        Public Friction As Single
        Public Density As Single
        Public WaterLevel As Single
        Public Surcharge As Single
        Public Moment As Single
        Public Shear As Single
        Public Stress As Single
        Public Safety As Single
    End Structure

    Public Structure FoundationData
        Public Length As Single
        Public Width As Single
        Public Depth As Single
        Public Thickness As Single
        Public Count As Short
        Public Load As Single
        Public Moment As Single
        Public Shear As Single
        Public Stress As Single
        Public Safety As Single
        Public LayerSettlements() As LoadItem
        Public Footing As FootingGeometry
        Public Friction As Single
        Public Density As Single
        Public Height As Single
    End Structure

    Public Structure AxisValues
        Public X As Double
        Public Y As Double
        Public Z As Double
        Public IsActive As Boolean
    End Structure

    Public Structure AxisPair
        Public First As AxisValues
        Public Second As AxisValues
    End Structure

    Public Structure PointCoord
        Public X As Single
        Public Y As Single
    End Structure

    Public Structure ProfileSlice
        Public Points() As PointCoord
    End Structure

    Public Structure MaterialProps
        Public IsEnabled As Boolean
        Public IsLocked As Boolean
        Public IsDefault As Boolean
        Public FontHeight As Single
        Public FontName As String
        Public FontColor As Integer
        Public Cohesion As Single
        Public Kind As Short
        Public Note As String
        Public IsVisible As Boolean
    End Structure

    ''' <summary>
    ''' CompatibilitaVersioni fills fonts for the first three styles only. Extra and Fallback get no
    ''' defaults.
    ''' </summary>
    Public Structure MaterialSet
        Public LabelStyle As MaterialProps
        Public DimensionStyle As MaterialProps
        Public Tertiary As MaterialProps
        Public Extra As MaterialProps
        Public Fallback As MaterialProps
    End Structure

    ''' <summary>
    ''' When the first three flags and both legend positions are all off or zero,
    ''' CompatibilitaVersioni treats these options as unset and fills them.
    ''' </summary>
    Public Structure DisplayOptions
        Public ShowUnitWeight As Boolean
        Public ShowSaturatedUnitWeight As Boolean
        Public ShowFrictionAngle As Boolean
        Public ShowCohesion As Boolean
        Public ShowElasticModulus As Boolean
        Public ShowOedometricModulus As Boolean
        Public ShowPoissonRatio As Boolean
        Public ShowSoilDescription As Boolean
        Public LegendVerticalPosition As Byte
        Public LegendHorizontalPosition As Byte
        Public ShowUndrainedCohesion As Boolean
        Public ShowLegend As Boolean
        Public ShowNotes As Boolean
        Public LineWidth As Byte
        Public FontSize As Byte
        Public ScaleLevel As Byte
    End Structure

    Public Structure UnitConversion
        Public UnitWeightUnit As String
        Public UnitWeightFactor As Single
        Public PressureUnit As String
        Public PressureFactor As Single
        Public ForceUnit As String
        Public ForceFactor As Single
        Public Label4 As String
        Public Factor4 As Single
        Public Label5 As String
        Public Factor5 As Single
        Public LengthUnit As String
        Public LengthFactor As Single
        Public SettlementUnit As String
        Public SettlementFactor As Single
        Public Label8 As String
        Public Factor8 As Single
    End Structure

    ''' <summary>
    ''' Init fills most fields that are zero. DepthMin, DepthMax, DepthStep, WidthMin, TotalLoad and
    ''' FlagEnabled keep whatever was loaded.
    ''' </summary>
    Public Structure GeneralParameters
        Public DepthMin As Single
        Public DepthMax As Single
        Public DepthStep As Single
        Public WidthMin As Single
        Public WidthMax As Single
        Public WidthStep As Single
        Public TotalLoad As Single
        Public FoundationPercent As Single
        Public LateralMargin As Short
        Public Steps As Short
        Public Ratio As Single
        Public Damping As Single
        Public Distance As Single
        Public Mode As Byte
        Public FlagEnabled As Byte
    End Structure

    Public Structure Limits2
        Public ScaleStart As Single
        Public ScaleEnd As Single
        Public ScaleStep As Single
    End Structure

    Public Structure LevelBlock
        Public Levels() As PointCoord
    End Structure

    ''' <summary>
    ''' Maxmin uses only X and Y from each entry.
    ''' </summary>
    Public Structure ProfilePoint
        Public X As Single
        Public Y As Single
        Public TextContent As String
        Public Weight As Single
        Public Load As Single
        Public Unit As String
        Public Angle As Single
        Public Index As Integer
    End Structure

    ''' <summary>
    ''' VBFixedString(36) makes Text exactly 36 characters in file reads and writes, padded or cut
    ''' to fit.
    ''' </summary>
    Public Structure Caption
        <VBFixedString(36)> Public Text As String
        Public Position As PointCoord
    End Structure

    ''' <summary>
    ''' Accelerogram holds one of these and is read and written as a single record, so its field
    ''' order is part of the file layout.
    ''' </summary>
    Public Structure SoilLayers
        Public Count As Short
        Public del() As Single
        Public Thicknesses() As Single
        Public Gamma As Single
        Public GammaSat As Single
        Public Phi As Single
        Public Cohesion As Single
        Public Modulus As Single
        Public Kind As Short
        Public Ratio As Single
        Public Depth As Single
        Public Width As Single
        Public Level As Short
        Public Label As String
        Public Description As String
        Public Angles() As Single
        Public Weights() As Single
        Public Ratio2 As Single
        Public IsSaturated As Boolean
        Public Id As Integer
        Public Mode As Short
    End Structure
End Module
