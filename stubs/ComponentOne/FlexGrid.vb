' Stand-in for ComponentOne FlexGrid (C1.Win.FlexGrid.C1FlexGrid): an owner-drawn grid on a plain Control. It holds
' rows and columns (the first Rows.Fixed and Cols.Fixed of them are the grey header cells, ordinary cells for Item and
' GetData), cell data, styles, images and check boxes; draws the visible cells with GDI+, scrolls, selects with mouse
' and keys, and edits a cell in a TextBox, or in a ComboBox where the column has a ComboList or DataMap (Editor gives
' it while SetupEditor runs). Text is the current cell's text, as in C1. ColumnInfo sets the column count, the fixed
' columns and the widths it carries; StyleInfo is kept, not read.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Text.RegularExpressions
Imports C1.Win.FlexGrid.Util.BaseControls

Namespace C1.Win.FlexGrid

    Public Class C1FlexGrid
        Inherits Control
        Implements ISupportInitialize

        Public Event AfterEdit As RowColEventHandler
        Public Event CellButtonClick As RowColEventHandler
        Public Event ComboCloseUp As RowColEventHandler
        Public Event SetupEditor As RowColEventHandler

        Private Structure Span
            Public Index, Pos, Size As Integer
        End Structure

        Private Const ButtonWidth As Integer = 16

        Private ReadOnly _rows As RowCollection
        Private ReadOnly _cols As ColumnCollection
        Private ReadOnly _styles As CellStyleCollection
        Private ReadOnly _vBar As New VScrollBar()
        Private ReadOnly _hBar As New HScrollBar()
        Private _row As Integer = 1, _col As Integer = 1, _rowSel As Integer = 1, _colSel As Integer = 1
        Private _mouseRow As Integer = -1, _mouseCol As Integer = -1
        Private _topRow As Integer = 1, _leftCol As Integer = 1, _maxTop As Integer = 1, _maxLeft As Integer = 1
        Private _initializing, _selecting, _syncing As Boolean
        Private _editor As Control
        Private _editRow, _editCol As Integer
        Private _borderStyle As BorderStyleEnum = BorderStyleEnum.FixedSingle
        Private _columnInfo As String = ""
        Private _dropMode As DropModeEnum

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.ResizeRedraw Or ControlStyles.Selectable, True)
            _rows = New RowCollection(Me)
            _cols = New ColumnCollection(Me)
            _styles = New CellStyleCollection(Me)
            _initializing = True
            _rows.Count = 50
            _cols.Count = 10
            _initializing = False
            BackColor = SystemColors.Window
            _vBar.Visible = False
            _hBar.Visible = False
            AddHandler _vBar.ValueChanged, AddressOf ScrollBarMoved
            AddHandler _hBar.ValueChanged, AddressOf ScrollBarMoved
            Controls.Add(_vBar)
            Controls.Add(_hBar)
        End Sub

#Region "Properties"

        Public ReadOnly Property Rows As RowCollection
            Get
                Return _rows
            End Get
        End Property

        Public ReadOnly Property Cols As ColumnCollection
            Get
                Return _cols
            End Get
        End Property

        Public ReadOnly Property Styles As CellStyleCollection
            Get
                Return _styles
            End Get
        End Property

        Public ReadOnly Property Tree As New GridTree()

        Public Property AllowEditing As Boolean = True
        ''' <summary>
        ''' AllowDragging, AllowResizing, AllowSorting and AutoResize are only stored in this stub;
        ''' in C1 they let the user drag and resize rows and columns and sort by clicking a header.
        ''' </summary>
        Public Property AllowDragging As AllowDraggingEnum
        Public Property AllowResizing As AllowResizingEnum
        Public Property AllowSorting As AllowSortingEnum
        Public Property AutoResize As Boolean
        ''' <summary>An edit that leaves the cell empty stores Nothing instead of "".</summary>
        Public Property EmptyAsNull As Boolean
        ''' <summary>First character between columns, second between rows (Clip, Cut, Paste).</summary>
        Public Property ClipSeparators As String = vbTab & vbCr
        Public Property StyleInfo As String

        Public Property ExtendLastCol As Boolean
            Get
                Return _extendLastCol
            End Get
            Set(value As Boolean)
                _extendLastCol = value
                LayoutChanged()
            End Set
        End Property
        Private _extendLastCol As Boolean

        Public Property ShowButtons As ShowButtonsEnum
            Get
                Return _showButtons
            End Get
            Set(value As ShowButtonsEnum)
                _showButtons = value
                Invalidate()
            End Set
        End Property
        Private _showButtons As ShowButtonsEnum

        ''' <summary>Manual lets the form's DragEnter/DragDrop handlers take drops; MouseRow/MouseCol follow the drag.</summary>
        Public Property DropMode As DropModeEnum
            Get
                Return _dropMode
            End Get
            Set(value As DropModeEnum)
                _dropMode = value
                AllowDrop = value <> DropModeEnum.None
            End Set
        End Property

        Public Property BorderStyle As BorderStyleEnum
            Get
                Return _borderStyle
            End Get
            Set(value As BorderStyleEnum)
                _borderStyle = value
                LayoutChanged()
            End Set
        End Property

        ''' <summary>C1's column layout string: "count,fixed,...", then optionally "Columns:0{Width:139;...}...".</summary>
        Public Property ColumnInfo As String
            Get
                Return _columnInfo
            End Get
            Set(value As String)
                _columnInfo = value
                If value Is Nothing Then Return
                Dim parts() As String = value.Split(","c)
                Dim n, f, w As Integer
                If parts.Length < 2 OrElse Not Integer.TryParse(parts(0), n) OrElse Not Integer.TryParse(parts(1), f) Then Return
                _cols.Count = n
                _cols.Fixed = f
                Dim at As Integer = value.IndexOf("Columns:", StringComparison.Ordinal)
                If at < 0 Then Return
                If parts.Length > 5 AndAlso Integer.TryParse(parts(5), w) AndAlso w > 0 Then _cols.DefaultSize = w
                For Each m As Match In Regex.Matches(value.Substring(at), "(\d+)\{[^}]*?Width:(\d+)")
                    Dim c As Integer = CInt(m.Groups(1).Value)
                    If c < _cols.Count Then _cols(c).Width = CInt(m.Groups(2).Value)
                Next
            End Set
        End Property

        ''' <summary>The in-cell editor while a cell is edited (a ComboBox for list columns), otherwise Nothing.</summary>
        <Browsable(False)>
        Public ReadOnly Property Editor As Control
            Get
                Return _editor
            End Get
        End Property

        ''' <summary>The current cell's text; setting it sets the current cell's data.</summary>
        <Browsable(False)>
        Public Overrides Property Text As String
            Get
                If _rows Is Nothing OrElse Not IsCell(_row, _col) Then Return ""
                Return GetDataDisplay(_row, _col)
            End Get
            Set(value As String)
                If _rows Is Nothing OrElse Not IsCell(_row, _col) Then Return
                SetData(_row, _col, value)
            End Set
        End Property

        ''' <summary>The cursor's row (-1 for none). Setting it also sets RowSel; it does not scroll (Select does).</summary>
        <Browsable(False)>
        Public Property Row As Integer
            Get
                Return _row
            End Get
            Set(value As Integer)
                SetCursor(value, _col, value, _col, False)
            End Set
        End Property

        <Browsable(False)>
        Public Property Col As Integer
            Get
                Return _col
            End Get
            Set(value As Integer)
                SetCursor(_row, value, _row, value, False)
            End Set
        End Property

        ''' <summary>The other corner of the selection; the cursor (Row, Col) is one corner.</summary>
        <Browsable(False)>
        Public Property RowSel As Integer
            Get
                Return _rowSel
            End Get
            Set(value As Integer)
                CheckIndex(value, 0, True)
                _rowSel = value
                Invalidate()
            End Set
        End Property

        <Browsable(False)>
        Public Property ColSel As Integer
            Get
                Return _colSel
            End Get
            Set(value As Integer)
                CheckIndex(0, value, True)
                _colSel = value
                Invalidate()
            End Set
        End Property

        ''' <summary>The cell under the mouse (or under a drag), -1 outside the cells.</summary>
        <Browsable(False)>
        Public ReadOnly Property MouseRow As Integer
            Get
                Return _mouseRow
            End Get
        End Property

        <Browsable(False)>
        Public ReadOnly Property MouseCol As Integer
            Get
                Return _mouseCol
            End Get
        End Property

        ''' <summary>The first scrollable row shown.</summary>
        <Browsable(False)>
        Public Property TopRow As Integer
            Get
                Return _topRow
            End Get
            Set(value As Integer)
                SetTopRow(value)
            End Set
        End Property

        <Browsable(False)>
        Public ReadOnly Property Selection As CellRange
            Get
                Return New CellRange(Me, Math.Min(_row, _rowSel), Math.Min(_col, _colSel), Math.Max(_row, _rowSel), Math.Max(_col, _colSel))
            End Get
        End Property

        Friend ReadOnly Property ClipColSeparator As String
            Get
                Return If(String.IsNullOrEmpty(ClipSeparators), vbTab, ClipSeparators.Substring(0, 1))
            End Get
        End Property

        Friend ReadOnly Property ClipRowSeparator As String
            Get
                Return If(ClipSeparators Is Nothing OrElse ClipSeparators.Length < 2, vbCr, ClipSeparators.Substring(1, 1))
            End Get
        End Property

#End Region

#Region "Cells"

        Default Public Property Item(row As Integer, col As Integer) As Object
            Get
                Return GetData(row, col)
            End Get
            Set(value As Object)
                SetData(row, col, value)
            End Set
        End Property

        Public Function GetData(row As Integer, col As Integer) As Object
            Dim cell As GridCell = FindCell(row, col)
            Return If(cell Is Nothing, Nothing, cell.Data)
        End Function

        ''' <summary>
        ''' This stub stores the value exactly as given and always returns True; C1 converts it to
        ''' the column's DataType and returns False when it cannot.
        ''' </summary>
        Public Function SetData(row As Integer, col As Integer, value As Object) As Boolean
            CellAt(row, col).Data = value
            Invalidate()
            Return True
        End Function

        ''' <summary>The text a cell shows: its DataMap value, or its data as text.</summary>
        Friend Function GetDataDisplay(row As Integer, col As Integer) As String
            ' The text is always Convert.ToString of the data or its DataMap value; C1 also
            ' applies the column's Format string when it builds the displayed text.
            Dim data As Object = GetData(row, col)
            If data Is Nothing Then Return ""
            Dim map As IDictionary = _cols.List(col).DataMap
            If map IsNot Nothing Then
                If map.Contains(data) Then Return Convert.ToString(map(data))
                Dim key As String = Convert.ToString(data)
                For Each en As DictionaryEntry In map
                    If Convert.ToString(en.Key) = key Then Return Convert.ToString(en.Value)
                Next
            End If
            Return Convert.ToString(data)
        End Function

        Public Function GetCellRange(row1 As Integer, col1 As Integer, row2 As Integer, col2 As Integer) As CellRange
            Return New CellRange(Me, row1, col1, row2, col2)
        End Function

        ''' <summary>The cell's own style, Nothing when it has none.</summary>
        Public Function GetCellStyle(row As Integer, col As Integer) As CellStyle
            Dim cell As GridCell = FindCell(row, col)
            Return If(cell Is Nothing, Nothing, cell.Style)
        End Function

        Public Sub SetCellStyle(row As Integer, col As Integer, style As CellStyle)
            CellAt(row, col).Style = style
            Invalidate()
        End Sub

        Public Function GetCellImage(row As Integer, col As Integer) As Image
            Dim cell As GridCell = FindCell(row, col)
            Return If(cell Is Nothing, Nothing, cell.Image)
        End Function

        Public Sub SetCellImage(row As Integer, col As Integer, newImage As Image)
            CellAt(row, col).Image = newImage
            Invalidate()
        End Sub

        Public Function GetCellCheck(row As Integer, col As Integer) As CheckEnum
            Dim cell As GridCell = FindCell(row, col)
            Return If(cell Is Nothing, CheckEnum.None, cell.Check)
        End Function

        Public Sub SetCellCheck(row As Integer, col As Integer, check As CheckEnum)
            CellAt(row, col).Check = check
            Invalidate()
        End Sub

        Private Function IsCell(row As Integer, col As Integer) As Boolean
            Return row >= 0 AndAlso col >= 0 AndAlso row < _rows.Count AndAlso col < _cols.Count
        End Function

        ''' <summary>Throws for a cell outside the grid, as C1 does; -1 passes where allowMinus is set (no cursor).</summary>
        Private Sub CheckIndex(row As Integer, col As Integer, Optional allowMinus As Boolean = False)
            Dim low As Integer = If(allowMinus, -1, 0)
            If row < low OrElse row >= _rows.Count Then Throw New ArgumentOutOfRangeException(NameOf(row), row, "Invalid row index.")
            If col < low OrElse col >= _cols.Count Then Throw New ArgumentOutOfRangeException(NameOf(col), col, "Invalid column index.")
        End Sub

        Private Function FindCell(row As Integer, col As Integer) As GridCell
            CheckIndex(row, col)
            Dim cells As Dictionary(Of Integer, GridCell) = _rows.List(row).Cells
            Dim cell As GridCell = Nothing
            If cells IsNot Nothing Then cells.TryGetValue(col, cell)
            Return cell
        End Function

        Private Function CellAt(row As Integer, col As Integer) As GridCell
            Dim cell As GridCell = FindCell(row, col)
            If cell Is Nothing Then
                Dim r As Global.C1.Win.FlexGrid.Row = _rows.List(row)
                If r.Cells Is Nothing Then r.Cells = New Dictionary(Of Integer, GridCell)
                cell = New GridCell()
                r.Cells(col) = cell
            End If
            Return cell
        End Function

        ''' <summary>Columns were removed: their cells go.</summary>
        Friend Sub DropCellsFrom(col As Integer)
            For Each r As Global.C1.Win.FlexGrid.Row In _rows.List
                If r.Cells Is Nothing Then Continue For
                For Each k As Integer In r.Cells.Keys.Where(Function(x) x >= col).ToList()
                    r.Cells.Remove(k)
                Next
            Next
        End Sub

#End Region

#Region "Selection and editing"

        Public Overloads Sub [Select](row As Integer, col As Integer)
            [Select](row, col, row, col)
        End Sub

        Public Overloads Sub [Select](row As Integer, col As Integer, rowSel As Integer, colSel As Integer)
            SetCursor(row, col, rowSel, colSel, True)
        End Sub

        Public Overloads Sub [Select](range As CellRange)
            [Select](range.r1, range.c1, range.r2, range.c2)
        End Sub

        Private Sub SetCursor(row As Integer, col As Integer, rowSel As Integer, colSel As Integer, show As Boolean)
            CheckIndex(row, col, True)
            CheckIndex(rowSel, colSel, True)
            If _editor IsNot Nothing AndAlso (row <> _editRow OrElse col <> _editCol) Then EndEdit(True)
            _row = row : _col = col : _rowSel = rowSel : _colSel = colSel
            If show Then
                ShowCell(rowSel, colSel)
                ShowCell(row, col)
            End If
            Invalidate()
        End Sub

        ''' <summary>Copies the selection's text to the clipboard and empties its cells.</summary>
        Public Sub Cut()
            Dim sel As CellRange = Selection
            If Not IsCell(sel.r1, sel.c1) Then Return
            Clipboard.SetDataObject(sel.Clip, True)
            If AllowEditing Then sel.Data = Nothing
        End Sub

        ''' <summary>Writes the clipboard's text (columns and rows parted by ClipSeparators) from the cursor on.</summary>
        Public Sub Paste()
            If Not AllowEditing OrElse Not IsCell(_row, _col) OrElse Not Clipboard.ContainsText() Then Return
            Dim text As String = Clipboard.GetText().Replace(vbCrLf, ClipRowSeparator)
            If ClipRowSeparator = vbCr Then text = text.Replace(vbLf, vbCr)
            If text.EndsWith(ClipRowSeparator) Then text = text.Substring(0, text.Length - 1)
            Dim lines() As String = text.Split(ClipRowSeparator(0))
            For i = 0 To lines.Length - 1
                Dim r As Integer = _row + i
                If r >= _rows.Count Then Exit For
                Dim fields() As String = lines(i).Split(ClipColSeparator(0))
                For j = 0 To fields.Length - 1
                    If _col + j >= _cols.Count Then Exit For
                    SetData(r, _col + j, fields(j))
                Next
            Next
        End Sub

        ''' <summary>Opens the editor on the current cell.</summary>
        Public Function StartEditing() As Boolean
            Return StartEditing(_row, _col)
        End Function

        ''' <summary>
        ''' The only events an edit raises here are SetupEditor and AfterEdit, so no handler can
        ''' cancel the start of an edit or reject the typed value; C1 raises BeforeEdit and
        ''' ValidateEdit, which can do both.
        ''' </summary>
        Private Function StartEditing(row As Integer, col As Integer) As Boolean
            EndEdit(True)
            If Not AllowEditing OrElse row < _rows.Fixed OrElse col < _cols.Fixed OrElse Not IsCell(row, col) Then Return False
            If GetCellCheck(row, col) <> CheckEnum.None OrElse Not _cols.List(col).Visible Then Return False
            Dim editable As Boolean
            Dim list() As String = EditList(col, editable)
            If list Is Nothing AndAlso ButtonKind(col) = 2 AndAlso Not editable Then Return False
            If row <> _row OrElse col <> _col Then [Select](row, col) Else ShowCell(row, col)
            Dim text As String = GetDataDisplay(row, col)
            If list IsNot Nothing Then
                Dim cb As New EditorComboBox(Me)
                cb.DropDownStyle = If(editable, ComboBoxStyle.DropDown, ComboBoxStyle.DropDownList)
                cb.Items.AddRange(list)
                _editor = cb
            Else
                _editor = New EditorTextBox(Me)
            End If
            _editRow = row : _editCol = col
            _editor.Font = Font
            Dim rc As Rectangle = CellRect(row, col)
            If list Is Nothing AndAlso ButtonKind(col) = 2 Then rc.Width -= ButtonWidth
            _editor.Bounds = rc
            Controls.Add(_editor)
            _editor.BringToFront()
            RaiseEvent SetupEditor(Me, New RowColEventArgs(row, col))
            If _editor Is Nothing Then Return False
            If TypeOf _editor Is ComboBox Then
                Dim cb As ComboBox = DirectCast(_editor, ComboBox)
                Dim i As Integer = cb.FindStringExact(text)
                If i >= 0 Then
                    cb.SelectedIndex = i
                ElseIf cb.DropDownStyle <> ComboBoxStyle.DropDownList Then
                    cb.Text = text
                End If
            Else
                _editor.Text = text
            End If
            _editor.Focus()
            Return True
        End Function

        ''' <summary>Closes the editor; with commit the text goes into the cell (a DataMap value as its key) and
        ''' AfterEdit is raised.</summary>
        Friend Sub EndEdit(commit As Boolean)
            Dim ed As Control = _editor
            If ed Is Nothing Then Return
            _editor = Nothing
            Dim r As Integer = _editRow, c As Integer = _editCol
            If commit AndAlso IsCell(r, c) Then
                Dim value As Object = ed.Text
                Dim map As IDictionary = _cols.List(c).DataMap
                Dim mapped As Boolean = False
                If map IsNot Nothing Then
                    For Each en As DictionaryEntry In map
                        If Convert.ToString(en.Value) = ed.Text Then value = en.Key : mapped = True : Exit For
                    Next
                End If
                If Not mapped AndAlso EmptyAsNull AndAlso ed.Text = "" Then value = Nothing
                SetData(r, c, value)
            End If
            Dim hadFocus As Boolean = ed.ContainsFocus
            Controls.Remove(ed)
            ed.Dispose()
            If hadFocus AndAlso CanFocus Then Focus()
            Invalidate()
            If commit AndAlso IsCell(r, c) Then RaiseEvent AfterEdit(Me, New RowColEventArgs(r, c))
        End Sub

        ''' <summary>Ends the edit from the editor's own events, once they have returned.</summary>
        Private Sub EndEditLater(ed As Control, commit As Boolean, Optional moveDown As Boolean = False)
            If Not IsHandleCreated Then
                If _editor Is ed Then EndEdit(commit)
                Return
            End If
            BeginInvoke(New Action(Sub()
                                       If _editor IsNot ed Then Return
                                       EndEdit(commit)
                                       If moveDown Then MoveCursor(1, 0, False)
                                   End Sub))
        End Sub

        Private Sub EditorComboClosed(cb As ComboBox)
            If _editor IsNot cb Then Return
            RaiseEvent ComboCloseUp(Me, New RowColEventArgs(_editRow, _editCol))
            EndEditLater(cb, True)
        End Sub

        ''' <summary>The editor's list: the DataMap's values, or the ComboList's items ("|" first: the user may type).
        ''' Nothing when the column edits as text.</summary>
        Private Function EditList(col As Integer, ByRef editable As Boolean) As String()
            Dim column As Column = _cols.List(col)
            editable = False
            If column.DataMap IsNot Nothing Then
                Dim items As New List(Of String)
                For Each en As DictionaryEntry In column.DataMap
                    items.Add(Convert.ToString(en.Value))
                Next
                Return items.ToArray()
            End If
            Dim list As String = column.ComboList
            If String.IsNullOrEmpty(list) Then Return Nothing
            editable = list.StartsWith("|")
            If ButtonKind(col) = 2 Then Return Nothing
            Return list.Substring(If(editable, 1, 0)).Split("|"c)
        End Function

        ''' <summary>0 no cell button, 1 drop-down arrow, 2 ellipsis ("..." or "|...").</summary>
        Private Function ButtonKind(col As Integer) As Integer
            Dim column As Column = _cols.List(col)
            If column.DataMap IsNot Nothing Then Return 1
            If String.IsNullOrEmpty(column.ComboList) Then Return 0
            Return If(column.ComboList = "..." OrElse column.ComboList = "|...", 2, 1)
        End Function

        Private Function ShowsButton(row As Integer, col As Integer) As Boolean
            If row < _rows.Fixed OrElse col < _cols.Fixed OrElse ButtonKind(col) = 0 Then Return False
            ' Any value other than Always shows the button on the cursor cell, whether or not it
            ' is being edited; in C1, WhenEditing shows the button only while the editor is open.
            Return _showButtons = ShowButtonsEnum.Always OrElse (row = _row AndAlso col = _col)
        End Function

        Private Sub MoveCursor(dRow As Integer, dCol As Integer, extend As Boolean)
            If _rows.Count <= _rows.Fixed OrElse _cols.Count <= _cols.Fixed Then Return
            ' The row moves by dRow without skipping rows whose Visible is False, so the cursor
            ' can land on a hidden row; C1 passes over hidden rows, just as this code passes over
            ' hidden columns.
            Dim r As Integer = If(extend, _rowSel, _row) + dRow
            Dim c As Integer = If(extend, _colSel, _col)
            Dim stepCol As Integer = Math.Sign(dCol)
            For i = 1 To Math.Abs(dCol)
                Dim n As Integer = c + stepCol
                Do While n >= _cols.Fixed AndAlso n < _cols.Count AndAlso Not _cols.List(n).Visible
                    n += stepCol
                Loop
                If n >= _cols.Fixed AndAlso n < _cols.Count Then c = n
            Next
            r = Math.Max(_rows.Fixed, Math.Min(_rows.Count - 1, r))
            c = Math.Max(_cols.Fixed, Math.Min(_cols.Count - 1, c))
            If extend Then
                _rowSel = r : _colSel = c
                ShowCell(r, c)
                Invalidate()
            Else
                [Select](r, c)
            End If
        End Sub

#End Region

#Region "Layout and scrolling"

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _initializing = False
            LayoutChanged()
        End Sub

        ''' <summary>Rows or columns were added or removed: the cursor stays inside the grid.</summary>
        Friend Sub CountsChanged()
            If _rows Is Nothing OrElse _cols Is Nothing Then Return
            _row = FitIndex(_row, _rows) : _rowSel = FitIndex(_rowSel, _rows)
            _col = FitIndex(_col, _cols) : _colSel = FitIndex(_colSel, _cols)
            If _editor IsNot Nothing AndAlso Not IsCell(_editRow, _editCol) Then EndEdit(False)
            LayoutChanged()
        End Sub

        Private Shared Function FitIndex(i As Integer, rows As RowCollection) As Integer
            If rows.Count <= rows.Fixed Then Return -1
            Return Math.Max(rows.Fixed, Math.Min(rows.Count - 1, If(i < 0, rows.Fixed, i)))
        End Function

        Private Shared Function FitIndex(i As Integer, cols As ColumnCollection) As Integer
            If cols.Count <= cols.Fixed Then Return -1
            Return Math.Max(cols.Fixed, Math.Min(cols.Count - 1, If(i < 0, cols.Fixed, i)))
        End Function

        Friend Sub LayoutChanged()
            If _initializing OrElse _rows Is Nothing OrElse _cols Is Nothing Then Return
            UpdateScrollBars()
            Invalidate()
        End Sub

        Protected Overrides Sub OnSizeChanged(e As EventArgs)
            MyBase.OnSizeChanged(e)
            LayoutChanged()
        End Sub

        Private Function BorderWidth() As Integer
            Select Case _borderStyle
                Case BorderStyleEnum.None : Return 0
                Case BorderStyleEnum.Fixed3D : Return 2
                Case Else : Return 1
            End Select
        End Function

        Friend Function RowHeight(r As Integer) As Integer
            Dim h As Integer = _rows.List(r).Height
            If Not _rows.List(r).Visible Then Return 0
            Return If(h < 0, _rows.DefaultSize, h)
        End Function

        Friend Function ColWidth(c As Integer) As Integer
            Dim column As Column = _cols.List(c)
            If Not column.Visible Then Return 0
            Return If(column.Width < 0, _cols.DefaultSize, column.Width)
        End Function

        ''' <summary>The cell area: inside the border, left of and above the scroll bars.</summary>
        Private Function CellArea() As Rectangle
            Dim b As Integer = BorderWidth()
            Dim w As Integer = ClientSize.Width - 2 * b - If(_vBar.Visible, _vBar.Width, 0)
            Dim h As Integer = ClientSize.Height - 2 * b - If(_hBar.Visible, _hBar.Height, 0)
            Return New Rectangle(b, b, Math.Max(0, w), Math.Max(0, h))
        End Function

        Private Function FixedHeight() As Integer
            Dim h As Integer = 0
            For r = 0 To Math.Min(_rows.Fixed, _rows.Count) - 1
                h += RowHeight(r)
            Next
            Return h
        End Function

        Private Function FixedWidth() As Integer
            Dim w As Integer = 0
            For c = 0 To Math.Min(_cols.Fixed, _cols.Count) - 1
                w += ColWidth(c)
            Next
            Return w
        End Function

        ''' <summary>The first scrollable index from which the rest fits into the given length.</summary>
        Private Shared Function LastStart(count As Integer, first As Integer, avail As Integer, size As Func(Of Integer, Integer)) As Integer
            Dim total As Integer = 0
            Dim i As Integer = count - 1
            Do While i >= first
                total += size(i)
                If total > avail Then Exit Do
                i -= 1
            Loop
            Return Math.Max(first, Math.Min(count - 1, i + 1))
        End Function

        Private Sub UpdateScrollBars()
            If _syncing Then Return
            Dim b As Integer = BorderWidth()
            Dim areaW As Integer = ClientSize.Width - 2 * b, areaH As Integer = ClientSize.Height - 2 * b
            Dim totalW As Integer = 0, totalH As Integer = 0
            For c = 0 To _cols.Count - 1
                totalW += ColWidth(c)
            Next
            For r = 0 To _rows.Count - 1
                totalH += RowHeight(r)
            Next
            Dim sbW As Integer = SystemInformation.VerticalScrollBarWidth, sbH As Integer = SystemInformation.HorizontalScrollBarHeight
            Dim needV As Boolean = totalH > areaH
            Dim needH As Boolean = totalW > areaW - If(needV, sbW, 0)
            If needH AndAlso Not needV Then needV = totalH > areaH - sbH
            Dim viewH As Integer = areaH - If(needH, sbH, 0) - FixedHeight()
            Dim viewW As Integer = areaW - If(needV, sbW, 0) - FixedWidth()
            _maxTop = If(needV, LastStart(_rows.Count, _rows.Fixed, viewH, AddressOf RowHeight), _rows.Fixed)
            _maxLeft = If(needH, LastStart(_cols.Count, _cols.Fixed, viewW, AddressOf ColWidth), _cols.Fixed)
            _topRow = Math.Max(_rows.Fixed, Math.Min(_maxTop, _topRow))
            _leftCol = Math.Max(_cols.Fixed, Math.Min(_maxLeft, _leftCol))
            _syncing = True
            Try
                SetBar(_vBar, needV, _topRow - _rows.Fixed, _maxTop - _rows.Fixed, _rows.Count - _maxTop)
                SetBar(_hBar, needH, _leftCol - _cols.Fixed, _maxLeft - _cols.Fixed, _cols.Count - _maxLeft)
                If needV Then _vBar.SetBounds(ClientSize.Width - b - sbW, b, sbW, Math.Max(0, areaH - If(needH, sbH, 0)))
                If needH Then _hBar.SetBounds(b, ClientSize.Height - b - sbH, Math.Max(0, areaW - If(needV, sbW, 0)), sbH)
            Finally
                _syncing = False
            End Try
        End Sub

        Private Shared Sub SetBar(bar As ScrollBar, needed As Boolean, value As Integer, maxValue As Integer, page As Integer)
            bar.Visible = needed
            If Not needed Then Return
            page = Math.Max(1, page)
            bar.Minimum = 0
            bar.Maximum = Math.Max(0, maxValue) + page - 1
            bar.LargeChange = page
            bar.SmallChange = 1
            bar.Value = Math.Max(0, Math.Min(maxValue, value))
        End Sub

        Private Sub ScrollBarMoved(sender As Object, e As EventArgs)
            If _syncing Then Return
            EndEdit(True)
            _topRow = _rows.Fixed + _vBar.Value
            _leftCol = _cols.Fixed + _hBar.Value
            Invalidate()
        End Sub

        Private Sub SetTopRow(value As Integer)
            _topRow = Math.Max(_rows.Fixed, Math.Min(_maxTop, value))
            If _vBar.Visible Then
                _syncing = True
                _vBar.Value = Math.Max(0, Math.Min(_vBar.Maximum, _topRow - _rows.Fixed))
                _syncing = False
            End If
            Invalidate()
        End Sub

        Private Sub SetLeftCol(value As Integer)
            _leftCol = Math.Max(_cols.Fixed, Math.Min(_maxLeft, value))
            If _hBar.Visible Then
                _syncing = True
                _hBar.Value = Math.Max(0, Math.Min(_hBar.Maximum, _leftCol - _cols.Fixed))
                _syncing = False
            End If
            Invalidate()
        End Sub

        ''' <summary>Scrolls so that the cell is in view.</summary>
        Private Sub ShowCell(row As Integer, col As Integer)
            If _initializing Then Return
            Dim area As Rectangle = CellArea()
            If row >= _rows.Fixed AndAlso row < _rows.Count Then
                If row < _topRow Then
                    SetTopRow(row)
                Else
                    Dim first As Integer = LastStart(row + 1, _rows.Fixed, area.Height - FixedHeight(), AddressOf RowHeight)
                    If _topRow < first Then SetTopRow(first)
                End If
            End If
            If col >= _cols.Fixed AndAlso col < _cols.Count Then
                If col < _leftCol Then
                    SetLeftCol(col)
                Else
                    Dim first As Integer = LastStart(col + 1, _cols.Fixed, area.Width - FixedWidth(), AddressOf ColWidth)
                    If _leftCol < first Then SetLeftCol(first)
                End If
            End If
        End Sub

        ''' <summary>The rows (or columns) on screen: the fixed ones, then from the first scrolled one.</summary>
        Private Function RowSpans() As List(Of Span)
            Return Spans(_rows.Count, _rows.Fixed, _topRow, CellArea().Top, CellArea().Bottom, AddressOf RowHeight, False)
        End Function

        Private Function ColSpans() As List(Of Span)
            Return Spans(_cols.Count, _cols.Fixed, _leftCol, CellArea().Left, CellArea().Right, AddressOf ColWidth, _extendLastCol)
        End Function

        Private Shared Function Spans(count As Integer, fixedCount As Integer, first As Integer, start As Integer, limit As Integer,
                                      size As Func(Of Integer, Integer), extendLast As Boolean) As List(Of Span)
            Dim list As New List(Of Span)
            Dim pos As Integer = start
            Dim i As Integer = 0
            Do While i < count AndAlso pos < limit
                If i = fixedCount AndAlso first > i Then i = first
                If i >= count Then Exit Do
                Dim s As Integer = size(i)
                If s > 0 Then
                    list.Add(New Span With {.Index = i, .Pos = pos, .Size = s})
                    pos += s
                End If
                i += 1
            Loop
            If extendLast AndAlso list.Count > 0 AndAlso list(list.Count - 1).Index = count - 1 AndAlso pos < limit Then
                Dim last As Span = list(list.Count - 1)
                last.Size += limit - pos
                list(list.Count - 1) = last
            End If
            Return list
        End Function

        Private Function CellRect(row As Integer, col As Integer) As Rectangle
            Dim rs As Span = RowSpans().FirstOrDefault(Function(s) s.Index = row)
            Dim cs As Span = ColSpans().FirstOrDefault(Function(s) s.Index = col)
            If rs.Size = 0 OrElse cs.Size = 0 Then Return Rectangle.Empty
            Return New Rectangle(cs.Pos, rs.Pos, cs.Size, rs.Size)
        End Function

        ''' <summary>The cell at a point of the control, (-1, -1) outside the cells.</summary>
        Private Function HitCell(pt As Point, ByRef row As Integer, ByRef col As Integer) As Rectangle
            row = -1 : col = -1
            If Not CellArea().Contains(pt) Then Return Rectangle.Empty
            For Each rs As Span In RowSpans()
                If pt.Y >= rs.Pos AndAlso pt.Y < rs.Pos + rs.Size Then
                    For Each cs As Span In ColSpans()
                        If pt.X >= cs.Pos AndAlso pt.X < cs.Pos + cs.Size Then
                            row = rs.Index : col = cs.Index
                            Return New Rectangle(cs.Pos, rs.Pos, cs.Size, rs.Size)
                        End If
                    Next
                End If
            Next
            Return Rectangle.Empty
        End Function

#End Region

#Region "Painting"

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            ' Of the grid's Styles, only the back colour of EmptyArea is read. Cell, header,
            ' selection and cursor colours come from system colours, a fixed grid-line colour and
            ' the cell, row and column styles. In C1 they come from named styles such as Normal,
            ' Fixed, Highlight and Focus.
            Using br As New SolidBrush(If(_styles.EmptyArea.Back, SystemColors.AppWorkspace))
                g.FillRectangle(br, ClientRectangle)
            End Using
            Dim area As Rectangle = CellArea()
            Dim cols As List(Of Span) = ColSpans()
            g.SetClip(area)
            For Each rs As Span In RowSpans()
                For Each cs As Span In cols
                    DrawCell(g, rs.Index, cs.Index, New Rectangle(cs.Pos, rs.Pos, cs.Size, rs.Size))
                Next
            Next
            g.ResetClip()
            If _vBar.Visible AndAlso _hBar.Visible Then
                g.FillRectangle(SystemBrushes.Control, _vBar.Left, _hBar.Top, _vBar.Width, _hBar.Height)
            End If
            Select Case _borderStyle
                Case BorderStyleEnum.None
                Case BorderStyleEnum.Fixed3D
                    ControlPaint.DrawBorder3D(g, ClientRectangle, Border3DStyle.Sunken)
                Case Else
                    ControlPaint.DrawBorder(g, ClientRectangle, If(_borderStyle = BorderStyleEnum.Light3D, SystemColors.ControlDark, Color.Black), ButtonBorderStyle.Solid)
            End Select
            MyBase.OnPaint(e)
        End Sub

        Private Sub DrawCell(g As Graphics, r As Integer, c As Integer, rc As Rectangle)
            Dim isFixed As Boolean = r < _rows.Fixed OrElse c < _cols.Fixed
            Dim cell As GridCell = FindCell(r, c)
            ' The cell's own style, else (body cells) the row's, else the column's; what none sets comes from the grid.
            Dim chain() As CellStyle = {If(cell Is Nothing, Nothing, cell.Style), If(isFixed, Nothing, _rows.List(r).Style), If(isFixed, Nothing, _cols.List(c).Style)}
            Dim back As Color = If(Pick(Of Color)(chain, Function(s) s.Back), If(isFixed, SystemColors.Control, BackColor))
            Dim fore As Color = If(Pick(Of Color)(chain, Function(s) s.Fore), If(isFixed, SystemColors.ControlText, ForeColor))
            Dim align As TextAlignEnum = If(Pick(Of TextAlignEnum)(chain, Function(s) s.Align), TextAlignEnum.GeneralCenter)
            Dim wrap As Boolean = If(Pick(Of Boolean)(chain, Function(s) s.Wrap), False)
            Dim backImage As Image = chain.Where(Function(s) s IsNot Nothing AndAlso s.BackgroundImage IsNot Nothing).Select(Function(s) s.BackgroundImage).FirstOrDefault()
            Dim isCursor As Boolean = r = _row AndAlso c = _col
            If Not isFixed AndAlso Not isCursor AndAlso InSelection(r, c) Then
                back = SystemColors.Highlight
                fore = SystemColors.HighlightText
            End If
            Using br As New SolidBrush(back)
                g.FillRectangle(br, rc)
            End Using
            If backImage IsNot Nothing Then
                Using tb As New TextureBrush(backImage, WrapMode.Tile)
                    tb.TranslateTransform(rc.X, rc.Y)
                    g.FillRectangle(tb, rc)
                End Using
            End If
            Using pen As New Pen(If(isFixed, SystemColors.ControlDark, Color.FromArgb(218, 220, 221)))
                g.DrawLine(pen, rc.Right - 1, rc.Top, rc.Right - 1, rc.Bottom - 1)
                g.DrawLine(pen, rc.Left, rc.Bottom - 1, rc.Right - 1, rc.Bottom - 1)
            End Using
            Dim content As New Rectangle(rc.X + 2, rc.Y + 1, rc.Width - 5, rc.Height - 3)
            If ShowsButton(r, c) Then
                Dim btn As New Rectangle(rc.Right - ButtonWidth - 1, rc.Y, ButtonWidth, rc.Height - 1)
                If ButtonKind(c) = 1 Then
                    ControlPaint.DrawComboButton(g, btn, ButtonState.Normal)
                Else
                    ControlPaint.DrawButton(g, btn, ButtonState.Normal)
                    Using sf As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
                        g.DrawString("...", Font, SystemBrushes.ControlText, btn, sf)
                    End Using
                End If
                content.Width -= ButtonWidth
            End If
            If cell IsNot Nothing AndAlso cell.Check <> CheckEnum.None Then
                Dim box As New Rectangle(content.X, content.Y + (content.Height - 13) \ 2, 13, 13)
                Dim state As ButtonState = ButtonState.Flat
                If cell.Check = CheckEnum.Checked OrElse cell.Check = CheckEnum.TSChecked Then state = state Or ButtonState.Checked
                If cell.Check = CheckEnum.Grayed OrElse cell.Check = CheckEnum.TSGrayed Then state = state Or ButtonState.Checked Or ButtonState.Inactive
                ControlPaint.DrawCheckBox(g, box, state)
                content.X += 16 : content.Width -= 16
            End If
            If cell IsNot Nothing AndAlso cell.Image IsNot Nothing AndAlso content.Height > 0 Then
                Dim img As Image = cell.Image
                Dim scale As Double = Math.Min(1.0, Math.Min(content.Height / img.Height, content.Width / Math.Max(1, img.Width)))
                Dim w As Integer = CInt(img.Width * scale), h As Integer = CInt(img.Height * scale)
                g.DrawImage(img, content.X, content.Y + (content.Height - h) \ 2, w, h)
                content.X += w + 2 : content.Width -= w + 2
            End If
            Dim text As String = GetDataDisplay(r, c)
            If text <> "" AndAlso content.Width > 0 Then
                Using sf As StringFormat = MakeFormat(align, wrap, cell)
                    Using br As New SolidBrush(fore)
                        g.DrawString(text, Font, br, content, sf)
                    End Using
                End Using
            End If
            If isCursor AndAlso Not isFixed Then
                Using pen As New Pen(If(Focused OrElse _editor IsNot Nothing, SystemColors.Highlight, SystemColors.ControlDark), 2)
                    g.DrawRectangle(pen, rc.X + 1, rc.Y + 1, rc.Width - 3, rc.Height - 3)
                End Using
            End If
        End Sub

        Private Shared Function Pick(Of T As Structure)(chain() As CellStyle, value As Func(Of CellStyle, T?)) As T?
            For Each s As CellStyle In chain
                If s IsNot Nothing AndAlso value(s).HasValue Then Return value(s)
            Next
            Return Nothing
        End Function

        Private Shared Function MakeFormat(align As TextAlignEnum, wrap As Boolean, cell As GridCell) As StringFormat
            Dim sf As New StringFormat()
            If Not wrap Then sf.FormatFlags = StringFormatFlags.NoWrap
            sf.Trimming = StringTrimming.EllipsisCharacter
            Dim h As Integer = CInt(align) \ 3, v As Integer = CInt(align) Mod 3
            If h = 3 Then
                Dim data As Object = If(cell Is Nothing, Nothing, cell.Data)
                h = If(data IsNot Nothing AndAlso Not TypeOf data Is String AndAlso IsNumeric(data), 2, 0)
            End If
            sf.Alignment = CType(h, StringAlignment)
            sf.LineAlignment = CType(v, StringAlignment)
            Return sf
        End Function

        Private Function InSelection(r As Integer, c As Integer) As Boolean
            Return r >= Math.Min(_row, _rowSel) AndAlso r <= Math.Max(_row, _rowSel) AndAlso
                   c >= Math.Min(_col, _colSel) AndAlso c <= Math.Max(_col, _colSel) AndAlso _row >= 0 AndAlso _col >= 0
        End Function

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnLostFocus(e As EventArgs)
            MyBase.OnLostFocus(e)
            Invalidate()
        End Sub

#End Region

#Region "Mouse and keys"

        ''' <summary>The grid moves its cursor first, then the form's MouseDown handlers see Row and Col.</summary>
        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            EndEdit(True)
            If CanFocus AndAlso Not Focused Then Focus()
            Dim r, c As Integer
            Dim rc As Rectangle = HitCell(e.Location, r, c)
            _mouseRow = r : _mouseCol = c
            If e.Button = MouseButtons.Left AndAlso r >= 0 Then
                If r >= _rows.Fixed AndAlso c >= _cols.Fixed Then
                    Dim onButton As Boolean = ShowsButton(r, c) AndAlso e.X >= rc.Right - ButtonWidth - 1
                    If (ModifierKeys And Keys.Shift) <> 0 AndAlso _row >= 0 Then
                        _rowSel = r : _colSel = c
                        Invalidate()
                    Else
                        [Select](r, c)
                    End If
                    _selecting = True
                    Dim check As CheckEnum = GetCellCheck(r, c)
                    If check <> CheckEnum.None AndAlso AllowEditing Then
                        SetCellCheck(r, c, NextCheck(check))
                        RaiseEvent AfterEdit(Me, New RowColEventArgs(r, c))
                    ElseIf onButton AndAlso ButtonKind(c) = 2 Then
                        RaiseEvent CellButtonClick(Me, New RowColEventArgs(r, c))
                    ElseIf onButton AndAlso StartEditing(r, c) AndAlso TypeOf _editor Is ComboBox Then
                        DirectCast(_editor, ComboBox).DroppedDown = True
                    End If
                ElseIf r < _rows.Fixed AndAlso c >= _cols.Fixed AndAlso _rows.Count > _rows.Fixed Then
                    ' Clicking a header cell selects that whole column here, whatever AllowSorting
                    ' holds; in C1, when sorting is allowed, the same click sorts by that column.
                    [Select](_rows.Fixed, c, _rows.Count - 1, c)
                ElseIf c < _cols.Fixed AndAlso r >= _rows.Fixed AndAlso _cols.Count > _cols.Fixed Then
                    [Select](r, _cols.Fixed, r, _cols.Count - 1)
                End If
            End If
            MyBase.OnMouseDown(e)
        End Sub

        ''' <summary>A click cycles Checked/Unchecked, and TSChecked, TSGrayed, TSUnchecked.</summary>
        Private Shared Function NextCheck(check As CheckEnum) As CheckEnum
            Select Case check
                Case CheckEnum.Checked : Return CheckEnum.Unchecked
                Case CheckEnum.TSChecked : Return CheckEnum.TSGrayed
                Case CheckEnum.TSGrayed : Return CheckEnum.TSUnchecked
                Case CheckEnum.TSUnchecked : Return CheckEnum.TSChecked
                Case Else : Return CheckEnum.Checked
            End Select
        End Function

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            Dim r, c As Integer
            HitCell(e.Location, r, c)
            _mouseRow = r : _mouseCol = c
            If _selecting AndAlso e.Button = MouseButtons.Left AndAlso r >= _rows.Fixed AndAlso c >= _cols.Fixed AndAlso
               (r <> _rowSel OrElse c <> _colSel) Then
                _rowSel = r : _colSel = c
                ShowCell(r, c)
                Invalidate()
            End If
            MyBase.OnMouseMove(e)
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            _selecting = False
            MyBase.OnMouseUp(e)
        End Sub

        Protected Overrides Sub OnDoubleClick(e As EventArgs)
            MyBase.OnDoubleClick(e)
            If _mouseRow >= _rows.Fixed AndAlso _mouseCol >= _cols.Fixed AndAlso StartEditing(_mouseRow, _mouseCol) AndAlso
               TypeOf _editor Is ComboBox Then
                DirectCast(_editor, ComboBox).DroppedDown = True
            End If
        End Sub

        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            EndEdit(True)
            SetTopRow(_topRow - Math.Sign(e.Delta) * 3)
        End Sub

        Private Sub TrackDrag(e As DragEventArgs)
            Dim r, c As Integer
            HitCell(PointToClient(New Point(e.X, e.Y)), r, c)
            _mouseRow = r : _mouseCol = c
        End Sub

        Protected Overrides Sub OnDragEnter(e As DragEventArgs)
            TrackDrag(e)
            MyBase.OnDragEnter(e)
        End Sub

        Protected Overrides Sub OnDragOver(e As DragEventArgs)
            TrackDrag(e)
            MyBase.OnDragOver(e)
        End Sub

        Protected Overrides Sub OnDragDrop(e As DragEventArgs)
            TrackDrag(e)
            MyBase.OnDragDrop(e)
        End Sub

        Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
            Select Case keyData And Keys.KeyCode
                Case Keys.Up, Keys.Down, Keys.Left, Keys.Right, Keys.PageUp, Keys.PageDown, Keys.Home, Keys.End, Keys.Enter
                    Return True
            End Select
            Return MyBase.IsInputKey(keyData)
        End Function

        ''' <summary>The form's KeyDown handlers come first; then the keys move the cursor, F2 edits.</summary>
        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.Handled Then Return
            Dim page As Integer = Math.Max(1, RowSpans().Count - _rows.Fixed - 1)
            Select Case e.KeyCode
                Case Keys.Up : MoveCursor(-1, 0, e.Shift)
                Case Keys.Down, Keys.Enter : MoveCursor(1, 0, e.Shift AndAlso e.KeyCode = Keys.Down)
                Case Keys.Left : MoveCursor(0, -1, e.Shift)
                Case Keys.Right : MoveCursor(0, 1, e.Shift)
                Case Keys.PageUp : MoveCursor(-page, 0, e.Shift)
                Case Keys.PageDown : MoveCursor(page, 0, e.Shift)
                Case Keys.Home : MoveCursor(0, -_cols.Count, e.Shift)
                Case Keys.End : MoveCursor(0, _cols.Count, e.Shift)
                Case Keys.F2 : StartEditing()
                Case Else : Return
            End Select
            e.Handled = True
        End Sub

        ''' <summary>Typing on a cell opens its editor with the typed character.</summary>
        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If e.Handled OrElse e.KeyChar < " "c OrElse Not StartEditing() Then Return
            e.Handled = True
            If TypeOf _editor Is TextBox Then
                Dim tb As TextBox = DirectCast(_editor, TextBox)
                tb.Text = e.KeyChar
                tb.SelectionStart = 1
            ElseIf TypeOf _editor Is ComboBox Then
                Dim cb As ComboBox = DirectCast(_editor, ComboBox)
                Dim i As Integer = cb.FindString(e.KeyChar)
                If i >= 0 Then
                    cb.SelectedIndex = i
                ElseIf cb.DropDownStyle <> ComboBoxStyle.DropDownList Then
                    cb.Text = e.KeyChar
                End If
            End If
        End Sub

#End Region

#Region "Editors"

        ''' <summary>The text editor: Enter commits and moves down, Escape cancels, leaving commits.</summary>
        Private Class EditorTextBox
            Inherits TextBox
            Private ReadOnly _grid As C1FlexGrid

            Public Sub New(grid As C1FlexGrid)
                _grid = grid
                BorderStyle = System.Windows.Forms.BorderStyle.None
            End Sub

            Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
                Select Case keyData And Keys.KeyCode
                    Case Keys.Enter, Keys.Escape, Keys.Up, Keys.Down : Return True
                End Select
                Return MyBase.IsInputKey(keyData)
            End Function

            Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
                Select Case e.KeyCode
                    Case Keys.Enter, Keys.Down
                        e.SuppressKeyPress = True
                        _grid.EndEditLater(Me, True, True)
                    Case Keys.Up
                        e.SuppressKeyPress = True
                        _grid.EndEditLater(Me, True)
                    Case Keys.Escape
                        e.SuppressKeyPress = True
                        _grid.EndEditLater(Me, False)
                End Select
                MyBase.OnKeyDown(e)
            End Sub

            Protected Overrides Sub OnLostFocus(e As EventArgs)
                MyBase.OnLostFocus(e)
                _grid.EndEditLater(Me, True)
            End Sub
        End Class

        ''' <summary>The list editor: picking an item raises ComboCloseUp and commits; Escape cancels.</summary>
        Private Class EditorComboBox
            Inherits ComboBox
            Private ReadOnly _grid As C1FlexGrid

            Public Sub New(grid As C1FlexGrid)
                _grid = grid
            End Sub

            Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
                Select Case keyData And Keys.KeyCode
                    Case Keys.Enter, Keys.Escape : Return True
                End Select
                Return MyBase.IsInputKey(keyData)
            End Function

            Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
                If e.KeyCode = Keys.Enter AndAlso Not DroppedDown Then
                    e.SuppressKeyPress = True
                    _grid.EndEditLater(Me, True, True)
                ElseIf e.KeyCode = Keys.Escape AndAlso Not DroppedDown Then
                    e.SuppressKeyPress = True
                    _grid.EndEditLater(Me, False)
                End If
                MyBase.OnKeyDown(e)
            End Sub

            Protected Overrides Sub OnDropDownClosed(e As EventArgs)
                MyBase.OnDropDownClosed(e)
                _grid.EditorComboClosed(Me)
            End Sub

            Protected Overrides Sub OnLostFocus(e As EventArgs)
                MyBase.OnLostFocus(e)
                If Not DroppedDown Then _grid.EndEditLater(Me, True)
            End Sub
        End Class

#End Region

    End Class

End Namespace
