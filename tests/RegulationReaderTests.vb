Imports System.IO
Imports Dormeto.Standard.Geo
Imports Xunit

Public Class RegulationReaderTests

    ''' <summary>
    ''' Copies the two fixture files from the test output's data folder into a new, uniquely named
    ''' temp folder, so each test can add or change files without affecting the others' data.
    ''' </summary>
    Private Shared Function DataFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "loadcap-reader-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        For Each name As String In {"TEST", "INCOMPLETE"}
            File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data", name & ".csv"), Path.Combine(folder, name & ".csv"))
        Next
        Return folder
    End Function

    <Fact>
    Public Sub LoadsEverySectionOfACompleteFile()
        Dim reader As New Reader(DataFolder())
        ' The listed names match the copied files' names without the extension; they are sorted
        ' here so the reader's own order doesn't matter.
        Assert.Equal({"INCOMPLETE", "TEST"}, reader.ElencoNormative().OrderBy(Function(s) s))
        Dim n As Normativa = reader.CaricaNormativa("TEST")
        Assert.Equal("GEO_M", n.GM_M.Codice)
        ' Factors are read as Single, so the literals carry the F suffix for exact equality.
        Assert.Equal(1.25F, n.GM_M.FI.M2)
        Assert.Equal(1.4F, n.GM_M.CU.M2)
        Assert.Equal(1.3F, n.GFA.G1_F.A1)
        Assert.NotNull(n.CP_CT)
        ' a field of a resistance row holds the static and the seismic value, separated by "|"
        Assert.Equal({1.0F, 1.2F}, n.GR_SF.BC.R1)
        Assert.Equal({2.3F, 2.3F}, n.GR_SF.BC.R3)
        Assert.Equal({1.1F, 1.1F}, n.GR_SF.SLID.R2)
    End Sub

    <Fact>
    Public Sub RejectsAnIncompleteFileAndAMissingNameAndFolder()
        Dim folder As String = DataFolder()
        Dim reader As New Reader(folder)
        ' An unknown name and an incomplete file both raise ArgumentException, so only the message
        ' tells them apart; the missing-file message names both the file and the folder.
        Dim incomplete = Assert.Throws(Of ArgumentException)(Function() reader.CaricaNormativa("INCOMPLETE"))
        Assert.Equal("Normativa incompleta", incomplete.Message)
        Dim missing = Assert.Throws(Of ArgumentException)(Function() reader.CaricaNormativa("NONE"))
        Assert.Contains("NONE", missing.Message)
        Assert.Contains(folder, missing.Message)
        ' The constructor checks the folder straight away, before any file is read.
        Assert.Throws(Of ArgumentException)(Function() New Reader(Path.Combine(folder, "absent")))
    End Sub

    <Fact>
    Public Sub ASectionWithTooFewRowsNamesItsSection()
        Dim folder As String = DataFolder()
        Dim lines As New List(Of String)(File.ReadAllLines(Path.Combine(folder, "TEST.csv")))
        ' Removes the fourth line after the GEO_M heading, which leaves that section one row short
        ' and the rest of the file intact.
        lines.RemoveAt(lines.IndexOf("GEO_M;Coefficienti parziali M1 M2") + 4)
        File.WriteAllLines(Path.Combine(folder, "SHORT.csv"), lines)
        Dim ex = Assert.Throws(Of ArgumentException)(Function() New Reader(folder).CaricaNormativa("SHORT"))
        ' The error message ends with the code of the section that is short.
        Assert.EndsWith("GEO_M", ex.Message)
    End Sub
End Class
