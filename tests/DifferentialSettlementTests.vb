Imports LoadCap
Imports Xunit

''' <summary>Job 22: the differential-settlement view (CedimentDiffForm). Command 903 opens it only when the
''' licence is not a trial, so the test makes the view as that command does (the check stays for the user)
''' and presses its Analysis button.</summary>
Public Class DifferentialSettlementTests

    <Fact>
    Public Sub DifferentialAnalysisSettlesMoreUnderTheMoreLoadedFootprint()
        ' What Sub Main sets up before it runs the main window: the licence client refuses, so command 903
        ' stays closed.
        StartedProgram.SetUpAsMain()
        Assert.True(ClassRegistrazione.VersioneDiprovaGPA_WP(""))
        ' The view is a child of the main window.
        StartedProgram.ShownDrawingForm()

        ProjectState.UserUnit = ProjectState.UnitUserE.SiUnits
        ProjectState.SetConversione()
        FoundationAnalysis.Project.B = 2
        FoundationAnalysis.Project.l = 2
        FoundationAnalysis.Project.D = 1
        FoundationAnalysis.Project.StressMethod = 1
        ' One clay layer 6 m (γ 18, M 5000), water deep below.
        FoundationAnalysis.LayerCount = 1
        ReDim SoilData.Layer(1)
        SoilData.Layer(1).Thickness = 6 : SoilData.Layer(1).UnitWeight = 18 : SoilData.Layer(1).SaturatedUnitWeight = 18 : SoilData.Layer(1).OedometricModulus = 5000
        SoilData.FoundationLayer.WaterDepth = 100
        ReDim SoilData.Stratigraphies(1)
        SoilData.Stratigraphies(1).LayerCount = 1
        ReDim SoilData.Stratigraphies(1).Layers(1)
        SoilData.Stratigraphies(1).Layers(1) = SoilData.Layer(1)

        ' One area over the plan, two 2 × 2 footprints founded at 1 m, 10 m apart, loaded with 200 and 100 kPa.
        With MeshGeometry.CurrentState
            ReDim .Aree(1)
            .Aree(0).Initialize()
            .Aree(1).Initialize()
            .Aree(1).SoilName = "Plan"
            .Aree(1).UnitWeight = -20 : .Aree(1).SaturatedUnitWeight = -20
            .Aree(1).FrictionAngle = 60 : .Aree(1).Depth = 60 : .Aree(1).StratigraphyIndex = 1
            ReDim .Impronte(2)
            For i As Integer = 0 To 2
                .Impronte(i).Initialize()
            Next
            For i As Integer = 1 To 2
                .Impronte(i).SoilName = "F" & i
                .Impronte(i).UnitWeight = (i - 1) * 10 : .Impronte(i).SaturatedUnitWeight = 0 : .Impronte(i).Cohesion = 1
                .Impronte(i).FrictionAngle = 2 : .Impronte(i).Depth = 2 : .Impronte(i).Altezza = 1
                .Impronte(i).Porosity = If(i = 1, 200, 100)
            Next
            ' mesh steps 0.5 m
            .Settings.MinimumArea = 0.5
            .Settings.MaximumArea = 0.5
        End With

        Using form As New CedimentDiffForm()
            form.Show()
            Application.DoEvents()
            form.Activate()
            Application.DoEvents()
            ' the Analysis button is on the deformed-shape tab
            form.MainTabControl.SelectedTab = form.DeformataTabPage
            Application.DoEvents()
            form.AnalysisButton.PerformClick()
            Application.DoEvents()
            form.Close()
        End Using

        Dim s1 As Single = MeshGeometry.CurrentState.Impronte(1).ExtraValues(3)
        Dim s2 As Single = MeshGeometry.CurrentState.Impronte(2).ExtraValues(3)
        Console.WriteLine("differential: " & s1 & " cm under 200 kPa, " & s2 & " cm under 100 kPa; " & UBound(MeshGeometry.CurrentState.Coordinates) & " mesh points")
        Assert.True(s2 > 0, "settlement under footprint 2: " & s2)
        Assert.True(s1 > s2, s1 & " <= " & s2)
        Assert.True(UBound(MeshGeometry.CurrentState.Coordinates) > 1)
        ' By hand, under footprint 1: the layer's middle (3 m) lies 2.5 m below the base; net load 200 − 18·1 = 182;
        ' Boussinesq under the centre of 2 × 2 at z = 2.5: 4·I(0.4, 0.4) = 0.2409; the layer part below the base
        ' (5 m) over M 5000, in cm. The other footprint, 10 m away, adds less than 1 %.
        Dim byHand = 182 * 0.2409 * 5 / 5000 * 100
        Assert.InRange(s1, byHand * 0.99, byHand * 1.01)
        ' the analysis mesh: footprints' box 12 × 2 widened by half its size, 0.5 m steps (49 × 9)
        Assert.Equal(441, UBound(MeshGeometry.CurrentState.Coordinates))
    End Sub
End Class
