' Stands in for TX Text Control's TextControl: a RichTextBox (so it docks in a form like any control) that holds and shows
' the report text written into it at the input position with its font and paragraph format, its tables (as text rows),
' images, headers and footers. Save writes RTF (also for TX's internal format), plain text, a plain WordprocessingML .docx
' and a plain text PDF; Load reads RTF and plain text; PrintPreview shows the printed pages with headers and footers.
Imports System.IO
Imports System.IO.Compression
Imports System.Drawing.Printing

Namespace TXTextControl

    Public Class TextControl
        Inherits RichTextBox

        Private ReadOnly _part As TextPart
        Private _editMode As EditMode = EditMode.Edit

        Public Sub New()
            _part = New TextPart(Me)
            BackColor = SystemColors.Window   ' stays white when read-only
            HideSelection = False
            HeadersAndFooters = New HeaderFooterCollection()
            Images = New ImageCollection(_part)
        End Sub

        Public ReadOnly Property HeadersAndFooters As HeaderFooterCollection
        Public ReadOnly Property Images As ImageCollection

        Public ReadOnly Property Tables As TableCollection
            Get
                Return _part.Tables
            End Get
        End Property

        ' ReadAndSelect: the user can select and copy but not type; the code still writes.
        Public Property EditMode As EditMode
            Get
                Return _editMode
            End Get
            Set(value As EditMode)
                _editMode = value
                [ReadOnly] = value <> EditMode.Edit
            End Set
        End Property

        ' Getting it gives the input position; setting it inserts the given selection's text there with its format.
        Public Property Selection As Selection
            Get
                Return New Selection(_part)
            End Get
            Set(value As Selection)
                If value IsNot Nothing AndAlso value.Part Is Nothing Then Selection.Insert(value)
            End Set
        End Property

        ' The paragraph format at the input position.
        Public ReadOnly Property ParagraphFormat As ParagraphFormat
            Get
                Return Selection.ParagraphFormat
            End Get
        End Property

        ' Reading it places pending table changes (Mono's TextLength reads it too); alignment and colour follow when idle.
        Public Overrides Property Text As String
            Get
                If _part IsNot Nothing Then _part.Flush(True)
                Return MyBase.Text
            End Get
            Set(value As String)
                If _part IsNot Nothing Then _part.Clear()
                If _part Is Nothing Then MyBase.Text = value Else _part.Format(Sub(b) MyBase.Text = value)
            End Set
        End Property

        ''' <summary>
        ''' Any format other than RTF, TX's internal format or plain text throws
        ''' NotSupportedException here, whereas TX Text Control also loads formats such as
        ''' WordprocessingML and HTML.
        ''' </summary>
        Public Sub Load(fileName As String, format As StreamType)
            Dim kind As RichTextBoxStreamType
            Select Case format
                Case StreamType.RichTextFormat, StreamType.InternalUnicodeFormat : kind = RichTextBoxStreamType.RichText
                Case StreamType.PlainText : kind = RichTextBoxStreamType.PlainText
                Case Else : Throw New NotSupportedException("Load: " & format.ToString())
            End Select
            _part.Clear()
            _part.Format(Sub(b) b.LoadFile(fileName, kind))
        End Sub

        Public Sub Save(fileName As String, format As StreamType)
            Save(fileName, format, New SaveSettings())
        End Sub

        ''' <summary>
        ''' The settings are ignored in this stub; TX Text Control applies them, such as document
        ''' properties, when it saves.
        ''' </summary>
        Public Sub Save(fileName As String, format As StreamType, settings As SaveSettings)
            _part.Flush()
            ' Formats without a Case, such as HTML, write no file and raise no error here, whereas
            ' TX Text Control saves them.
            Select Case format
                Case StreamType.RichTextFormat, StreamType.InternalUnicodeFormat
                    Dim body = Rtf, at = body.IndexOf("\pard", StringComparison.Ordinal)
                    If at > 0 Then body = body.Insert(at, HeadersAndFooters.ToRtf())
                    File.WriteAllText(fileName, body, System.Text.Encoding.GetEncoding(28591))
                Case StreamType.PlainText
                    File.WriteAllText(fileName, Text.Replace(vbLf, vbCrLf))
                Case StreamType.WordprocessingML
                    SaveDocx(fileName)
                Case StreamType.AdobePDF
                    SavePdf(fileName)
            End Select
        End Sub

        ' A .docx with one paragraph per line of text and the tables as Word tables.
        Private Sub SaveDocx(fileName As String)
            Dim w As XNamespace = "http://schemas.openxmlformats.org/wordprocessingml/2006/main"
            Dim all = Text, pos = 0, body As New XElement(w + "body")
            While pos <= all.Length
                Dim p = pos, t = Tables.List.FirstOrDefault(Function(x) x.Start = p AndAlso x.Rendered.Length > 0)
                If t IsNot Nothing Then
                    body.Add(t.ToDocx(w))
                    pos += t.Rendered.Length + 1
                    Continue While
                End If
                Dim e = all.IndexOf(vbLf, pos)
                If e < 0 Then e = all.Length
                body.Add(New XElement(w + "p", New XElement(w + "r", New XElement(w + "t", New XAttribute(XNamespace.Xml + "space", "preserve"), all.Substring(pos, e - pos)))))
                pos = e + 1
            End While
            Dim parts = {
                ("[Content_Types].xml", <?xml version="1.0" encoding="UTF-8"?>
                                        <Types xmlns="http://schemas.openxmlformats.org/package/2006/content-types">
                                            <Default Extension="rels" ContentType="application/vnd.openxmlformats-package.relationships+xml"/>
                                            <Default Extension="xml" ContentType="application/xml"/>
                                            <Override PartName="/word/document.xml" ContentType="application/vnd.openxmlformats-officedocument.wordprocessingml.document.main+xml"/>
                                        </Types>),
                ("_rels/.rels", <?xml version="1.0" encoding="UTF-8"?>
                                <Relationships xmlns="http://schemas.openxmlformats.org/package/2006/relationships">
                                    <Relationship Id="rId1" Type="http://schemas.openxmlformats.org/officeDocument/2006/relationships/officeDocument" Target="word/document.xml"/>
                                </Relationships>),
                ("word/document.xml", New XDocument(New XElement(w + "document", New XAttribute(XNamespace.Xmlns + "w", w.NamespaceName), body)))}
            Using zip As New ZipArchive(File.Create(fileName), ZipArchiveMode.Create)
                For Each part In parts
                    Using s = zip.CreateEntry(part.Item1).Open()
                        part.Item2.Save(s)
                    End Using
                Next
            End Using
        End Sub

        ' A plain PDF: the text in Courier (tables keep their columns), headers and footers on every page.
        Private Sub SavePdf(fileName As String)
            Const PerLine = 100, PerPage = 70
            Dim lines As New List(Of String)
            For Each l In Text.Split(ChrW(10))
                Do
                    lines.Add(If(l.Length > PerLine, l.Substring(0, PerLine), l))
                    l = If(l.Length > PerLine, l.Substring(PerLine), "")
                Loop While l.Length > 0
            Next
            Dim pages = Math.Max(1, (lines.Count + PerPage - 1) \ PerPage)
            Dim esc = Function(s As String) "(" & New String(s.Replace(vbLf, "  ").Select(Function(c) If(AscW(c) > 255, "?"c, c)).ToArray()).Replace("\", "\\").Replace("(", "\(").Replace(")", "\)") & ")"
            Dim objs As New List(Of String) From {"<< /Type /Catalog /Pages 2 0 R >>", "", "<< /Type /Font /Subtype /Type1 /BaseFont /Courier /Encoding /WinAnsiEncoding >>"}
            Dim kids As New List(Of String)
            For p = 1 To pages
                Dim c As New System.Text.StringBuilder("BT /F1 8 Tf 10 TL ")
                c.Append("1 0 0 1 40 810 Tm " & esc(HeadersAndFooters.TextFor(p, True)) & " Tj ")
                c.Append("1 0 0 1 40 785 Tm ")
                For Each l In lines.Skip((p - 1) * PerPage).Take(PerPage)
                    c.Append(esc(l)).Append(" Tj T* ")
                Next
                c.Append("1 0 0 1 40 30 Tm " & esc(HeadersAndFooters.TextFor(p, False)) & " Tj ET")
                objs.Add("<< /Length " & c.Length & " >>" & vbLf & "stream" & vbLf & c.ToString() & vbLf & "endstream")
                objs.Add("<< /Type /Page /Parent 2 0 R /MediaBox [0 0 595 842] /Resources << /Font << /F1 3 0 R >> >> /Contents " & objs.Count & " 0 R >>")
                kids.Add(objs.Count & " 0 R")
            Next
            objs(1) = "<< /Type /Pages /Kids [" & String.Join(" ", kids) & "] /Count " & pages & " >>"
            Dim pdf As New System.Text.StringBuilder("%PDF-1.4" & vbLf)
            Dim offsets As New List(Of Integer)
            For i = 0 To objs.Count - 1
                offsets.Add(pdf.Length)
                pdf.Append(i + 1 & " 0 obj" & vbLf & objs(i) & vbLf & "endobj" & vbLf)
            Next
            Dim xref = pdf.Length
            pdf.Append("xref" & vbLf & "0 " & objs.Count + 1 & vbLf & "0000000000 65535 f " & vbLf)
            For Each o In offsets
                pdf.Append(o.ToString("0000000000") & " 00000 n " & vbLf)
            Next
            pdf.Append("trailer << /Size " & objs.Count + 1 & " /Root 1 0 R >>" & vbLf & "startxref" & vbLf & xref & vbLf & "%%EOF")
            File.WriteAllText(fileName, pdf.ToString(), System.Text.Encoding.GetEncoding(28591))
        End Sub

        Public Sub PrintPreview(documentName As String)
            Using d = CreatePrintDocument(documentName), dlg As New PrintPreviewDialog With {.Document = d}
                dlg.ShowDialog()
            End Using
        End Sub

        ' Prints the text in a monospaced font (tables keep their columns), header at the top and footer at the bottom.
        Private Function CreatePrintDocument(documentName As String) As PrintDocument
            Dim d As New PrintDocument With {.DocumentName = documentName}
            Dim rest = "", page = 0
            Dim f As New Font(FontFamily.GenericMonospace, 9)
            AddHandler d.BeginPrint, Sub()
                                         _part.Flush()
                                         rest = Text
                                         page = 0
                                     End Sub
            AddHandler d.PrintPage, Sub(sender, e)
                                        page += 1
                                        Dim r = e.MarginBounds, lh = f.GetHeight(e.Graphics)
                                        e.Graphics.DrawString(HeadersAndFooters.TextFor(page, True), f, Brushes.Black, r.Left, r.Top - 2 * lh)
                                        e.Graphics.DrawString(HeadersAndFooters.TextFor(page, False), f, Brushes.Black, r.Left, r.Bottom + lh)
                                        Dim chars, lines As Integer
                                        e.Graphics.MeasureString(rest, f, r.Size, StringFormat.GenericTypographic, chars, lines)
                                        chars = Math.Max(1, Math.Min(chars, rest.Length))
                                        e.Graphics.DrawString(rest.Substring(0, chars), f, Brushes.Black, r, StringFormat.GenericTypographic)
                                        rest = rest.Substring(chars)
                                        e.HasMorePages = rest.Length > 0
                                    End Sub
            AddHandler d.Disposed, Sub() f.Dispose()
            Return d
        End Function
    End Class

End Namespace
