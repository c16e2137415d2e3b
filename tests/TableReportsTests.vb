Imports LoadCap
Imports Xunit

' The table reports: the combination form's report of its grids and SeismicParameters' NTC tables (AppoggioLngStr).
Public Class TableReportsTests

    <Fact>
    Public Sub CombinationFormReportWritesItsGridsIntoTheReportWindow()
        ProjectState.SetConversione()
        ReDim FoundationAnalysis.LoadCases(1)
        Using form As New CombinationForm()
            form.SecondGrid.Rows.Count = 3
            form.SecondGrid(1, 1) = "SLU 1"
            ' the report button's handler, as its Click runs it
            Dim click = GetType(CombinationForm).GetMethod("PushButton1_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            click.Invoke(form, New Object() {form.ExtraButton, EventArgs.Empty})
        End Using
        Dim tx As TXTextControl.TextControl = ReportHelpers.ReportPrinter.getTxTextControl
        ' three grids (no weight table: no load case has a weight), each under its heading
        Assert.Equal(3, tx.Tables.Count)
        Assert.Contains("SLU 1", tx.Text)
    End Sub

    <Fact>
    Public Sub SeismicNtcReportWritesBothTablesOfTheFourLimitStates()
        ProjectState.SetConversione()
        SeismicParameters.Parametri_Sismici_AzzeraVariabili()
        For j As Integer = 1 To 4
            SeismicParameters.WorkingRecord.StateLimits(j).ReturnPeriod = 30 * j
            SeismicParameters.WorkingRecord.StateLimits(j).GroundAcceleration = 0.05! * j
        Next
        ' the tables go through the report window the program keeps (ReportHelpers.ReportPrinter)
        ReportHelpers.ReportPrinter = New Dormeto.Report.ClassPrintReport
        Dim tx As TXTextControl.TextControl = ReportHelpers.ReportPrinter.getTxTextControl
        SeismicParameters.Stampa_CoefficientiSismici_NTC(tx, 1, 1, True)
        ' the site table and the coefficients table, a heading row and one row per limit state
        Assert.Equal(2, tx.Tables.Count)
        Dim site As TXTextControl.Table = tx.Tables.Cast(Of TXTextControl.Table)().First()
        Assert.Equal(5, site.Rows.Count)
        Assert.Equal(SeismicParameters.Formats(120), site.Cells.GetItem(5, 2).Text)
    End Sub

End Class
