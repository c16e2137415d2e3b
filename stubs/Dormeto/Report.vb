' Stand-in for the maker's report window (Dormeto.Report.ClassPrintReport): a window over the TX Text Control stand-in
' into which the program writes its report (paragraphs, tab stops, tables, bookmarks), with a bookmark pane, a table of
' contents built from the bookmarks, and Save / Print buttons.
Imports System.IO
Imports TX = TXTextControl

Namespace Dormeto.Report

    Public Class ClassPrintReport

        Public Enum EnumAlign
            LEFT = 1
            RIGHT = 2
            CENTER = 3
        End Enum

        Private Class BookMark
            Public Title As String
            Public Position As Integer
        End Class

        Private ReadOnly _form As New Form()
        Private ReadOnly _tx As New TX.TextControl()
        Private ReadOnly _tree As New TreeView()
        Private ReadOnly _marks As New List(Of BookMark)
        Private _nextTableId As Integer = 1000

        Public Property SelectedLanguage As String = ""

        Public Sub New()
            _form.Text = "Report"
            _form.Size = New Size(900, 700)
            _tx.Dock = DockStyle.Fill
            _tree.Dock = DockStyle.Left
            _tree.Width = 220
            AddHandler _tree.NodeMouseClick, AddressOf GoToBookMark
            Dim bar As New ToolStrip()
            bar.Items.Add("Save...", Nothing, AddressOf SaveDocument)
            bar.Items.Add("Print...", Nothing, Sub() _tx.PrintPreview(_form.Text))
            _form.Controls.Add(_tx)
            _form.Controls.Add(New Splitter With {.Dock = DockStyle.Left})
            _form.Controls.Add(_tree)
            _form.Controls.Add(bar)
        End Sub

        Public Property BarraSegnalibriVisibile As Boolean
            Get
                Return _tree.Visible
            End Get
            Set(value As Boolean)
                _tree.Visible = value
            End Set
        End Property

        Public Sub showForm(state As FormWindowState)
            _form.WindowState = state
            _form.Show()
        End Sub

        Public Function getTxTextControl() As TX.TextControl
            Return _tx
        End Function

        Private Sub MoveToEnd()
            _tx.Selection.Start = Integer.MaxValue
        End Sub

        Private Shared Function ToTx(align As EnumAlign) As TX.HorizontalAlignment
            Select Case align
                Case EnumAlign.RIGHT : Return TX.HorizontalAlignment.Right
                Case EnumAlign.CENTER : Return TX.HorizontalAlignment.Center
                Case Else : Return TX.HorizontalAlignment.Left
            End Select
        End Function

        ''' <summary>Appends text as a paragraph with the given alignment; without keepFormat it is written plain
        ''' (not bold, not italic), with it it takes the format in force at the end of the document.</summary>
        Public Sub Write(text As String, Optional align As EnumAlign = EnumAlign.LEFT, Optional keepFormat As Boolean = False,
                         Optional b As Boolean = False, Optional s As String = "", Optional o As Object = Nothing, Optional n As Integer = 0)
            MoveToEnd()
            Dim sel As New TX.Selection() With {.Text = If(text, "") & vbLf}
            If Not keepFormat Then sel.Bold = False : sel.Italic = False
            sel.ParagraphFormat.Alignment = ToTx(align)
            _tx.Selection = sel
        End Sub

        ''' <summary>Marks the end of the document with a bookmark that is also an entry of the index.</summary>
        Public Sub InsertBookMark(text As String, Optional delay As Integer = 0, Optional b As Boolean = True)
            MoveToEnd()
            _marks.Add(New BookMark With {.Title = If(text, "").Trim(), .Position = _tx.Selection.Start})
        End Sub

        Public Sub IndiceClear()
            _marks.Clear()
            _tree.Nodes.Clear()
        End Sub

        ''' <summary>Tab stops for what is written next; positions in centimetres (0 = unused), kinds as given.</summary>
        Public Sub setTabs(positions() As Double, kinds() As TX.TabType)
            MoveToEnd()
            If positions IsNot Nothing Then _tx.Selection.ParagraphFormat.TabPositions = positions.Select(Function(p) CInt(p * 567)).ToArray()
            If kinds IsNot Nothing Then _tx.Selection.ParagraphFormat.TabTypes = kinds
        End Sub

        ''' <summary>Appends a table of the 1-based matrix: row 1 as heading (headBack), the other rows on back; each cell
        ''' aligned as its entry in align says. idx gets the table's id.</summary>
        Public Sub PrintMatrix2(cells(,) As String, align(,) As EnumAlign, back As Color, fore As Color, headBack As Color, headFore As Color,
                                continueHeader As Boolean, ByRef idx As Integer)
            Dim rows As Integer = UBound(cells, 1), cols As Integer = UBound(cells, 2)
            If rows < 1 OrElse cols < 1 Then Return
            MoveToEnd()
            Dim id As Integer = _nextTableId
            _nextTableId += 1
            If Not _tx.Tables.Add(rows, cols, id) Then Return
            Dim table As TX.Table = _tx.Tables.GetItem(id)
            For r As Integer = 1 To rows
                For c As Integer = 1 To cols
                    Dim cell As TX.TableCell = table.Cells.GetItem(r, c)
                    cell.Text = cells(r, c)
                    cell.CellFormat.BackColor = If(r = 1, headBack, back)
                    cell.CellFormat.LeftBorderWidth = 1
                    cell.CellFormat.RightBorderWidth = 1
                    cell.CellFormat.TopBorderWidth = If(r = 1, 1, 0)
                    cell.CellFormat.BottomBorderWidth = 1
                Next
            Next
            For r As Integer = 1 To rows
                For c As Integer = 1 To cols
                    Dim a As EnumAlign = EnumAlign.LEFT
                    If align IsNot Nothing AndAlso r <= UBound(align, 1) AndAlso c <= UBound(align, 2) Then a = align(r, c)
                    If a <> EnumAlign.LEFT Then
                        _tx.Selection.Start = table.Cells.GetItem(r, c).Start - 1
                        _tx.Selection.ParagraphFormat.Alignment = ToTx(a)
                    End If
                Next
            Next
            MoveToEnd()
            idx = id
        End Sub

        ''' <summary>Appends a document (RTF, or else plain text) at the end of the report.</summary>
        Public Sub LoadDoc(path As String)
            Dim content As String = File.ReadAllText(path, System.Text.Encoding.Default)
            MoveToEnd()
            If content.StartsWith("{\rtf", StringComparison.Ordinal) Then
                Dim ro As Boolean = _tx.ReadOnly
                _tx.ReadOnly = False
                Try
                    _tx.SelectedRtf = content
                Finally
                    _tx.ReadOnly = ro
                End Try
            Else
                _tx.Selection.Text = content
            End If
        End Sub

        ''' <summary>Writes the table of contents (the bookmarks' titles) at the top of the report.</summary>
        Public Sub StampaIndiceVeloce()
            If _marks.Count = 0 Then Return
            Dim before As Integer = _tx.Text.Length
            _tx.Selection.Start = 0
            _tx.Selection.Text = String.Join(vbLf, _marks.Select(Function(m) m.Title)) & vbLf & vbLf
            Dim shift As Integer = _tx.Text.Length - before
            For Each m As BookMark In _marks
                m.Position += shift
            Next
            MoveToEnd()
        End Sub

        ''' <summary>Fills the bookmark pane; a click on an entry shows its place in the report.</summary>
        Public Sub CaricaTV()
            _tree.Nodes.Clear()
            For Each m As BookMark In _marks
                _tree.Nodes.Add(New TreeNode(m.Title) With {.Tag = m})
            Next
        End Sub

        Private Sub GoToBookMark(sender As Object, e As TreeNodeMouseClickEventArgs)
            Dim m As BookMark = TryCast(e.Node.Tag, BookMark)
            If m Is Nothing Then Return
            _tx.Selection.Start = m.Position
            _tx.ScrollToCaret()
            _tx.Focus()
        End Sub

        Private Sub SaveDocument(sender As Object, e As EventArgs)
            Using dlg As New SaveFileDialog With {.Filter = "RTF|*.rtf|PDF|*.pdf|Word|*.docx|Text|*.txt"}
                If dlg.ShowDialog(_form) <> DialogResult.OK Then Return
                Dim kinds() As TX.StreamType = {TX.StreamType.RichTextFormat, TX.StreamType.AdobePDF, TX.StreamType.WordprocessingML, TX.StreamType.PlainText}
                _tx.Save(dlg.FileName, kinds(dlg.FilterIndex - 1))
            End Using
        End Sub

    End Class

End Namespace
