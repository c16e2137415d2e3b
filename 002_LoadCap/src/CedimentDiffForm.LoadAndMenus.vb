' Handles the load, close, menu, grid and drawing-view events of a form that edits area and
' footprint rows in two FlexGrid tables and shows them in a VectorDraw control driven through
' _viewer. On load it fills the combo boxes, keeps StressMethod at 1 or 2 and, when
' MeshGeometry.CurrentState holds no areas, seeds one default area and one footprint. Closing the
' form, and the analysis button, write the grids and settings back through SalvaAreeImpronte,
' SalvaImpostazioni and SalvaDatiSezione. Grid edits, text imports and settings controls save
' first and then call Redraw, so the drawing follows the stored state. Mouse handlers read the
' cursor in drawing coordinates to show positions, interpolate a height over the Quota_Limiti
' triangles and remember the entity under a right click.
Imports C1.Win.FlexGrid
Imports VectorDraw.Geometry

Partial Friend Class CedimentDiffForm
    Inherits System.Windows.Forms.Form

    Private Sub FRM_CEDIMENTIDIFF_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SyncWindowIcon(Me)

        ' The overlay is applied whenever the registered version is anything other than FULL, and
        ' it uses the current translation language.
        LoadCap.DormetoTrial.DemoOverlay.Cover(Me, (LoadCap.ClassRegistrazione.VersioneGPA_WP() <> LoadCap.ClassRegistrazione.EVersion.FULL), Dormeto.Translation.ClassTranslate.Translate().CurrentLanguage)
        ' From here to the end of Load, any failing statement is skipped and the next one runs, so
        ' a partly built form can still open.
        On Error Resume Next
        ' Any StressMethod other than 1 or 2 is reset to 1, so later code only ever sees those two
        ' values.
        If FoundationAnalysis.Project.StressMethod <> 1 And FoundationAnalysis.Project.StressMethod <> 2 Then FoundationAnalysis.Project.StressMethod = 1
        CopyMenuItem2.Text = LookupTranslation(215, erp(44318))
        PasteMenuItem2.Text = LookupTranslation(216, erp(43081))


        Me.MainSplitContainer.Dock = DockStyle.Fill
        AddHandler MainSplitContainer.Panel1.Paint, AddressOf SplitContainer1_Panel1_Paint
        ' Keeping Panel2 fixed means that resizing the form only changes Panel1, which holds the
        ' drawing control.
        Me.MainSplitContainer.FixedPanel = FixedPanel.Panel2
        Me.DrawingControl.Dock = DockStyle.Fill
        _viewer.Init(Me.DrawingControl, False, True)
        HelpModule.Translate_TranslateForm(Me)
        With IsoComboBox
            .Items.Clear()
            .Items.Add(erp(43123))
            .Items.Add(erp(43132))
            .Items.Add(erp(43104))
            .Items.Add(erp(43108))
            .Items.Add(erp(43034))
            .Items.Add(erp(43038))
            .Items.Add(erp(43016))
            .Items.Add(erp(43020))
            .Items.Add(erp(43056))
            .Items.Add(erp(43227))
        End With

        ' The default text for _selectedFileName comes from LookupTranslation, with entry 1053 and
        ' the given fallback string.
        _selectedFileName = LookupTranslation(1053, erp(53610))
        ' The position of these two entries matters, because PushButton1_Click_1 stores
        ' ImpronteComboBox.SelectedIndex in column 3 of the footprint grid.
        ImpronteComboBox.Items.Clear()
        ImpronteComboBox.Items.Add(LookupTranslation(1051, erp(53543)))
        ImpronteComboBox.Items.Add(LookupTranslation(1052, erp(53721)))


        ComandoSceltaVeloce(False)

        ' Resets _gridValues to a single element along each of its three dimensions before any
        ' analysis fills it.
        ReDim _gridValues(0, 0, 0)


        With MeshGeometry.CurrentState
            ' Seeding only runs when Aree has upper bound 0. Both arrays are then used from index
            ' 1, and slot 0 stays unused.
            If UBound(.Aree, 1) = 0 Then
                ReDim .Aree(1)
                ReDim .Impronte(1)
                ' Aree(1) must be filled before Impronte(1), because the footprint's UnitWeight
                ' and SaturatedUnitWeight read Aree(1).FrictionAngle and Aree(1).Depth. Colours
                ' are stored as OLE integers.
                With .Aree(1)
                    .Modulus = ColorTranslator.ToOle(Color.Yellow)
                    .StratigraphyIndex = SoilData.CurrentIndex
                    .UnitWeight = 0
                    .SaturatedUnitWeight = 0
                    .Cohesion = 0
                    ' The default area is four times the project's B and l. For example, B = 2 and
                    ' l = 3 give 8 and 12.
                    .FrictionAngle = FoundationAnalysis.Project.B * 4
                    .Depth = FoundationAnalysis.Project.l * 4
                    .SoilName = erp(53728)
                End With

                With .Impronte(1)
                    .FrictionAngle = FoundationAnalysis.Project.B
                    .Depth = FoundationAnalysis.Project.l
                    .Altezza = FoundationAnalysis.Project.D + FoundationAnalysis.Project.BaseHeight
                    ' Each offset is half the difference between the area size and the footprint
                    ' size. With B = 2 the offset is (8 - 2) * 0.5 = 3, and with l = 3 it is (12 -
                    ' 3) * 0.5 = 4.5.
                    .UnitWeight = (MeshGeometry.CurrentState.Aree(1).FrictionAngle - FoundationAnalysis.Project.B) * 0.5
                    .SaturatedUnitWeight = (MeshGeometry.CurrentState.Aree(1).Depth - FoundationAnalysis.Project.l) * 0.5
                    ' Porosity holds the value returned by FoundationAnalysis.PressioneFondazione
                    ' at the moment the form loads.
                    .Porosity = FoundationAnalysis.PressioneFondazione()
                    .Modulus = ColorTranslator.ToOle(Color.Blue)
                    .SoilName = erp(53733)
                    ' Flag is set to 1 only for FoundationTypology 4; for any other typology it
                    ' keeps its default.
                    If FoundationAnalysis.Project.FoundationTypology = 4 Then .Flag = 1
                End With
            End If
        End With


        With UnitComboBox2
            .Items.Clear()
            .Items.Add(erp(43227))
            .Items.Add(erp(57016))
            .Items.Add(erp(57153))

            .Items.Add(erp(57159))
            .Items.Add(erp(57157))
            ' Index 1 selects the second of the five entries as the starting choice.
            .SelectedIndex = 1
        End With
        Me.DrawingControl.ActiveDocument.Selections.Add(erp(57163)) 'CODICE SELEZIONE PER LA NON ESTRAZIONE DEL CEDIMENTO


        Me.ControlBox = False
        Me.MinimizeBox = False
        Me.MaximizeBox = False
        ' Removing the border and the control box leaves closing to SecondaryButton, whose handler
        ' calls Close.
        Me.FormBorderStyle = FormBorderStyle.None


        Me.Text = LookupTranslation(903, erp(57203))
        ' DoEvents lets pending paint and layout messages run before Load returns.
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' All three save routines run on every close, so edits that were never confirmed or analysed
    ''' still reach MeshGeometry.CurrentState.
    ''' </summary>
    Private Sub FRM_CEDIMENTIDIFF_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        SalvaAreeImpronte()
        SalvaImpostazioni()
        SalvaDatiSezione()
    End Sub

    Public Sub MnuExtend_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        _viewer.Zoom(erp(57138), 0, 0, 0, 0)
    End Sub

    Public Sub MnuHide_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        _viewer.View3D(DrawingHelper.ViewCommand.Hide)
    End Sub

    Public Sub mnuimportaDXF_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        LookupTranslation(1060, erp(57141))

        ImportaDXF()
    End Sub

    ''' <summary>
    ''' Reads a chosen text file into grid indiceGriglia, where 0 means AreeGrid and 1 means
    ''' ImpronteGrid. It returns False when no file was read, so callers save only after a real
    ''' import. File number 1 is used, and errors are skipped on the next statement.
    ''' </summary>
    Public Function ImportaFileTXT(ByVal indiceGriglia As Integer) As Boolean
        On Error Resume Next
        Dim StrRiga As String
        Dim zArea As Object
        Dim AreaModo(0) As String, AreaAddVelocita(0) As String, AreaDaQuota(0) As String, AreaANote(0) As String
        Dim i, j As Integer
        Dim k As Integer
        Dim bCarica As Boolean = False
        ' Nothing is read when the dialog is cancelled or the chosen file does not exist.
        With Me._openFileDialog
            .Filter = erp(56434)
            If .ShowDialog() = DialogResult.OK AndAlso System.IO.File.Exists(.FileName) = True Then
                bCarica = True
                FileOpen(1, .FileName, OpenMode.Input)
                ' Lines that contain either of the two marker strings are skipped. Each remaining
                ' line is split, and it needs at least four fields, meaning UBound of 3 or more.
                Do While Not EOF(1)
                    StrRiga = LineInput(1)
                    If Not (StrRiga.Contains(erp(56424)) Or StrRiga.Contains(erp(56430))) Then
                        zArea = Split(StrRiga, erp(56428))
                        If UBound(zArea) < 3 Then Continue Do

                        ' Each kept line adds a new index one past the current upper bound, which
                        ' is shared by all four arrays. Index 0 is never filled, so grid row i
                        ' matches array index i.
                        i = UBound(AreaDaQuota, 1) + 1
                        ReDim Preserve AreaModo(i), AreaDaQuota(i), AreaANote(i), AreaAddVelocita(i)

                        ' For the fields a, b, c, d, e, f: AreaModo gets a, AreaDaQuota gets b, c
                        ' and d joined by the separator, AreaANote gets e followed by the
                        ' separator, and AreaAddVelocita gets f. With exactly four fields, d fills
                        ' both AreaDaQuota and AreaAddVelocita, and AreaANote stays empty.
                        AreaModo(i) = zArea(0) ''Modo calcolo
                        AreaDaQuota(i) = zArea(1) & erp(56338) & zArea(2) & erp(56338) & zArea(3)
                        For k = 4 To UBound(zArea) - 1
                            AreaANote(i) = AreaANote(i) + zArea(k) & erp(56338)
                        Next k
                        AreaAddVelocita(i) = zArea(UBound(zArea))

                    End If
                Loop
                FileClose(1)
            End If
        End With

        If Not bCarica Then Return False

        j = 0
        Select Case indiceGriglia
            Case 0
                ' The target grid is fully cleared first, so the import replaces its rows rather
                ' than appending to them.
                Flex_Copia_Incolla_Seleziona(AreeGrid, GridHelpers.EditAction.CancellaTutto, False)
                For i = 1 To UBound(AreaModo, 1)
                    AreeGrid.Item(i, 1) = AreaModo(i)
                    AreeGrid.Item(i, 2) = AreaDaQuota(i)
                    AreeGrid.Item(i, 3) = AreaANote(i)

                    Flex_AssegnaColore(AreeGrid, i, 4, i, 4, Color.FromArgb(MapColorRenderer.LevelColors(j)))
                    ' Column 5 of the area grid is set to 1 for every imported row, whatever the
                    ' file contains.
                    AreeGrid.Item(i, 5) = 1

                Next i
            Case 1
                Flex_Copia_Incolla_Seleziona(ImpronteGrid, GridHelpers.EditAction.CancellaTutto, False)
                For i = 1 To UBound(AreaModo, 1)

                    ' Mode text is upper-cased for footprints only.
                    ImpronteGrid.Item(i, 1) = AreaModo(i).ToUpper()
                    ImpronteGrid.Item(i, 2) = AreaDaQuota(i)
                    ImpronteGrid.Item(i, 3) = AreaANote(i)
                    ' j is advanced before it is used, so the colours start at LevelColors(1) and
                    ' wrap to 0 after the last index. With upper bound 3, rows 1 to 5 get colours
                    ' 1, 2, 3, 0 and 1.
                    j = j + 1
                    If j > UBound(MapColorRenderer.LevelColors, 1) Then j = 0
                    Flex_AssegnaColore(ImpronteGrid, i, 4, i, 4, Color.FromArgb(MapColorRenderer.LevelColors(j)))

                    ' Column 5 of the footprint grid receives the last field of each line.
                    ImpronteGrid.Item(i, 5) = AreaAddVelocita(i)
                Next i

        End Select


        Return bCarica
    End Function

    Public Sub mnuincolla_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

    End Sub

    Public Sub MnuEsportaDXF()
        _viewer.DwSaveAs()
    End Sub

    Public Sub MnuView3D_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        _viewer.Rotate()

    End Sub

    Public Sub MnuWindow_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        _viewer.Zoom(erp(56326), 0, 0, 0, 0)
    End Sub

    Public Sub MnuZoomIn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        _viewer.Zoom(erp(56324), 0, 0, 0, 0)
    End Sub

    Public Sub MnuZoomOut_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        _viewer.Zoom(erp(56381), 0, 0, 0, 0)
    End Sub

    Private Sub MnuMenu_Click()
    End Sub

    Private Sub picClient_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
    End Sub

    Private Sub pICiMPRONTE_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
    End Sub

    Private Sub PicTabIn_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Joins the three area text boxes with a separator into the current cell of AreeGrid, then
    ''' saves. This handler is not wired by a Handles clause.
    ''' </summary>
    Private Sub PushButton2_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim botRiga, botColonna As Object
        Dim stringa As String
        botRiga = AreeGrid.Row
        botColonna = AreeGrid.Col
        stringa = AreeNameTextBox.Text & erp(56359) & AreeValueTextBox.Text & erp(56359) & AreeExtraTextBox.Text
        AreeGrid(botRiga, botColonna) = stringa
        SalvaAreeImpronte()
    End Sub

    Public Sub Shade_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        _viewer.View3D(DrawingHelper.ViewCommand.Shaded)
    End Sub

    Private Sub TabStrip1_Click()
    End Sub

    Public Sub MnuPan_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        _viewer.Pan()
    End Sub

    Private Sub Mnu2D_Click()
        Redraw()
    End Sub

    Public Sub mnuPrintPreview()
        _viewer.PrintPreview(ProjectState.ActiveFile)
    End Sub

    Private Sub MnuReload_Click()
        _viewer.Zoom(erp(56560), 0, 0, 0, 0)
    End Sub

    Public Sub MnuRender_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        _viewer.View3D(DrawingHelper.ViewCommand.Render)
    End Sub

    Public Sub MnuWire_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        _viewer.View3D(DrawingHelper.ViewCommand.Wire)
    End Sub

    Public Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        _viewer.DwSaveAs()
    End Sub

    Private Sub MnuShade_Click()
    End Sub

    Public Sub MnuShadeOn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        _viewer.View3D(DrawingHelper.ViewCommand.ShadeOn)
    End Sub

    ''' <summary>
    ''' Only the colour column, 4, reacts. A cancelled dialog changes nothing, and choosing pure
    ''' black also leaves the cell as it was.
    ''' </summary>
    Private Sub FGAREE_CellButtonClick(ByVal sender As Object, ByVal e As C1.Win.FlexGrid.RowColEventArgs) Handles AreeGrid.CellButtonClick
        If e.Col = 4 Then
            If _colorDialog.ShowDialog() <> DialogResult.OK Then Exit Sub
            AreeGrid.Row = AreeGrid.RowSel

            If _colorDialog.Color <> Color.Black Then Flex_Set_RetinoColore(AreeGrid, e.Row, 4, _colorDialog.Color, "")
        End If
    End Sub

    ''' <summary>
    ''' Not wired by a Handles clause. ImpronteGrid.CellButtonClick is handled by
    ''' FGIMPRONTE_CellButtonClick_1.
    ''' </summary>
    Private Sub FGIMPRONTE_CellButtonClick(ByVal sender As Object, ByVal e As C1.Win.FlexGrid.RowColEventArgs)
        If e.Col = 4 Then
            _colorDialog.ShowDialog()
            ImpronteGrid.Row = ImpronteGrid.RowSel
            ImpronteGrid.Col = 4
            If _colorDialog.Color <> Color.Black Then Flex_Set_RetinoColore(ImpronteGrid, e.Row, 4, _colorDialog.Color, "")
        End If
    End Sub

    ''' <summary>
    ''' In column 5 the editor becomes a fixed drop-down list. IntegralHeight is False so that the
    ''' 120-pixel DropDownHeight is honoured exactly.
    ''' </summary>
    Private Sub FGAREE_SetupEditor(ByVal sender As Object, ByVal e As C1.Win.FlexGrid.RowColEventArgs) Handles AreeGrid.SetupEditor
        If e.Col = 5 Then
            With CType(AreeGrid.Editor, ComboBox)
                .DropDownStyle = ComboBoxStyle.DropDownList
                .IntegralHeight = False
                .DropDownHeight = 120
            End With

        End If
    End Sub

    ''' <summary>
    ''' The areas and settings are saved before CmdAnalisi_Click runs, so the analysis works on the
    ''' grid contents as currently shown. The button stays disabled while the call runs.
    ''' </summary>
    Private Sub CmdAnalisi_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnalysisButton.Click
        AnalysisButton.Enabled = False
        ComputeProgressBar2.Visible = True

        SalvaAreeImpronte()
        SalvaImpostazioni()
        CmdAnalisi_Click()
        ComputeProgressBar2.Visible = False
        AnalysisButton.Enabled = True
    End Sub

    Private Sub VD_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DrawingControl.MouseMove
        Dim K As gPoint = DrawingControl.ActiveDocument.CCS_CursorPos

        ' Error skipping starts only after CCS_CursorPos has been read, so a failure in that read
        ' is not suppressed.
        On Error Resume Next

        Dim mX As Single = K.x
        Dim mYPos As Single = K.y

        ' Shows the cursor position, and then its offset from the third points of Profile.bwl and
        ' Profile.YCoordinates, each rounded to two decimals.
        My.Forms.MDIForm1.TextBox2.Text = Math.Round(mX, 2) & erp(56550) & Math.Round(mYPos, 2) & erp(56464) & Math.Round(mX - FoundationAnalysis.Profile.bwl(3), 2) & erp(56550) & Math.Round(mYPos - FoundationAnalysis.Profile.YCoordinates(3), 2)

        Dim z As Single
        Dim I As Short
        If UBound(MeshGeometry.CurrentState.Quota_Limiti) > 0 Then

            Call Dentro(CDbl(mX), CDbl(mYPos), MeshGeometry.CurrentState.Quota_Limiti, I)
            If I > 0 Then
                z = ProjectState.Triangulator.Zp(mX, mYPos,
                MeshGeometry.CurrentState.Quota_Limiti(I).a.x, MeshGeometry.CurrentState.Quota_Limiti(I).a.y, MeshGeometry.CurrentState.Quota_Limiti(I).a.z,
                MeshGeometry.CurrentState.Quota_Limiti(I).b.x, MeshGeometry.CurrentState.Quota_Limiti(I).b.y, MeshGeometry.CurrentState.Quota_Limiti(I).b.z,
                MeshGeometry.CurrentState.Quota_Limiti(I).c.x, MeshGeometry.CurrentState.Quota_Limiti(I).c.y, MeshGeometry.CurrentState.Quota_Limiti(I).c.z)

                DeformataLabel.Text = LookupTranslation(329, "Quota: ") & erp(56468) & Math.Round(z, 2) & erp(56473)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Copies the section text boxes into MeshGeometry.CurrentState.Input, parsing the numbers with
    ''' AppUtilities.ValR. Callers run it before reading Input.
    ''' </summary>
    Sub SalvaDatiSezione()
        With MeshGeometry.CurrentState.Input
            .Name = SectionHeightTextBox.Text
            .Length = AppUtilities.ValR(SectionDepthTextBox.Text)
            .WallHeight = AppUtilities.ValR(SectionOffsetTextBox.Text)
            .Area = AppUtilities.ValR(SectionValueTextBox.Text)
            .Load = AppUtilities.ValR(SectionWidthTextBox.Text)
            ' WallHeight and Load are never left equal. For example, 5 and 5 become 5 and 5.01.
            If (.WallHeight = .Load) Then .Load = .WallHeight + 0.01
            .Factor = AppUtilities.ValR(SectionNameTextBox.Text)

            ' Factor is always kept positive; zero or negative input becomes 0.1.
            If .Factor <= 0 Then .Factor = 0.1
        End With

    End Sub

    Private Sub LblCreaSezione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateSectionLabel.Click
        Dim I As Short
        Dim minX, maxX, minY, maxY As Double
        ' Saving first makes the checks below use the values currently typed in the text boxes.
        SalvaDatiSezione()


        With MeshGeometry.CurrentState.Input
            ' Nothing is built when Length and Area differ by less than 0.2, or when no height
            ' triangles exist.
            If Math.Abs(.Length - .Area) < 0.2 Or UBound(MeshGeometry.CurrentState.Quota_Limiti) = 0 Then Exit Sub

            ' origine
            Call Sezioni(MeshGeometry.CurrentState.Quota_Limiti, .Length, .WallHeight, .Area, .Load, _layers)
            Call Dist(.Length, .WallHeight, UBound(_layers), _layers, MeshGeometry.CurrentState.Fondo)


            ' The extents start at plus or minus ten million, so the first Fondo point always
            ' replaces them.
            maxX = -10000000
            maxY = -10000000
            minX = 10000000
            minY = 10000000
            For I = 1 To UBound(MeshGeometry.CurrentState.Fondo)
                ' The sign of every Fondo height is flipped before the extents are taken and
                ' before the profile is redrawn.
                MeshGeometry.CurrentState.Fondo(I).Height = -MeshGeometry.CurrentState.Fondo(I).Height


                With MeshGeometry.CurrentState.Fondo(I)
                    If .Distance > maxX Then maxX = .Distance
                    If .Height > maxY Then maxY = .Height
                    If .Distance < minX Then minX = .Distance
                    If .Height < minY Then minY = .Height
                End With
            Next
            Redraw()
            _viewer.Zoom(erp(56504), 0, 0, 0, 0)
        End With
    End Sub

    ''' <summary>
    ''' Only a right click picks anything. The mouse location is converted from world to pixel
    ''' coordinates, because GetEntityFromPoint searches around a screen point within the render's
    ''' pick size.
    ''' </summary>
    Private Sub VD_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DrawingControl.MouseDown
        Dim K As gPoint = DrawingControl.ActiveDocument.CCS_CursorPos
        Dim WX As Single = K.x
        Dim WY As Single = K.y

        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            Dim p As VectorDraw.Geometry.gPoint = DrawingControl.ActiveDocument.ActiveLayOut.OverAllActiveAction.MouseLocation
            Dim p1 As VectorDraw.Geometry.gPoint = CType(DrawingControl.ActiveDocument.ActiveLayOut.ActiveActionRender, VectorDraw.Render.vdRender).World2Pixelmatrix.Transform(p)
            Dim p2 As VectorDraw.Geometry.POINT = New VectorDraw.Geometry.POINT(p1.x, p1.y)

            ' The entity found, if any, is kept in _pickedFigure for other handlers of the form.
            _pickedFigure = DrawingControl.ActiveDocument.ActiveLayOut.GetEntityFromPoint(p2, DrawingControl.ActiveDocument.ActiveLayOut.ActiveActionRender.GlobalProperties.PickSize, False, CType(8, VectorDraw.Professional.vdObjects.vdDocument.LockLayerMethodEnum))

        End If

    End Sub

    ''' <summary>
    ''' Both dialogs are shared by the colour and import handlers, so they are disposed only when
    ''' the form has closed.
    ''' </summary>
    Private Sub FRM_CEDIMENTIDIFF_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Closed
        Me._colorDialog.Dispose()
        Me._openFileDialog.Dispose()
    End Sub

    Private Sub VD_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DrawingControl.DoubleClick
        _viewer.View3D(DrawingHelper.ViewCommand.Toggle)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SecondaryButton.Click
        ' Close raises FormClosing, which saves the data before Dispose runs.
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Works like PushButton2_Click, but also redraws and zooms after saving, so the drawing shows
    ''' the edited area at once.
    ''' </summary>
    Private Sub PushButton2_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConfirmButton.Click
        Dim botRiga, botColonna As Object
        Dim stringa As String
        botRiga = AreeGrid.Row
        botColonna = AreeGrid.Col
        stringa = AreeNameTextBox.Text & erp(56660) & AreeValueTextBox.Text & erp(56660) & AreeExtraTextBox.Text
        AreeGrid(botRiga, botColonna) = stringa
        SalvaAreeImpronte()
        Redraw()
        _viewer.Zoom(erp(56738), 0, 0, 0, 0)
    End Sub

    ''' <summary>
    ''' For the footprint grid, column 3 also gets a fourth field: the index chosen in
    ''' ImpronteComboBox. Index 0 or 1 matches the two entries added in Load.
    ''' </summary>
    Private Sub PushButton1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim botRiga, botColonna As Object
        Dim stringa As String
        botRiga = ImpronteGrid.Row
        botColonna = ImpronteGrid.Col
        stringa = ImpronteNameTextBox.Text & erp(56750) & ImpronteValueTextBox.Text & erp(56750) & ImpronteDepthTextBox.Text
        If botColonna = 3 Then ''Costipamento
            stringa = stringa & erp(56750) & ImpronteComboBox.SelectedIndex
        End If
        ImpronteGrid(botRiga, botColonna) = stringa
        SalvaAreeImpronte()
    End Sub

    Private Sub MnuPlan_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        _viewer.View3D(DrawingHelper.ViewCommand.Plan)
    End Sub

    ''' <summary>
    ''' Sends Plan and then Pan, so the view is set flat before panning.
    ''' </summary>
    Private Sub DToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        _viewer.View3D(DrawingHelper.ViewCommand.Plan)
        _viewer.View3D(DrawingHelper.ViewCommand.Pan)
    End Sub


    Private Sub Command16_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command16Button.Click
        Call HTMLHelpContextual(Me, 1900, "")
    End Sub

    ''' <summary>
    ''' Delete clears the selection. Ctrl+C copies it and Ctrl+V pastes into it, through the shared
    ''' grid helper.
    ''' </summary>
    Private Sub FGAREE_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles AreeGrid.KeyDown

        If e.KeyCode = Keys.Delete Then Flex_Copia_Incolla_Seleziona(AreeGrid, GridHelpers.EditAction.Cancella, False)

        If e.KeyCode = Keys.C And e.Control = True Then
            Flex_Copia_Incolla_Seleziona(AreeGrid, GridHelpers.EditAction.Copia, False)
        ElseIf e.KeyCode = Keys.V And e.Control = True Then
            Flex_Copia_Incolla_Seleziona(AreeGrid, GridHelpers.EditAction.Incolla, False)
        End If
    End Sub

    Private Sub FGIMPRONTE_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ImpronteGrid.KeyDown
        If e.KeyCode = Keys.Delete Then Flex_Copia_Incolla_Seleziona(ImpronteGrid, GridHelpers.EditAction.Cancella, False)

        If e.KeyCode = Keys.C And e.Control = True Then
            Flex_Copia_Incolla_Seleziona(ImpronteGrid, GridHelpers.EditAction.Copia, False)
        ElseIf e.KeyCode = Keys.V And e.Control = True Then
            Flex_Copia_Incolla_Seleziona(ImpronteGrid, GridHelpers.EditAction.Incolla, False)
        End If
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SectionPictureBox.Click
        ' The message is built from several translated parts joined by separator strings, and is
        ' shown only for information.
        MessageBox.Show(LookupTranslation(1057, erp(55872)) & erp(55911) & LookupTranslation(1062, erp(55908)) & erp(55821) & LookupTranslation(1061, erp(55857)) & erp(55943) & LookupTranslation(1063, erp(52343)) & erp(52232) & erp(55911) & LookupTranslation(1058, erp(52238)) & erp(55911) & LookupTranslation(1060, erp(52267)), erp(51795), MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Imports into the footprint grid and saves only when a file was actually read.
    ''' </summary>
    Private Sub Label15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreviewLabel.Click
        If ImportaFileTXT(1) Then SalvaAreeImpronte()
    End Sub

    ''' <summary>
    ''' Imports into the area grid and saves only when a file was actually read.
    ''' </summary>
    Private Sub LabelImportaStratigrafiche_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportStratigraficheLabel.Click
        If ImportaFileTXT(0) Then SalvaAreeImpronte()
    End Sub


    Private Sub FGIMPRONTE_KeyDown_1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ImpronteGrid.KeyDown
        If e.KeyCode = Keys.Delete Then Flex_Copia_Incolla_Seleziona(ImpronteGrid, GridHelpers.EditAction.Cancella, False)
    End Sub

    ''' <summary>
    ''' Each display checkbox saves the settings before redrawing, because Redraw follows the saved
    ''' settings.
    ''' </summary>
    Private Sub ChkSolodeformata_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SoloDeformataCheckBox.CheckedChanged
        SalvaImpostazioni()
        Redraw()
    End Sub

    Private Sub CmdApplyImpostazioni_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SalvaImpostazioni()
        Redraw()

    End Sub

    Private Sub ChkVisualizzaMesh_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowMeshCheckBox.CheckedChanged
        SalvaImpostazioni()
        Redraw()
    End Sub

    Private Sub ChkVisualizzaIsoCedimento_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowIsoCedimentoCheckBox.CheckedChanged
        SalvaImpostazioni()
        Redraw()
    End Sub

    ''' <summary>
    ''' A cancelled dialog exits before anything changes. Otherwise the picture box takes the new
    ''' colour before the settings are saved and redrawn.
    ''' </summary>
    Private Sub PictureBoxColMesh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MeshPictureBox2.Click
        On Error Resume Next
        If _colorDialog.ShowDialog() <> DialogResult.OK Then Exit Sub
        Me.MeshPictureBox2.BackColor = _colorDialog.Color

        If _colorDialog.Color = Nothing Then Exit Sub
        SalvaImpostazioni()
        Redraw()
    End Sub

    Private Sub PictureBoxColCurve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CurvePictureBox2.Click
        On Error Resume Next
        If _colorDialog.ShowDialog() <> DialogResult.OK Then Exit Sub
        Me.CurvePictureBox2.BackColor = _colorDialog.Color
        SalvaImpostazioni()
        Redraw()
    End Sub

    Private Sub FRM_C3_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        Call HTMLHelpContextual(Me, 1900, "")
    End Sub

    ''' <summary>
    ''' This is the handler wired to the footprint grid. A cancelled dialog, or pure black, leaves
    ''' column 4 unchanged.
    ''' </summary>
    Private Sub FGIMPRONTE_CellButtonClick_1(ByVal sender As Object, ByVal e As C1.Win.FlexGrid.RowColEventArgs) Handles ImpronteGrid.CellButtonClick
        If e.Col = 4 Then
            If _colorDialog.ShowDialog() <> DialogResult.OK Then Exit Sub
            ImpronteGrid.Row = ImpronteGrid.RowSel
            If _colorDialog.Color <> Color.Black Then Flex_Set_RetinoColore(ImpronteGrid, e.Row, 4, _colorDialog.Color, "")
        End If
    End Sub

End Class
