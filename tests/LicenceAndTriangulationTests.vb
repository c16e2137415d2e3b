Imports DormetoTriangulate
Imports Xunit

Public Class LicenceAndTriangulationTests

    ''' <summary>The licence client made as Sub Main makes it refuses: ClassRegistrazione answers trial, not FULL.</summary>
    <Fact>
    Public Sub TheRefusingLicenceMakesEveryCheckATrial()
        ClassRegistrazione.LicenzaGPA_WP = Nothing
        Assert.Equal(ClassRegistrazione.EVersion.NESSUNA, ClassRegistrazione.VersioneGPA_WP())
        ClassRegistrazione.LicenzaGPA_WP = New DormetoLicenseWP.Class_WPActivation()
        ClassRegistrazione.LicenzaGPA_WP.Init(13, "IT", ClassRegistrazione.URLPATH, StringTable.erp(48788))
        Assert.Equal(ClassRegistrazione.EVersion.PROVA, ClassRegistrazione.VersioneGPA_WP())
        Assert.True(ClassRegistrazione.VersioneDiprovaGPA_WP(""))
        Assert.True(ClassRegistrazione.VersioneDiprovaOBVOBEX_WP(""))
        Assert.False(ClassRegistrazione.LicenzaGPA_WP.UserCanUpdate)
        Assert.False(ClassRegistrazione.DEMO)
    End Sub

    ''' <summary>The stress map's call (StressCalculator.Tensioni_B): a square with its centre point raised.</summary>
    <Fact>
    Public Sub ASquareWithItsCentreGivesFourTrianglesAPlaneHeightAndAContour()
        Dim p(5) As Delaunay.CoordXYZ
        Dim xyz = {(0.0, 0.0, 0.0), (10.0, 0.0, 0.0), (10.0, 10.0, 0.0), (0.0, 10.0, 0.0), (5.0, 5.0, 10.0)}
        For i As Integer = 0 To 4
            p(i + 1).x = xyz(i).Item1 : p(i + 1).y = xyz(i).Item2 : p(i + 1).z = xyz(i).Item3
        Next
        Dim triangles() As Delaunay.Triangolo = Nothing, curves() As Delaunay.Bezier = Nothing, extra() As Delaunay.CoordXYZ = Nothing
        ProjectState.Triangulator.Triangoli(Nothing, p, 0, 10, 5, triangles, curves, extra, Delaunay.TipoInterpolazioneCurve.LINEARE, 0, "")
        Assert.Equal(4, triangles.Length - 1)
        Dim index As Short
        ProjectState.Triangulator.Dentro(7, 5, triangles, index)
        Assert.InRange(index, 1S, 4S)
        Dim t = triangles(index)
        ' on the face through (10,0,0), (10,10,0) and (5,5,10) the height at (7,5) is 10·(10−7)/5 = 6
        Assert.Equal(6.0, ProjectState.Triangulator.Zp(7, 5, t.a.x, t.a.y, t.a.z, t.b.x, t.b.y, t.b.z, t.c.x, t.c.y, t.c.z), 4)
        ProjectState.Triangulator.Dentro(20, 5, triangles, index)
        Assert.Equal(0S, index)
        ' the contour at 5 runs half-way up every face: the square with corners (2.5, 2.5) and (7.5, 7.5)
        Dim level = curves.Single(Function(c) c.q = 5)
        For Each pt In level.p.Skip(1)
            Assert.Equal(2.5, Math.Max(Math.Abs(pt.x - 5), Math.Abs(pt.y - 5)), 4)
        Next
    End Sub
End Class
