' Shows one summary row of foundation results in a grid, checks its values against fixed ranges
' and can export the grid as delimited text. On load the form looks through every load case and
' stratum for the lowest limit pressure, kept apart for cases with Index 2 and Index 1. It then
' fills row 1 from the Index 2 minimum plus soil and project data, and validates that row.
' Validazione writes a status image and either an OK text or the joined error messages into column
' 12, and the validate buttons run it again for each data row. GridWrapper is only created in the
' Load handler, so the other handlers need Load to have run first.
Partial Class SismicaForm
    ''' <summary>
    ''' The same dialog is reused for every export, and its file name and filter are reset before
    ''' each showing.
    ''' </summary>
    Dim ExportDialog As New System.Windows.Forms.SaveFileDialog
    ''' <summary>
    ''' Set in the Load handler; every later cell read or write goes through this wrapper around
    ''' DataGrid.
    ''' </summary>
    Private GridWrapper As LoadCap.Class_Flexgrid
    Private Const BaseIndex As Integer = 0
    ''' <summary>
    ''' One tooltip whose text is replaced as the mouse moves over the grid.
    ''' </summary>
    Dim CellToolTip As New ToolTip

    Private Sub BtnHelp_Click(sender As Object, e As EventArgs) Handles HelpLinkButton.Click, HelpButton.Click
        ' Both help controls forward to the menu handler, so all of them open the same help
        ' address.
        mnuhelp_Click(HelpMenuItem, New EventArgs()) 'mostra regole 

    End Sub
    Private Sub BtnValidazione_Click(sender As Object, e As EventArgs) Handles CheckButton.Click, ValidateButton.Click
        Dim row, lastRow As Integer
        ' Row 0 holds the headers, so the default end is the last grid row.
        lastRow = GridWrapper.rows - 1
        ' Data rows run up to, but not including, the first row whose column 2 reads as 0. If no
        ' row reads as 0, every row is validated.
        For row = 1 To GridWrapper.rows - 1
            If AppUtilities.ValR(GridWrapper.TextMatrix(row, 2)) = 0 Then
                lastRow = row - 1
                Exit For
            End If
        Next
        For row = 1 To lastRow
            Validazione(row)
        Next
    End Sub

    Private Sub cmbchiudi_Click(sender As Object, e As EventArgs) Handles CloseButton.Click, CancelButton.Click
        Me.Close()
    End Sub

    Private Sub cmesporta_Click(sender As Object, e As EventArgs) Handles ExportButton.Click, SaveButton.Click
        Dim row As Integer
        Dim lastRow As Short

        ' From here on, any statement that raises an error is skipped and the next one runs,
        ' including the file open and the writes.
        On Error Resume Next
        ExportDialog.FileName = StringTable.erp(18497)
        ExportDialog.Filter = StringTable.erp(18530)
        Dim result As DialogResult = ExportDialog.ShowDialog()
        ' The clipboard separators are set whether or not the dialog was confirmed.
        DataGrid.ClipSeparators = StringTable.erp(18459)


        ' A cancelled dialog or an empty name leaves before any file is created.
        If result <> DialogResult.OK OrElse Len(ExportDialog.FileName) = 0 Then Exit Sub

        ' Output mode replaces an existing file, and file number 1 is held until the FileClose at
        ' the end.
        FileOpen(1, ExportDialog.FileName, OpenMode.Output, OpenAccess.Default, OpenShare.Default, -1)


        ' Two fixed text lines from the string table come before the data rows.
        PrintLine(1, StringTable.erp(18437))
        PrintLine(1, StringTable.erp(18637))
        ' Uses the same end-of-data rule as the validate button, based on column 2 reading as 0.
        lastRow = GridWrapper.rows - 1
        For row = 1 To GridWrapper.rows - 1
            If AppUtilities.ValR(GridWrapper.TextMatrix(row, 2)) = 0 Then
                lastRow = row - 1
                Exit For
            End If
        Next
        For row = 1 To lastRow
            ' Each row becomes one line made of columns 1 to 11 joined by the separator text, and
            ' the column 12 status is not written.
            PrintLine(1, GridWrapper.TextMatrix(row, 1) & StringTable.erp(18783) & GridWrapper.TextMatrix(row, 2) & StringTable.erp(18783) & GridWrapper.TextMatrix(row, 3) & StringTable.erp(18783) & GridWrapper.TextMatrix(row, 4) & StringTable.erp(18783) & GridWrapper.TextMatrix(row, 5) & StringTable.erp(18783) & GridWrapper.TextMatrix(row, 6) _
                  & StringTable.erp(18783) & GridWrapper.TextMatrix(row, 7) & StringTable.erp(18783) & GridWrapper.TextMatrix(row, 8) & StringTable.erp(18783) & GridWrapper.TextMatrix(row, 9) & StringTable.erp(18783) & GridWrapper.TextMatrix(row, 10) & StringTable.erp(18783) & GridWrapper.TextMatrix(row, 11))
        Next

        FileClose(1)

    End Sub

    Private Sub FRM_SISMICA_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        WindowCommands.SyncWindowIcon(Me) 'sync icon programm with icon form 
        Dim caseIndex As Integer
        Dim ratioType1, valueType1, valueType2 As Single
        Dim elemType1 As Integer
        Dim elemType2 As Integer
        elemType1 = 0
        elemType2 = 0
        GridWrapper = New LoadCap.Class_Flexgrid(DataGrid)
        Dim minType2 As Object
        Dim minType1 As Single, caseType2, caseType1 As Integer
        Dim elem, loadCase, row, loadType As Short
        ' RGB gives an OLE colour value, which FromOle turns into a Color for the spacer picture.
        Dim Colore As Integer = RGB(77, 156, 53) 'verde  
        GridHelpers.Flex_Body(DataGrid, C1.Win.FlexGrid.TextAlignEnum.RightTop)
        GridHelpers.Flex_HeaderGriglia(DataGrid, C1.Win.FlexGrid.TextAlignEnum.CenterTop, 80)

        DataGrid(0, 1) = StringTable.erp(18874)
        DataGrid(0, 2) = StringTable.erp(30331)
        DataGrid(0, 3) = StringTable.erp(32300)
        DataGrid(0, 4) = StringTable.erp(32450)
        DataGrid(0, 5) = StringTable.erp(31957)
        DataGrid(0, 6) = StringTable.erp(32090)
        DataGrid(0, 7) = StringTable.erp(32029)
        DataGrid(0, 8) = StringTable.erp(31632)
        DataGrid(0, 9) = StringTable.erp(31644)
        DataGrid(0, 10) = StringTable.erp(30816)
        DataGrid(0, 11) = StringTable.erp(30736)
        SpacerPicture.BackColor = ColorTranslator.FromOle(Colore)

        ' These values act as "nothing found" markers: the minima start at 300000, so only
        ' pressures below that are taken. The case markers stay 3000 and 300000 when no case is
        ' picked.
        caseType1 = 3000
        caseType2 = 300000
        minType1 = 300000
        minType2 = 300000

        ' Both loops start at 1, so element 0 of each array is never examined, and cases whose
        ' Index is neither 1 nor 2 are ignored. The strict comparison keeps the first of equal
        ' minima, so pressures 250, 180, 180 in Index 2 cases select the first 180.
        For loadCase = 1 To UBound(FoundationAnalysis.LoadCases)
            For elem = 1 To UBound(FoundationAnalysis.LoadCases(loadCase).Strata)
                If FoundationAnalysis.LoadCases(loadCase).Index = 2 Then
                    If FoundationAnalysis.LoadCases(loadCase).Strata(elem).LimitState.LimitPressure < minType2 Then
                        minType2 = FoundationAnalysis.LoadCases(loadCase).Strata(elem).LimitState.LimitPressure
                        caseType2 = loadCase
                        elemType2 = elem
                    End If

                ElseIf FoundationAnalysis.LoadCases(loadCase).Index = 1 Then
                    If FoundationAnalysis.LoadCases(loadCase).Strata(elem).LimitState.LimitPressure < minType1 Then
                        minType1 = FoundationAnalysis.LoadCases(loadCase).Strata(elem).LimitState.LimitPressure
                        caseType1 = loadCase
                        elemType1 = elem

                    End If
                End If
            Next
        Next
        ' If no Index 2 stratum fell below 300000, caseType2 keeps its 300000 marker and the grid
        ' is left with headers only, without validation.
        If caseType2 <= 1000 Then
            valueType2 = FoundationAnalysis.LoadCases(caseType2).Strata(elemType2).LimitState.LimitPressure
            Try
                ' caseType1 still equal to 3000 means no Index 1 case was picked, so the value
                ' shown is 0. Any exception during the lookup also gives 0.
                If caseType1 = 3000 Then
                    valueType1 = 0
                Else
                    valueType1 = FoundationAnalysis.LoadCases(caseType1).Strata(elemType1).LimitState.LimitPressure
                End If
            Catch ex As Exception
                valueType1 = 0
            End Try
            Try
                If caseType1 = 3000 Then
                    ratioType1 = 0
                Else
                    ' Worked example: a byw of 2,500,000 gives 100 × 2,500,000 / 1,000,000 = 250.
                    ratioType1 = 100 * FoundationAnalysis.LoadCases(caseType1).Strata(elemType1).LimitState.byw / 1000000
                End If
            Catch ex As Exception
                ratioType1 = 0
            End Try

            ' Only row 1 is ever filled.
            row = 1 'riga della tabella
            GridWrapper.TextMatrix(row, 1) = StringTable.erp(30928)
            ' Column 2 is a fixed text followed by Project.D, and the validate and export loops
            ' read it as a number to find the end of the data.
            GridWrapper.TextMatrix(row, 2) = StringTable.erp(30934) & FoundationAnalysis.Project.D

            ' Any other DrainageType leaves loadType at 0, so column 3 shows 0 and neither column 5 nor
            ' column 6 is filled.
            If FoundationAnalysis.Project.DrainageType = 1 Then loadType = 2 Else If FoundationAnalysis.Project.DrainageType = 2 Then loadType = 1
            ' Column 3 shows 2 for DrainageType 1 and 1 for DrainageType 2.
            GridWrapper.TextMatrix(row, 3) = CStr(CInt(loadType))
            caseIndex = caseType2
            elem = CShort(elemType2)

            ' This writes into the shared analysis data for the chosen Index 2 stratum, not only
            ' into the grid. Column 4 itself is read from SoilData.FoundationLayer.
            If FoundationAnalysis.LoadCases(caseIndex).Strata(elem).Stratum.SaturatedUnitWeight <= 0 Then FoundationAnalysis.LoadCases(caseIndex).Strata(elem).Stratum.SaturatedUnitWeight = SoilData.FoundationLayer.UnitWeight
            GridWrapper.TextMatrix(row, 4) = CStr(SoilData.FoundationLayer.SaturatedUnitWeight)
            ' loadType 2 puts the cohesion in column 6 and loadType 1 puts it in column 5.
            ' Validazione only checks column 5, for values above 10000.
            If loadType = 2 Then
                GridWrapper.TextMatrix(row, 6) = CStr(SoilData.FoundationLayer.Cohesion)
            ElseIf loadType = 1 Then
                GridWrapper.TextMatrix(row, 5) = CStr(SoilData.FoundationLayer.Cohesion)
            End If

            GridWrapper.TextMatrix(row, 7) = CStr(SoilData.FoundationLayer.FrictionAngle) 'numero elementi per griglia

            GridWrapper.TextMatrix(row, 8) = CStr(FoundationAnalysis.State.bvp) 'ast 
            ' Columns 9 to 11 share one format string from the table, and Validazione reads 9 and
            ' 10 back as numbers.
            GridWrapper.TextMatrix(row, 9) = Format(valueType2, StringTable.erp(30932))
            GridWrapper.TextMatrix(row, 10) = Format(valueType1, StringTable.erp(30932))
            GridWrapper.TextMatrix(row, 11) = Format(ratioType1, StringTable.erp(30932))

            ' Row 1 is validated straight away, so the status column is filled when the form
            ' opens.
            Validazione(1)
        End If
    End Sub
    ''' <summary>
    ''' Reads columns 4, 5, 7, 8, 9 and 10 of the given row as numbers and adds one table message
    ''' for each range broken. Columns 7 and 8 are only checked when above 0. An empty message means
    ''' the row passes.
    ''' </summary>
    Public Sub Validazione(ByRef row As Object)
        Dim elementCount, astValue, astTrans, astLong As Object
        Dim message As String = ""
        astLong = AppUtilities.ValR(GridWrapper.TextMatrix(row, 9))
        astTrans = AppUtilities.ValR(GridWrapper.TextMatrix(row, 10))
        elementCount = AppUtilities.ValR(GridWrapper.TextMatrix(row, 11))
        astValue = AppUtilities.ValR(GridWrapper.TextMatrix(row, 8))
        ' The value kept for the element-count range check comes from column 7.
        elementCount = AppUtilities.ValR(GridWrapper.TextMatrix(row, 7))
        Dim loadValue As Object = AppUtilities.ValR(GridWrapper.TextMatrix(row, 5))
        Dim axialValue As Single = AppUtilities.ValR(GridWrapper.TextMatrix(row, 4))

        ' The first check assigns the message and the later ones append to it. For example, column
        ' 9 at 0.5 and column 4 at 30 give two joined messages.
        If astLong < 1 Or astLong > 10000 Then message = StringTable.erp(30874)
        If astTrans < 1 Or astTrans > 10000 Then message = message & StringTable.erp(31003)
        If astValue > 0 Then If astValue < 3 Or astValue > 60 Then message = message & StringTable.erp(31130)
        If elementCount > 0 Then If elementCount < 6 Or elementCount > 60 Then message = message & StringTable.erp(26209)
        If loadValue > 10000 Then message = message & StringTable.erp(26320)
        If axialValue < 10 Or axialValue > 29 Then message = message & StringTable.erp(26260)
        ' Column 12 gets both a picture, through Cell, and a text.
        If Len(message) = 0 Then
            GridWrapper.Cell(Nothing, row, 12, row, 12) = OkIcon.Image
            GridWrapper.TextMatrix(row, 12) = StringTable.erp(26490) 'OK
        Else
            GridWrapper.Cell(Nothing, row, 12, row, 12) = ErrorIcon.Image
            GridWrapper.TextMatrix(row, 12) = message
        End If

    End Sub
    Public Sub mnucopia_Click(sender As Object, e As EventArgs) Handles CopyMenuItem.Click

    End Sub
    Public Sub mnuhelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpMenuItem.Click

        Dim helpUrl As String = StringTable.erp(26471)
        Dim startInfo As New ProcessStartInfo(helpUrl)

        ' Shell execution lets the operating system open the address with its default handler,
        ' instead of Process.Start trying to run it as a program.
        startInfo.UseShellExecute = True
        Process.Start(startInfo)
    End Sub

    Public Sub mnuincolla_Click(sender As Object, e As EventArgs) Handles PasteMenuItem.Click

    End Sub

    Private Sub Fg2_MouseUp(sender As Object, e As MouseEventArgs) Handles DataGrid.MouseUp
        ' Only a right-click opens the grid menu's drop-down.
        If e.Button = MouseButtons.Right Then
            GridMenuItem.DropDown.Show()

        End If
    End Sub

    Private Sub Fg2_MouseMove(sender As Object, e As MouseEventArgs) Handles DataGrid.MouseMove

        Dim hint As String = ""
        ' The tooltip shows the text of the cell under the mouse; outside the cells it is left as it is.
        If DataGrid.MouseRow >= 0 And DataGrid.MouseCol >= 0 Then CellToolTip.SetToolTip(DataGrid, CStr(DataGrid.Item(DataGrid.MouseRow, DataGrid.MouseCol)))
        ' The description follows DataGrid.Col, the current column, not the column under the
        ' mouse. Columns without a case here, such as 8 and 12, leave the label showing its
        ' previous hint.
        Select Case DataGrid.Col
            Case 1 'h rugosita lapide superiore
                hint = StringTable.erp(26608)
            Case 2 'h rugosita lapide inferiore
                hint = StringTable.erp(25843)
            Case 3 'tipo di carico
                hint = StringTable.erp(25781)
            Case 4 'Azione Assiale
                hint = StringTable.erp(25933)
            Case 5 'Azione Torcente
                hint = StringTable.erp(25885)
            Case 6 'Azione Flettente
                hint = StringTable.erp(25918)
            Case 7 'N° Elementi
                hint = StringTable.erp(27129)
            Case 9 'ast finale longitudinale

                hint = StringTable.erp(27020)
            Case 10 'ast finale trasversale
                hint = StringTable.erp(38201)
            Case 11 'ast singolo elemento 
                hint = StringTable.erp(37457)
        End Select
        If Len(hint) > 0 Then
            DescriptionLabel.Text = hint
        End If

    End Sub

    Private Sub Fg2_Click(sender As Object, e As EventArgs) Handles DataGrid.Click

    End Sub

    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles DescriptionLabel.Click

    End Sub


End Class
