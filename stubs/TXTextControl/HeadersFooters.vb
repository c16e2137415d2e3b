' Stands in for TX Text Control's headers and footers (HeaderFooterCollection, HeaderFooter) and page number fields
' (PageNumberField, PageNumberFieldCollection). Each header or footer is its own text part; it is not shown in the control,
' but goes into saved RTF (\header, \footer, PAGE fields), PDF and printed pages, with the page number put in.
Namespace TXTextControl

    Public Class HeaderFooterCollection
        Private ReadOnly _items As New Dictionary(Of HeaderFooterType, HeaderFooter)

        Public Function Add(type As HeaderFooterType) As Boolean
            If _items.ContainsKey(type) Then Return False
            _items(type) = New HeaderFooter()
            Return True
        End Function

        Public Function GetItem(type As HeaderFooterType) As HeaderFooter
            Dim h As HeaderFooter = Nothing
            _items.TryGetValue(type, h)
            Return h
        End Function

        ' The header (or footer) printed on a page: the first page uses its own when there is one.
        Friend Function ForPage(page As Integer, header As Boolean) As HeaderFooter
            If page = 1 AndAlso _items.ContainsKey(If(header, HeaderFooterType.FirstPageHeader, HeaderFooterType.FirstPageFooter)) Then
                Return GetItem(If(header, HeaderFooterType.FirstPageHeader, HeaderFooterType.FirstPageFooter))
            End If
            Return GetItem(If(header, HeaderFooterType.Header, HeaderFooterType.Footer))
        End Function

        Friend Function TextFor(page As Integer, header As Boolean) As String
            Dim h = ForPage(page, header)
            Return If(h Is Nothing, "", h.TextFor(page))
        End Function

        ' The RTF groups to put before the document's first paragraph.
        Friend Function ToRtf() As String
            Dim sb As New System.Text.StringBuilder
            If _items.ContainsKey(HeaderFooterType.FirstPageHeader) OrElse _items.ContainsKey(HeaderFooterType.FirstPageFooter) Then sb.Append("\titlepg")
            For Each kv In {(HeaderFooterType.Header, "header"), (HeaderFooterType.FirstPageHeader, "headerf"),
                            (HeaderFooterType.Footer, "footer"), (HeaderFooterType.FirstPageFooter, "footerf")}
                If _items.ContainsKey(kv.Item1) Then sb.Append("{\" & kv.Item2 & _items(kv.Item1).ToRtf() & "}")
            Next
            Return sb.ToString()
        End Function
    End Class

    Public Class HeaderFooter
        Friend ReadOnly Part As New TextPart(New RichTextBox())
        Private ReadOnly _fields As New PageNumberFieldCollection(Me)

        Public ReadOnly Property Selection As Selection
            Get
                Return New Selection(Part)
            End Get
        End Property

        Public ReadOnly Property Tables As TableCollection
            Get
                Return Part.Tables
            End Get
        End Property

        Public ReadOnly Property PageNumberFields As PageNumberFieldCollection
            Get
                Return _fields
            End Get
        End Property

        ' Calls put(position, field) from the end back, so each field goes where it was added.
        Private Function WithFields(text As String, put As Func(Of String, Integer, PageNumberField, String)) As String
            For Each f In _fields.List.OrderByDescending(Function(x) x.Position)
                text = put(text, Math.Min(f.Position, text.Length), f)
            Next
            Return text
        End Function

        Friend Function TextFor(page As Integer) As String
            Part.Flush()
            ' The number is always written in Arabic digits, counted from StartNumber (StartNumber
            ' 5 on page 3 gives 7). This stub never reads the field's NumberFormat, unlike TX Text
            ' Control, where NumberFormat picks the numbering style.
            Return WithFields(Part.Box.Text, Function(t, i, f) t.Insert(i, CStr(f.StartNumber + page - 1)))
        End Function

        Friend Function ToRtf() As String
            Part.Flush()
            Const Mark As Char = ChrW(1)
            Dim text = WithFields(Part.Box.Text, Function(t, i, f) t.Insert(i, Mark))
            Dim sb As New System.Text.StringBuilder(" ")
            Dim lineStart = 0, fieldsSeen = 0
            For i = 0 To text.Length
                If i = lineStart Then
                    Part.Box.Select(Math.Min(lineStart - fieldsSeen, Part.Box.TextLength), 0)
                    Dim a = Part.Box.SelectionAlignment
                    sb.Append(If(a = System.Windows.Forms.HorizontalAlignment.Right, "\pard\qr ", If(a = System.Windows.Forms.HorizontalAlignment.Center, "\pard\qc ", "\pard\ql ")))
                End If
                If i = text.Length Then Exit For
                Dim c = text(i)
                Select Case c
                    Case Mark : sb.Append("{\field{\*\fldinst PAGE}{\fldrslt 1}}") : fieldsSeen += 1
                    Case ChrW(10) : sb.Append("\par ") : lineStart = i + 1
                    Case ChrW(9) : sb.Append("\tab ")
                    Case "\"c, "{"c, "}"c : sb.Append("\"c).Append(c)
                    Case Else : sb.Append(If(AscW(c) < 128, CStr(c), "\u" & CShort(AscW(c) - If(AscW(c) > 32767, 65536, 0)) & "?"))
                End Select
            Next
            Return sb.Append("\par").ToString()
        End Function
    End Class

    Public Class PageNumberField
        Public Sub New(startNumber As Integer, numberFormat As NumberFormat)
            Me.StartNumber = startNumber
            Me.NumberFormat = numberFormat
        End Sub

        Public ReadOnly Property StartNumber As Integer
        Public ReadOnly Property NumberFormat As NumberFormat
        ''' <summary>
        ''' This stub only stores Editable and DoubledInputPosition and never reads them, whereas TX
        ''' Text Control acts on them when the field is edited.
        ''' </summary>
        Public Property Editable As Boolean = True
        Public Property DoubledInputPosition As Boolean
        Friend Position As Integer
    End Class

    Public Class PageNumberFieldCollection
        Private ReadOnly _owner As HeaderFooter
        Friend ReadOnly List As New List(Of PageNumberField)

        Friend Sub New(owner As HeaderFooter)
            _owner = owner
        End Sub

        ' The field goes at the header's or footer's input position.
        Public Function Add(field As PageNumberField) As Boolean
            _owner.Part.Flush(True)
            field.Position = _owner.Part.Box.SelectionStart
            List.Add(field)
            Return True
        End Function
    End Class

End Namespace
