Imports System.IO
Imports LoadCap
Imports Xunit

''' <summary>
''' The tests share one set of module-level project state in FoundationAnalysis, SoilData,
''' ProjectState and MeshGeometry, so each test first calls DrawingBoard or SmallProject to rebuild
''' the state it needs instead of relying on what an earlier test left behind.
''' </summary>
Public Class ProjectFileTests

    ' The drawing board's Load (in the started program) builds the drawing engine, the docked panes and the snapshot
    ' list, which New, the guided project and Open use.
    Private Shared Sub DrawingBoard()
        StartedProgram.ShownDrawingForm()
        ' InizializzaMatrici resets the project arrays, counts, footing size and name to their
        ' empty values (NewClearsTheArrays checks this), so DrawingBoard always leaves a blank
        ' project.
        LoadCap.My.MyProject.Forms.DrawingForm.InizializzaMatrici()
    End Sub

    Private Shared Function TempFile() As String
        ' The GUID in "N" form is 32 hex digits with no dashes, so every call returns a new path
        ' and repeated runs never reuse a file.
        Return Path.Combine(Path.GetTempPath(), "loadcap-" & Guid.NewGuid().ToString("N") & ".lcp")
    End Function

    ' Two layers, a rectangular footing 2 x 3 m at 1.2 m and one load combination.
    Private Shared Sub SmallProject()
        ' This must run before any field is set, because DrawingBoard clears the project and would
        ' wipe values assigned earlier.
        DrawingBoard()
        FoundationAnalysis.Project.ProjectName = "Two layers"
        FoundationAnalysis.Project.FoundationTypology = 1
        FoundationAnalysis.Project.FoundationKind = 1
        FoundationAnalysis.Project.B = 2
        FoundationAnalysis.Project.l = 3
        FoundationAnalysis.Project.D = 1.2F
        ' The arrays are used 1-based: LayerCount 2 matches ReDim Layer(2), which gives slots 1
        ' and 2 and leaves slot 0 unused.
        FoundationAnalysis.LayerCount = 2
        ReDim SoilData.Layer(2)
        SoilData.Layer(1).Thickness = 2.5F
        SoilData.Layer(1).FrictionAngle = 28
        SoilData.Layer(1).UnitWeight = 18
        SoilData.Layer(1).Description = "Sandy silt"
        SoilData.Layer(2).Thickness = 4
        SoilData.Layer(2).FrictionAngle = 32
        SoilData.Layer(2).UndrainedCohesion = 10
        ReDim ProjectState.Layers(1)
        ' PsiMax is sized along with PsiMin, although only PsiMin(1) receives a value.
        ReDim ProjectState.Layers(1).Geometry.PsiMin(1)
        ReDim ProjectState.Layers(1).Geometry.PsiMax(1)
        ProjectState.Layers(1).Caption = "SLU 1"
        ProjectState.Layers(1).Parameters.Kind = 1
        ProjectState.Layers(1).Parameters.Ratio = 150
        ProjectState.Layers(1).Parameters.EccX = 0.1F
        ProjectState.Layers(1).Geometry.PsiMin(1) = 1.3F
    End Sub

    ''' <summary>
    ''' Only some of SmallProject's values are compared here; FoundationKind and PsiMax are not, so
    ''' a change to those fields across a save and load would not fail these tests.
    ''' </summary>
    Private Shared Sub AssertSmallProject()
        Assert.Equal("Two layers", FoundationAnalysis.Project.ProjectName)
        Assert.Equal(1S, FoundationAnalysis.Project.FoundationTypology)
        Assert.Equal(2.0F, FoundationAnalysis.Project.B)
        Assert.Equal(3.0F, FoundationAnalysis.Project.l)
        Assert.Equal(1.2F, FoundationAnalysis.Project.D)
        Assert.Equal(2S, FoundationAnalysis.LayerCount)
        Assert.Equal(2.5F, SoilData.Layer(1).Thickness)
        Assert.Equal(28.0F, SoilData.Layer(1).FrictionAngle)
        Assert.Equal(18.0F, SoilData.Layer(1).UnitWeight)
        Assert.Equal("Sandy silt", SoilData.Layer(1).Description)
        Assert.Equal(4.0F, SoilData.Layer(2).Thickness)
        Assert.Equal(32.0F, SoilData.Layer(2).FrictionAngle)
        Assert.Equal(10.0F, SoilData.Layer(2).UndrainedCohesion)
        ' An upper bound of 1 means exactly one load combination came back, with no extra or
        ' missing entries.
        Assert.Equal(1, UBound(ProjectState.Layers))
        Assert.Equal("SLU 1", ProjectState.Layers(1).Caption)
        Assert.Equal(1S, ProjectState.Layers(1).Parameters.Kind)
        Assert.Equal(150.0F, ProjectState.Layers(1).Parameters.Ratio)
        Assert.Equal(0.1F, ProjectState.Layers(1).Parameters.EccX)
        Assert.Equal(1.3F, ProjectState.Layers(1).Geometry.PsiMin(1))
    End Sub

    <Fact>
    Public Sub SavedProjectReadsBackItsValues()
        SmallProject()
        ' SmallProject does not set Fondo or Stratigraphies. Sizing Stratigraphies to 0 saves a
        ' file with no layer group, so the check after loading shows that Legge_Dati builds that
        ' group itself.
        ReDim MeshGeometry.CurrentState.Fondo(1)
        MeshGeometry.CurrentState.Fondo(1).Distance = 2.5
        ReDim SoilData.Stratigraphies(0)
        Dim file As String = TempFile()
        ProjectState.Scrive_Dati(file)
        ' saving keeps the mesh distances
        Assert.Equal(2.5, MeshGeometry.CurrentState.Fondo(1).Distance)
        LoadCap.My.MyProject.Forms.DrawingForm.InizializzaMatrici()
        ' Checking that the state is empty here means the later asserts can only pass on values
        ' read back by Legge_Dati.
        Assert.Equal(0S, FoundationAnalysis.LayerCount)
        ProjectState.Legge_Dati(file)
        AssertSmallProject()
        ' a file with no layer group gets one, holding the project's layers
        Assert.Equal(2, UBound(SoilData.Stratigraphies(1).Layers))
        Assert.Equal(28.0F, SoilData.Stratigraphies(1).Layers(1).FrictionAngle)
        IO.File.Delete(file)
    End Sub

    <Fact>
    Public Sub AFileEndingBeforeTheOptionalRecordsStillOpens()
        SmallProject()
        Dim file As String = TempFile()
        ProjectState.Scrive_Dati(file)
        ' The five optional trailing records, written alone, give the length to cut off.
        Dim tail As String = TempFile()
        ' FilePut in Binary mode writes each value with no record padding. The tail file's length
        ' is therefore the byte count of these five values, and SetLength shortens the project
        ' file by exactly that amount so it ends where the optional records would start.
        Dim n As Integer = FreeFile()
        FileOpen(n, tail, OpenMode.Binary, OpenAccess.Write)
        FilePut(n, SoilData.HatchLegend)
        FilePut(n, ProjectState.Factors)
        FilePut(n, MeshGeometry.CurrentState.Input)
        FilePut(n, FoundationAnalysis.UseShapeFactors)
        FilePut(n, PileCalculator.CurrentSurvey)
        FileClose(n)
        Using s As New FileStream(file, FileMode.Open)
            s.SetLength(s.Length - New FileInfo(tail).Length)
        End Using
        LoadCap.My.MyProject.Forms.DrawingForm.InizializzaMatrici()
        ' Every value asserted afterwards comes from records before the cut, so this read must
        ' cope with reaching end of file at the optional records.
        ProjectState.Legge_Dati(file)
        AssertSmallProject()
        IO.File.Delete(file)
        IO.File.Delete(tail)
    End Sub

    <Fact>
    Public Sub GuidedProjectHasThreeDefaultLayers()
        ' Because DrawingBoard clears the state first, every value checked below comes from
        ' Assegnanuovo and not from an earlier test.
        DrawingBoard()
        LoadCap.My.MyProject.Forms.MDIForm1.Assegnanuovo()
        Assert.Equal(3S, FoundationAnalysis.LayerCount)
        Assert.Equal(3, UBound(SoilData.Layer))
        For k As Integer = 1 To 3
            Assert.Equal(2.0F, SoilData.Layer(k).Thickness)
            Assert.Equal(25.0F, SoilData.Layer(k).FrictionAngle)
            Assert.Equal(17.5F, SoilData.Layer(k).UnitWeight)
        Next
        Assert.Equal(1.0F, FoundationAnalysis.Project.B)
        Assert.Equal(1.0F, FoundationAnalysis.Project.l)
        Assert.Equal(0.7F, FoundationAnalysis.Project.D)
        Assert.Equal(1S, FoundationAnalysis.Project.FoundationTypology)
        Assert.Equal("formation", FoundationAnalysis.Project.ProjectName)
        Assert.Equal(3, UBound(SoilData.Stratigraphies(1).Layers))
        Assert.True(ProjectState.IsSeismic)
    End Sub

    <Fact>
    Public Sub NewClearsTheArrays()
        SmallProject()
        ' Nothing is saved in this test; it only shows what InizializzaMatrici alone does to a
        ' filled project.
        LoadCap.My.MyProject.Forms.DrawingForm.InizializzaMatrici()
        Assert.Equal(0S, FoundationAnalysis.LayerCount)
        Assert.Equal(0, UBound(SoilData.Layer))
        Assert.Equal(0, UBound(ProjectState.Layers))
        Assert.Equal(0, UBound(FoundationAnalysis.LoadCases))
        Assert.Equal(0, UBound(ProjectState.Profiles))
        Assert.Equal(0.0F, FoundationAnalysis.Project.B)
        Assert.Equal(0.0F, FoundationAnalysis.Project.l)
        Assert.Equal(0.0F, FoundationAnalysis.Project.D)
        Assert.Equal("", FoundationAnalysis.Project.ProjectName)
    End Sub

    <Fact>
    Public Sub OpenFromTheCommandLineLoadsTheFile()
        SmallProject()
        Dim file As String = TempFile()
        ProjectState.Scrive_Dati(file)
        LoadCap.My.MyProject.Forms.DrawingForm.InizializzaMatrici()
        ' MDIForm1_Load hands a .lcp argument to OpenRecent(path, False).
        LoadCap.My.MyProject.Forms.MDIForm1.OpenRecent(file, False)
        ' ActiveFile holds exactly the path that was passed in, so later saves go back to the same
        ' file.
        Assert.Equal(file, ProjectState.ActiveFile)
        AssertSmallProject()
        IO.File.Delete(file)
        ' OpenRecent starts a fresh undo chain with one snapshot.
        IO.File.Delete(LoadCap.My.MyProject.Application.Info.DirectoryPath & StringTable.erp(28003) & "1" & StringTable.erp(28011))
    End Sub

    <Fact>
    Public Sub UndoLeavesTheProjectWhereTheSnapshotNamesDiffer()
        DrawingBoard()
        ' This list box on MDIForm1 is passed to both Put_FileTemp and Get_FileTemp as the
        ' snapshot list.
        Dim list As FileListBox = LoadCap.My.MyProject.Forms.MDIForm1.File1
        Dim first As String = LoadCap.My.MyProject.Application.Info.DirectoryPath & StringTable.erp(28003) & "1" & StringTable.erp(28011)
        ' Removing any leftover first snapshot means the Exists check below can only pass if
        ' Put_FileTemp wrote the file.
        If IO.File.Exists(first) Then IO.File.Delete(first)
        SmallProject()
        ProjectState.Put_FileTemp(list)
        ' The snapshot is a whole project file.
        Assert.True(IO.File.Exists(first))
        LoadCap.My.MyProject.Forms.DrawingForm.InizializzaMatrici()
        ' Loading the snapshot with the ordinary Legge_Dati shows that it is written in the same
        ' format as a saved project.
        ProjectState.Legge_Dati(first)
        AssertSmallProject()
        ' Command 213 passes GetString(82654), which Get_FileTemp compares with erp(28016): with
        ' one placeholder per key no branch is taken and the project stays as it is.
        FoundationAnalysis.Project.B = 5
        ProjectState.Get_FileTemp(list, StringTable.GetString(82654))
        ' B is still 5 and not the snapshot's 2, so Get_FileTemp did not reload the snapshot.
        Assert.Equal(5.0F, FoundationAnalysis.Project.B)
        IO.File.Delete(first)
    End Sub
End Class
