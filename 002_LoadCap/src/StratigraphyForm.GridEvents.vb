' Handles the stratigraphy editor's grid events: layer parameters are typed into Grid2 (mirrored
' in part to Grid3), filled from a soil catalogue when a soil number is chosen in column 2,
' estimated from the depth slider, or given hatch textures and colours by drag-and-drop and
' context menus. Most grid changes end in CmdSalvaStratigrafia_Click, so leaving either grid,
' dropping a texture or importing parameters saves the stratigraphy at once. OK copies the
' selected stratigraphy's layers into SoilData.Layer and reads the form's scalar settings into
' FoundationAnalysis and SoilData before closing.
Imports C1.Win.FlexGrid

Partial Friend Class StratigraphyForm
    Inherits System.Windows.Forms.Form

    Private Sub Fg2_CellButtonClick(sender As Object, e As RowColEventArgs) Handles Grid2.CellButtonClick
        ' Columns 12 and 13 share one Settings drop-down; which items are visible decides whether
        ' it offers the colour scheme (column 12) or a colour and texture (column 13). It is shown
        ' at the cursor.
        If e.Col = 12 Then
            ColorMenuItem2.Visible = False
            TextureMenuItem.Visible = False
            ColorSchemeMenuItem.Visible = True
            SettingsMenuItem.DropDown.OwnerItem = Nothing
            SettingsMenuItem.DropDown.Show(System.Windows.Forms.Control.MousePosition)
        ElseIf e.Col = 13 Then
            ColorMenuItem2.Visible = True
            ColorSchemeMenuItem.Visible = False
            TextureMenuItem.Visible = True
            SettingsMenuItem.DropDown.OwnerItem = Nothing
            SettingsMenuItem.DropDown.Show(System.Windows.Forms.Control.MousePosition)
        ElseIf e.Col = 11 Then
            Dim k As Short
            Dim idpsave As Short
            ' Layers are counted as the rows before the first one whose column 1 value is zero or
            ' empty; for example, if rows 1 to 3 are filled and row 4 is empty, LayerCount becomes
            ' 3. If no such row exists, LayerCount keeps its previous value.
            For k = 1 To Grid2.Rows.Count - 1
                If Val(Grid2(k, 1)) = 0 Then
                    FoundationAnalysis.LayerCount = k - 1
                    Exit For
                End If
            Next
            If (FoundationAnalysis.LayerCount > 0) Then
                ReDim Preserve SoilData.Layer(FoundationAnalysis.LayerCount)
                ' The header row and rows past the last layer have no layer to edit, so a message
                ' is shown instead of the dialog.
                If e.Row > FoundationAnalysis.LayerCount Or e.Row = 0 Then
                    MessageBox.Show(HelpModule.LookupTranslation(615, StringTable.erp(70538)), StringTable.erp(70589), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                ' The combo index is zero-based and the stratigraphies are indexed from 1, hence
                ' the +1.
                idpsave = StratigraphyComboBox.SelectedIndex + 1
                My.Forms.StratigraphyAdditionalForm.SelectedProfile = idpsave 'iPeriodoselezionato
                My.Forms.StratigraphyAdditionalForm.SelectedLayer = e.Row 'Riga strato da costruire la legenda cromatica
                My.Forms.StratigraphyAdditionalForm.ShowDialog()
                ' After the modal dialog returns, the cell is refreshed with the layer description
                ' from the selected stratigraphy.
                Grid2(e.Row, e.Col) = SoilData.Stratigraphies(idpsave).Layers(e.Row).Description
            End If

        End If
    End Sub


    Private Sub Slider2_Scroll_1(sender As Object, e As EventArgs) Handles DepthSlider.Scroll
        Dim Pr As Short
        Dim r As Short
        Dim m As Single
        Dim Phi As Single
        Dim c As Single
        Pr = Val(DepthSlider.Value)
        ValueBox.Text = Pr
        ' Phi, m and c are passed to ComputeSoilParametersFromSpt along with the slider value.
        ' Whatever values they hold afterwards are scaled for the user's unit system and written
        ' to the current row.
        ComputeSoilParametersFromSpt(Pr, Phi, m, c)
        If ProjectState.UserUnit = ProjectState.UnitUserE.SiUnits Then
            m = m * 98.0665
            Phi = Phi * 9.80665
        ElseIf ProjectState.UserUnit = ProjectState.UnitUserE.S_TECNICO Then
            Phi = Phi * 1000
        End If
        r = Grid2.Row
        Grid2(r, 4) = CSng(Phi)
        Grid2(r, 7) = CSng(m)
        Grid2(r, 6) = CSng(c)
        Grid3.Item(r, 4) = Pr

    End Sub

    Private Sub CmdOk_Click(sender As Object, e As EventArgs) Handles OkButton.Click
        ' Any failing step is skipped and the remaining assignments still run, so a bad text box
        ' leaves its target with whatever the failed statement produced.
        On Error Resume Next
        ProjectState.IsSeismic = True
        SoilData.HatchLegend.PatternScale = AppUtilities.ValR(NotesBox.Text)
        ' A non-positive scale, such as 0 from empty text, falls back to 1.
        If SoilData.HatchLegend.PatternScale <= 0 Then SoilData.HatchLegend.PatternScale = 1
        FoundationAnalysis.State.bvo = AppUtilities.ValR(ValueTextBox.Text) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
        FoundationAnalysis.State.bvp = AppUtilities.ValR(DescriptionTextBox.Text)
        FoundationAnalysis.State.bvq = AppUtilities.ValR(NameTextBox.Text)
        Dim iPeriodoselezionato As Short
        iPeriodoselezionato = StratigraphyComboBox.SelectedIndex + 1
        FoundationAnalysis.LayerCount = SoilData.Stratigraphies(iPeriodoselezionato).LayerCount 'Sposa l'elemento di stratigrafia all'oggetto stratigrafia di loadcap
        SoilData.CurrentIndex = iPeriodoselezionato
        ' Layer is sized to the same upper bound as the chosen stratigraphy's Layers, so
        ' Array.Copy transfers every element.
        ReDim SoilData.Layer(SoilData.Stratigraphies(iPeriodoselezionato).Layers.GetUpperBound(0))
        Array.Copy(SoilData.Stratigraphies(iPeriodoselezionato).Layers, SoilData.Layer, SoilData.Layer.Length)

        FoundationAnalysis.SlopeGeometry.SlopeLengthLeft = AppUtilities.ValR(CodeBox.Text * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor)
        FoundationAnalysis.SlopeGeometry.SlopeLengthRight = AppUtilities.ValR(DescriptionBox.Text * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor)

        ' When neither slope length is positive, both are set to 4.
        If FoundationAnalysis.SlopeGeometry.SlopeLengthLeft <= 0 And FoundationAnalysis.SlopeGeometry.SlopeLengthRight <= 0 Then FoundationAnalysis.SlopeGeometry.SlopeLengthRight = 4 : FoundationAnalysis.SlopeGeometry.SlopeLengthLeft = 4

        SoilData.FoundationLayer.WaterDepth = AppUtilities.ValR(NameBox.Text * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor)
        Me.Close()
    End Sub

    Private Sub CmdCancel_Click(sender As Object, e As EventArgs) Handles CancelButton.Click
        Me.Close()

    End Sub

    Private Sub Fg2_Leave(sender As Object, e As EventArgs) Handles Grid2.Leave
        ' Leaving the grid saves the stratigraphy, so edits persist without pressing the save
        ' button.
        CmdSalvaStratigrafia_Click(SaveStratigraphyButton, New System.EventArgs)
    End Sub

    Private Sub LV_ItemDrag(sender As Object, e As ItemDragEventArgs) Handles StratigraphyListView.ItemDrag
        ' The dragged ListViewItem itself is the payload; its Tag holds the texture file path.
        DoDragDrop(e.Item, DragDropEffects.Copy)

    End Sub

    Private Sub fg2_DragEnter(sender As Object, e As DragEventArgs) Handles Grid2.DragEnter
        If e.Data.GetDataPresent(GetType(ListViewItem)) Then

            Dim itm As ListViewItem = DirectCast(e.Data.GetData(GetType(ListViewItem)), ListViewItem)

            ' The copy effect is granted only when the Tag names an existing file; otherwise the
            ' effect stays at none and the grid refuses the drop.
            If IO.File.Exists(itm.Tag) Then e.Effect = DragDropEffects.Copy

        End If

    End Sub

    Private Sub fg2_DragDrop(sender As Object, e As DragEventArgs) Handles Grid2.DragDrop

        If e.Data.GetDataPresent(GetType(ListViewItem)) Then

            Dim itm As ListViewItem = DirectCast(e.Data.GetData(GetType(ListViewItem)), ListViewItem)
            Dim file As String = itm.Tag

            If IO.File.Exists(file) Then
                Dim col As Int32 = 13
                ' The texture goes into column 13 of the row under the mouse, and its file path is
                ' kept in hidden-use column 15 for later colour changes and deletion.
                GridHelpers.Flex_AssegnaRetino(Grid2, Grid2.MouseRow, col, Image.FromFile(file))

                ' For files with this extension, the colour cell in column 12 is reset to white.
                If IO.Path.GetExtension(file).ToLower = StringTable.erp(69959) Then
                    GridHelpers.Flex_AssegnaColore(Grid2, Grid2.MouseRow, 12, Color.White)
                End If
                Grid2(Grid2.MouseRow, 15) = file
                e.Effect = DragDropEffects.Copy
                CmdSalvaStratigrafia_Click(SaveStratigraphyButton, New System.EventArgs)
            End If
        End If
    End Sub

    Private Sub fg3_Leave(sender As Object, e As EventArgs) Handles Grid3.Leave
        CmdSalvaStratigrafia_Click(SaveStratigraphyButton, New System.EventArgs)
    End Sub

    Private Sub FRM_STRATIGRAFIASC_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        ' The dialogs and tooltip are released when the form closes.
        Me._importDialog.Dispose()
        Me._importDialog2.Dispose()
        Me._saveDialog.Dispose()
        Me._colorDialog.Dispose()
        _toolTip.Dispose()

    End Sub

    Private Sub fg2_KeyUp(sender As Object, e As KeyEventArgs) Handles Grid2.KeyUp
        ' 46 is the Delete key code. A selection that starts at column 1 and reaches past column 3
        ' is handed to Cancellastrato. A selection of only column 13 clears that cell's texture,
        ' paints it white and forgets the stored path.
        If e.KeyValue = 46 Then
            If Grid2.ColSel > 3 And Grid2.Col = 1 Then Cancellastrato(Grid2) : Exit Sub
            If Grid2.ColSel = 13 And Grid2.Col = 13 Then
                Grid2.SetCellImage(Grid2.Row, Grid2.Col, Nothing)
                GridHelpers.Flex_AssegnaColore(Grid2, Grid2.Row, Grid2.Col, Color.White)
                Grid2(Grid2.Row, 15) = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills one layer of stratigraphy `period` from catalogue soil `soilType`, enlarging Layers
    ''' when `row` lies past its end. Soil number 0 means no choice and is ignored.
    ''' </summary>
    Sub AssegnaStratoDaCombo(ByVal grid As C1.Win.FlexGrid.C1FlexGrid, ByVal period As Integer, ByVal soilType As Integer, ByVal row As Integer)
        If soilType = 0 Then Exit Sub
        With grid
            Dim lastIndex As Integer
            lastIndex = SoilData.Stratigraphies(period).Layers.GetUpperBound(0)
            If row > lastIndex Then ReDim Preserve SoilData.Stratigraphies(period).Layers(row)
            SoilData.Stratigraphies(period).Layers(row).SoilId = ItemStore.Soils(soilType).SoilId
            SoilData.Stratigraphies(period).Layers(row).FormationName = ItemStore.Soils(soilType).SoilDescription
            SoilData.Stratigraphies(period).Layers(row).CreepCoefficient = ItemStore.Soils(soilType).CreepCoefficient
            SoilData.Stratigraphies(period).Layers(row).RecompressionRatio = ItemStore.Soils(soilType).RecompressionRatio
            SoilData.Stratigraphies(period).Layers(row).CompressionRatio = ItemStore.Soils(soilType).CompressionRatio
            ' Six catalogue values are packed into one description string, joined by the same
            ' separator.
            SoilData.Stratigraphies(period).Layers(row).Description = ItemStore.Soils(soilType).Ocr & StringTable.erp(70136) & ItemStore.Soils(soilType).InitialVoidRatio & StringTable.erp(70136) & ItemStore.Soils(soilType).Ipl & StringTable.erp(70136) & ItemStore.Soils(soilType).ShearModulus & StringTable.erp(70136) & ItemStore.Soils(soilType).Cc & StringTable.erp(70136) & ItemStore.Soils(soilType).AlphaFactor
            ' Unit weights, cohesion, strength and moduli are written to columns 4, 5 and 7 to 10,
            ' rounded to two decimals. In the technical system they are scaled first, and in any
            ' other system these cells are left unchanged. Column 6 always receives the friction
            ' angle unrounded.
            If ProjectState.UserUnit = ProjectState.UnitUserE.S_TECNICO Then
                grid(row, 4) = Math.Round(ItemStore.Soils(soilType).NaturalUnitWeight * 101.9716, 2)
                grid(row, 5) = Math.Round(ItemStore.Soils(soilType).SatUnitWeight * 101.9716, 2)
                grid(row, 7) = Math.Round(ItemStore.Soils(soilType).DrainedCohesion * 0.01019716, 2)
                grid(row, 8) = Math.Round(ItemStore.Soils(soilType).UndrainedStrength * 0.01019716, 2)
                grid(row, 9) = Math.Round(ItemStore.Soils(soilType).YoungModulus * 0.01019716, 2)
                grid(row, 10) = Math.Round(ItemStore.Soils(soilType).OedometricModulus * 0.01019716, 2)
            ElseIf ProjectState.UserUnit = ProjectState.UnitUserE.SiUnits Then
                grid(row, 4) = Math.Round(ItemStore.Soils(soilType).NaturalUnitWeight, 2)
                grid(row, 5) = Math.Round(ItemStore.Soils(soilType).SatUnitWeight, 2)
                grid(row, 7) = Math.Round(ItemStore.Soils(soilType).DrainedCohesion, 2)
                grid(row, 8) = Math.Round(ItemStore.Soils(soilType).UndrainedStrength, 2)
                grid(row, 9) = Math.Round(ItemStore.Soils(soilType).YoungModulus, 2)
                grid(row, 10) = Math.Round(ItemStore.Soils(soilType).OedometricModulus, 2)
            End If
            grid(row, 6) = ItemStore.Soils(soilType).InternalFrictionAngle
            ' A soil with an existing texture file gets its code, path and hatch on a white
            ' background. Without one, the colour cell gets a random colour and no texture.
            If IO.File.Exists(ItemStore.Soils(soilType).TexturePath) Then
                grid(row, 13) = ItemStore.Soils(soilType).SoilCode
                grid(row, 14) = ItemStore.Soils(soilType).TexturePath
                GridHelpers.Flex_Set_RetinoColore(grid, row, 12, Color.White, ItemStore.Soils(soilType).TexturePath)
            Else
                GridHelpers.Flex_Set_RetinoColore(grid, row, 12, AppUtilities.RandomColor, "")
            End If
        End With
    End Sub

    Private Sub fg2_SetupEditor(sender As Object, e As C1.Win.FlexGrid.RowColEventArgs) Handles Grid2.SetupEditor
        Dim cb As System.Windows.Forms.ComboBox
        ' Column 2 edits with a combo box restricted to its list, with a fixed 200-pixel drop-down
        ' instead of a height fitted to whole items.
        If e.Col = 2 Then
            cb = Grid2.Editor
            cb.DropDownStyle = ComboBoxStyle.DropDownList
            cb.IntegralHeight = False
            cb.DropDownHeight = 200
        End If
    End Sub

    Private Sub fg2_AfterEdit(sender As Object, e As RowColEventArgs) Handles Grid2.AfterEdit
        Dim idpsave As Integer = StratigraphyComboBox.SelectedIndex + 1
        Try
            If e.Col = 1 Then
                ' The layer's column 1 value is mirrored into Grid3 so both grids stay aligned by
                ' row.
                Grid3.Item(e.Row, 1) = Grid2(e.Row, 1)
            ElseIf e.Col = 2 Then
                Dim iNumeroStratigsf As Integer
                Try
                    ' Non-numeric text gives 0 through Val, so no soil is assigned.
                    iNumeroStratigsf = Val(Grid2(e.Row, 2))
                    If iNumeroStratigsf > 0 Then
                        AssegnaStratoDaCombo(Grid2, idpsave, iNumeroStratigsf, e.Row)
                    End If
                Catch ex As Exception
                    iNumeroStratigsf = 0
                End Try
            End If

            ' The captions of columns 9 and 10 are rebuilt with the current pressure unit after
            ' every edit.
            Grid2(0, 9) = StringTable.erp(73371) & ProjectState.UnitConversions(ProjectState.UserUnit).PressureUnit & StringTable.erp(73349)
            Grid2(0, 10) = StringTable.erp(73395) & ProjectState.UnitConversions(ProjectState.UserUnit).PressureUnit & StringTable.erp(73349)
        Catch ex As Exception
            ' Errors are reported in a text box on the main form rather than raised.
            My.Forms.MDIForm1.TextBox3.Text = ex.Message
        End Try

    End Sub

    Private Sub fg2_MouseMove(sender As Object, e As MouseEventArgs) Handles Grid2.MouseMove
        ' Header cells of columns 1 to 10 show their name from _columnNames as a tooltip.
        If Grid2.MouseRow = 0 And Grid2.MouseCol <= 10 Then
            If Grid2.MouseCol > 0 Then
                _toolTip.SetToolTip(Grid2, _columnNames(Grid2.MouseCol))
            End If
        End If

        If Grid2.MouseCol = 9 Or Grid2.MouseCol = 10 Then
            StatusLabel2.Visible = True
        Else
            StatusLabel2.Visible = False
        End If
    End Sub

    Private Sub _Command_Importa_Parametri_0_Click(sender As Object, e As EventArgs) Handles ImportParametersButton.Click
        ' Imported data is saved straight away, in the same way as a grid edit.
        ImportaDatiXLM()
        CmdSalvaStratigrafia_Click(SaveStratigraphyButton, New System.EventArgs)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)
        ' Read from the registry
        Dim defaultPath As String
        Dim filePath As String
        defaultPath = GetSetting("LOADCAP", "hatchPath2", "Def", "")
        filePath = GetSetting("LOADCAP", "hatchPath2", "File", defaultPath & "\hatches")

        Dim files() As String
        files = System.IO.Directory.GetFiles("C:\WINDOWS\Fonts\", "*.shx", IO.SearchOption.AllDirectories)

        Dim form As VectorDraw.Professional.Dialogs.GetHatchPatternsDialog

        Dim i As Integer

        For i = 0 To UBound(files)
            My.Forms.DrawingForm.DrawingCanvas.ActiveDocument.HatchPatterns.Load(files(i), True)
        Next

        form = VectorDraw.Professional.Dialogs.GetHatchPatternsDialog.Show(My.Forms.DrawingForm.DrawingCanvas.Document, My.Forms.DrawingForm.DrawingCanvas.ActiveControl, My.Forms.DrawingForm.DrawingCanvas.Document.HatchPatterns.Solid)

        If Not form.finalSelected Is Nothing Then
            MessageBox.Show(form.finalSelected.Name & " hatch selected.")
        Else
            MessageBox.Show("No hatch selected.")
        End If
    End Sub

    Private Sub MnucolorI_Click(sender As Object, e As EventArgs) Handles ColorMenuItem2.Click
        Dim s As Color
        Dim t As System.Windows.Forms.ColorDialog
        t = New ColorDialog
        t.ShowDialog()
        s = t.Color
        ' The dialog result is not checked, so Black is treated as "no choice": cancelling leaves
        ' the dialog's default Black and nothing changes.
        If s = Color.Black Then Exit Sub
        Grid2.Row = Grid2.RowSel
        Grid2.Col = 13
        Grid2.Text = ""
        ' The colour is applied to column 13 together with the texture path stored in column 15,
        ' so an existing hatch keeps its pattern.
        GridHelpers.Flex_Set_RetinoColore(Grid2, Grid2.RowSel, 13, s, Grid2(Grid2.Row, 15))
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles HelpLink.LinkClicked
        ' The path comes from a saved setting, and the file is opened through the shell only if it
        ' exists.
        Dim path As String = GetSetting("LOADCAP", "GEOlog", "Path", "")
        If IO.File.Exists(path) Then
            System.Diagnostics.Process.Start(New ProcessStartInfo(path) With {.UseShellExecute = True})
        End If
    End Sub

    Private Sub fg2_Click(sender As Object, e As EventArgs) Handles Grid2.Click
    End Sub

    Private Sub MainMenu1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles MainMenuStrip.ItemClicked

    End Sub

End Class
