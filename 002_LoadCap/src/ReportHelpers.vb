' Sends text, bookmarks, tab stops, tables and page headers and footers to a report through the
' module-level ReportPrinter. ReportPrinter must be assigned before any call, and the TextControl
' arguments the routines receive are not what they write to. GridHelpers builds a grid's string
' matrix and hands it to TxInserisciTabella, which adds the per-cell alignment and colours
' expected by PrintMatrix2.
Imports TXTextControl
Imports Dormeto.Report

Module ReportHelpers
    ''' <summary>
    ''' This is the single shared report target. Every public routine here writes through it and
    ''' fails if it is Nothing.
    ''' </summary>
    Public ReportPrinter As ClassPrintReport
    ''' <summary>
    ''' A Nothing string is skipped. Text is always written left-aligned, and only keepformat is
    ''' forwarded, so the other optional arguments have no effect.
    ''' </summary>
    Public Sub StampaF(ByRef TxControl As TextControl, ByRef S As String, Optional ByVal keepformat As Boolean = False, Optional ByRef _AddNote As Boolean = False, Optional ByRef _idx As Integer = 0, Optional ByRef _Page As Integer = 0)
        If (S IsNot Nothing) Then
            ReportPrinter.Write(S, ClassPrintReport.EnumAlign.LEFT, keepformat, False, "", Nothing, 0)
        End If

    End Sub
    ''' <summary>
    ''' The bookmark and delay are forwarded, with a fixed True for the third argument.
    ''' </summary>
    Public Sub InsertBookMark(ByRef TxControl As TextControl, ByRef aBookMart As String, Optional ByVal delay As Integer = 0)
        ReportPrinter.InsertBookMark(aBookMart, delay, True)
    End Sub
    ''' <summary>
    ''' Creates all four header and footer kinds. The regular header gets a one-cell table with a
    ''' fixed label and a bottom rule, and the regular footer gets a two-row, one-column table with
    ''' a fixed label and a top rule. A centred page-number field is then added at the end of the
    ''' footer text. The first-page header and footer are set to empty text.
    ''' </summary>
    Private Sub AggiungiHeaderFooter(ByVal rep As ClassPrintReport)
        rep.getTxTextControl().HeadersAndFooters.Add(HeaderFooterType.Header)
        rep.getTxTextControl().HeadersAndFooters.Add(HeaderFooterType.FirstPageHeader)
        rep.getTxTextControl().HeadersAndFooters.Add(HeaderFooterType.Footer)
        rep.getTxTextControl().HeadersAndFooters.Add(HeaderFooterType.FirstPageFooter)

        Dim hH As HeaderFooter = rep.getTxTextControl().HeadersAndFooters.GetItem(HeaderFooterType.Header)
        Dim hFP1 As HeaderFooter = rep.getTxTextControl().HeadersAndFooters.GetItem(HeaderFooterType.FirstPageHeader)
        Dim hF As HeaderFooter = rep.getTxTextControl().HeadersAndFooters.GetItem(HeaderFooterType.Footer)
        Dim hFP2 As HeaderFooter = rep.getTxTextControl().HeadersAndFooters.GetItem(HeaderFooterType.FirstPageFooter)

        Dim tbl11 As TableCollection = hH.Tables
        tbl11.Add(1, 1)
        tbl11.GridLines = False
        Dim cell11 As TableCell = tbl11.GetItem(0).Cells.GetItem(1, 1)
        cell11.Text = "File Name : "
        cell11.CellFormat.BottomBorderWidth = 1

        Dim tbl21 As TableCollection = hF.Tables
        tbl21.Add(2, 1)
        tbl21.GridLines = False
        Dim cell21 As TableCell = tbl21.GetItem(0).Cells.GetItem(1, 1)
        cell21.Text = "Page "
        cell21.CellFormat.TopBorderWidth = 1

        hF.Selection.Start = hF.Selection.Text.Length
        hF.Selection.ParagraphFormat.Alignment = TXTextControl.HorizontalAlignment.Center

        Dim bd As New PageNumberField(1, NumberFormat.ArabicNumbers)
        bd.Editable = False
        bd.DoubledInputPosition = True

        hF.PageNumberFields.Add(bd)

        hFP1.Selection.Text = ""
        hFP2.Selection.Text = ""

    End Sub

    ''' <summary>
    ''' Row i of vect from 1 upward describes one tab stop: column 1 holds its position and column 2
    ''' its tab type, converted from Single. Index 0 of both arrays is left at zero. For example, a
    ''' vect whose first bound is 2 yields three-element arrays with entries 1 and 2 filled.
    ''' </summary>
    Public Sub Manage_TabTx(ByRef txc As Object, ByRef vect(,) As System.Single)
        Dim arrPos(UBound(vect, 1)) As Double
        Dim arrAlign(UBound(vect, 1)) As TXTextControl.TabType
        For i As Integer = 1 To UBound(vect, 1)
            arrPos(i) = vect(i, 1)
            arrAlign(i) = vect(i, 2)
        Next
        ReportPrinter.setTabs(arrPos, arrAlign)
    End Sub

    ''' <summary>
    ''' Matrice is read from row 1 and column 1 onward, matching the shifted layout built in
    ''' GridHelpers. Ctable is an ARGB integer for the table colour, and a colour equal to
    ''' Color.Black is replaced by white. Any exception from printing is swallowed, so a failed
    ''' table simply does not appear.
    ''' </summary>
    Public Sub TxInserisciTabella(ByVal TxControl As TextControl, ByVal Matrice(,) As String, ByVal Ctable As Integer, ByVal HtableContinue As Short, Optional ByRef idx As Integer = 0, Optional ByVal full_page As Boolean = False)
        Dim nRows As Integer = Microsoft.VisualBasic.UBound(Matrice, 1)
        Dim nCols As Integer = Microsoft.VisualBasic.UBound(Matrice, 2)
        Dim FormatMatrix(nRows, nCols) As ClassPrintReport.EnumAlign
        Dim colore As System.Drawing.Color
        Try
            colore = System.Drawing.Color.FromArgb(Ctable)
        Catch ex As Exception
            colore = Color.White
        End Try
        If colore = Color.Black Then
            colore = Color.White
        End If
        ' In full-page mode every cell is left-aligned. Otherwise row 1, the header row, is
        ' right-aligned and all later rows are centred; row 0 and column 0 of FormatMatrix keep
        ' the enum's default value.
        If full_page Then
            For i As Integer = 1 To nRows
                For k As Integer = 1 To nCols
                    FormatMatrix(i, k) = ClassPrintReport.EnumAlign.LEFT
                Next
            Next
        Else
            For i As Integer = 1 To nRows
                For k As Integer = 1 To nCols
                    If i = 1 Then
                        FormatMatrix(i, k) = ClassPrintReport.EnumAlign.RIGHT
                    Else
                        FormatMatrix(i, k) = ClassPrintReport.EnumAlign.CENTER
                    End If
                Next
            Next
        End If

        Try
            If (Matrice IsNot Nothing) Then
                ' A nonzero HtableContinue becomes True for PrintMatrix2. The idx argument is
                ' passed through by reference, so the caller sees any change PrintMatrix2 makes to
                ' it.
                ReportPrinter.PrintMatrix2(Matrice, FormatMatrix, colore, Color.Black, Color.White, Color.Black, (HtableContinue <> 0), idx)
            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Follows the same layout as the private overload, but uses caller-supplied header and footer
    ''' texts and right-aligns the header paragraph. It also writes "  Pag. " into the footer and
    ''' moves the selection start five characters back from the selection text's length. The
    ''' paragraph is then centred and the page-number field is added at that position.
    ''' </summary>
    Public Sub AggiungiHeaderFooter(ByVal rep As ClassPrintReport, ByVal TxtHeader As String, ByVal TxtFooter As String)
        rep.getTxTextControl().HeadersAndFooters.Add(HeaderFooterType.Header)
        rep.getTxTextControl().HeadersAndFooters.Add(HeaderFooterType.FirstPageHeader)
        rep.getTxTextControl().HeadersAndFooters.Add(HeaderFooterType.Footer)
        rep.getTxTextControl().HeadersAndFooters.Add(HeaderFooterType.FirstPageFooter)

        Dim hH As HeaderFooter = rep.getTxTextControl().HeadersAndFooters.GetItem(HeaderFooterType.Header)
        Dim hFP1 As HeaderFooter = rep.getTxTextControl().HeadersAndFooters.GetItem(HeaderFooterType.FirstPageHeader)
        Dim hF As HeaderFooter = rep.getTxTextControl().HeadersAndFooters.GetItem(HeaderFooterType.Footer)
        Dim hFP2 As HeaderFooter = rep.getTxTextControl().HeadersAndFooters.GetItem(HeaderFooterType.FirstPageFooter)

        hH.Selection.ParagraphFormat.Alignment = TXTextControl.HorizontalAlignment.Right

        Dim tbl11 As TableCollection = hH.Tables
        tbl11.Add(1, 1)
        tbl11.GridLines = False
        Dim cell11 As TableCell = tbl11.GetItem(0).Cells.GetItem(1, 1)
        cell11.Text = TxtHeader
        cell11.CellFormat.BottomBorderWidth = 1

        Dim tbl21 As TableCollection = hF.Tables
        tbl21.Add(2, 1)
        tbl21.GridLines = False
        Dim cell21 As TableCell = tbl21.GetItem(0).Cells.GetItem(1, 1)
        cell21.Text = TxtFooter
        cell21.CellFormat.TopBorderWidth = 1

        hF.Selection.Start = hF.Selection.Text.Length
        hF.Selection.Text = "  Pag. "
        hF.Selection.Start = hF.Selection.Text.Length - 5
        hF.Selection.ParagraphFormat.Alignment = TXTextControl.HorizontalAlignment.Center

        Dim bd As New PageNumberField(1, NumberFormat.ArabicNumbers)
        bd.Editable = False
        bd.DoubledInputPosition = True

        hF.PageNumberFields.Add(bd)

        hFP1.Selection.Text = ""
        hFP2.Selection.Text = ""
    End Sub

End Module
