' Moves soil-layer data between the form's two layer grids, the shared SoilData stratigraphies,
' the DataExchangeModule template record and a plain-text import file. Grid2 holds one layer per
' row from row 1 down, and its column 1 holds the layer number. The first row whose column 1 is
' blank or zero marks where the data ends, and the save, delete and insert routines all depend on
' that rule. Grid3 holds further per-layer values on the same row numbers, so rows in the two
' grids must stay aligned. The grid-editing menu actions share the current Row/Col/RowSel/ColSel
' selection and the _copiedRow field.
Imports System.IO
Imports C1.Win.FlexGrid
Imports Dormeto.Translation

Partial Friend Class StratigraphyForm
    Inherits Form

    Sub mnuOpenstandarmodel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenTemplateMenuItem.Click

        ' With On Error Resume Next active, a failed open or a missing array leaves the grid
        ' partly filled instead of raising; for example, if LayerEntries is Nothing, UBound fails
        ' and intNrEle stays 0, so no rows are written.
        On Error Resume Next

        _importDialog2.Filter = StringTable.erp(59940)

        If _importDialog2.ShowDialog() <> DialogResult.OK Then Exit Sub
        If _importDialog2.FileName.Length = 0 Then Exit Sub

        ' DataExcangeOpen fills DataExchangeModule.CurrentData, which the loop below reads.
        Call DataExchangeModule.DataExcangeOpen(_importDialog2.FileName)

        Dim i As Integer, intNrEle As Integer

        ' Element 0 of LayerEntries is never read; layers start at 1.
        intNrEle = UBound(DataExchangeModule.CurrentData.LayerEntries)

        For i = 1 To intNrEle

            With DataExchangeModule.CurrentData.LayerEntries(i)

                Grid2(i, 1) = CStr(i)

                Grid2(i, 3) = .OffsetX
                Grid2(i, 4) = .OffsetY

                Grid2(i, 5) = .Spacing
                Grid2(i, 6) = .Angle
                Grid2(i, 7) = .Weight

                Grid2(i, 8) = .Scale

                Grid2(i, 10) = .Width
                Grid2(i, 13) = .Description

                ' An existing file path in Name means the layer uses a texture, which is drawn in
                ' column 14; otherwise the OLE colour value in Color is applied to column 12.
                ' FromOle here and ToOle in the save handler convert in opposite directions, so a
                ' colour survives a save and reload.
                If File.Exists(.Name) Then
                    Call GridHelpers.Flex_Set_RetinoColore(Grid2, i, 14, Color.White, .Name)
                Else
                    Grid2(i, 12) = .Color

                    'controllo perchè il MetaFileAsRetino caricato vuoto e il campo colore salvato è 0.
                    'Quindi imposto colore per la riga solo se il valori diversiode 0
                    If .Color <> 0 Then

                        Call GridHelpers.Flex_Set_RetinoColore(Grid2, i, 12, ColorTranslator.FromOle(.Color), "")

                    End If

                End If


            End With

        Next

    End Sub


    ''' <summary>
    ''' Copies the current cell's value into the same column for rows 1 to
    ''' FoundationAnalysis.LayerCount.
    ''' </summary>
    Sub mnuricopiacolonna_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyColumnMenuItem.Click

        On Error Resume Next

        Dim strElem As String
        Dim irow As Short
        Dim iStrato As Short

        strElem = Me.Grid2.Item(Me.Grid2.Row, Me.Grid2.Col)

        For irow = 1 To FoundationAnalysis.LayerCount

            Me.Grid2.Item(irow, Me.Grid2.Col) = strElem

        Next

        If Me.Grid2.Col = 11 Then

            ' Stratigraphies is indexed from 1 while the combo box index starts at 0, hence the
            ' +1.
            iStrato = Me.StratigraphyComboBox.SelectedIndex + 1

            For irow = 1 To FoundationAnalysis.LayerCount
                SoilData.Stratigraphies(iStrato).Layers(irow).Description = strElem
            Next
        End If


    End Sub

    ''' <summary>
    ''' Builds a template from Grid2, Grid3 and the project geometry, then writes it to a file the
    ''' user picks.
    ''' </summary>
    Sub mnusavestandarmodel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveTemplateMenuItem.Click

        On Error Resume Next

        Dim intLastRow As Short
        Dim i As Short


        ' Finds the last layer row as the row before the first one whose column 1 is zero. For
        ' example, if rows 1 to 3 are numbered and row 4 is blank, intLastRow is 3. If no such row
        ' is found, intLastRow stays 0 and no layers are saved.
        For i = 1 To CShort(Grid2.Rows.Count)
            If Val(Grid2.Item(i, 1)) = 0 Then
                intLastRow = CShort(i - 1)
                Exit For
            End If
        Next

        DataExchangeModule.CurrentData.WaterTableDepth = SoilData.FoundationLayer.WaterDepth

        DataExchangeModule.CurrentData.B = FoundationAnalysis.Project.B
        DataExchangeModule.CurrentData.D = FoundationAnalysis.Project.D

        DataExchangeModule.CurrentData.LeftSlopeLength = FoundationAnalysis.SlopeGeometry.SlopeLengthLeft
        DataExchangeModule.CurrentData.RightSlopeLength = FoundationAnalysis.SlopeGeometry.SlopeLengthRight

        ' LayerEntries is resized to the layer count, and element 0 stays unused.
        ReDim Preserve DataExchangeModule.CurrentData.LayerEntries(intLastRow)

        For i = 1 To intLastRow

            With DataExchangeModule.CurrentData.LayerEntries(i)

                .OffsetX = AppUtilities.ValR(Grid2.Item(i, 3))
                .OffsetY = AppUtilities.ValR(Grid2.Item(i, 4))

                .Spacing = AppUtilities.ValR(Grid2.Item(i, 5))
                .Angle = AppUtilities.ValR(Grid2.Item(i, 6))
                .Weight = AppUtilities.ValR(Grid2.Item(i, 7))

                .Scale = AppUtilities.ValR(Grid2.Item(i, 8))
                .Width = AppUtilities.ValR(Grid2.Item(i, 10))
                .Description = Grid2.Item(i, 13)


                ' A non-empty column 14 means the row carries a texture, so its trimmed path goes
                ' into Name; otherwise the colour from column 12 is stored and Name is cleared.
                If Len(Grid2.Item(i, 14)) > 0 Then

                    .Name = Trim(Grid2.Item(i, 14))

                Else
                    .Color = ColorTranslator.ToOle(GridHelpers.Flex_Get_Colore(Grid2, i, 12))
                    .Name = ""

                End If

                ' Height comes from column 6 of the same row number in Grid3, so both grids must
                ' list layers in the same order.
                .Height = Grid3.Item(i, 6)

            End With

        Next

        _importDialog2.Filter = StringTable.erp(60032)

        _saveDialog.Filter = StringTable.erp(60032)

        If _saveDialog.ShowDialog() <> DialogResult.OK Then Exit Sub
        _importDialog2.FileName = _saveDialog.FileName
        If Len(_importDialog2.FileName) > 0 Then
            ' Err is cleared first so that, under On Error Resume Next, a non-zero Err.Number
            ' afterwards can only come from the save call, and that error is shown to the user.
            Err.Clear()
            Call DataExchangeModule.DataExcangeSave(_importDialog2.FileName)
            If Err.Number <> 0 Then
                MessageBox.Show(Err.Description, My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Err.Clear()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Extends the selection from cell (1, 1) to the last row and column of Grid2.
    ''' </summary>
    Sub mnuselezionatutto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectAllMenuItem.Click

        Me.Grid2.Row = 1
        Me.Grid2.Col = 1
        Me.Grid2.RowSel = Me.Grid2.Rows.Count - 1
        Me.Grid2.ColSel = Me.Grid2.Cols.Count - 1

    End Sub

    Sub mnustampa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintMenuItem.Click

    End Sub

    Private Sub LV_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
    Handles StratigraphyListView.MouseMove

    End Sub

    Private Sub PushButtonConfigureTextures_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ConfigureTexturesButton.Click

    End Sub

    Private Sub PushButtonDownloadTextures_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles DownloadTexturesButton.Click

    End Sub

    Private Sub Slider2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim ispt As Short
        Dim irow As Short
        Dim ri, ic, ipf As Single

        Me.ValueBox.Text = CStr(ispt)

        Call ComputeSoilParametersFromSpt(ispt, ri, ic, ipf)

        If ProjectState.UserUnit = ProjectState.UnitUserE.SiUnits Then
            ic = ic * 98.0665
            ri = ri * 9.80665
        ElseIf ProjectState.UserUnit = ProjectState.UnitUserE.S_TECNICO Then
            ri = ri * 1000
        End If

        irow = Me.Grid2.Row
        Me.Grid2.Item(irow, 4) = ri
        Me.Grid2.Item(irow, 7) = ic
        Me.Grid2.Item(irow, 6) = ipf
        Me.Grid3.Item(irow, 4) = ispt

    End Sub

    ''' <summary>
    ''' Pastes the row recorded in _copiedRow over the current row; a _copiedRow of 0 means nothing
    ''' has been copied, so a message is shown instead.
    ''' </summary>
    Sub mnuincolla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteMenuItem.Click

        Dim pRowSel As Short
        Dim irow, icol As Short

        If _copiedRow = 0 Then

            MessageBox.Show(HelpModule.LookupTranslation(673, ""), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub

        End If


        pRowSel = CShort(Grid2.Row)

        For icol = Grid2.Cols.Fixed To Grid2.Cols.Count - 1

            Grid2.Item(pRowSel, icol) = Grid2.Item(_copiedRow, icol)

        Next

        ' The copied cells include the source row's number, so column 1 is reset to the target
        ' row's own number.
        Grid2.Item(pRowSel, 1) = pRowSel

        ' An empty column 14 means the source row has a plain colour, which is copied from column
        ' 12. Otherwise the source texture from column 14 is applied to column 12 of the target
        ' row.
        If Grid2.Item(pRowSel, 14) = "" Then

            Dim Color As Color

            Color = GridHelpers.Flex_Get_Colore(Grid2, _copiedRow, 12)
            Call GridHelpers.Flex_Set_RetinoColore(Grid2, pRowSel, 12, Color, "")
        Else

            Grid2.Col = 12
            Grid2.Row = pRowSel

            Call GridHelpers.Flex_Set_RetinoColore(Grid2, pRowSel, 12, Color.White, Grid2.Item(_copiedRow, 14))

        End If

    End Sub

    ''' <summary>
    ''' When the selection spans more than one column, deletes the selected rows by shifting the
    ''' rows below them up and renumbering. Otherwise it only clears the current cell and resets it
    ''' to white.
    ''' </summary>
    Sub Cancellastrato(ByRef ppC1Flex As C1FlexGrid)

        Dim irow, irowEmpty As Short

        If ppC1Flex.ColSel <> ppC1Flex.Col Then

            Dim i, irowvar, ricolsel As Short
            Dim ColorCella As Color

            ' irowEmpty becomes the last numbered row. If no zero row is found it stays 0, so the
            ' test below fails and only the current cell is cleared.
            For irow = 1 To ppC1Flex.Rows.Count - 1

                If Val(ppC1Flex.Item(irow, 1)) = 0 Then
                    irowEmpty = CShort(irow - 1)
                    Exit For
                End If

            Next

            ' Example: with rows 1 to 5 filled and rows 2 to 3 selected, ricolsel is 2. Rows 2 to
            ' 5 take the data and cell colours of rows 4 to 7, so the old rows 4 and 5 move up to
            ' 2 and 3.
            If ppC1Flex.Row <= irowEmpty Then

                'cancella i dati di x X nro di righe da tabella
                ricolsel = CShort(ppC1Flex.RowSel - ppC1Flex.Row + 1)

                'shifta di ricolsel + la riga dei dati
                For irowvar = ppC1Flex.Row To irowEmpty

                    For i = ppC1Flex.Cols.Fixed To ppC1Flex.Cols.Count - 1
                        ppC1Flex.Item(irowvar, i) = ppC1Flex.Item(irowvar + ricolsel, i)

                        ColorCella = GridHelpers.Flex_Get_Colore(ppC1Flex, irowvar + ricolsel, i)
                        Call GridHelpers.Flex_AssegnaColore(ppC1Flex, irowvar, i, irowvar, i, ColorCella)
                    Next

                Next

                ' Renumbers every row that still has a layer number, so the numbering stays
                ' continuous after the shift.
                For irowvar = 1 To irowEmpty

                    If ppC1Flex.Item(irowvar, 1).ToString <> "" Then
                        ppC1Flex.Item(irowvar, 1) = irowvar
                    End If

                Next

            Else


                ppC1Flex.Item(ppC1Flex.Row, ppC1Flex.Col) = ""

                Call GridHelpers.Flex_Set_RetinoColore(ppC1Flex, ppC1Flex.Row, ppC1Flex.Col, Color.White, "")
                Call GridHelpers.Flex_Set_RetinoColore(ppC1Flex, ppC1Flex.Row, ppC1Flex.Col, Color.White, "")

            End If

        Else

            ppC1Flex.Item(ppC1Flex.Row, ppC1Flex.Col) = ""

            Call GridHelpers.Flex_Set_RetinoColore(ppC1Flex, ppC1Flex.Row, ppC1Flex.Col, Color.White, "")
            Call GridHelpers.Flex_Set_RetinoColore(ppC1Flex, ppC1Flex.Row, ppC1Flex.Col, Color.White, "")

        End If


    End Sub

    ''' <summary>
    ''' Inserts as many blank layer rows as are selected, starting at the current row, by pushing
    ''' the existing rows down.
    ''' </summary>
    Sub InsStrato(ByRef ppC1Flex As C1FlexGrid)

        Dim irowEmpty, irowvar, irowsel, irow, icol As Short

        ' irowEmpty becomes the row just above the first row whose column 1 is empty, which is the
        ' last filled layer.
        For irowvar = 1 To ppC1Flex.Rows.Count - 1
            If ppC1Flex.Item(irowvar, 1) = "" Then
                irowEmpty = CShort(irowvar - 1)
                Exit For
            End If
        Next

        irowsel = CShort(ppC1Flex.RowSel - ppC1Flex.Row + 1)

        ' The copy runs bottom-up so that each row is moved before it is overwritten. Example:
        ' with 4 filled rows and rows 2 to 3 selected, irowsel is 2, so rows 4, 3 and 2 move to 6,
        ' 5 and 4.
        For irow = irowEmpty To ppC1Flex.Row Step -1
            For icol = ppC1Flex.Cols.Fixed To ppC1Flex.Cols.Count - 1

                ppC1Flex.Item(irow + irowsel, icol) = ppC1Flex.Item(irow, icol)

            Next

        Next

        ' The selected rows are blanked from column 1 onward, including the layer number; the
        ' renumbering loop below restores column 1.
        For irow = ppC1Flex.Row To ppC1Flex.RowSel

            For icol = 1 To ppC1Flex.Cols.Count - 1
                ppC1Flex.Item(irow, icol) = ""
            Next

        Next

        For irow = 1 To irowEmpty + irowsel
            ppC1Flex.Item(irow, 1) = irow
        Next

    End Sub

    ''' <summary>
    ''' Fills Grid3 with the per-layer values of stratigraphy iIndexGeotec, one row per layer
    ''' starting at row 1.
    ''' </summary>
    Sub LoadGrid_FG3(ByRef iIndexGeotec As Short)

        ' Sets a property, named by a string-table entry, to an empty string across the whole
        ' non-fixed range before the rows are refilled.
        CallByName(Grid3.GetCellRange(1, 1, Grid3.Rows.Count - 1, Grid3.Cols.Count - 1), StringTable.erp(59522), CallType.Let, "")

        Dim i As Short

        With SoilData.Stratigraphies(iIndexGeotec)

            For i = 1 To .LayerCount


                Grid3.Item(i, 1) = CStr(i)
                Grid3.Item(i, 2) = .Layers(i).WaterDepth
                Grid3.Item(i, 3) = .Layers(i).AdhesionFactor

                Grid3.Item(i, 4) = .Layers(i).SptBlows

                ' A SoilType value other than 1 or 2 leaves column 5 blank.
                If .Layers(i).SoilType = 1 Then
                    Grid3.Item(i, 5) = HelpModule.LookupTranslation(597, "")
                ElseIf .Layers(i).SoilType = 2 Then
                    Grid3.Item(i, 5) = HelpModule.LookupTranslation(598, "")
                End If

                Grid3.Item(i, 6) = .Layers(i).PoissonRatio

            Next

        End With

    End Sub
    ''' <summary>
    ''' Fills Grid2 from stratigraphy iGeo after blanking all non-fixed cells.
    ''' </summary>
    Sub LoadGrid_FG2(ByRef iGeo As Short)

        Dim irow, icol As Short
        Dim cr As CellRange

        cr = Grid2.GetCellRange(1, 1, Grid2.Rows.Count - 1, Grid2.Cols.Count - 1)
        cr.Data = ""

        With SoilData.Stratigraphies(iGeo)

            For irow = 1 To .LayerCount

                For icol = 1 To Grid2.Cols.Count
                    Select Case icol
                        Case 1
                            Grid2.Item(irow, icol) = irow
                        Case 3
                            ' Each measurement is divided by the conversion factor of
                            ' ProjectState.UserUnit before formatting; for example, a stored 20
                            ' with a factor of 2 is shown as 10. Columns 6, 11 and 14 are written
                            ' without conversion.
                            Grid2.Item(irow, icol) = Format(.Layers(irow).Thickness / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor, StringTable.erp(59572))
                        Case 4
                            Grid2.Item(irow, icol) = Format(.Layers(irow).UnitWeight / ProjectState.UnitConversions(ProjectState.UserUnit).UnitWeightFactor, StringTable.erp(59660))
                        Case 5
                            Grid2.Item(irow, icol) = Format(.Layers(irow).SaturatedUnitWeight / ProjectState.UnitConversions(ProjectState.UserUnit).UnitWeightFactor, StringTable.erp(59660))
                        Case 6
                            Grid2.Item(irow, icol) = .Layers(irow).FrictionAngle
                        Case 7
                            Grid2.Item(irow, icol) = Format(.Layers(irow).Cohesion / ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor, StringTable.erp(59660))
                        Case 8
                            Grid2.Item(irow, icol) = Format(.Layers(irow).UndrainedCohesion / ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor, StringTable.erp(59660))
                        Case 9
                            Grid2.Item(irow, icol) = Format(.Layers(irow).ElasticModulus / ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor, StringTable.erp(59660))
                        Case 10
                            Grid2.Item(irow, icol) = Format(.Layers(irow).OedometricModulus / ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor, StringTable.erp(59660))
                        Case 11
                            Grid2.Item(irow, icol) = .Layers(irow).Description
                        Case 12
                            ' A LayerColor of 0 means no colour, so the cell keeps its default look.
                            If SoilData.Stratigraphies(iGeo).Layers(irow).LayerColor <> 0 Then
                                Call GridHelpers.Flex_Set_RetinoColore(Grid2, irow, 12, Drawing.Color.FromArgb(.Layers(irow).LayerColor), "")
                            End If

                        Case 13
                            Dim IndexColore As Integer = -1
                            ' If the HatchColors lookup fails for this row, the index stays -1, which
                            ' FromArgb turns into opaque white.
                            Try
                                IndexColore = SoilData.HatchLegend.HatchColors(irow)

                            Catch ex As Exception
                                IndexColore = -1
                            End Try

                            ' A texture is drawn only when its file exists, and the path is also
                            ' kept in column 15.
                            If File.Exists(.Layers(irow).TexturePath) Then
                                Call GridHelpers.Flex_Set_RetinoColore(Grid2, irow, 13, Drawing.Color.FromArgb(IndexColore), .Layers(irow).TexturePath)
                                Grid2.Item(irow, 15) = .Layers(irow).TexturePath
                            End If

                        Case 14
                            Grid2.Item(irow, icol) = .Layers(irow).FormationName
                    End Select
                Next

            Next

        End With

    End Sub

    ''' <summary>
    ''' Splits value into bytes with BitConverter and treats byte 3 as alpha, byte 2 as red, byte 1
    ''' as green and byte 0 as blue. On a little-endian machine, &amp;HFF102030 gives A=255, R=16,
    ''' G=32, B=48.
    ''' </summary>
    Function IntegerToColor(ByRef value As Integer) As Color

        Dim vBytes() As Byte
        Dim alpha, red, green, blue As Byte

        vBytes = BitConverter.GetBytes(value)

        alpha = vBytes(3)
        red = vBytes(2)
        green = vBytes(1)
        blue = vBytes(0)

        IntegerToColor = Drawing.Color.FromArgb(alpha, red, green, blue)

    End Function
    ''' <summary>
    ''' Replaces SoilData.Layer with records read from a delimited text file, after the user
    ''' confirms.
    ''' </summary>
    Sub MnuImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportMenuItem.Click

        Dim fName As String
        Dim intFile As Short, irecord As Short
        Dim spt6, pst6, ptg6, pt6, el, cu, psiu, coes As Single
        Dim descrizione As String = ""
        Dim presenzafalda As Integer 'presenza + - falda: 1: sopra 0: sotto

        On Error Resume Next

        _importDialog.Filter = HelpModule.LookupTranslation(652, "") & StringTable.erp(59844)

        If _importDialog.ShowDialog() <> DialogResult.OK Then Exit Sub
        fName = _importDialog.FileName
        If Not File.Exists(fName) Then Exit Sub

        If MessageBox.Show(HelpModule.LookupTranslation(651, ""), StringTable.erp(59885), MessageBoxButtons.YesNo) = DialogResult.No Then Exit Sub

        irecord = 0
        intFile = CShort(FreeFile())

        FileOpen(intFile, fName, OpenMode.Input)

        ' Each record is ten fields read in a fixed order, and the Layer array grows by one entry
        ' per record. FoundationAnalysis.LayerCount is set to the record count only after the file
        ' has been read.
        Do While Not EOF(intFile)

            irecord = irecord + 1

            Input(intFile, pst6)
            Input(intFile, spt6)
            Input(intFile, ptg6)
            Input(intFile, pt6)
            Input(intFile, cu)
            Input(intFile, el)
            Input(intFile, coes)
            Input(intFile, psiu)
            Input(intFile, descrizione)
            Input(intFile, presenzafalda)

            ReDim Preserve SoilData.Layer(irecord)

            ' The file values are rescaled on import: thickness is divided by 100 (250 becomes
            ' 2.5), and the unit weights are multiplied by 0.00980665 (1800 becomes about 17.65).
            SoilData.Layer(irecord).Thickness = pst6 / 100.0! 'ao
            SoilData.Layer(irecord).UnitWeight = spt6 * 0.00980665 'Y
            SoilData.Layer(irecord).SaturatedUnitWeight = ptg6 * 0.00980665 'Ysat
            SoilData.Layer(irecord).FrictionAngle = pt6  'Phi

            ' When DrainageType is 1 the cu field is stored in dkv; otherwise the psiu field is stored
            ' there.
            If FoundationAnalysis.Project.DrainageType = 1 Then
                SoilData.Layer(irecord).Cohesion = cu * 98.0665 'cu
            Else
                SoilData.Layer(irecord).Cohesion = psiu * 98.0665 'cu
            End If

            SoilData.Layer(irecord).ElasticModulus = el * 98.0665 'E
            SoilData.Layer(irecord).OedometricModulus = coes * 98.0665 'c
            SoilData.Layer(irecord).TexturePath = descrizione
            SoilData.Layer(irecord).LayerColor = presenzafalda

        Loop
        FileClose(intFile)

        FoundationAnalysis.LayerCount = irecord
    End Sub

    ''' <summary>
    ''' Derives unit weight, undrained cohesion and an angle from an SPT blow count using fixed
    ''' polynomial and linear formulas. For SPT = 10, Ri ≈ 1.3937 + 0.9187 − 0.4067 + 0.0620 ≈
    ''' 1.968, Ic = 2.5 × 10 × 0.1 / 2 = 1.25, and ipf = 27 + 100/35 ≈ 29.86.
    ''' </summary>
    Public Sub ComputeSoilParametersFromSpt(ByRef SPT As Short, ByRef Ri As Single, ByRef Ic As Single, ByRef ipf As Single)
        ' Reperimento correlazioni SPT
        ' Ri Peso dell'unita' di volume (t/m^3)
        ' Ic Coesione non drenata (t/mq)
        Ri = 1.39365065 + 0.0918651 * SPT - 0.004067463 * SPT ^ 2 + 0.000062004017 * SPT ^ 3
        Ic = 2.5 * SPT * 0.1 / 2
        ipf = 27 + (10 * SPT / 35)
    End Sub

    Private Sub Tbstratigrafiacorrente_Change()


    End Sub

    ''' <summary>
    ''' Reloads the texture list view for the chosen tab and passes the current translation
    ''' language. Tabs 0 to 3 each pass a different string-table set to LoadRetini, tab 4 uses the
    ''' hatch loader, and any other index leaves the list as it is.
    ''' </summary>
    Private Sub TBS_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StratigraphyTabs.SelectedIndexChanged

        'Carica retinata
        Dim CurrentLanguage As String

        CurrentLanguage = ClassTranslate.Translate().CurrentLanguage

        Select Case StratigraphyTabs.SelectedIndex

            Case 0

                Call TextureLoader.LoadRetini(StringTable.erp(71227), StratigraphyListView, CurrentLanguage, StringTable.erp(70354))


            Case 1

                Call TextureLoader.LoadRetini(StringTable.erp(70344), StratigraphyListView, CurrentLanguage, StringTable.erp(70354))


            Case 2

                Call TextureLoader.LoadRetini(StringTable.erp(70552), StratigraphyListView, CurrentLanguage, StringTable.erp(70354))


            Case 3

                Call TextureLoader.LoadRetini(StringTable.erp(70530), StratigraphyListView, CurrentLanguage, StringTable.erp(70354))


            Case 4

                Call TextureLoader.LoadRetiniHatch(StratigraphyListView, CurrentLanguage, StringTable.erp(70354))

        End Select


    End Sub

    Private Sub Fg2_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
    Handles Grid2.MouseUp
        ' On right-click, the template drop-down is shown at the mouse position as a context menu.
        ' Setting its OwnerItem to Nothing detaches it from its menu item first. The colour-scheme
        ' entry is hidden while column 13 is current.
        If e.Button = MouseButtons.Right Then
            Me.TemplateMenuItem.DropDown.OwnerItem = Nothing

            If Me.Grid2.Col = 13 Then

                Me.ColorSchemeMenuItem.Visible = False

            Else

                Me.ColorSchemeMenuItem.Visible = True

            End If

            Me.TemplateMenuItem.DropDown.Show(System.Windows.Forms.Control.MousePosition)

        End If

    End Sub
End Class
