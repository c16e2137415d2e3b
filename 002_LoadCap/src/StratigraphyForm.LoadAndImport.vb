' Sets up the stratigraphy form and fills its layer grid, Grid2, from shared soil data, from
' imported XML stratigraphy files and from user edits of colour and texture. The load handler
' seeds default layer and slope values, copies the layer list into the current stratigraphy,
' builds the headers of Grid2 and Grid3 and fills the stratigraphy combo. ImportaDatiXLM stores a
' parsed file in XmlConfigReader.Characteristics and then calls AssegnaGriglia, which turns each
' stratum's named parameters into grid cells in the user's units. Both use
' StratigraphyComboBox.SelectedIndex + 1 as a 1-based slot number, so the combo must hold a
' selection before either runs. The menu handlers then edit the selected row of Grid2 in place.
Imports System.IO
Imports System.Convert
Imports System.Text
Imports System.IO.File
Imports Microsoft.VisualBasic.ControlChars
Imports Microsoft.VisualBasic.MsgBoxResult
Imports Microsoft.VisualBasic.MsgBoxStyle
Imports C1.Win.FlexGrid

Partial Friend Class StratigraphyForm
    Inherits Form

    ''' <summary>
    ''' Runs only when the user confirms the file dialog and the chosen file exists. Otherwise
    ''' nothing changes.
    ''' </summary>
    Public Sub ImportaDatiXLM()

        Dim VarStratigrafia As XmlConfigReader.Characteristic

        Dim NomeFile As String
        _importDialog2.Filter = StringTable.GetString(49686)
        If _importDialog2.ShowDialog() <> DialogResult.OK Then Exit Sub
        NomeFile = _importDialog2.FileName

        If System.IO.File.Exists(NomeFile) Then
            VarStratigrafia = XmlConfigReader.EstraiXML(NomeFile)
            ' Characteristics is treated as 1-based, so the slot is SelectedIndex + 1. For
            ' example, SelectedIndex 2 needs an upper bound of at least 3. ReDim Preserve keeps
            ' the entries already stored in lower slots.
            If XmlConfigReader.Characteristics Is Nothing OrElse UBound(XmlConfigReader.Characteristics) < StratigraphyComboBox.SelectedIndex + 1 Then
                ReDim Preserve XmlConfigReader.Characteristics(StratigraphyComboBox.SelectedIndex + 1)
            End If
            XmlConfigReader.Characteristics(StratigraphyComboBox.SelectedIndex + 1) = VarStratigrafia

            Dim clpR As Short = StratigraphyComboBox.SelectedIndex + 1
            ' The imported entry takes its slot number as Id, whatever Id the file gave it.
            XmlConfigReader.Characteristics(StratigraphyComboBox.SelectedIndex + 1).Id = clpR

            Call AssegnaGriglia(Grid2)
        End If

    End Sub

    ''' <summary>
    ''' Writes one grid row per stratum, starting at row 1, and leaves rows past the last stratum as
    ''' they were. Cells are written only when the lookup for the current slot succeeds.
    ''' </summary>
    Public Sub AssegnaGriglia(ByRef a As C1.Win.FlexGrid.C1FlexGrid)

        Dim ValoreX_Changed As Single, ValoreY_Changed As Single

        On Error Resume Next

        Dim Stratigrafia() As XmlConfigReader.Stratum = Nothing
        Dim i As Short, j As Short
        Dim Appo_Changed As Single

        If XmlConfigReader.FindStratigrafiaCaratteristica(CShort(StratigraphyComboBox.SelectedIndex + 1), Stratigrafia) Then

            ' Strata are read from index 1, so element 0 of the array is never shown.
            For i = 1 To UBound(Stratigrafia)

                a(i, 3) = Stratigrafia(i).Thickness

                For j = 1 To UBound(Stratigrafia(i).Parameters)

                    Appo_Changed = Stratigrafia(i).Parameters(j).Text2

                    ' Unit factors: SI leaves values as read. The technical system multiplies
                    ' Y-scaled parameters by 100 and X-scaled ones by 0.01. For example, a stored
                    ' 2 shows as 200 in columns 4 and 5 and as 0.02 in columns 7 to 10.
                    If ProjectState.UserUnit = ProjectState.UnitUserE.SiUnits Then
                        ValoreX_Changed = 1
                        ValoreY_Changed = 1
                    ElseIf ProjectState.UserUnit = ProjectState.UnitUserE.S_TECNICO Then
                        ValoreX_Changed = 0.01
                        ValoreY_Changed = 100
                    End If

                    a(i, 1) = CStr(i)
                    a(i, 13) = Stratigrafia(i).Name

                    ' The parameter name is lower-cased before matching, so the keys it is
                    ' compared with must be lower-case. Names that match no case are skipped
                    ' without any error.
                    Select Case LCase(Stratigrafia(i).Parameters(j).Text1)

                        Case StringTable.GetString(49706)
                            a(i, 4) = (Appo_Changed * ValoreY_Changed).ToString(StringTable.GetString(49896))

                        Case StringTable.GetString(49885)
                            a(i, 5) = (Appo_Changed * ValoreY_Changed).ToString(StringTable.GetString(49896))

                        Case StringTable.GetString(49911)
                            ' Column 6 takes the raw value, with no unit factor.
                            a(i, 6) = Appo_Changed.ToString(StringTable.GetString(49896))

                        Case StringTable.GetString(49917)
                            a(i, 7) = (Appo_Changed * ValoreX_Changed).ToString(StringTable.GetString(49896))

                        Case StringTable.GetString(49890)
                            a(i, 8) = (Appo_Changed * ValoreX_Changed).ToString(StringTable.GetString(49896))

                        Case StringTable.GetString(49895)

                            a(i, 9) = (Appo_Changed * ValoreX_Changed).ToString(StringTable.GetString(49896))

                        Case StringTable.GetString(49892)
                            a(i, 10) = (Appo_Changed * ValoreX_Changed).ToString(StringTable.GetString(49896))

                    End Select

                Next j

                ' The cell-12 fill is chosen in order: an existing texture file named in Note,
                ' then a stored non-zero OLE colour, then a generated shade.
                If System.IO.File.Exists(Stratigrafia(i).Note) Then

                    GridHelpers.Flex_Set_RetinoColore(a, i, 12, Color.White, Stratigrafia(i).Note)

                    a(i, 14) = Stratigrafia(i).Note

                Else

                    If Stratigrafia(i).Color <> 0 Then

                        GridHelpers.Flex_Set_RetinoColore(a, i, 12, ColorTranslator.FromOle(Stratigrafia(i).Color), "")

                    Else

                        ' The generated shade runs only while i * 10 < 255, so only rows 1 to 25
                        ' get one. For example, row 3 gets RGB(225, 255, 3), fading the red
                        ' channel by 10 per row.
                        If (i * 10) < 255 Then

                            GridHelpers.Flex_Set_RetinoColore(a, i, 12, ColorTranslator.FromOle(RGB(255 - (i * 10), 255, CInt(i))), "")

                        End If

                    End If

                End If

                a(i, 14) = Stratigrafia(i).Label

            Next i

        End If

    End Sub

    Private Sub cPath_Click(ByRef a As Short)
        Exit Sub
    End Sub

    Private Sub Fg2_ClickEvent(ByVal a As Object, ByVal b As EventArgs)
        Exit Sub
    End Sub

    ''' <summary>
    ''' Uses the dropped control's Tag as the texture for the row under the mouse. It then writes
    ''' that row's name and texture cells and saves through the save button's handler.
    ''' </summary>
    Private Sub fg2_DragDrop(ByRef a As Control, ByRef b As Single, ByRef c As Single)

        On Error Resume Next

        Dim varcolor As Object

        Grid2.Col = 12

        ' MouseRow is the row under the pointer at the time of the drop, not the selected row.
        Grid2.Row = Grid2.MouseRow

        varcolor = a.Tag

        GridHelpers.Flex_Set_RetinoColore(Grid2, Grid2.MouseRow, 12, Color.White, varcolor)

        Grid2.Col = 13
        ' The focused list item's text, with one fixed substring removed, becomes the row name in
        ' column 13.
        Grid2.Text = Strings.Replace(StratigraphyListView.FocusedItem.Text, StringTable.GetString(50148), "")

        Grid2.Col = 14

        Grid2.Text = varcolor

        ' Saving runs straight after every drop, so the dropped texture is stored without a
        ' separate save click.
        Call CmdSalvaStratigrafia_Click(SaveStratigraphyButton, New EventArgs)

    End Sub

    ''' <summary>
    ''' Maps a row and column to one linear index, row-major. For example, with 15 columns, row 2
    ''' and column 3 give 3 + 15 * 2 = 33.
    ''' </summary>
    Private Function ComputeCellIndex(ByRef a As Short, ByRef b As Short) As Short
        Return b + Grid2.Cols.Count * a
    End Function

    Private Sub FRM_STRATIGRAFIASC_Load(ByVal a As Object, ByVal b As EventArgs) Handles MyBase.Load

        WindowCommands.SyncWindowIcon(Me)

        Dim i As Integer
        Dim Key As String = ""
        Dim Indice As Short

        StatusLabel2.Text = HelpModule.LookupTranslation(1155, StringTable.GetString(50077))
        StatusLabel2.Visible = False

        _toolTip = New ToolTip

        ' A pattern scale of zero or less is reset to 1 before it is shown, so the notes box never
        ' shows a non-positive scale.
        If SoilData.HatchLegend.PatternScale <= 0 Then
            SoilData.HatchLegend.PatternScale = 1
        End If

        NotesBox.Text = SoilData.HatchLegend.PatternScale

        Dim infoTip As New ToolTip()
        infoTip.SetToolTip(InfoLabel, HelpModule.LookupTranslation(896, StringTable.GetString(49166)))

        ' Index 0 is left blank because grid column 0 is the fixed header column.
        _columnNames(0) = ""
        _columnNames(1) = HelpModule.LookupTranslation(489, StringTable.GetString(49184))
        _columnNames(2) = StringTable.GetString(49345)
        _columnNames(3) = HelpModule.LookupTranslation(490, StringTable.GetString(49359))
        _columnNames(4) = HelpModule.LookupTranslation(491, StringTable.GetString(52596))
        _columnNames(5) = HelpModule.LookupTranslation(492, StringTable.GetString(52168))
        _columnNames(6) = HelpModule.LookupTranslation(493, StringTable.GetString(52203))
        _columnNames(7) = HelpModule.LookupTranslation(494, StringTable.GetString(52125))
        _columnNames(8) = HelpModule.LookupTranslation(561, StringTable.GetString(51287))
        _columnNames(9) = HelpModule.LookupTranslation(495, StringTable.GetString(51216))
        _columnNames(10) = HelpModule.LookupTranslation(496, StringTable.GetString(51235))

        _isDirty = LoadCap.ClassRegistrazione.VersioneDiprovaGPA_WP("")

        TemplateMenuItem.Visible = False

        Call HelpModule.Translate_TranslateForm(Me)

        HelpLink.Text = HelpModule.LookupTranslation(1144, "")

        Dim MyItem As ToolStripItem

        ' Menu entries whose text reads as a positive number are used as translation keys. For
        ' example, a text of "812" becomes LookupTranslation(812, ""). Text that Val reads as 0 is
        ' left as it is.
        For Each MyItem In TemplateMenuItem.DropDownItems
            If MyItem.GetType Is GetType(ToolStripMenuItem) Then
                Indice = Val(MyItem.Text)
                If Indice > 0 Then
                    MyItem.Text = HelpModule.LookupTranslation(Indice, "")
                End If
            End If
        Next

        CopyColumnMenuItem.Text = HelpModule.LookupTranslation(1096, StringTable.GetString(51409))

        SettingsMenuItem.Visible = False

        DownloadTexturesButton.Visible = False

        ConfigureTexturesButton.Visible = False

        FilterTextBox.Text = HelpModule.LookupTranslation(825, "")

        ' With no layers, one default layer is created at index 1 (friction angle 30, unit weight
        ' 19, saturated unit weight 21, modulus 10000, thickness 6, yellow). The array is sized 0
        ' to 1 so that 1-based indexing works.
        If FoundationAnalysis.LayerCount = 0 Then
            FoundationAnalysis.LayerCount = 1
            SoilData.Layer = New SoilData.SoilLayer(1) {}
            SoilData.Layer(1).FrictionAngle = 30
            SoilData.Layer(1).LayerColor = ColorTranslator.ToOle(Color.Yellow)
            SoilData.Layer(1).UnitWeight = 19
            SoilData.Layer(1).ElasticModulus = 10000
            SoilData.Layer(1).SaturatedUnitWeight = 21
            SoilData.Layer(1).Description = ""
            SoilData.Layer(1).SoilType = 1
            SoilData.Layer(1).Thickness = 6
            SoilData.Layer(1).SoilId = 20
        End If

        SoilData.Stratigraphies(SoilData.CurrentIndex).LayerCount = FoundationAnalysis.LayerCount

        ' The current stratigraphy's layer array is resized to the global layer array's bound
        ' before the copy, so Array.Copy has room for every element, index 0 included.
        ReDim Preserve SoilData.Stratigraphies(SoilData.CurrentIndex).Layers(SoilData.Layer.GetUpperBound(0))

        Array.Copy(SoilData.Layer, SoilData.Stratigraphies(SoilData.CurrentIndex).Layers, SoilData.Layer.Length)

        GridHelpers.Flex_HeaderGriglia(Grid2, TextAlignEnum.CenterCenter, 80)

        Grid2.ShowButtons = ShowButtonsEnum.Always

        With Grid2
            Grid2.Rows(0).Height = 50

            Grid2.Item(0, 1) = StringTable.GetString(51393)

            Grid2.Item(0, 2) = StringTable.GetString(49345)

            Grid2.Item(0, 3) = HelpModule.LookupTranslation(490, StringTable.GetString(51405)) & StringTable.GetString(51426) & ProjectState.UnitConversions(ProjectState.UserUnit).LengthUnit & StringTable.GetString(51436)
            Grid2.Item(0, 4) = StringTable.GetString(62333) & ProjectState.UnitConversions(ProjectState.UserUnit).PressureUnit & StringTable.GetString(51436)
            Grid2.Item(0, 5) = StringTable.GetString(62378) & HelpModule.LookupTranslation(586, "") & StringTable.GetString(51426) & ProjectState.UnitConversions(ProjectState.UserUnit).PressureUnit & StringTable.GetString(51436)
            Grid2.Item(0, 6) = StringTable.GetString(61523)
            Grid2.Item(0, 7) = StringTable.GetString(64520) & ProjectState.UnitConversions(ProjectState.UserUnit).UnitWeightUnit & StringTable.GetString(51436)
            Grid2.Item(0, 8) = StringTable.GetString(63798) & ProjectState.UnitConversions(ProjectState.UserUnit).UnitWeightUnit & StringTable.GetString(51436)
            Grid2.Item(0, 9) = StringTable.GetString(63954) & ProjectState.UnitConversions(ProjectState.UserUnit).UnitWeightUnit & StringTable.GetString(51436)
            Grid2.Item(0, 10) = StringTable.GetString(63967) & ProjectState.UnitConversions(ProjectState.UserUnit).UnitWeightUnit & StringTable.GetString(51436)
            Grid2.Item(0, 11) = HelpModule.LookupTranslation(504, StringTable.GetString(63940))
            Grid2.Item(0, 12) = HelpModule.LookupTranslation(680, StringTable.GetString(63992))
            Grid2.Item(0, 13) = HelpModule.LookupTranslation(1146, StringTable.GetString(63978))
            Grid2.Item(0, 14) = HelpModule.LookupTranslation(578, "")

            _columnDataMap.Clear()
            ' Builds the map from soil index to display text: soil code, natural unit weight and
            ' friction angle, joined by a fixed separator. Setting it as column 2's DataMap lets
            ' that column store the index and show the joined text.
            For i = 1 To UBound(ItemStore.Soils)
                Key = ItemStore.Soils(i).SoilCode & StringTable.GetString(63895) & ItemStore.Soils(i).NaturalUnitWeight.ToString & StringTable.GetString(63895) & ItemStore.Soils(i).InternalFrictionAngle.ToString
                _columnDataMap.Add(i, Key)
            Next

            .Cols(2).DataMap = _columnDataMap

            Grid2.Cols(11).ComboList = StringTable.GetString(63884)

            Grid2.Cols(12).ComboList = StringTable.GetString(63884)

            Grid2.Cols(13).ComboList = StringTable.GetString(63884)

            Dim r As Integer

            ' Every column after column 0 starts at width 60. Column 1 then narrows to 40 and the
            ' second-to-last column widens to 105.
            For r = 1 To Grid2.Cols.Count - 1
                Grid2.Cols(r).Width = 60
            Next r

            Grid2.Cols(1).Width = 40
            Grid2.Cols(Grid2.Cols.Count - 2).Width = 105

        End With

        GridHelpers.Flex_HeaderGriglia(Grid3, TextAlignEnum.CenterCenter, 80)

        With Grid3
            Grid3.Rows(0).Height = 50

            Grid3.Item(0, 1) = StringTable.GetString(51393)
            Grid3.Item(0, 2) = HelpModule.LookupTranslation(795, "")
            Grid3.Item(0, 3) = HelpModule.LookupTranslation(1147, StringTable.GetString(63904)) & StringTable.GetString(58968)
            Grid3.Item(0, 4) = StringTable.GetString(58993)
            Grid3.Item(0, 5) = HelpModule.LookupTranslation(796, "")
            Grid3.Item(0, 6) = HelpModule.LookupTranslation(563, StringTable.GetString(59000))

            Grid3.Cols(5).ComboList = StringTable.GetString(58896) & HelpModule.LookupTranslation(598, "") & StringTable.GetString(58900) & HelpModule.LookupTranslation(597, "")

        End With

        NoteLabel.Text = NoteLabel.Text & StringTable.GetString(58887) & ProjectState.UnitConversions(ProjectState.UserUnit).UnitWeightUnit & StringTable.GetString(51436)

        ' Values are kept internally and divided by the unit factor for display. The same pattern
        ' applies to the slope and water-depth boxes below.
        ValueTextBox.Text = FoundationAnalysis.State.bvo / ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor

        DescriptionTextBox.Text = FoundationAnalysis.State.bvp

        NameTextBox.Text = FoundationAnalysis.State.bvq

        StratigraphyTabs.SelectedIndex = 0

        Call TextureLoader.LoadRetini(StringTable.GetString(58928), StratigraphyListView, Dormeto.Translation.ClassTranslate.Translate().CurrentLanguage, StringTable.GetString(59074))

        If StratigraphyListView.Items.Count = 0 Then StatusLabel.Visible = True

        ' carica numerazione strati
        With StratigraphyComboBox
            .Items.Clear()
            Dim key_imm As String = HelpModule.LookupTranslation(852, StringTable.GetString(58086)) & StringTable.GetString(57993)
            ' The shared stratigraphy array is 1-based and the combo is 0-based, so item k - 1
            ' shows stratigraphy k. Unnamed entries get a translated prefix plus their index, and
            ' that name is written back into the shared data.
            For Indice = 1 To UBound(SoilData.Stratigraphies)
                If Len(SoilData.Stratigraphies(Indice).Name) = 0 Then
                    SoilData.Stratigraphies(Indice).Name = key_imm & CStr(Indice)
                End If
                .Items.Add(SoilData.Stratigraphies(Indice).Name)
            Next Indice
            ' Selecting CurrentIndex - 1 keeps the combo on the current stratigraphy. This relies
            ' on CurrentIndex being at least 1 whenever the array has entries.
            If UBound(SoilData.Stratigraphies) > 0 Then .SelectedIndex = SoilData.CurrentIndex - 1

        End With

        ' Slope lengths are defaulted to 4 each only when both are zero or negative. A single
        ' positive side keeps both values as they are.
        If FoundationAnalysis.SlopeGeometry.SlopeLengthRight <= 0 And FoundationAnalysis.SlopeGeometry.SlopeLengthLeft <= 0 Then
            FoundationAnalysis.SlopeGeometry.SlopeLengthLeft = 4
            FoundationAnalysis.SlopeGeometry.SlopeLengthRight = 4
        End If

        CodeBox.Text = FoundationAnalysis.SlopeGeometry.SlopeLengthRight / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
        DescriptionBox.Text = FoundationAnalysis.SlopeGeometry.SlopeLengthLeft / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
        NameBox.Text = SoilData.FoundationLayer.WaterDepth / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor

    End Sub

    ''' <summary>
    ''' Forwards to the colour handler, so both menu items behave the same.
    ''' </summary>
    Public Sub mnucolor_Click(ByVal a As Object, ByVal b As EventArgs) Handles ColorSchemeMenuItem.Click

        mnucolore_Click(ColorMenuItem, New EventArgs)

    End Sub

    Public Sub mnucopia_Click(ByVal a As Object, ByVal b As EventArgs) Handles CopyMenuItem.Click

        On Error Resume Next

        ' The clipboard is cleared first, so it holds only what the grid copy puts there.
        My.Computer.Clipboard.Clear()
        Call GridHelpers.Flex_Copia_Incolla_Seleziona(Grid2, GridHelpers.EditAction.hd_copia, False)

    End Sub

    Private Sub TxtEdit_KeyPress(ByRef a As Short)

        ' Key code 13 (Enter) is replaced with 0, which the caller reads as no key.
        If a = 13 Then a = 0

    End Sub

    Private Sub EditKeyCode(ByRef a As Control, ByRef b As Control, ByRef c As Short, ByRef d As Short)
        Exit Sub
    End Sub

    Private Sub FRM_STRATIGRAFIASC_KeyPress(ByVal a As Object, ByVal b As KeyPressEventArgs) Handles Me.KeyPress
        Dim Chiave As Short
        With b
            ' The character goes through its code and back unchanged. A code of 0 marks the key as
            ' handled, so it is swallowed.
            Chiave = Asc(.KeyChar)
            .KeyChar = Chr(Chiave)
            If Chiave = 0 Then .Handled = True
        End With

    End Sub

    Public Sub mnucolore_Click(ByVal a As Object, ByVal b As EventArgs) Handles ColorMenuItem.Click
        Dim Retinocolor As ColorDialog
        Dim Appocolor As System.Drawing.Color

        Retinocolor = New ColorDialog

        ' The dialog result is not checked. A cancelled new ColorDialog still reports black, so
        ' the black test below also covers cancel.
        Retinocolor.ShowDialog()

        Appocolor = Retinocolor.Color

        If Appocolor <> Color.Black Then

            ' Colours the selected row's cell 12 and clears its texture text. Pure black is never
            ' applied by this handler.
            Grid2.Row = Grid2.RowSel

            Grid2.Col = 12
            Grid2.Text = ""

            GridHelpers.Flex_Set_RetinoColore(Grid2, Grid2.RowSel, 12, Appocolor, "")

            ' Selecting cell (0, 0) moves the selection off the edited row after the change.
            Grid2.Select(0, 0)

        End If

    End Sub

    Public Sub Mnutexture_Click(ByVal a As Object, ByVal b As EventArgs) Handles TextureMenuItem.Click

        Dim NomePath As String

        _importDialog.Filter = StringTable.GetString(58352)

        If _importDialog.ShowDialog() <> DialogResult.OK Then Exit Sub

        NomePath = _importDialog.FileName

        ' A name that is not an existing file is cleared, and the grid is left unchanged.
        If Not System.IO.File.Exists(NomePath) Then NomePath = ""

        If NomePath.Trim.Length > 0 Then

            ' The texture path goes into the cell text of column 12, and column 13 keeps its
            ' current back colour while it takes the texture. The same path is also written to
            ' column 15.
            Grid2.Row = Grid2.RowSel

            Grid2.Col = 12

            GridHelpers.Flex_Set_RetinoColore(Grid2, Grid2.RowSel, 13, Grid2.GetCellStyle(Grid2.RowSel, 13).BackColor, NomePath)

            Grid2.Text = NomePath

            If NomePath = "" Then
                GridHelpers.Flex_Set_RetinoColore(Grid2, Grid2.RowSel, 12, Color.White, "")
            End If

            Grid2.Item(Grid2.Row, 15) = NomePath

        End If

    End Sub

    ''' <summary>
    ''' A selection within a single column is rejected with a message and resets the copied row to
    ''' 0. Only a selection that spans several columns records RowSel as the row to copy.
    ''' </summary>
    Public Sub mnucopiastrato_Click(ByVal a As Object, ByVal b As EventArgs) Handles CopyStratumMenuItem.Click

        If Grid2.Col = Grid2.ColSel Then
            MessageBox.Show(HelpModule.LookupTranslation(577, ""), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
            _copiedRow = 0
            Exit Sub
        End If
        _copiedRow = Grid2.RowSel

    End Sub

    Private Sub mnumodificaret_Click()

    End Sub

    Public Sub mnuincollatutto_Click(ByVal a As Object, ByVal b As EventArgs) Handles PasteAllMenuItem.Click

        Dim i As Integer, Fine As Integer

        Call GridHelpers.Flex_Copia_Incolla_Seleziona(Grid2, GridHelpers.EditAction.hd_incollatutto, False)

        ' After pasting, the filled block ends just before the first row whose column 1 reads as
        ' 0. For example, if rows 1 to 3 are numbered and row 4 is blank, then Fine is 3.
        For i = 1 To Grid2.Rows.Count - 1
            If Val(Grid2.Item(i, 1)) = 0 Then
                Fine = i - 1
                Exit For
            End If
        Next i

        ' Each pasted row gets a random colour and a generated label, a fixed prefix plus the row
        ' number. If no row in the scan reads as 0, Fine stays 0 and no row is recoloured.
        For i = 1 To Fine
            GridHelpers.Flex_AssegnaColore(Grid2, i, 12, AppUtilities.RandomColor)

            Grid2.Item(i, 14) = StringTable.GetString(60730) & CStr(i)

        Next i

        Grid2.Select(1, 1)

    End Sub

End Class
