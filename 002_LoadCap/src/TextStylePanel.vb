' Holds a text style (font, size, color, X/Y offset, shape width and height, sample text, style
' code) in fields that mirror the form's controls. Each property setter stores the field and
' writes it into its control. That control's change handler then parses the text back into the
' same field, so the getters return whatever the user last typed or picked. Load fills the font
' and size lists and reselects a font or size set beforehand.
Partial Friend Class TextStylePanel

    ''' <summary>
    ''' mFontSize stays 0 until FontSize is set or the size combo's text changes, and AddSize treats
    ''' 0 as meaning no size was chosen.
    ''' </summary>
    Dim mStyleCode As Short, mFontSize As Single

    ''' <summary>
    ''' Load runs after any property set before the panel is shown; a FontSize or FontName set
    ''' earlier is kept, otherwise the 0.2 and Arial defaults apply.
    ''' </summary>
    Private Sub FRM_Text_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        AddFonts()
        AddSize()
    End Sub

    Private Sub AddSize()
        Dim savedSize As Single = mFontSize
        With SizeCombo
            .Items.Clear()
            ' Sizes start at 0.1 and step by 0.5 while the value is at most 10, giving 20 entries:
            ' 0.1, 0.6, 1.1 and so on up to 9.6. The next step, 10.1, ends the loop.
            Dim i As Single = 0.1F
            Do
                .Items.Add(CStr(i))
                i += 0.5F
            Loop While i <= 10.0F
            ' The 0.2 default is not one of the listed steps, so it reaches the combo as typed
            ' text rather than as a selected item.
            If savedSize > 0 Then .Text = CStr(savedSize) Else .Text = CStr(0.2)
        End With
    End Sub

    Private Sub AddFonts()
        ' The collection is disposed at the end, after the family names have been copied into the
        ' combo as strings.
        Dim fonts As New Drawing.Text.InstalledFontCollection
        Dim families As FontFamily() = fonts.Families
        Dim savedName As String = mFontName
        With FontCombo
            .Items.Clear()
            Dim family As FontFamily
            For Each family In families
                .Items.Add(family.Name)
            Next
            If String.IsNullOrEmpty(savedName) Then .Text = "Arial" Else .Text = savedName
        End With
        fonts.Dispose()
    End Sub

    Dim mOffsetX As Single
    Public Property OffsetX() As Single
        Get
            Return mOffsetX
        End Get
        Set(ByVal value As Single)
            mOffsetX = value
            ' When this changes XBox's text, TbX_TextChanged runs and overwrites mOffsetX with
            ' ValR of the formatted text, so the field holds the parsed value rather than the raw
            ' one assigned.
            XBox.Text = mOffsetX.ToString("0.00000")
        End Set
    End Property

    Dim mOffsetY As Single
    Public Property OffsetY() As Single
        Get
            Return mOffsetY
        End Get
        Set(ByVal value As Single)
            mOffsetY = value
            YBox.Text = mOffsetY.ToString("0.00000")
        End Set
    End Property

    Public Property StyleCode() As Integer
        Get
            Return mStyleCode
        End Get
        Set(ByVal value As Integer)
            ' CShort throws an OverflowException for values outside -32768 to 32767, so only that
            ' range can be stored.
            mStyleCode = CShort(value)
        End Set
    End Property

    Public Property FontSize() As Single
        Get
            Return mFontSize
        End Get
        Set(ByVal value As Single)
            ' Zero or negative sizes become 0.2, the same default that AddSize shows on load.
            If value <= 0 Then value = 0.2F
            mFontSize = value
            SizeCombo.Text = CStr(mFontSize)
        End Set
    End Property

    Private mFontName As String
    Public Property FontName() As String
        Get
            Return mFontName
        End Get
        Set(ByVal value As String)
            If value Is Nothing OrElse value.Length <= 0 Then value = "Arial"
            mFontName = value
            FontCombo.Text = mFontName
        End Set
    End Property

    Private mColor As System.Drawing.Color
    Public Property PreviewColor() As System.Drawing.Color
        Get
            Return mColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            mColor = value
            ' Only a color whose Name is "Transparent" is swapped for black. A zero-alpha color
            ' built from ARGB values has a different name and is kept as it is.
            If mColor.Name = "Transparent" Then mColor = Color.Black
            ColorPreview.BackColor = mColor
        End Set
    End Property

    Public Property ShapeWidth() As Single
        Get
            Return mShapeWidth
        End Get
        Set(ByVal value As Single)
            mShapeWidth = value
            WidthBox.Text = mShapeWidth.ToString(StringTable.erp(38614))
        End Set
    End Property

    Private mShapeWidth As Single

    Public Property ShapeHeight() As Single
        Get
            Return mShapeHeight
        End Get
        Set(ByVal value As Single)
            mShapeHeight = value
            HeightBox.Text = mShapeHeight.ToString(StringTable.erp(38638))
        End Set
    End Property

    Private mShapeHeight As Single

    Public Property SampleText() As String
        Get
            Return mSampleText
        End Get
        Set(ByVal value As String)
            mSampleText = value
            SampleTextBox.Text = mSampleText
        End Set
    End Property

    Private mSampleText As String

    Private Sub PicColore_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ColorPreview.Click
        Dim dlg As New ColorDialog
        dlg.Color = ColorPreview.BackColor
        ' The dialog result is ignored. On cancel, dlg.Color still holds the color assigned above,
        ' so the preview and mColor stay the same.
        dlg.ShowDialog()
        ColorPreview.BackColor = dlg.Color
        mColor = ColorPreview.BackColor
        dlg = Nothing
    End Sub

    Private Sub CMBFONT_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles FontCombo.SelectedIndexChanged
        mFontName = CStr(FontCombo.SelectedItem)
    End Sub

    Private Sub Cmbsize_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles SizeCombo.SelectedIndexChanged
        mFontSize = AppUtilities.ValR(SizeCombo.Text)
    End Sub

    Private Sub Cmbsize_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles SizeCombo.TextChanged
        ' Both the selection handler and this text handler parse the combo text, so a typed size
        ' is stored as well as a picked one.
        mFontSize = AppUtilities.ValR(SizeCombo.Text)
    End Sub

    Private Sub txtlarghezza_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles WidthBox.TextChanged
        ' Text that is not numeric leaves mShapeWidth at its last valid value.
        If IsNumeric(WidthBox.Text) Then mShapeWidth = CSng(WidthBox.Text)
    End Sub

    Private Sub txtaltezza_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles HeightBox.TextChanged
        ' As with width, non-numeric text keeps the previous height.
        If IsNumeric(HeightBox.Text) Then mShapeHeight = CSng(HeightBox.Text)
    End Sub

    Private Sub Text1_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles SampleTextBox.TextChanged
        mSampleText = SampleTextBox.Text
    End Sub

    Private Sub TbX_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles XBox.TextChanged
        ' Unlike width and height, the offsets are always reparsed through ValR, with no IsNumeric
        ' check.
        mOffsetX = AppUtilities.ValR(XBox.Text)
    End Sub

    Private Sub TbY_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles YBox.TextChanged
        mOffsetY = AppUtilities.ValR(YBox.Text)
    End Sub

End Class
