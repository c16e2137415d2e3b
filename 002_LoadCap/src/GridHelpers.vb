' Works on C1FlexGrid controls. It turns a grid's visible contents into a string matrix that
' ReportHelpers.TxInserisciTabella prints as a report table, paints cells with per-cell or
' per-range named styles, clears data and formatting, and copies the selection to the clipboard.
' Most routines treat row 0 and column 0 as headers and touch data only from cell (1,1) onward.
' Each call acts only on the grid passed in, apart from the table export, which goes through the
' module-level ReportPrinter.
Imports C1.Win.FlexGrid
Imports System.Drawing.Printing
Imports VectorDraw.Render
Imports TXTextControl
Imports System.Math
Imports Dormeto.Report

Module GridHelpers

    ''' <summary>
    ''' The table ends at the row just before the first data row whose columns 1 and 2 are both
    ''' empty; if no such row exists, every row is exported. Rows 0 to ultimaRiga are copied one
    ''' index lower in the matrix, so matrix row 0 stays empty, because TxInserisciTabella reads its
    ''' rows from index 1. For example, if row 4 is the first empty row, grid rows 0 to 3 land in
    ''' matrix rows 1 to 4, with the grid header in row 1, which is printed right-aligned.
    ''' </summary>
    Public Function Flex_Table_TextControl(ByRef Griglia As C1FlexGrid, ByRef TxControl As TextControl, ByVal Colore As Long, ByVal HtableContinue As Long) As Short
        Dim risultato, riga As Short
        Dim ultimaRiga As Short = Griglia.Rows.Count - 1
        Dim colonna As Short
        Dim ultimaColonna As Integer
        Dim Matrice(,) As String
        Dim cella As CellRange
        For riga = 1 To Griglia.Rows.Count - 1
            If Len(Griglia(riga, 1)) = 0 And Len(Griglia(riga, 2)) = 0 Then
                ultimaRiga = riga - 1
                Exit For
            End If
        Next
        ultimaColonna = Griglia.Cols.Count - 1
        ReDim Matrice(ultimaRiga + 1, ultimaColonna)
        cella = Nothing
        For riga = 0 To ultimaRiga
            For colonna = 0 To ultimaColonna
                cella = Griglia.GetCellRange(riga, colonna, riga, colonna)
                ' Checkbox cells are exported as one of two fixed strings from the string table
                ' instead of their displayed value.
                If cella.Checkbox = CheckEnum.Checked Then
                    Matrice(riga + 1, colonna) = StringTable.erp(54302)
                ElseIf cella.Checkbox = CheckEnum.Unchecked Then
                    Matrice(riga + 1, colonna) = StringTable.erp(54282)
                Else
                    Matrice(riga + 1, colonna) = cella.DataDisplay.Replace(StringTable.erp(54287), StringTable.erp(54284)).Replace(StringTable.erp(54287), StringTable.erp(54284))
                End If
            Next
        Next
        ReportHelpers.TxInserisciTabella(TxControl, Matrice, Colore, HtableContinue, 0, False)
        ' This lets the form handle pending messages after a possibly large table has been
        ' inserted.
        Application.DoEvents()
        Return risultato
    End Function

    ''' <summary>
    ''' Copies the current cell's value down its column through RowSel, but only when that value
    ''' compares greater than zero. If RowSel is above Row, the loop does nothing. Any runtime error
    ''' in the routine is ignored.
    ''' </summary>
    Public Sub Flex_AssegnaTutti(ByRef Griglia As C1FlexGrid)
        On Error Resume Next
        Dim riga, i As Short
        Dim colonna As Short = Griglia.Col
        riga = Griglia.Row
        Dim rigaSel As Short = Griglia.RowSel
        Dim valore As Object = Griglia.GetData(riga, colonna)
        If valore > 0 Then
            For i = riga To rigaSel
                Griglia.SetData(i, colonna, valore)
            Next
        End If
    End Sub

    Public Sub Flex_SetRows(ByRef Griglia As C1FlexGrid, ByRef Numero As Integer)
        Griglia.Rows.Count = Numero
    End Sub

    Public Sub Flex_SetCols(ByRef Griglia As C1FlexGrid, ByRef Numero As Integer)
        Griglia.Cols.Count = Numero
    End Sub

    Public Sub Flex_SetFixedRows(ByRef Griglia As C1FlexGrid, ByRef Numero As Integer)
        Griglia.Rows.Fixed = Numero
    End Sub

    Public Sub Flex_SetFixedCols(ByRef Griglia As C1FlexGrid, ByRef Numero As Integer)
        Griglia.Cols.Fixed = Numero
    End Sub

    Public Sub Flex_salvaE(ByRef Griglia As C1FlexGrid, ByRef NomeFile As String)
    End Sub

    Public Sub Flex_SaveGrid(ByRef Griglia As C1FlexGrid)
        Dim dlg As New SaveFileDialog
        dlg.Filter = StringTable.erp(54328)
        dlg.ShowDialog()
        Dim NomeFile As String = dlg.FileName
        Flex_salvaE(Griglia, NomeFile)
    End Sub

    Public Sub Flex_LoadGrid()
    End Sub

    Public Sub Flex_PrintSelection(ByRef Griglia As C1FlexGrid, ByRef Riga1 As Integer, ByRef Colonna1 As Integer, ByRef Riga2 As Integer, ByRef Colonna2 As Integer)
    End Sub

    ''' <summary>
    ''' Formats row 0 as a header row. The named style is fetched from the grid's collection and
    ''' changed in place, so every other cell that uses that style picks up the new alignment and
    ''' word wrap too. Sorting by clicking the header is switched off.
    ''' </summary>
    Public Sub Flex_HeaderGriglia(ByVal Griglia As C1FlexGrid, ByVal Allineamento As TextAlignEnum, Optional ByVal Altezza As Integer = 80)
        Griglia.Rows(0).Height = Altezza
        Griglia.AllowSorting = AllowSortingEnum.None
        Dim stile As CellStyle = Griglia.Styles(StringTable.erp(54517))
        stile.TextAlign = Allineamento
        stile.WordWrap = True
        For colonna As Integer = 0 To Griglia.Cols.Count - 1
            Griglia.SetCellStyle(0, colonna, stile)
        Next
        Griglia.Styles.EmptyArea.BackColor = Color.FromArgb(156, 189, 232)
    End Sub

    Public Sub Flex_Body(ByVal Griglia As C1FlexGrid, ByVal Allineamento As TextAlignEnum)
        ' The selection range is formatted only while a current row exists. StyleNew gives the
        ' range its own style, so other cells keep theirs.
        If Griglia.Row >= 0 Then
            Dim rng As CellRange = Griglia.GetCellRange(Griglia.Row, Griglia.Col, Griglia.RowSel, Griglia.ColSel)
            rng.StyleNew.TextAlign = Allineamento
            rng.StyleNew.WordWrap = True
            Griglia.BorderStyle = C1.Win.FlexGrid.Util.BaseControls.BorderStyleEnum.Light3D
            Griglia.ExtendLastCol = True
            Griglia.Styles.EmptyArea.BackColor = Color.FromArgb(156, 189, 232)
        End If
    End Sub

    ''' <summary>
    ''' The style name is built from the row and column, giving each cell its own style. Any old
    ''' image is removed first. A new bitmap is loaded only when the path names an existing file, so
    ''' the default empty path sets the colour alone.
    ''' </summary>
    Public Sub Flex_Set_RetinoColore(ByRef Griglia As C1FlexGrid, ByVal Riga As Integer, ByVal Colonna As Integer, ByVal Colore As Color, Optional ByVal FileImmagine As String = "")
        Dim stile As CellStyle = Griglia.Styles.Add(Riga.ToString() & StringTable.erp(54527) & Colonna.ToString())
        If Not System.IO.File.Exists(FileImmagine) Then
            Griglia.SetCellImage(Riga, Colonna, Nothing)
            stile.BackColor = Colore
            Griglia.SetCellStyle(Riga, Colonna, stile)
        Else
            Griglia.SetCellImage(Riga, Colonna, Nothing)
            Griglia.SetCellImage(Riga, Colonna, New Bitmap(FileImmagine))
            stile.BackColor = Colore
            Griglia.SetCellStyle(Riga, Colonna, stile)
        End If
    End Sub

    ''' <summary>
    ''' Blanks every data cell from (1,1) to the last cell, leaving header row 0 and column 0 as
    ''' they are, and resets those cells to black on white with no image.
    ''' </summary>
    Public Sub Flex_CancellaTutto(ByVal Griglia As C1FlexGrid)
        Dim riga, colonna As Integer
        Dim rng As CellRange = Griglia.GetCellRange(1, 1, Griglia.Rows.Count - 1, Griglia.Cols.Count - 1)
        rng.Data = ""
        Dim stile As CellStyle = Griglia.Styles.Add(StringTable.erp(54497))
        stile.BackColor = Color.White
        stile.ForeColor = Color.Black
        For riga = 1 To Griglia.Rows.Count - 1
            For colonna = 1 To Griglia.Cols.Count - 1
                Griglia.SetCellStyle(riga, colonna, stile)
                Griglia.SetCellImage(riga, colonna, Nothing)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Clears the same data area as the other overload but resets formatting for only one column,
    ''' through that column's own style. This covers the back colour and background image and leaves
    ''' per-cell styles alone.
    ''' </summary>
    Public Sub Flex_CancellaTutto(ByVal Griglia As C1FlexGrid, ByVal Colonna As Integer)
        Dim rng As CellRange = Griglia.GetCellRange(1, 1, Griglia.Rows.Count - 1, Griglia.Cols.Count - 1)
        rng.Data = ""
        Griglia.Cols(Colonna).StyleNew.BackColor = Color.White
        Griglia.Cols(Colonna).StyleNew.BackgroundImage = Nothing
    End Sub

    Public Sub Flex_AssegnaColore(ByRef Griglia As C1FlexGrid, ByVal Riga As Integer, ByVal Colonna As Integer, ByVal Colore As Color)
        ' The style name comes from both the row and the column number, so each cell gets its
        ' own style.
        Dim stile As CellStyle = Griglia.Styles.Add(Riga.ToString() & StringTable.erp(54527) & Colonna.ToString())
        stile.BackColor = Colore
        Griglia.SetCellStyle(Riga, Colonna, stile)
    End Sub

    Public Sub Flex_AssegnaColore(ByRef Griglia As C1FlexGrid, ByVal Riga1 As Integer, ByVal Colonna1 As Integer, ByVal Riga2 As Integer, ByVal Colonna2 As Integer, ByVal Colore As Color)
        ' The style name joins all four bounds, so each distinct range gets its own style. Errors
        ' while applying it, such as an index beyond the grid, are swallowed, and cells already
        ' styled before the error keep the new colour.
        Dim stile As CellStyle = Griglia.Styles.Add(Riga1.ToString() & StringTable.erp(54527) & Colonna1.ToString() & StringTable.erp(54527) & Riga2.ToString() & StringTable.erp(54527) & Colonna2.ToString())
        stile.BackColor = Colore
        Try
            Dim riga, colonna As Integer
            For riga = Riga1 To Riga2
                For colonna = Colonna1 To Colonna2
                    Griglia.SetCellStyle(riga, colonna, stile)
                Next
            Next
        Catch ex As Exception
        End Try
    End Sub

    Public Sub Flex_AssegnaColore(ByRef Griglia As C1FlexGrid, ByVal Riga1 As Integer, ByVal Colonna1 As Integer, ByVal Riga2 As Integer, ByVal Colonna2 As Integer, ByVal Colore As Color, ByVal ColoreTesto As Color)
        ' This is the range version with a text colour added. Unlike the overload above, it has no
        ' Try block, so an out-of-range index raises to the caller.
        Dim stile As CellStyle = Griglia.Styles.Add(Riga1.ToString() & StringTable.erp(54527) & Colonna1.ToString() & StringTable.erp(54527) & Riga2.ToString() & StringTable.erp(54527) & Colonna2.ToString())
        stile.BackColor = Colore
        stile.ForeColor = ColoreTesto
        Dim riga, colonna As Integer
        For riga = Riga1 To Riga2
            For colonna = Colonna1 To Colonna2
                Griglia.SetCellStyle(riga, colonna, stile)
            Next
        Next
    End Sub

    Public Sub Flex_AssegnaRetino(ByRef Griglia As C1FlexGrid, ByVal Riga As Integer, ByVal Colonna As Integer, ByVal Immagine As Image)
        Griglia.SetCellImage(Riga, Colonna, Immagine)
    End Sub

    Public Function Flex_Get_Immagine(ByRef Griglia As C1FlexGrid, ByVal Riga As Integer, ByVal Colonna As Integer) As Bitmap
        Return CType(Griglia.GetCellImage(Riga, Colonna), Bitmap)
    End Function

    ''' <summary>
    ''' Returns white when the cell has no style of its own or when reading the style fails.
    ''' </summary>
    Public Function Flex_Get_Colore(ByRef Griglia As C1FlexGrid, ByVal Riga As Integer, ByVal Colonna As Integer) As Color
        Dim colore As Color
        Try
            If Griglia.GetCellStyle(Riga, Colonna) Is Nothing Then
                colore = Color.White
            Else
                colore = Griglia.GetCellStyle(Riga, Colonna).BackColor
            End If
        Catch ex As Exception
            colore = Color.White
        End Try
        Return colore
    End Function

    ''' <summary>
    ''' Carries out one editing action on the grid. Aliases in EditAction share numeric values, so
    ''' every alias reaches the same Case. Any runtime error is skipped and execution goes on with
    ''' the next statement.
    ''' </summary>
    Public Sub Flex_Copia_Incolla_Seleziona(ByRef Griglia As C1FlexGrid, ByRef Azione As EditAction, Optional ByRef ConIntestazione As Boolean = False)
        On Error Resume Next
        If Griglia Is Nothing Then Exit Sub
        Dim testo As String
        Dim colonna As Short
        Dim rng As CellRange
        Dim buffer As String = ""
        Dim r, k As Integer
        With Griglia
            Select Case Azione
                Case EditAction.ClearSelection
                    rng = .GetCellRange(.Row, .Col, .RowSel, .ColSel)
                    rng.Data = ""
                Case EditAction.ClearAll
                    rng = .GetCellRange(1, 1, .Rows.Count - 1, .Cols.Count - 1)
                    rng.Data = ""
                Case EditAction.CopySelection
                    ' With headers, one line is built from row 0 for every column from 1 onward,
                    ' whatever the selection. It uses a cell separator between titles and a line
                    ' terminator after the last one, and the selection's own Clip text is then
                    ' appended.
                    If ConIntestazione Then
                        testo = ""
                        My.Computer.Clipboard.Clear()
                        For colonna = 1 To .Cols.Count - 1
                            If colonna <> .Cols.Count - 1 Then
                                testo = testo & Replace(CStr(Griglia(0, colonna)), StringTable.erp(54405), StringTable.erp(54463)) & StringTable.erp(53845)
                            Else
                                testo = testo & Replace(CStr(Griglia(0, colonna)), StringTable.erp(54405), StringTable.erp(54463)) & StringTable.erp(54405)
                            End If
                        Next
                        My.Computer.Clipboard.SetText(testo & Griglia.Selection.Clip)
                    Else
                        My.Computer.Clipboard.Clear()
                        ' Without headers, the text is built cell by cell over the selection. Each
                        ' cell is followed by the separator and each row by the terminator, so
                        ' every line also ends with one separator.
                        For r = .Row To Griglia.RowSel
                            For k = .Col To .ColSel
                                buffer = buffer & Griglia(r, k) & StringTable.erp(53845)
                            Next
                            buffer += StringTable.erp(54405)
                        Next
                        ' Passing False means the text is not kept on the clipboard after the
                        ' application exits.
                        Clipboard.SetDataObject(buffer, False)
                    End If
                Case EditAction.CutSelection
                    Griglia.Cut()
                Case EditAction.PasteSelection
                    Griglia.Paste()
                Case EditAction.SelectAll
                    rng = .GetCellRange(1, 1, .Rows.Count - 1, .Cols.Count - 1)
                    .Select(rng)
            End Select
        End With
    End Sub

    ''' <summary>
    ''' The first six values are the actions the dispatcher handles. The remaining names are aliases
    ''' that resolve to those same values.
    ''' </summary>
    Public Enum EditAction As Integer
        ClearSelection = 0
        ClearAll = 1
        CopySelection = 2
        PasteSelection = 3
        SelectAll = 4
        CutSelection = 5
        ' Names the callers use for the same actions.
        Cancella = ClearSelection
        CancellaTutto = ClearAll
        inizio = ClearAll
        ColSlct = ClearAll
        Copia = CopySelection
        Copy = CopySelection
        CopySlct = CopySelection
        Copia_Colonne = CopySelection
        FlexCopiaSeleziona = CopySelection
        hd_copia = CopySelection
        tCOPIA = CopySelection
        Incolla = PasteSelection
        PasteSlct = PasteSelection
        Incolla_Colonne = PasteSelection
        hd_incollatutto = PasteSelection
        AllSlct = SelectAll
    End Enum

End Module
