' Stands in for TX Text Control's Selection and ParagraphFormat: text, font and paragraph format at the input position.
' A Selection made with New holds the text and format to insert (TextControl.Selection = it); one taken from a control
' or header/footer works directly on its RichTextBox. Font sizes are in twips and tab positions in twips, as in TX.
Namespace TXTextControl

    Public Class Selection
        Friend ReadOnly Part As TextPart
        Friend _text As String = ""
        Private _start As Integer
        Friend _bold, _italic As Boolean?
        Friend _fontName As String
        Friend _fontSize As Integer?
        Private ReadOnly _paragraph As ParagraphFormat

        Public Sub New()
            _paragraph = New ParagraphFormat(Me)
        End Sub

        Friend Sub New(part As TextPart)
            Me.New()
            Me.Part = part
        End Sub

        Private ReadOnly Property Box As RichTextBox
            Get
                Part.Flush()
                Return Part.Box
            End Get
        End Property

        ' The RichTextBox with every table in its place, for reading or moving the input position only.
        Private ReadOnly Property Positions As RichTextBox
            Get
                Part.Flush(True)
                Return Part.Box
            End Get
        End Property

        Public Property Text As String
            Get
                Return If(Part Is Nothing, _text, Box.SelectedText)
            End Get
            Set(value As String)
                If Part Is Nothing Then _text = If(value, "") : Return
                Dim b = Box, s = b.SelectionStart
                Dim n = Part.Replace(s, b.SelectionLength, value)
                b.Select(s + n, 0)
            End Set
        End Property

        ' 0-based position of the input position.
        Public Property Start As Integer
            Get
                Return If(Part Is Nothing, _start, Positions.SelectionStart)
            End Get
            Set(value As Integer)
                If Part Is Nothing Then _start = value : Return
                Dim b = Positions
                b.Select(Math.Max(0, Math.Min(value, b.TextLength)), 0)
            End Set
        End Property

        Public Property Bold As Boolean
            Get
                Return If(Part Is Nothing, _bold.GetValueOrDefault, CurrentFont.Bold)
            End Get
            Set(value As Boolean)
                _bold = value
                If Part IsNot Nothing Then SetFont(Nothing, Nothing, value, Nothing)
            End Set
        End Property

        Public Property Italic As Boolean
            Get
                Return If(Part Is Nothing, _italic.GetValueOrDefault, CurrentFont.Italic)
            End Get
            Set(value As Boolean)
                _italic = value
                If Part IsNot Nothing Then SetFont(Nothing, Nothing, Nothing, value)
            End Set
        End Property

        Public Property FontName As String
            Get
                Return If(Part Is Nothing, _fontName, CurrentFont.Name)
            End Get
            Set(value As String)
                _fontName = value
                If Part IsNot Nothing Then SetFont(value, Nothing, Nothing, Nothing)
            End Set
        End Property

        ' In twips (twenty per point).
        Public Property FontSize As Integer
            Get
                Return If(Part Is Nothing, _fontSize.GetValueOrDefault, CInt(CurrentFont.SizeInPoints * 20))
            End Get
            Set(value As Integer)
                _fontSize = value
                If Part IsNot Nothing Then SetFont(Nothing, value, Nothing, Nothing)
            End Set
        End Property

        ' Kept as given: a RichTextBox has no formatting styles.
        Public Property FormattingStyle As String

        Public ReadOnly Property ParagraphFormat As ParagraphFormat
            Get
                Return _paragraph
            End Get
        End Property

        Private ReadOnly Property CurrentFont As Font
            Get
                Dim b = Box
                Return If(b.SelectionFont, b.Font)
            End Get
        End Property

        Friend Sub SetFont(name As String, twips As Integer?, bold As Boolean?, italic As Boolean?)
            Part.Format(Sub(b)
                            Dim f = If(b.SelectionFont, b.Font)
                            Dim style = f.Style
                            If bold.HasValue Then style = If(bold.Value, style Or FontStyle.Bold, style And Not FontStyle.Bold)
                            If italic.HasValue Then style = If(italic.Value, style Or FontStyle.Italic, style And Not FontStyle.Italic)
                            Dim size = If(twips.HasValue AndAlso twips.Value > 0, twips.Value / 20.0F, f.SizeInPoints)
                            b.SelectionFont = New Font(If(String.IsNullOrEmpty(name), f.FontFamily.Name, name), size, style)
                        End Sub)
        End Sub

        ' Replaces the selected text with what the given (detached) selection holds, applies its format, and leaves the input
        ' position after it.
        Friend Sub Insert(source As Selection)
            Dim b = Box, s = b.SelectionStart
            Dim n = Part.Replace(s, b.SelectionLength, source._text)
            b.Select(s, n)
            SetFont(source._fontName, source._fontSize, source._bold, source._italic)
            source.ParagraphFormat.ApplyTo(Me)
            b.Select(s + n, 0)
        End Sub
    End Class

    Public Class ParagraphFormat
        Private ReadOnly _owner As Selection
        Private _alignment As HorizontalAlignment?
        Private _tabPositions As Integer()
        Private _tabTypes As TabType()

        Friend Sub New(owner As Selection)
            _owner = owner
        End Sub

        Private ReadOnly Property Part As TextPart
            Get
                Return _owner.Part
            End Get
        End Property

        ' Inside a table the alignment is the cell's; elsewhere it is the paragraph's.
        Public Property Alignment As HorizontalAlignment
            Get
                If Part Is Nothing Then Return If(_alignment, HorizontalAlignment.Left)
                Part.Flush(True)
                Dim cell = Part.Tables.CellAt(Part.Box.SelectionStart)
                If cell IsNot Nothing Then Return cell.Alignment
                Select Case Part.Box.SelectionAlignment
                    Case System.Windows.Forms.HorizontalAlignment.Right : Return HorizontalAlignment.Right
                    Case System.Windows.Forms.HorizontalAlignment.Center : Return HorizontalAlignment.Center
                    Case Else : Return HorizontalAlignment.Left
                End Select
            End Get
            Set(value As HorizontalAlignment)
                _alignment = value
                If Part Is Nothing Then Return
                Part.Flush(True)
                Dim cell = Part.Tables.CellAt(Part.Box.SelectionStart)
                If cell IsNot Nothing Then
                    cell.Alignment = value
                    cell.Table.Invalidate(False)
                    Return
                End If
                Dim a = System.Windows.Forms.HorizontalAlignment.Left   ' a RichTextBox cannot justify
                If value = HorizontalAlignment.Right Then a = System.Windows.Forms.HorizontalAlignment.Right
                If value = HorizontalAlignment.Center Then a = System.Windows.Forms.HorizontalAlignment.Center
                Part.Format(Sub(b) If b.SelectionAlignment <> a Then b.SelectionAlignment = a) ' (setting it costs much on Mono)
            End Set
        End Property

        ' Tab stops in twips; the RichTextBox holds them in pixels (15 twips each at 96 dpi). Zero entries are unused stops.
        Public Property TabPositions As Integer()
            Get
                If Part Is Nothing Then Return _tabPositions
                Part.Flush()
                Return Part.Box.SelectionTabs.Select(Function(p) p * 15).ToArray()
            End Get
            Set(value As Integer())
                _tabPositions = value
                If Part Is Nothing OrElse value Is Nothing Then Return
                Dim px = value.Where(Function(p) p > 0).Select(Function(p) CInt(p / 15)).ToArray()
                Part.Format(Sub(b) b.SelectionTabs = px)
            End Set
        End Property

        ' Kept as given: a RichTextBox has left tab stops only.
        Public Property TabTypes As TabType()
            Get
                Return If(Part Is Nothing, _tabTypes, Part.TabTypes)
            End Get
            Set(value As TabType())
                _tabTypes = value
                If Part IsNot Nothing Then Part.TabTypes = value
            End Set
        End Property

        Friend Sub ApplyTo(target As Selection)
            If _alignment.HasValue Then target.ParagraphFormat.Alignment = _alignment.Value
            If _tabPositions IsNot Nothing AndAlso _tabPositions.Length > 0 Then target.ParagraphFormat.TabPositions = _tabPositions
            If _tabTypes IsNot Nothing Then target.ParagraphFormat.TabTypes = _tabTypes
        End Sub
    End Class

End Namespace
