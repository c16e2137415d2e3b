' Part of the TX Text Control stand-in: one text part (the document, or a header or footer) over a RichTextBox, with its
' tables. Every change the stand-in makes goes through Change, so tables after it move along; changes made around it
' (typing, the RichTextBox's own members) are caught up by Sync, which finds each table again by its text.
Namespace TXTextControl

    Friend Class TextPart
        Friend ReadOnly Box As RichTextBox
        Friend ReadOnly Tables As TableCollection
        Friend TabTypes As TabType()
        Private _known As Integer = -1
        Private _scheduled, _flushing As Boolean

        Friend Sub New(box As RichTextBox)
            Me.Box = box
            Tables = New TableCollection(Me)
        End Sub

        Friend Sub Clear()
            Tables.List.Clear()
            _known = -1
        End Sub

        Friend Sub Sync()
            If Box.TextLength = _known Then Return
            Dim all = Box.Text
            For Each t In Tables.List.Where(Function(x) x.Start >= 0 AndAlso x.Rendered.Length > 0)
                If t.Start + t.Rendered.Length > all.Length OrElse String.CompareOrdinal(all, t.Start, t.Rendered, 0, t.Rendered.Length) <> 0 Then
                    t.Start = all.IndexOf(t.Rendered, StringComparison.Ordinal)
                End If
            Next
            _known = Box.TextLength
        End Sub

        ' Replaces length characters at start with text and returns the length of what went in.
        Friend Function Replace(start As Integer, length As Integer, text As String) As Integer
            text = If(text, "").Replace(vbCrLf, vbLf).Replace(vbCr, vbLf)
            Return Change(start, length, Sub(b) b.SelectedText = text)
        End Function

        ' Runs edit on the selected range (start, length) and returns the length of what took its place.
        Friend Function Change(start As Integer, length As Integer, edit As Action(Of RichTextBox)) As Integer
            Sync()
            Dim before = Box.TextLength
            Format(Sub(b)
                       b.Select(start, length)
                       edit(b)
                   End Sub)
            Dim delta = Box.TextLength - before, damaged = False
            For Each t In Tables.List.Where(Function(x) x.Start >= 0)
                If t.Start >= start + length Then
                    t.Start += delta
                ElseIf start > t.Start AndAlso start < t.Start + t.Rendered.Length Then
                    damaged = True
                End If
            Next
            _known = If(damaged, -1, Box.TextLength)
            Return length + delta
        End Function

        ' Runs a change on the RichTextBox; a read-only control (EditMode.ReadAndSelect) stops the user, not the code.
        Friend Sub Format(change As Action(Of RichTextBox))
            Dim ro = Box.ReadOnly
            Box.ReadOnly = False
            Try
                change(Box)
            Finally
                Box.ReadOnly = ro
            End Try
        End Sub

        ' Tables whose cells changed are drawn once the caller returns to the message loop, or when the text is next read.
        Friend Sub ScheduleFlush()
            If _scheduled OrElse Not Box.IsHandleCreated Then Return
            _scheduled = True
            Box.BeginInvoke(New Action(AddressOf Flush))
        End Sub

        ' layoutOnly: only the tables whose cells moved (text or borders changed), so that positions are right.
        Friend Sub Flush(Optional layoutOnly As Boolean = False)
            If Not layoutOnly Then _scheduled = False
            If _flushing Then Return
            _flushing = True
            Try
                For Each t In Tables.List.Where(Function(x) x.LayoutDirty OrElse (x.Dirty AndAlso Not layoutOnly)).ToList()
                    t.Render()
                Next
            Finally
                _flushing = False
            End Try
        End Sub
    End Class

End Namespace
