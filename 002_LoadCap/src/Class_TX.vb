' Builds documents in a TX Text Control by appending formatted text, creating and styling tables,
' inserting images, and saving to a format chosen by file extension. The class keeps state that
' carries across calls. pos1 and al1 hold the tab stops that every Write applies. Tabella_ctr
' hands out table IDs. NomeFile remembers the last save path. _fnt is the font Write uses. Call
' setTabs before the first Write to set custom tabs, because Write otherwise captures the
' control's current tabs once and reuses them. PrintMatrix depends on AddTable for the new table's
' ID.
Imports System.IO
Imports System.Security
Imports System.Drawing.Imaging


Public Class Class_TX
    Public Enum TabType
        LeftTab = 1
        RightTab = 2
        CenterTab = 3
        DecimalTab = 4
        RightBorderTab = 5
    End Enum
    Private TextControl1 As TXTextControl.TextControl
    Private NomeFile As String
    Public Enum EnumAlign
        Left = 1
        Right = 2
        Center = 3
        Giustified = 4
    End Enum
    ''' <summary>
    ''' AddTable increments this counter before using it, so the first table ID is 101 and IDs
    ''' increase by one on each call.
    ''' </summary>
    Private Tabella_ctr As Int32 = 100
    ''' <summary>
    ''' pos1 and al1 are parallel arrays of tab positions and types. setTabs fills them, or the
    ''' first Write copies them from the control.
    ''' </summary>
    Private pos1() As Int32
    Private al1() As TXTextControl.TabType
    Private npos As Int32
    Public Sub setFont(ByVal fnt As Font)
        _fnt = fnt
    End Sub
    ''' <summary>
    ''' setFont replaces this font. Write reads only its name and size.
    ''' </summary>
    Dim _fnt As New Font("Bookman Old Style", 12)
    Public Sub New(ByVal TxTextControl As TXTextControl.TextControl)
        Me.TextControl1 = TxTextControl
    End Sub


    Public Sub New()

    End Sub

    Public Sub Write(ByVal Tx As TXTextControl.TextControl, ByVal Text As String,
                     ByVal Allineamento As EnumAlign, Optional ByVal Bold As Boolean = Nothing,
                     Optional ByVal Italic As Boolean = Nothing, Optional ByVal StyleName As String = "")

        ' This runs only while no tabs have been set, so the tabs captured on the first Write stay
        ' in use until setTabs replaces them.
        If pos1 Is Nothing Then
            pos1 = Tx.ParagraphFormat.TabPositions
            al1 = Tx.ParagraphFormat.TabTypes
        End If

        ' The selection is built detached, with its text and formatting, and is inserted when it
        ' is assigned to Tx.Selection below.
        Dim Selection As TXTextControl.Selection = New TXTextControl.Selection
        With Selection
            .Text = Text
            .Italic = Italic
            .Bold = Bold

            ' EnumAlign is passed through by its numeric value (1 to 4).
            .ParagraphFormat.Alignment = Allineamento
            .ParagraphFormat.TabPositions = pos1
            .ParagraphFormat.TabTypes = al1
            .FontName = _fnt.Name
            ' Font size is multiplied by 20. For example, 12 becomes 240.
            .FontSize = _fnt.Size * 20
        End With

        ' On a non-empty document the caret moves to index Length - 1 before insertion. On an
        ' empty document it stays where it is.
        If Tx.Text.Length > 0 Then Tx.Selection.Start = Tx.Text.Length - 1

        ' The style is set on the current selection before the new text replaces it.
        If StyleName.Length > 0 Then Tx.Selection.FormattingStyle = StyleName
        Tx.Selection = Selection
    End Sub

    Public Sub PrintMatrix(ByVal Tx As TXTextControl.TextControl, ByVal M As String(,), ByVal Align As EnumAlign(,),
                           ByVal ColorePrimaRiga As Color, ByVal ColoreTestoPrimaRiga As Color, ByVal ColoreSfondo As Color, ByVal ColoreTesto As Color, ByVal Bordo As Boolean)
        ' The first dimension's upper bound becomes the table's row count and the second becomes
        ' its column count. Each cell then reads M(Row - 1, Column - 1). For M declared as M(2,
        ' 3), the table is 2 × 3 and is filled from M(0..1, 0..2).
        Dim Icolumn As Int32 = UBound(M, 1)
        Dim Irows As Int32 = UBound(M, 2)
        Dim NTable As Int32 = AddTable(Tx, Icolumn, Irows)
        Dim TB As TXTextControl.Table = Tx.Tables.GetItem(NTable)

        For Each Cella As TXTextControl.TableCell In TB.Cells
            Cella.Text = M(Cella.Row - 1, Cella.Column - 1)
        Next
        ' Borders, the first-row colour and the alignment are applied only when Bordo is True.
        If Bordo Then
            SetCellBorder(TB)
            SetCellColor(TB, ColorePrimaRiga)
            SetCellAlignment(Tx, TB)
        End If
    End Sub

    Public Sub SetCellAlignment(ByVal Tx As TXTextControl.TextControl, ByVal table As TXTextControl.Table)
        Dim n_row As Int32 = table.Rows.Count
        For r As Int32 = 1 To n_row
            Dim n_col As Int32 = table.Columns.Count
            For c As Int32 = 1 To n_col
                ' The caret is placed at each cell in turn so that the paragraph alignment set
                ' next applies inside that cell. Row 1 is centred and every other row is
                ' right-aligned.
                Tx.Selection.Start = table.Cells.GetItem(r, c).Start - 1
                If r = 1 Then
                    Tx.Selection.ParagraphFormat.Alignment = TXTextControl.HorizontalAlignment.Center
                Else
                    Tx.Selection.ParagraphFormat.Alignment = TXTextControl.HorizontalAlignment.Right
                End If

            Next
        Next

    End Sub

    Public Sub SetCellColor(ByVal table As TXTextControl.Table, ByVal ColorePrimaRiga As Color)
        ' Only row 1, the header row, is coloured.
        For rows As Int32 = 1 To 1
            For cols As Int32 = 1 To table.Columns.Count
                table.Cells.GetItem(rows, cols).CellFormat.BackColor = ColorePrimaRiga
            Next
        Next
    End Sub

    Public Sub SetCellBorder(ByVal table As TXTextControl.Table)
        For rows As Int32 = 1 To table.Rows.Count
            For cols As Int32 = 1 To table.Columns.Count
                ' Every cell gets a width of 1 on all four borders.
                table.Cells.GetItem(rows, cols).CellFormat.TopBorderWidth = 1
                table.Cells.GetItem(rows, cols).CellFormat.BottomBorderWidth = 1
                table.Cells.GetItem(rows, cols).CellFormat.LeftBorderWidth = 1
                table.Cells.GetItem(rows, cols).CellFormat.RightBorderWidth = 1
            Next
        Next
    End Sub


    Public Function AddTable(
            ByVal tx As TXTextControl.TextControl, ByVal righe As Int32, ByVal Colonne As Int32) As Int32
        Dim index As Int32
        ' The counter advances even when the add fails, so an ID is never handed out twice.
        Tabella_ctr += 1
        index = Tabella_ctr
        Dim n As Int32 = tx.Tables.Count
        If tx.Tables.CanAdd Then
            tx.Tables.Add(righe, Colonne, index)
        End If
        ' Success is judged by whether the table count changed. When CanAdd is False or Add has no
        ' effect, the function returns -1.
        If tx.Tables.Count <> n Then
            Return index
        End If
        Return -1
    End Function

    Public Sub setTabs(ByVal Position() As Double, ByVal Align() As TabType)
        ' Both arrays are reset to 14 slots (0 to 13) on each call. Slots that are not filled stay
        ' zero.
        ReDim pos1(13)
        ReDim al1(13)
        ' Position(0) is ignored: input element i goes to slot i - 1, capped at 14 stops. For
        ' example, a 5-element Position fills slots 0 to 3.
        Dim n As Int32 = Position.Length - 1
        If n > 14 Then
            n = 14
        End If
        For i As Int32 = 1 To n
            ' The position is multiplied by 567 and rounded by CInt, which rounds halves to even.
            ' For example, 2.5 gives 1417.5, which becomes 1418.
            pos1(i - 1) = CInt(Position(i) * 567)
            al1(i - 1) = Align(i)
        Next

    End Sub

    Public Sub setTabs(ByVal tab1 As Double, ByVal tab2 As Double, ByVal tab3 As Double, ByVal tab4 As Double,
                       Optional ByVal align1 As TabType = TabType.LeftTab,
                       Optional ByVal align2 As TabType = TabType.LeftTab,
                       Optional ByVal align3 As TabType = TabType.LeftTab,
                       Optional ByVal align4 As TabType = TabType.LeftTab)
        ' Index 0 of these arrays is left unused to match the array overload, whose loop starts at
        ' 1.
        Dim Pos(4) As Double
        Dim al(4) As TabType
        Pos(1) = tab1
        Pos(2) = tab2
        Pos(3) = tab3
        Pos(4) = tab4
        al(1) = align1
        al(2) = align2
        al(3) = align3
        al(4) = align4
        setTabs(Pos, al)
    End Sub

    Public Sub AddImage(ByVal tx As TXTextControl.TextControl, ByVal Image_ As System.Drawing.Image, Optional ByVal Scala As Single = 100,
                         Optional ByVal Align As EnumAlign = EnumAlign.Center, Optional ByVal pos As Long = (-1))
        If Image_ Is Nothing Then Exit Sub
        Dim Percorso As String
        ' A Scala of -1 asks for an automatic scale taken from the larger side. For an 800×600
        ' image, W_R = 211.6 and h_R = 158.7, so Scala = 160 / 211.6 × 100 ≈ 75.6.
        If Scala = -1 Then
            Dim FAttore_Rapp As Single = Image_.Width / Image_.Height
            Dim W_R As Single = (Image_.Width * 2.645 / 10)
            Dim h_R As Single = (Image_.Height * 2.645 / 10)
            If W_R > h_R Then
                Scala = 160 / W_R
            Else
                Scala = 150 / h_R
            End If
            Scala *= 100
        End If
        Dim tempPath As String = System.IO.Path.GetTempPath()
        ' The image is written as a PNG under a fixed name in the temp folder, inserted through
        ' the file overload, and then deleted.
        Percorso = tempPath & "RettangoloAppoggio.png"

        Image_.Save(Percorso, System.Drawing.Imaging.ImageFormat.Png)

        AddImage(tx, Percorso, Scala, Align, pos)


        System.IO.File.Delete(Percorso)

    End Sub


    Public Sub AddImage(ByVal Tx As TXTextControl.TextControl, ByVal FileName As String, Optional ByVal Scala As Single = 100,
                         Optional ByVal Align As EnumAlign = EnumAlign.Center, Optional ByVal pos As Long = (-1))

        Try
            Dim info As New FileInfo(FileName)

            ' Unmatched extensions, including .JPG and .TIF, keep the default code 1.
            Dim TYPE_IMG As Int32 = 1
            Select Case IO.Path.GetExtension(FileName).ToUpper
                Case ".BMP"
                    TYPE_IMG = 1
                Case ".GIF"
                    TYPE_IMG = 2
                Case ".PNG"
                    TYPE_IMG = 3
                Case ".TIFF"
                    TYPE_IMG = 4
                Case ".EMF"
                    TYPE_IMG = 5
                Case ".WMF"
                    TYPE_IMG = 6
            End Select
            Dim img As TXTextControl.Image
            ' Any failure while loading or inserting is swallowed. Nothing is inserted and nothing
            ' is reported.
            Try
                img = New TXTextControl.Image(FileName, TYPE_IMG)

                img.HorizontalScaling = Scala
                img.VerticalScaling = Scala
                Tx.Images.Add(img, pos)
                ' Alignment is applied to the selection's paragraph after the image has been
                ' added.
                Tx.Selection.ParagraphFormat.Alignment = Align
            Catch ex As Exception
            End Try
        Catch ex As Exception
        End Try
    End Sub


    Public Property AssegnaNomeFile() As String
        Get
            Return NomeFile
        End Get
        Set(ByVal value As String)
            NomeFile = value
        End Set
    End Property

    Public Sub Save(ByVal TextControl1 As TXTextControl.TextControl, Optional ByVal ConNome As Boolean = False,
                    Optional ByVal filter As String = "Rich Text Format (*.rtf)|*.rtf|Microsoft Word (*.docx)|*.docx|" &
                                                      "Microsoft Word 97-2003 (*.doc)|*.doc|Adobe PDF (*.pdf)|*.pdf")
        Dim settings As New TXTextControl.SaveSettings()
        settings.ImageSaveMode = TXTextControl.ImageSaveMode.Jpeg
        Try
            Dim SaveFileDialog1 As New SaveFileDialog
            SaveFileDialog1.Filter = filter
            Dim fname As String = ""
            Dim res As DialogResult
            ' The dialog appears only when no path is remembered or ConNome is True. Otherwise the
            ' remembered path is saved to directly.
            If String.IsNullOrEmpty(NomeFile) Or ConNome Then
                res = SaveFileDialog1.ShowDialog()
                fname = SaveFileDialog1.FileName
            Else
                res = DialogResult.OK
                fname = NomeFile
            End If

            If res = DialogResult.OK Then
                ' The format is chosen from the extension. The exact ".DOC" test comes before the
                ' ".DOCX" test, so ".docx" reaches the WordprocessingML branch. An extension
                ' matching no branch writes nothing.
                If Path.GetExtension(fname).ToUpper.Contains(".PDF") Then
                    TextControl1.Save(fname, TXTextControl.StreamType.AdobePDF, settings)
                ElseIf Path.GetExtension(fname).ToUpper.Contains(".RTF") Then
                    TextControl1.Save(fname, TXTextControl.StreamType.RichTextFormat, settings)
                ElseIf Path.GetExtension(fname).ToUpper = ".DOC" Then
                    TextControl1.Save(fname, TXTextControl.StreamType.InternalUnicodeFormat, settings)
                ElseIf Path.GetExtension(fname).ToUpper.Contains(".DOCX") Then
                    TextControl1.Save(fname, TXTextControl.StreamType.WordprocessingML, settings)
                End If
                ' The path is remembered after any OK result, even when nothing was written. A
                ' cancelled dialog leaves the remembered path unchanged.
                NomeFile = fname
            End If
        Catch ex As Exception
            ' Errors are shown in a message box captioned with the product name and are not
            ' rethrown.
            MessageBox.Show(ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

End Class
