' Stands in for TX Text Control's tables (TableCollection, Table, TableCell, TableCellFormat and the row, column and cell
' collections). A table is shown in the RichTextBox as plain text rows in a monospaced font, one line per row, its cells
' padded into columns and, when it has borders or grid lines, framed with | and +---+ rules. Cell changes are drawn
' together once the caller is done (or as soon as the document is read).
Namespace TXTextControl

    Public Class TableCollection
        Implements IEnumerable(Of Table)
        Private ReadOnly _part As TextPart
        Friend ReadOnly List As New List(Of Table)

        Friend Sub New(part As TextPart)
            _part = part
        End Sub

        ' TX shows grid lines where tables have no borders; here they frame the cells as borders do.
        Public Property GridLines As Boolean

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property

        ' A table cannot be put inside another.
        Public ReadOnly Property CanAdd As Boolean
            Get
                _part.Flush()
                Return TableAt(_part.Box.SelectionStart) Is Nothing
            End Get
        End Property

        Public Function Add(rows As Integer, columns As Integer) As Boolean
            Return Add(rows, columns, 0)
        End Function

        ' Puts the table in its own paragraphs at the input position and leaves the input position after it.
        Public Function Add(rows As Integer, columns As Integer, id As Integer) As Boolean
            If rows < 1 OrElse columns < 1 OrElse Not CanAdd Then Return False
            Dim b = _part.Box, pos = b.SelectionStart
            If pos > 0 AndAlso b.Text(pos - 1) <> vbLf Then pos += _part.Replace(pos, 0, vbLf)
            _part.Replace(pos, 0, vbLf)
            Dim t As New Table(_part, id, rows, columns) With {.Start = pos}
            List.Add(t)
            t.Render()
            b.Select(t.Start + t.Rendered.Length + 1, 0)
            Return True
        End Function

        ' Id 0 is the table at the input position, or else the last one added.
        Public Function GetItem(id As Integer) As Table
            If id = 0 Then
                _part.Flush(True)
                Return If(TableAt(_part.Box.SelectionStart), List.LastOrDefault())
            End If
            Return List.FirstOrDefault(Function(t) t.ID = id)
        End Function

        Friend Function TableAt(pos As Integer) As Table
            Return List.FirstOrDefault(Function(t) t.Start >= 0 AndAlso pos > t.Start AndAlso pos <= t.Start + t.Rendered.Length)
        End Function

        Friend Function CellAt(pos As Integer) As TableCell
            Dim t = TableAt(pos)
            If t Is Nothing Then Return Nothing
            Return t.Cells.FirstOrDefault(Function(c) pos - t.Start >= c.Offset AndAlso pos - t.Start <= c.Offset + c.Span)
        End Function

        Public Function GetEnumerator() As IEnumerator(Of Table) Implements IEnumerable(Of Table).GetEnumerator
            Return List.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class Table
        Friend ReadOnly Part As TextPart
        Private ReadOnly _grid(,) As TableCell
        Friend Start As Integer              ' position of its first character; -1 once its text was edited away
        Friend Rendered As String = ""       ' the text it shows now
        Friend Dirty, LayoutDirty As Boolean

        Friend Sub New(part As TextPart, id As Integer, rows As Integer, columns As Integer)
            Me.Part = part
            Me.ID = id
            ReDim _grid(rows - 1, columns - 1)
            For r = 0 To rows - 1
                For c = 0 To columns - 1
                    _grid(r, c) = New TableCell(Me, r + 1, c + 1)
                Next
            Next
            Cells = New TableCellCollection(_grid)
            Me.Rows = New TableRowCollection(rows)
            Me.Columns = New TableColumnCollection(columns)
        End Sub

        Public ReadOnly Property ID As Integer
        Public ReadOnly Property Cells As TableCellCollection
        Public ReadOnly Property Rows As TableRowCollection
        Public ReadOnly Property Columns As TableColumnCollection

        Friend ReadOnly Property Bordered As Boolean
            Get
                Return Part.Tables.GridLines OrElse Cells.Any(Function(c) c.CellFormat.LeftBorderWidth > 0 OrElse c.CellFormat.RightBorderWidth > 0)
            End Get
        End Property

        ' layout: the cells' places change too (text, borders), not only how they look (alignment, colour).
        Friend Sub Invalidate(Optional layout As Boolean = True)
            Dirty = True
            LayoutDirty = LayoutDirty OrElse layout
            Part.ScheduleFlush()
        End Sub

        ' Builds the rows as text and notes where each cell's column begins (alignment pads within it).
        Private Function Build() As String
            Dim rows = _grid.GetLength(0), cols = _grid.GetLength(1)
            Dim w(cols - 1) As Integer
            For c = 0 To cols - 1
                w(c) = 1
                For r = 0 To rows - 1
                    w(c) = Math.Max(w(c), _grid(r, c).Shown.Length)
                Next
            Next
            Dim bar = If(Bordered, "|", " ")
            Dim rule = "+" & String.Join("+", w.Select(Function(x) New String("-"c, x + 2))) & "+"
            Dim sb As New System.Text.StringBuilder
            For r = 0 To rows - 1
                Dim ruleAbove = Enumerable.Range(0, cols).Any(Function(c) _grid(r, c).CellFormat.TopBorderWidth > 0 OrElse
                                                              (r > 0 AndAlso _grid(r - 1, c).CellFormat.BottomBorderWidth > 0))
                If ruleAbove Then sb.Append(rule).Append(vbLf)
                sb.Append(bar)
                For c = 0 To cols - 1
                    Dim cell = _grid(r, c), s = cell.Shown, pad = w(c) - s.Length
                    Dim left = If(cell.Alignment = HorizontalAlignment.Right, pad, If(cell.Alignment = HorizontalAlignment.Center, pad \ 2, 0))
                    sb.Append(" "c)
                    cell.Offset = sb.Length
                    cell.Span = w(c)
                    sb.Append(" "c, left).Append(s).Append(" "c, pad - left).Append(" "c).Append(bar)
                Next
                If r < rows - 1 Then sb.Append(vbLf)
            Next
            If Enumerable.Range(0, cols).Any(Function(c) _grid(rows - 1, c).CellFormat.BottomBorderWidth > 0) Then sb.Append(vbLf).Append(rule)
            Return sb.ToString()
        End Function

        ' Replaces the text the table shows with its current rows, keeping the input position where it was.
        Friend Sub Render()
            Dirty = False
            LayoutDirty = False
            Dim b = Part.Box
            Part.Sync()
            If Start < 0 Then Return
            Dim text = Build()
            Dim selStart = b.SelectionStart, selLength = b.SelectionLength, oldEnd = Start + Rendered.Length, s = Start
            Dim n = Part.Replace(Start, Rendered.Length, text)
            Start = s
            Rendered = text
            Part.Format(Sub(x)
                            x.Select(Start, n)
                            x.SelectionFont = New Font(FontFamily.GenericMonospace, b.Font.SizeInPoints)
                            If x.SelectionAlignment <> System.Windows.Forms.HorizontalAlignment.Left Then x.SelectionAlignment = System.Windows.Forms.HorizontalAlignment.Left
                            x.SelectionBackColor = b.BackColor
                            For Each c In Cells.Where(Function(y) Not y.CellFormat.BackColor.IsEmpty)
                                x.Select(Start + c.Offset, c.Span)
                                x.SelectionBackColor = c.CellFormat.BackColor
                            Next
                        End Sub)
            If selStart >= oldEnd Then selStart += n - (oldEnd - Start)
            b.Select(Math.Min(selStart, b.TextLength), selLength)
        End Sub

        ' The table as a WordprocessingML table, for saving.
        Friend Function ToDocx(w As XNamespace) As XElement
            ' Because Bordered counts GridLines, a table with grid lines switched on is saved here
            ' with single borders, whereas in TX Text Control grid lines only show on screen and
            ' are not part of the saved document; cell background colours and alignment are also
            ' left out of the .docx here, though TX Text Control's WordprocessingML export keeps
            ' them.
            Dim line = If(Bordered OrElse Cells.Any(Function(c) c.CellFormat.TopBorderWidth > 0 OrElse c.CellFormat.BottomBorderWidth > 0), "single", "nil")
            Return New XElement(w + "tbl",
                New XElement(w + "tblPr", New XElement(w + "tblBorders",
                    From side In {"top", "left", "bottom", "right", "insideH", "insideV"}
                    Select New XElement(w + side, New XAttribute(w + "val", line), New XAttribute(w + "sz", 4)))),
                New XElement(w + "tblGrid", From c In Enumerable.Range(0, Columns.Count) Select New XElement(w + "gridCol", New XAttribute(w + "w", 9000 \ Columns.Count))),
                From r In Enumerable.Range(0, Rows.Count) Select New XElement(w + "tr",
                    From c In Enumerable.Range(0, Columns.Count) Select New XElement(w + "tc",
                        New XElement(w + "p", New XElement(w + "r", New XElement(w + "t", New XAttribute(XNamespace.Xml + "space", "preserve"), _grid(r, c).Shown))))))
        End Function
    End Class

    Public Class TableCell
        Private _text As String = ""
        Friend Offset, Span As Integer
        Friend Alignment As HorizontalAlignment = HorizontalAlignment.Left

        Friend Sub New(table As Table, row As Integer, column As Integer)
            Me.Table = table
            Me.Row = row
            Me.Column = column
            CellFormat = New TableCellFormat(table)
        End Sub

        Friend ReadOnly Property Table As Table
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Public ReadOnly Property CellFormat As TableCellFormat

        Public Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = If(value, "")
                Table.Invalidate()
            End Set
        End Property

        Friend ReadOnly Property Shown As String
            Get
                Return _text.Replace(vbCrLf, " ").Replace(vbCr, " ").Replace(vbLf, " ").Replace(vbTab, " ")
            End Get
        End Property

        ' 1-based position of the cell's first character, as in TX.
        Public ReadOnly Property Start As Integer
            Get
                Table.Part.Flush(True)
                Return Table.Start + Offset + 1
            End Get
        End Property
    End Class

    Public Class TableCellFormat
        Private ReadOnly _table As Table
        Private _back As Color
        Private _top, _bottom, _left, _right As Integer

        Friend Sub New(table As Table)
            _table = table
        End Sub

        Private Sub Changed(ByRef field As Integer, value As Integer)
            field = value
            _table.Invalidate()
        End Sub

        Public Property BackColor As Color
            Get
                Return _back
            End Get
            Set(value As Color)
                _back = value
                _table.Invalidate(False)
            End Set
        End Property

        Public Property TopBorderWidth As Integer
            Get
                Return _top
            End Get
            Set(value As Integer)
                Changed(_top, value)
            End Set
        End Property

        Public Property BottomBorderWidth As Integer
            Get
                Return _bottom
            End Get
            Set(value As Integer)
                Changed(_bottom, value)
            End Set
        End Property

        Public Property LeftBorderWidth As Integer
            Get
                Return _left
            End Get
            Set(value As Integer)
                Changed(_left, value)
            End Set
        End Property

        Public Property RightBorderWidth As Integer
            Get
                Return _right
            End Get
            Set(value As Integer)
                Changed(_right, value)
            End Set
        End Property
    End Class

    Public Class TableCellCollection
        Implements IEnumerable(Of TableCell)
        Private ReadOnly _grid(,) As TableCell

        Friend Sub New(cells(,) As TableCell)
            _grid = cells
        End Sub

        ' Row and column are 1-based.
        Public Function GetItem(row As Integer, column As Integer) As TableCell
            Return _grid(row - 1, column - 1)
        End Function

        Public Function GetEnumerator() As IEnumerator(Of TableCell) Implements IEnumerable(Of TableCell).GetEnumerator
            Return _grid.Cast(Of TableCell)().GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    ''' <summary>
    ''' Only the number of rows is given here; TX Text Control's row collection also holds the rows
    ''' themselves and lets them be added and removed.
    ''' </summary>
    Public Class TableRowCollection
        Friend Sub New(count As Integer)
            Me.Count = count
        End Sub
        Public ReadOnly Property Count As Integer
    End Class

    ''' <summary>
    ''' As with the rows, only the count exists here, while TX Text Control's column collection
    ''' holds the columns and lets them be added and removed.
    ''' </summary>
    Public Class TableColumnCollection
        Friend Sub New(count As Integer)
            Me.Count = count
        End Sub
        Public ReadOnly Property Count As Integer
    End Class

End Namespace
