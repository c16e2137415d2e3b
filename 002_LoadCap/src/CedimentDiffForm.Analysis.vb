' Computes and shows a settlement map: footprints and soil areas are read from
' MeshGeometry.CurrentState, each point's settlement is the sum over the layers of the
' stratigraphy of the area under it, and the grid of results is triangulated into contour curves.
' CmdAnalisi_Click drives the run. Cedimento_3d picks the area under a point and copies its
' stratigraphy into the form's _layer arrays, which Cedimento_Edometrico_XYZ then reads, so the
' latter depends on the former having filled them first. The rest loads and saves the state as
' binary files, fills the two grids and the settings controls from the state, writes settings
' back, and resets inputs or results.
Imports C1.Win.FlexGrid

Partial Friend Class CedimentDiffForm
    Inherits System.Windows.Forms.Form

    'calcola il cedimento edometrico dela porzione di strato posto a profondit z dato da Zi - S(spessori precedenti metà strato corrente)
    Public Function Cedimento_Edometrico_XYZ(ByVal X As Single, ByVal Y As Single, ByVal Z As Single) As Single

        ' Treats the whole thickness of the layer holding Z as compressing under the stress
        ' increment found at Z, so the result is increment × thickness ÷ modulus of that layer; an
        ' increment of 50 with thickness 2 and modulus 5000 gives 0.02. When the modulus is zero
        ' or negative the function returns its default 0.
        Dim IncrementoTensioneAttuale As Single
        Dim IndiceStrato As Short
        Dim I As Short
        Dim Spessore_iniziale As Single
        Dim Z1_ As Single
        Dim Z2_ As Single
        Dim Zcorrente As Single

        ' z1 and z2 hold the top and bottom depth of each layer, built by adding thicknesses from
        ' z2(0) = 0.
        Dim z1(_layerCount) As Single
        Dim z2(_layerCount) As Single

        Zcorrente = Z

        'calcola lo spessore della porzione di strato considerato

        'calcolo delle pressioni dovute agli strati e alle falde
        IndiceStrato = 0

        'calcola la pressione dovuta agli strati
        z2(0) = 0

        ' A layer owns depths in (top, bottom], so a point on a boundary belongs to the upper
        ' layer. With thicknesses 2 and 3, layer 1 covers (0, 2] and layer 2 covers (2, 5]; Z =
        ' 2.5 picks layer 2 with Z1_ = 2 and Z2_ = 5. If Z is not above 0 or lies below the last
        ' layer, IndiceStrato stays 0 and slot 0 is used, which Cedimento_3d leaves at zero, so
        ' the modulus check yields 0.
        For I = 1 To _layerCount
            z1(I) = z2(I - 1)
            z2(I) = z1(I) + _layerThickness(I)
            If Zcorrente > z1(I) And Zcorrente <= z2(I) Then
                IndiceStrato = I
                Exit For
            End If
        Next I
        Spessore_iniziale = _layerThickness(IndiceStrato)
        If IndiceStrato > 0 Then
            Dim f As Single = _layerDepth(IndiceStrato)
        End If
        Z1_ = z1(IndiceStrato)
        Z2_ = z2(IndiceStrato)
        Dim g As Single = _layerLoadRatio(IndiceStrato)

        ProjectState.PressureCalc.Calcpress(_layerThickness, _layerBottomPressure, _layerTopPressure, _layerCount, Zcorrente, SoilData.FoundationLayer.WaterDepth, MsgBoxResult.Yes, 0)

        'chiama la funzione generica
        IncrementoTensioneAttuale = IncrementoTensione3d(Z1_, Z2_, Spessore_iniziale, X, Y, Zcorrente)

        If _layerModulus(IndiceStrato) > 0 Then
            Cedimento_Edometrico_XYZ = IncrementoTensioneAttuale * Spessore_iniziale / _layerModulus(IndiceStrato)
        End If

    End Function

    ''' <summary>
    ''' Runs the whole analysis: settlement at each footprint centre, then on a regular grid around
    ''' all footprints, then contours from that grid, advancing the progress bar at each stage. Each
    ''' footprint is read as an origin (UnitWeight, SaturatedUnitWeight) with extent FrictionAngle
    ''' along X and Depth along Y.
    ''' </summary>
    Private Sub CmdAnalisi_Click()

        Dim Ycent As Single
        Dim Xcent As Single

        Dim i As Short

        Dim X As Single
        Dim Y As Single
        Dim xmineap As Object = 10000
        Dim ymineap As Object = 10000
        Dim xmax As Object = -10000
        Dim ymax As Object = -10000

        ' From here on, any failing statement stops the analysis and its error is shown to the
        ' user.
        On Error GoTo ErrAnalisi

        Application.DoEvents()

        ComputeProgressBar2.Value = 10

        ' ExtraValues slots 1 and 2 get the footprint centre and slot 3 the settlement there;
        ' ReDim Preserve keeps slot 0.
        For i = 1 To UBound(MeshGeometry.CurrentState.Impronte, 1)
            ReDim Preserve MeshGeometry.CurrentState.Impronte(i).ExtraValues(3)
            Dim Xsx As Object = MeshGeometry.CurrentState.Impronte(i).UnitWeight
            Dim Ysx As Object = MeshGeometry.CurrentState.Impronte(i).SaturatedUnitWeight

            Xcent = MeshGeometry.CurrentState.Impronte(i).UnitWeight + MeshGeometry.CurrentState.Impronte(i).FrictionAngle * 0.5
            Ycent = MeshGeometry.CurrentState.Impronte(i).SaturatedUnitWeight + MeshGeometry.CurrentState.Impronte(i).Depth * 0.5
            MeshGeometry.CurrentState.Impronte(i).ExtraValues(1) = Xcent
            MeshGeometry.CurrentState.Impronte(i).ExtraValues(2) = Ycent

            'calcolo valori
            MeshGeometry.CurrentState.Impronte(i).ExtraValues(3) = Cedimento_3d(Xcent, Ycent)

            Dim xdx As Object = MeshGeometry.CurrentState.Impronte(i).UnitWeight + MeshGeometry.CurrentState.Impronte(i).FrictionAngle
            Dim Ydx As Object = MeshGeometry.CurrentState.Impronte(i).SaturatedUnitWeight + MeshGeometry.CurrentState.Impronte(i).Depth

            If Xsx < xmineap Then
                xmineap = Xsx
            End If
            If Ysx < ymineap Then
                ymineap = Ysx
            End If
            If xdx > xmax Then
                xmax = xdx
            End If
            If Ydx > ymax Then
                ymax = Ydx
            End If

        Next i

        ' Pads the bounding box by half its size on each side: footprints spanning X from 0 to 10
        ' give dx_ = 5 and a grid from -5 to 15. A zero extent falls back to 4. With no footprints
        ' the seeds stay at 10000 and -10000, dx_ becomes 10000, and both limits collapse to 0,
        ' giving a single grid point.
        Dim dx_ As Object = Math.Abs(xmax - xmineap) * 0.5

        Dim dy_ As Object = Math.Abs(ymax - ymineap) * 0.5

        If dx_ <= 0 Then dx_ = 4
        If dy_ <= 0 Then dy_ = 4

        xmineap = xmineap - dx_
        xmax = xmax + dx_
        ymineap = ymineap - dy_
        ymax = ymax + dy_

        ' The stored window is replaced with the padded box only when Length equals Area and
        ' WallHeight equals Load; otherwise it is left alone. The grid below always uses the
        ' padded box, not Input.
        If MeshGeometry.CurrentState.Input.Length = MeshGeometry.CurrentState.Input.Area And MeshGeometry.CurrentState.Input.WallHeight = MeshGeometry.CurrentState.Input.Load Then
            MeshGeometry.CurrentState.Input.Length = xmineap
            MeshGeometry.CurrentState.Input.WallHeight = ymineap
            MeshGeometry.CurrentState.Input.Area = xmax
            MeshGeometry.CurrentState.Input.Load = ymax
        End If

        ' Slot 0 of Coordinates stays unused and points are appended from 1, rows along Y outside
        ' and columns along X inside. Steps come from the two size boxes; a non-positive step
        ' falls back to 0.2, which keeps the For loops advancing.
        ReDim MeshGeometry.CurrentState.Coordinates(0)
        Dim Numvettoricoordinate As Object
        X = AppUtilities.ValR(WidthTextBox2.Text)
        Y = AppUtilities.ValR(DepthTextBox2.Text)
        If X <= 0 Then X = 0.2
        If Y <= 0 Then Y = 0.2

        ComputeProgressBar2.Value = 50

        For Ycent = ymineap To ymax Step Y
            For Xcent = xmineap To xmax Step X
                Numvettoricoordinate = UBound(MeshGeometry.CurrentState.Coordinates) + 1
                ReDim Preserve MeshGeometry.CurrentState.Coordinates(Numvettoricoordinate)
                MeshGeometry.CurrentState.Coordinates(Numvettoricoordinate).x = Xcent
                MeshGeometry.CurrentState.Coordinates(Numvettoricoordinate).y = Ycent
                MeshGeometry.CurrentState.Coordinates(Numvettoricoordinate).z = Cedimento_3d(Xcent, Ycent)
            Next Xcent
        Next Ycent

        ComputeProgressBar2.Value = 75

        Dim nomefilecoordinate(0) As DormetoTriangulate.Delaunay.CoordXYZ

        ' The Z range of the computed settlements sets the contour span, and the lower end is then
        ' forced to 0 so contours start at zero settlement.
        Dim MinZ As Single = 3200000
        Dim MaxZ As Single = -3200000

        For i = 1 To UBound(MeshGeometry.CurrentState.Coordinates, 1)
            If MinZ > MeshGeometry.CurrentState.Coordinates(i).z Then MinZ = MeshGeometry.CurrentState.Coordinates(i).z
            If MaxZ < MeshGeometry.CurrentState.Coordinates(i).z Then MaxZ = MeshGeometry.CurrentState.Coordinates(i).z
        Next i

        ' Contour spacing comes from the combo box; any value outside (0, 100] becomes 10.
        Dim DeltaZ As Single = AppUtilities.ValR(IsoComboBox.Text)

        If DeltaZ <= 0 Or DeltaZ > 100 Then DeltaZ = 10

        If MinZ = 0 Then MinZ = 0.01
        MinZ = 0

        Dim Z As Single = DeltaZ

        ComputeProgressBar2.Value = 90

        ' The triangulator is given the grid points, the 0 to MaxZ range, the spacing, and the
        ' Quota_Limiti and Curves arrays of the current state, with linear curve interpolation.
        ProjectState.Triangulator.Triangoli(Me, MeshGeometry.CurrentState.Coordinates, MinZ, MaxZ, Z, MeshGeometry.CurrentState.Quota_Limiti, MeshGeometry.CurrentState.Curves, nomefilecoordinate, DormetoTriangulate.Delaunay.TipoInterpolazioneCurve.LINEARE, 0, StringTable.GetString(41230))

        ComputeProgressBar2.Value = 100

        Me.Redraw()
        Exit Sub
' Any failure after On Error lands here; the progress bar keeps the value it had reached and
' Redraw is not called.
ErrAnalisi:
        MessageBox.Show(Err.Description)
    End Sub

    ''' <summary>
    ''' Returns the total settlement under point X, Y, scaled by 100. It takes the first area whose
    ''' rectangle holds the point, with X in (UnitWeight, UnitWeight + FrictionAngle] and Y in
    ''' [SaturatedUnitWeight, SaturatedUnitWeight + Depth), then loads that area's stratigraphy into
    ''' the form's _layer arrays, overwriting what the previous call left.
    ''' </summary>
    Private Function Cedimento_3d(ByVal X As Single, ByVal Y As Single) As Object

        Dim i As Short
        Dim IndicePunto As Short

        Dim IndiceStrato As Short
        Dim Zcorrente As Single
        Dim Zmedia As Single
        Dim Cedtoto As Single

        For i = 1 To UBound(MeshGeometry.CurrentState.Aree, 1)
            If X <= MeshGeometry.CurrentState.Aree(i).UnitWeight + MeshGeometry.CurrentState.Aree(i).FrictionAngle And X > MeshGeometry.CurrentState.Aree(i).UnitWeight And Y >= MeshGeometry.CurrentState.Aree(i).SaturatedUnitWeight And Y < MeshGeometry.CurrentState.Aree(i).SaturatedUnitWeight + MeshGeometry.CurrentState.Aree(i).Depth Then
                IndicePunto = i
                Exit For
            End If
        Next i
        ' If no area holds the point, IndicePunto stays 0 and area slot 0 decides the
        ' stratigraphy.
        IndiceStrato = MeshGeometry.CurrentState.Aree(IndicePunto).StratigraphyIndex
        _layerCount = SoilData.Stratigraphies(IndiceStrato).LayerCount
        ' ReDim resets every array to zeros, so slot 0 stays 0 and Cedimento_Edometrico_XYZ
        ' returns 0 for depths outside the layers.
        ReDim _layerTopPressure(_layerCount)
        ReDim _layerBottomPressure(_layerCount)
        ReDim _layerThickness(_layerCount)
        ReDim _layerDepth(_layerCount)
        ReDim _layerLoadRatio(_layerCount)
        ReDim _layerModulus(_layerCount)

        With SoilData.Stratigraphies(IndiceStrato)
            For i = 1 To _layerCount
                _layerTopPressure(i) = .Layers(i).SaturatedUnitWeight
                _layerBottomPressure(i) = .Layers(i).UnitWeight
                _layerThickness(i) = .Layers(i).Thickness
                _layerDepth(i) = .Layers(i).WaterDepth
                _layerLoadRatio(i) = .Layers(i).CreepCoefficient
                ' The oedometric modulus is preferred; a zero or negative one falls back to the
                ' elastic modulus.
                If .Layers(i).OedometricModulus > 0 Then
                    _layerModulus(i) = .Layers(i).OedometricModulus
                Else
                    _layerModulus(i) = .Layers(i).ElasticModulus
                End If
            Next i
        End With

        Zcorrente = 0
        Cedtoto = 0

        ' Each layer is evaluated once, at its mid-depth: thicknesses 2 and 3 give depths 1 and
        ' 3.5, and the two layer settlements are added.
        For i = 1 To _layerCount
            Zcorrente = Zcorrente + _layerThickness(i)
            Zmedia = Zcorrente - _layerThickness(i) * 0.5
            Cedtoto = Cedtoto + Cedimento_Edometrico_XYZ(X, Y, Zmedia)
        Next
        Cedimento_3d = Cedtoto * 100

    End Function

    Private Sub Command13_Click()
        _viewer.PrintPreview("")
    End Sub

    Private Sub Command1_Click()

    End Sub

    Private Sub ImportaDXF()

    End Sub

    ''' <summary>
    ''' Reads the whole state from a binary file under file number 1, closing it even if FileGet
    ''' fails, then refreshes grids, settings controls and drawing from the loaded state.
    ''' </summary>
    Private Sub Command14_Click(eventSender As Object, eventArgs As EventArgs) Handles Command14Button.Click
        Dim fd As New OpenFileDialog()

        fd.Filter = StringTable.GetString(45001)

        If fd.ShowDialog() <> DialogResult.OK Then Exit Sub

        FileOpen(1, fd.FileName, OpenMode.Binary, OpenAccess.Read)
        Try
            FileGet(1, MeshGeometry.CurrentState)
        Finally
            FileClose(1)
        End Try

        fd = Nothing

        Call load_data()
        Me.Redraw()

    End Sub

    ''' <summary>
    ''' Writes the whole current state to the chosen file; CheckFileExists is off so a new file name
    ''' can be typed.
    ''' </summary>
    Private Sub Command15_Click(eventSender As Object, eventArgs As EventArgs) Handles Command15Button.Click
        Dim fd As New OpenFileDialog()

        fd.Filter = StringTable.GetString(45031)
        fd.CheckFileExists = False

        If fd.ShowDialog() <> DialogResult.OK Then Exit Sub

        FileOpen(1, fd.FileName, OpenMode.Binary, OpenAccess.Write)
        FilePut(1, MeshGeometry.CurrentState)
        FileClose(1)
        fd = Nothing

    End Sub

    Private Sub Command16_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        HelpModule.HTMLHelpContextual(Me, 1900, "")
    End Sub

    Private Sub Command2_Click()

    End Sub

    Private Sub Command3_Click()

    End Sub

    Private Sub Command4_Click()

    End Sub

    ''' <summary>
    ''' Maximizes the form and stretches the drawing control over its whole client area.
    ''' </summary>
    Private Sub Command5_Click()

        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.DrawingControl.Width = Me.ClientRectangle.Width
        Me.DrawingControl.Height = Me.ClientRectangle.Height
        Me.DrawingControl.Left = 0

    End Sub

    Private Sub Command6_Click()

    End Sub

    Private Sub Command7_Click()

    End Sub

    Private Sub Command8_Click()

    End Sub

    Private Sub Command9_Click()

    End Sub

    Private Sub CommandBars_Execute(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim CommandId As Integer = 0

        Select Case CommandId
            Case 883
                Mnu2D_Click()
            Case 1058
                ImportaDXF()
            Case 314
                HelpModule.HTMLHelpContextual(Me, 1900, "")
            Case 241
                MnudeleteOut()
            Case 233
                CreateNewProject()
            Case 50
                My.Computer.Clipboard.Clear()
            Case 1057
                MessageBox.Show(HelpModule.LookupTranslation(1059, ""), StringTable.GetString(44060), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Select

    End Sub

    ''' <summary>
    ''' Drops the computed results (grid values, contour limits, curves and Fondo) by shrinking each
    ''' array to a single slot, then returns to the 2D view; footprints and areas are kept.
    ''' </summary>
    Public Sub MnudeleteOut()

        ReDim _gridValues(0, 0, 0)

        ReDim MeshGeometry.CurrentState.Quota_Limiti(0)
        ReDim MeshGeometry.CurrentState.Curves(0)
        ReDim MeshGeometry.CurrentState.Curves(0)
        ReDim MeshGeometry.CurrentState.Fondo(0)

        Mnu2D_Click()

    End Sub

    Private Sub CommandBars_ResizeEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

    End Sub

    Private Sub doc_OnAfterNewDocument(ByVal sender As Object)

    End Sub

    Private Sub doc_OnAfterOpenDocument(ByVal sender As Object)

    End Sub

    ''' <summary>
    ''' Row 0 holds the headers and row i shows footprint i. Columns 2 and 3 pack three values each,
    ''' joined by the same separator string; column 4 shows Modulus as a colour with the alpha byte
    ''' forced to FF so it is opaque; column 5 shows Porosity.
    ''' </summary>
    Public Sub Load_Impronte()
        Dim i As Integer

        Call GridHelpers.Flex_HeaderGriglia(ImpronteGrid, TextAlignEnum.CenterTop, 40)
        Call GridHelpers.Flex_Body(ImpronteGrid, TextAlignEnum.RightTop)

        ImpronteGrid.Item(0, 1) = HelpModule.LookupTranslation(578, "")
        ImpronteGrid.Item(0, 2) = StringTable.GetString(44068)
        ImpronteGrid.Item(0, 3) = StringTable.GetString(44236)
        ImpronteGrid.Item(0, 4) = HelpModule.LookupTranslation(680, "") '"colore"
        ImpronteGrid.Item(0, 5) = HelpModule.LookupTranslation(885, "") + StringTable.GetString(44276) 'strato"

        ImpronteGrid.Cols(4).ComboList = StringTable.GetString(44284)
        For i = 1 To UBound(MeshGeometry.CurrentState.Impronte, 1)
            ImpronteGrid.Item(i, 1) = MeshGeometry.CurrentState.Impronte(i).SoilName

            ImpronteGrid.Item(i, 2) = MeshGeometry.CurrentState.Impronte(i).UnitWeight & StringTable.GetString(44256) & MeshGeometry.CurrentState.Impronte(i).SaturatedUnitWeight & StringTable.GetString(44256) & MeshGeometry.CurrentState.Impronte(i).Cohesion

            ImpronteGrid.Item(i, 3) = MeshGeometry.CurrentState.Impronte(i).FrictionAngle & StringTable.GetString(44256) & MeshGeometry.CurrentState.Impronte(i).Depth & StringTable.GetString(44256) & MeshGeometry.CurrentState.Impronte(i).Altezza

            GridHelpers.Flex_Set_RetinoColore(ImpronteGrid, i, 4, Color.FromArgb(MeshGeometry.CurrentState.Impronte(i).Modulus Or &HFF000000), "")
            ImpronteGrid.Item(i, 5) = MeshGeometry.CurrentState.Impronte(i).Porosity
        Next i
    End Sub

    ''' <summary>
    ''' Starts an empty project: areas and footprints shrink to slots 0 and 1, results are cleared
    ''' as in MnudeleteOut, grid cells from row 1 and column 1 are blanked before reloading, and the
    ''' section boxes are emptied.
    ''' </summary>
    Public Sub CreateNewProject()
        ReDim MeshGeometry.CurrentState.Aree(1)

        ReDim MeshGeometry.CurrentState.Impronte(1)

        ReDim _gridValues(0, 0, 0)
        ReDim MeshGeometry.CurrentState.Quota_Limiti(0)
        ReDim MeshGeometry.CurrentState.Curves(0)
        ReDim MeshGeometry.CurrentState.Curves(0)
        ReDim MeshGeometry.CurrentState.Fondo(0)

        Dim rg As CellRange = AreeGrid.GetCellRange(1, 1, AreeGrid.Rows.Count - 1, AreeGrid.Cols.Count - 1)
        rg.Data = ""

        rg = ImpronteGrid.GetCellRange(1, 1, ImpronteGrid.Rows.Count - 1, ImpronteGrid.Cols.Count - 1)
        rg.Data = ""

        Call Load_Aree()
        Call Load_Impronte()

        SectionDepthTextBox.Text = ""
        SectionOffsetTextBox.Text = ""

        SectionValueTextBox.Text = ""
        SectionWidthTextBox.Text = ""

        Mnu2D_Click()

    End Sub

    ''' <summary>
    ''' The stratigraphy column uses a data map from stratigraphy index to name, so the grid stores
    ''' the index and shows the name. Unnamed stratigraphies get a generated name ending in their
    ''' index, written back into SoilData.
    ''' </summary>
    Public Sub Load_Aree()
        Dim I As Short

        Call GridHelpers.Flex_HeaderGriglia(AreeGrid, TextAlignEnum.CenterTop, 40)
        Call GridHelpers.Flex_Body(AreeGrid, TextAlignEnum.RightTop)
        AreeGrid.Item(0, 1) = HelpModule.LookupTranslation(578, "")
        AreeGrid.Item(0, 2) = StringTable.GetString(44187) 'start point
        AreeGrid.Item(0, 3) = StringTable.GetString(44166) 'footprint
        AreeGrid.Item(0, 4) = HelpModule.LookupTranslation(680, "") '"colore"
        AreeGrid.Item(0, 5) = HelpModule.LookupTranslation(852, "") '"strato"

        AreeGrid.Cols(4).ComboList = StringTable.GetString(44172)

        _areaMap.Clear()

        For I = 1 To UBound(SoilData.Stratigraphies, 1)
            If Len(SoilData.Stratigraphies(I).Name) <= 0 Then
                SoilData.Stratigraphies(I).Name = StringTable.GetString(44208) & I
            End If
            _areaMap.Add(I, SoilData.Stratigraphies(I).Name)
        Next I

        AreeGrid.Cols(5).DataMap = _areaMap

        For I = 1 To UBound(MeshGeometry.CurrentState.Aree, 1)

            AreeGrid.Item(I, 1) = MeshGeometry.CurrentState.Aree(I).SoilName
            AreeGrid.Item(I, 2) = MeshGeometry.CurrentState.Aree(I).UnitWeight & StringTable.GetString(44197) & MeshGeometry.CurrentState.Aree(I).SaturatedUnitWeight & StringTable.GetString(44197) & MeshGeometry.CurrentState.Aree(I).Cohesion

            AreeGrid.Item(I, 3) = MeshGeometry.CurrentState.Aree(I).FrictionAngle & StringTable.GetString(44197) & MeshGeometry.CurrentState.Aree(I).Depth

            GridHelpers.Flex_Set_RetinoColore(AreeGrid, I, 4, Color.FromArgb(MeshGeometry.CurrentState.Aree(I).Modulus Or &HFF000000), "")
            ' An area with no stratigraphy index is set to 1 here, changing the stored state, so
            ' Cedimento_3d never looks up stratigraphy 0 for areas from slot 1 on.
            If MeshGeometry.CurrentState.Aree(I).StratigraphyIndex <= 0 Then MeshGeometry.CurrentState.Aree(I).StratigraphyIndex = 1
            AreeGrid.SetData(I, 5, MeshGeometry.CurrentState.Aree(I).StratigraphyIndex)
        Next I

    End Sub

    ''' <summary>
    ''' Repairs out-of-range settings with defaults, writing them back into the state, then shows
    ''' them: the two grid steps used by CmdAnalisi_Click (0.5 when at most 0.01), the contour
    ''' spacing (at least 0.1), two colours stored as ARGB integers, and two flags kept at 0 or 1 so
    ''' they map to unchecked or checked.
    ''' </summary>
    Public Sub CaricaImpostazioni()

        With MeshGeometry.CurrentState.Settings

            If .MinimumArea <= 0.01 Then .MinimumArea = 0.5 'spazio tra le cariche puntuali
            If .MaximumArea <= 0.01 Then .MaximumArea = 0.5 'spazio tra le cariche puntuali
            If .Scale < 0.1 Then .Scale = 0.1

            If .Shift <= 0 Then .Shift = 1
            If .Ratio <= 0 Then .Ratio = 0.2
            If .Limit <= 0 Then .Limit = 1

            WidthTextBox2.Text = .MinimumArea
            DepthTextBox2.Text = .MaximumArea
            'colore
            MeshPictureBox2.BackColor = Color.FromArgb(.SampleCount)
            'passo colore
            IsoComboBox.Text = .Scale

            If .Mode < 0 Or .Mode > 1 Then .Mode = 0

            ShowIsoCedimentoCheckBox.CheckState = .Mode

            If .Iterations < 0 Or .Iterations > 1 Then .Iterations = 0
            ShowMeshCheckBox.CheckState = .Iterations

            'Color2
            CurvePictureBox2.BackColor = Color.FromArgb(.Seed)
            NoteTextBox2.Text = .Ratio

            AreeCodeTextBox.Text = .Shift

            UnitComboBox2.Text = .Limit

        End With
    End Sub

    ''' <summary>
    ''' The inverse of CaricaImpostazioni: writes the settings boxes back into the settings.
    ''' </summary>
    Public Sub SalvaImpostazioni()

        ' No range checks here; out-of-range values are stored as typed and repaired only the next
        ' time CaricaImpostazioni runs.
        With MeshGeometry.CurrentState.Settings

            .MinimumArea = AppUtilities.ValRD(WidthTextBox2.Text)
            .MaximumArea = AppUtilities.ValRD(DepthTextBox2.Text)
            'colore
            .SampleCount = MeshPictureBox2.BackColor.ToArgb()
            'passo colore
            .Scale = AppUtilities.ValR(IsoComboBox.Text)

            .Mode = ShowIsoCedimentoCheckBox.CheckState
            .Iterations = ShowMeshCheckBox.CheckState

            'Color2
            .Seed = CurvePictureBox2.BackColor.ToArgb()
            .Ratio = AppUtilities.ValR(NoteTextBox2.Text)

            .Shift = AppUtilities.ValR(AreeCodeTextBox.Text)

            .Limit = AppUtilities.ValR(UnitComboBox2.Text)

        End With
    End Sub

    ''' <summary>
    ''' Grids first, then the section window from Input, then the settings; called after a file is
    ''' loaded and on first activation.
    ''' </summary>
    Public Sub load_data()

        Call Load_Aree()
        Call Load_Impronte()

        With MeshGeometry.CurrentState.Input
            SectionDepthTextBox.Text = .Length
            SectionOffsetTextBox.Text = .WallHeight
            SectionValueTextBox.Text = .Area
            SectionWidthTextBox.Text = .Load
            SectionNameTextBox.Text = .Factor
            ShowSectionTableCheckBox.CheckState = .Category
        End With

        Call CaricaImpostazioni()

    End Sub

    Private Sub FGIMPRONTE_Leave(ByVal eventSender As Object, ByVal eventArgs As EventArgs)

    End Sub

    ''' <summary>
    ''' Enables or disables the quick-entry labels, boxes and combo for both footprints and areas
    ''' together.
    ''' </summary>
    Public Sub ComandoSceltaVeloce(ByRef abilita As Boolean)
        ImpronteDepthLabel.Enabled = abilita
        ImpronteValueLabel.Enabled = abilita
        ImpronteNameLabel.Enabled = abilita
        ImpronteComboBox.Enabled = abilita
        ImpronteNameTextBox.Enabled = abilita
        ImpronteValueTextBox.Enabled = abilita
        ImpronteDepthTextBox.Enabled = abilita
        AreeValueLabel.Enabled = abilita
        AreeExtraLabel.Enabled = abilita
        AreeNameLabel.Enabled = abilita
        AreeNameTextBox.Enabled = abilita
        AreeValueTextBox.Enabled = abilita
        AreeExtraTextBox.Enabled = abilita
    End Sub

    ''' <summary>
    ''' _isBusy acts as a first-activation flag: loading, redraw and the initial zoom happen once,
    ''' and while it stays True later activations skip all of this.
    ''' </summary>
    Private Sub FRM_CEDIMENTIDIFF_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        If _isBusy = False Then

            Application.DoEvents()

            load_data()

            Redraw()

            _isBusy = True

            _viewer.Zoom(StringTable.GetString(44390), 0, 0, 0, 0)

        End If

    End Sub

    ''' <summary>
    ''' Switches the viewer to 2D before zooming to the extents, so the zoom applies to the 2D view.
    ''' </summary>
    Public Sub Visualizza2d()
        _viewer.View3D(DrawingHelper.ViewCommand.View2D)
        _viewer.View3D(DrawingHelper.ViewCommand.ZoomAll)

    End Sub

    Public Sub Esporta_bmp()
        _viewer.DwSaveAs()

    End Sub

End Class
