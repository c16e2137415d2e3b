' Copies the footprint grid into MeshGeometry.CurrentState.Impronte and rebuilds the VectorDraw
' scene from CurrentState. The scene holds the areas with their stacked stratigraphy layers,
' outlines, labels and dimensions, then the footprints, limit triangles, iso-settlement curves, a
' draggable profile line, and a profile block with a value table. Salva_Impronte has to run before
' Redraw for grid edits to show, because Redraw reads only CurrentState. Redraw sets the
' _selectedBlock and _profileLine fields, and Crea_Tabella draws into _selectedBlock, so it relies
' on Redraw having set that block first.
Imports C1.Win.FlexGrid
Imports TXTextControl
Imports VB = Microsoft.VisualBasic
Imports VectorDraw.Professional.vdCollections
Imports VectorDraw.Professional.vdFigures
Imports VectorDraw.Professional.vdPrimaries
Imports VectorDraw.Professional.vdObjects
Imports LoadcapCore.Extensions


Partial Class CedimentDiffForm
    Inherits System.Windows.Forms.Form




    ''' <summary>
    ''' Parses each filled grid row into one Impronte entry (index 0 is unused). Rows are cut off at
    ''' the first row with an empty name in column 1. With On Error Resume Next, a bad conversion or
    ''' a missing field skips only that statement, so the entry keeps whatever it held before.
    ''' </summary>
    Private Sub Salva_Impronte()
        On Error Resume Next

        Dim i As Short, num As Short, campi As Object
        Dim per As String
        With ImpronteGrid
            ' Starts with every data row and then shortens to the row before the first blank name.
            ' For example, with rows 1 to 6 and a blank name on row 4, num is 3.
            num = .Rows.Count - 1
            For i = 1 To .Rows.Count - 1
                If Len(Trim(.Item(i, 1))) = 0 Then
                    num = i - 1
                    Exit For
                End If
            Next
        End With

        ' Preserve keeps the existing entries, so fields that a row leaves unset keep their
        ' earlier values.
        ReDim Preserve MeshGeometry.CurrentState.Impronte(num)

        For i = 1 To num
            MeshGeometry.CurrentState.Impronte(i).SoilName = ImpronteGrid.Item(i, 1)
            ' Column 2 holds the values separated by ";". Three fields also set Cohesion, and two
            ' fields set only the first two values.
            campi = Split(ImpronteGrid.Item(i, 2), ";")
            If UBound(campi) = 2 Then
                MeshGeometry.CurrentState.Impronte(i).UnitWeight = AppUtilities.ValR(campi(0))
                MeshGeometry.CurrentState.Impronte(i).SaturatedUnitWeight = AppUtilities.ValR(campi(1))
                MeshGeometry.CurrentState.Impronte(i).Cohesion = AppUtilities.ValR(campi(2))
            ElseIf UBound(campi) = 1 Then
                MeshGeometry.CurrentState.Impronte(i).UnitWeight = AppUtilities.ValR(campi(0))
                MeshGeometry.CurrentState.Impronte(i).SaturatedUnitWeight = AppUtilities.ValR(campi(1))
            End If
            campi = Split(ImpronteGrid.Item(i, 3), ";")
            ' Column 3 with four or five fields sets three values plus Flag. For example,
            ' "2;3;1;T" gives FrictionAngle 2, Depth 3, Altezza 1 and Flag 1. With fewer fields,
            ' Flag is not touched.
            If UBound(campi) = 3 Or UBound(campi) = 4 Then
                MeshGeometry.CurrentState.Impronte(i).FrictionAngle = AppUtilities.ValR(campi(0))
                MeshGeometry.CurrentState.Impronte(i).Depth = AppUtilities.ValR(campi(1))
                MeshGeometry.CurrentState.Impronte(i).Altezza = AppUtilities.ValR(campi(2))
                MeshGeometry.CurrentState.Impronte(i).Flag = 0
                ' Only the first character of the fourth field counts, and case and spaces are
                ' ignored, so any text starting with r or t sets Flag to 1.
                per = LCase(Trim(Strings.Left(campi(3), 1)))
                If per = "r" Or per = "t" Then
                    MeshGeometry.CurrentState.Impronte(i).Flag = 1
                End If
            ElseIf UBound(campi) = 2 Then
                MeshGeometry.CurrentState.Impronte(i).FrictionAngle = AppUtilities.ValR(campi(0))
                MeshGeometry.CurrentState.Impronte(i).Depth = AppUtilities.ValR(campi(1))
                MeshGeometry.CurrentState.Impronte(i).Altezza = AppUtilities.ValR(campi(2))
            ElseIf UBound(campi) = 1 Then
                MeshGeometry.CurrentState.Impronte(i).FrictionAngle = AppUtilities.ValR(campi(0))
                MeshGeometry.CurrentState.Impronte(i).Depth = AppUtilities.ValR(campi(1))
            End If

            ' The cell colour of column 4 is stored as an ARGB integer and later serves as the
            ' draw colour.
            MeshGeometry.CurrentState.Impronte(i).Modulus = GridHelpers.Flex_Get_Colore(ImpronteGrid, i, 4).ToArgb
            MeshGeometry.CurrentState.Impronte(i).StratigraphyIndex = CShort(AppUtilities.ValR(ImpronteGrid.Item(i, 5)))
            MeshGeometry.CurrentState.Impronte(i).Porosity = AppUtilities.ValR(ImpronteGrid.Item(i, 5))
        Next

    End Sub


    ''' <summary>
    ''' Erases the active layout and draws everything again from CurrentState. The area fields act
    ''' as geometry here: UnitWeight and SaturatedUnitWeight give the plan origin, FrictionAngle and
    ''' Depth give the plan extents, and Cohesion gives the top elevation.
    ''' </summary>
    Private Sub Redraw()
        If DrawingControl.ActiveDocument.ActiveLayOut.Entities.Count > 0 Then
            DrawingControl.ActiveDocument.ActiveLayOut.Entities.EraseAll()
        End If

        Dim i, j, conta2 As Short
        Dim col As Integer
        Dim col1 As Integer
        Dim x, y, z As Single
        Dim scala_testo As Single


        scala_testo = AppUtilities.ValR(NoteTextBox2.Text)  'Dimensione Testo


        Dim l As Single = AppUtilities.ValR(AreeCodeTextBox.Text)  'Spessore Penna

        ' Val returns 0 for empty or non-numeric text, so the vertical exaggeration then falls
        ' back to 5.
        Dim ss As Single = Val(UnitComboBox2.Text)  'Dimensione ScalaH
        If ss = 0 Then ss = 5

        If scala_testo <= 0 Then scala_testo = 0.5

        ' Lifts the area outlines slightly above the top elevation so they sit above the layer
        ' faces drawn at that level.
        z = 0.01

        Dim sopra As Single

        ' Aree is indexed from 1. A bound of 0 means there are no areas, and an area with zero
        ' width or depth stops the drawing after the erase.
        If UBound(MeshGeometry.CurrentState.Aree) = 0 Then Exit Sub
        If MeshGeometry.CurrentState.Aree(1).FrictionAngle = 0 Or MeshGeometry.CurrentState.Aree(1).Depth = 0 Then Exit Sub

        If SoloDeformataCheckBox.CheckState = CheckState.Unchecked Then
            For i = 1 To UBound(MeshGeometry.CurrentState.Aree)
                ' sopra holds the total thickness of the layers stacked so far below the area top.
                sopra = 0.0

                Dim k As Short
                k = MeshGeometry.CurrentState.Aree(i).StratigraphyIndex
                For j = 1 To UBound(SoilData.Stratigraphies(k).Layers)

                    sopra = sopra + SoilData.Stratigraphies(k).Layers(j).Thickness

                    ' The z passed is the top minus the thickness down to the bottom of this
                    ' layer. For example, with top 0 and layers 2 and 3 thick, the values passed
                    ' are -2 and then -5.
                    _viewer.DwRect(MeshGeometry.CurrentState.Aree(i).UnitWeight, MeshGeometry.CurrentState.Aree(i).SaturatedUnitWeight, MeshGeometry.CurrentState.Aree(i).Cohesion - sopra, MeshGeometry.CurrentState.Aree(i).FrictionAngle, MeshGeometry.CurrentState.Aree(i).Depth, SoilData.Stratigraphies(k).Layers(j).Thickness, SoilData.Stratigraphies(k).Layers(j).LayerColor, SoilData.Stratigraphies(k).Layers(j).TexturePath, 0)
                Next
            Next
        End If

        Dim bx(3), by(3), bz(3) As Double
        If SoloDeformataCheckBox.CheckState = CheckState.Unchecked Then
            For i = 1 To UBound(MeshGeometry.CurrentState.Aree)
                ' The four corners run counter-clockwise from the origin: (UW,SUW), (UW+FA,SUW),
                ' (UW+FA,SUW+D), (UW,SUW+D).
                bx(0) = MeshGeometry.CurrentState.Aree(i).UnitWeight
                by(0) = MeshGeometry.CurrentState.Aree(i).SaturatedUnitWeight
                bz(0) = MeshGeometry.CurrentState.Aree(i).Cohesion + z
                bx(1) = MeshGeometry.CurrentState.Aree(i).UnitWeight + MeshGeometry.CurrentState.Aree(i).FrictionAngle
                by(1) = MeshGeometry.CurrentState.Aree(i).SaturatedUnitWeight
                bz(1) = MeshGeometry.CurrentState.Aree(i).Cohesion + z
                bx(2) = MeshGeometry.CurrentState.Aree(i).UnitWeight + MeshGeometry.CurrentState.Aree(i).FrictionAngle
                by(2) = MeshGeometry.CurrentState.Aree(i).SaturatedUnitWeight + MeshGeometry.CurrentState.Aree(i).Depth
                bz(2) = MeshGeometry.CurrentState.Aree(i).Cohesion + z
                bx(3) = MeshGeometry.CurrentState.Aree(i).UnitWeight
                by(3) = MeshGeometry.CurrentState.Aree(i).SaturatedUnitWeight + MeshGeometry.CurrentState.Aree(i).Depth
                bz(3) = MeshGeometry.CurrentState.Aree(i).Cohesion + z
                _viewer.dwPolyGon(bx, by, bz, 0.0, 0, MeshGeometry.CurrentState.Aree(i).Modulus, "", "", 1.0#, -1)


                x = MeshGeometry.CurrentState.Aree(i).UnitWeight + MeshGeometry.CurrentState.Aree(i).FrictionAngle
                y = MeshGeometry.CurrentState.Aree(i).SaturatedUnitWeight + MeshGeometry.CurrentState.Aree(i).Depth
                ' The name sits at the far corner, and the two dimensions measure the x edge and
                ' the y edge from the origin.
                _viewer.PrintVD(MeshGeometry.CurrentState.Aree(i).SoilName, x, y, scala_testo, 0.0#, 0, VectorDraw.Professional.Constants.VdConstVerJust.VdTextVerBaseLine, VectorDraw.Professional.Constants.VdConstHorJust.VdTextHorLeft)
                _viewer.DwDimension(MeshGeometry.CurrentState.Aree(i).UnitWeight, MeshGeometry.CurrentState.Aree(i).SaturatedUnitWeight, MeshGeometry.CurrentState.Aree(i).Cohesion, MeshGeometry.CurrentState.Aree(i).UnitWeight + MeshGeometry.CurrentState.Aree(i).FrictionAngle, MeshGeometry.CurrentState.Aree(i).SaturatedUnitWeight, MeshGeometry.CurrentState.Aree(i).Cohesion, 0, scala_testo, scala_testo, 0, 2)
                _viewer.DwDimension(MeshGeometry.CurrentState.Aree(i).UnitWeight, MeshGeometry.CurrentState.Aree(i).SaturatedUnitWeight, MeshGeometry.CurrentState.Aree(i).Cohesion, MeshGeometry.CurrentState.Aree(i).UnitWeight, MeshGeometry.CurrentState.Aree(i).SaturatedUnitWeight + MeshGeometry.CurrentState.Aree(i).Depth, MeshGeometry.CurrentState.Aree(i).Cohesion, 0, scala_testo, scala_testo, 0, 2)
            Next
        End If
        Dim testo As String
        If SoloDeformataCheckBox.CheckState = CheckState.Unchecked Then
            For i = 1 To UBound(MeshGeometry.CurrentState.Impronte)
                ' Flag 0 draws a box of size FrictionAngle by Depth by Altezza with an x
                ' dimension. Flag 1 draws a cylinder whose diameter is FrictionAngle, centred half
                ' a diameter in from the origin on both axes, so Depth is not used for it.
                If MeshGeometry.CurrentState.Impronte(i).Flag = 0 Then
                    _viewer.DwRect(MeshGeometry.CurrentState.Impronte(i).UnitWeight, MeshGeometry.CurrentState.Impronte(i).SaturatedUnitWeight, MeshGeometry.CurrentState.Impronte(i).Cohesion, MeshGeometry.CurrentState.Impronte(i).FrictionAngle, MeshGeometry.CurrentState.Impronte(i).Depth, MeshGeometry.CurrentState.Impronte(i).Altezza, MeshGeometry.CurrentState.Impronte(i).Modulus, "", 0.0#)
                    _viewer.DwDimension(MeshGeometry.CurrentState.Impronte(i).UnitWeight, MeshGeometry.CurrentState.Impronte(i).SaturatedUnitWeight, MeshGeometry.CurrentState.Impronte(i).Cohesion, MeshGeometry.CurrentState.Impronte(i).UnitWeight + MeshGeometry.CurrentState.Impronte(i).FrictionAngle, MeshGeometry.CurrentState.Impronte(i).SaturatedUnitWeight, MeshGeometry.CurrentState.Impronte(i).Cohesion, 0, scala_testo, scala_testo, 0, 2)
                Else
                    _viewer.dwCircle(MeshGeometry.CurrentState.Impronte(i).UnitWeight + MeshGeometry.CurrentState.Impronte(i).FrictionAngle * 0.5, MeshGeometry.CurrentState.Impronte(i).SaturatedUnitWeight + MeshGeometry.CurrentState.Impronte(i).FrictionAngle * 0.5, MeshGeometry.CurrentState.Impronte(i).Cohesion, MeshGeometry.CurrentState.Impronte(i).FrictionAngle * 0.5, MeshGeometry.CurrentState.Impronte(i).Altezza, MeshGeometry.CurrentState.Impronte(i).Modulus, 0)
                End If
                ' ExtraValues may be absent or too short. Any exception leaves the text empty, and
                ' the value label is then skipped.
                Try
                    testo = Format(MeshGeometry.CurrentState.Impronte(i).ExtraValues(3), "0.00")
                Catch ex As Exception
                    testo = ""
                End Try
                If Len(testo) > 0 Then
                    ' The value label is placed at the x and y from ExtraValues(1) and (2), at a
                    ' depth equal to the negative of the value itself.
                    _viewer.DwText(testo, MeshGeometry.CurrentState.Impronte(i).ExtraValues(1), MeshGeometry.CurrentState.Impronte(i).ExtraValues(2), -MeshGeometry.CurrentState.Impronte(i).ExtraValues(3), scala_testo, 0.0#, 0)
                End If
                x = MeshGeometry.CurrentState.Impronte(i).UnitWeight + MeshGeometry.CurrentState.Impronte(i).FrictionAngle
                ' The name is placed at the right edge, halfway along the depth, at z 0.
                y = MeshGeometry.CurrentState.Impronte(i).SaturatedUnitWeight + MeshGeometry.CurrentState.Impronte(i).Depth * 0.5
                _viewer.DwText(MeshGeometry.CurrentState.Impronte(i).SoilName, x, y, 0.0#, scala_testo, 0.0#, 0)
            Next
        End If


        Dim zs As Double
        ' Each limit triangle is drawn through its three vertices with the z values negated, so
        ' positive values plot downward.
        If MeshGeometry.CurrentState.Settings.Iterations = 1 Then
            col = MeshGeometry.CurrentState.Settings.SampleCount
            For i = 1 To UBound(MeshGeometry.CurrentState.Quota_Limiti)
                zs = MeshGeometry.CurrentState.Quota_Limiti(i).a.z * ss
                Dim aaa(2), bbb(2) As Double

                aaa(0) = MeshGeometry.CurrentState.Quota_Limiti(i).a.x
                aaa(1) = MeshGeometry.CurrentState.Quota_Limiti(i).b.x
                aaa(2) = MeshGeometry.CurrentState.Quota_Limiti(i).c.x
                bbb(0) = MeshGeometry.CurrentState.Quota_Limiti(i).a.y
                bbb(1) = MeshGeometry.CurrentState.Quota_Limiti(i).b.y
                bbb(2) = MeshGeometry.CurrentState.Quota_Limiti(i).c.y
                Dim ccc(2) As Double
                ccc(0) = -MeshGeometry.CurrentState.Quota_Limiti(i).a.z
                ccc(1) = -MeshGeometry.CurrentState.Quota_Limiti(i).b.z
                ccc(2) = -MeshGeometry.CurrentState.Quota_Limiti(i).c.z
                _viewer.dwPolyLine(aaa, bbb, ccc, col, False)
            Next
        End If
        ' Only shown when there are more than three curves, since the bound must exceed 2. Each
        ' curve's points are joined from index 1 onward.
        If ShowIsoCedimentoCheckBox.CheckState = CheckState.Checked And UBound(MeshGeometry.CurrentState.Curves) > 2 Then
            col1 = MeshGeometry.CurrentState.Settings.Seed
            For j = 0 To UBound(MeshGeometry.CurrentState.Curves)
                ' Each curve lies flat at its value times the exaggeration. For example, q 0.02
                ' with ss 5 gives z -0.1.
                zs = -MeshGeometry.CurrentState.Curves(j).q * ss
                For i = 1 To UBound(MeshGeometry.CurrentState.Curves(j).P) - 1
                    _viewer.DwLine(MeshGeometry.CurrentState.Curves(j).P(i).x, MeshGeometry.CurrentState.Curves(j).P(i).y, zs, MeshGeometry.CurrentState.Curves(j).P(i + 1).x, MeshGeometry.CurrentState.Curves(j).P(i + 1).y, zs, col1)
                Next
            Next
        End If

        If UBound(MeshGeometry.CurrentState.Aree) > 0 Then
            ' The profile line is kept in _profileLine and shown with grips so it can be dragged.
            ' It lies at the first area's top elevation, between the Input Length and WallHeight
            ' point and the Input Area and Load point.
            _profileLine = _viewer.DwLine(MeshGeometry.CurrentState.Input.Length, MeshGeometry.CurrentState.Input.WallHeight, MeshGeometry.CurrentState.Aree(1).Cohesion, MeshGeometry.CurrentState.Input.Area, MeshGeometry.CurrentState.Input.Load, MeshGeometry.CurrentState.Aree(1).Cohesion, 0)
            _profileLine.ShowGrips = True
            _profileLine.LineType = _viewer.CurrentDocument.LineTypes.DPIDash
        End If


        Dim ff(), fffq() As Double
        Dim nfondo As Object
        Dim fondo_min As Double
        Dim nf As Short

        If UBound(MeshGeometry.CurrentState.Fondo) > 0 Then
            nfondo = UBound(MeshGeometry.CurrentState.Fondo)
            ' fondo_min ends up 0.5 below the lowest profile height and becomes the top edge of
            ' the table.
            fondo_min = MeshGeometry.CurrentState.Fondo(1).Height

            ReDim ff(nfondo), fffq(nfondo)
            For j = 1 To nfondo
                ff(j) = MeshGeometry.CurrentState.Fondo(j).Distance
                fffq(j) = MeshGeometry.CurrentState.Fondo(j).Height
                If MeshGeometry.CurrentState.Fondo(j).Height < fondo_min Then fondo_min = MeshGeometry.CurrentState.Fondo(j).Height
            Next
            fondo_min = fondo_min - 0.5
            nf = nfondo

            ' The block is created once. Later calls clear the entities of the block already held
            ' in _selectedBlock, so no stale geometry remains.
            If DrawingControl.ActiveDocument.Blocks.FindName("tabella") Is Nothing Then
                _selectedBlock = DrawingControl.ActiveDocument.Blocks.Add("tabella")
            Else
                _selectedBlock.Entities.RemoveAll()
            End If

            _viewer.dwPolyLine(_selectedBlock, ff, fffq, 0, False)

            If nf <> 0 Then
                Dim Line2 As vdLine

                ' A gray dash-dot baseline at height 0 runs from distance 0 to the last profile
                ' distance.
                Line2 = _viewer.DwLine(_selectedBlock, 0, 0, ff(nfondo), 0, Color.Gray.ToArgb())

                Line2.LineType = _viewer.CurrentDocument.LineTypes.DPIDashDot

                conta2 = UBound(MeshGeometry.CurrentState.Fondo)
                ' bx and by are reallocated to the Fondo bound so the table gets one column per
                ' profile point.
                bx = New Double(conta2) {}
                by = New Double(conta2) {}
                For i = 1 To UBound(MeshGeometry.CurrentState.Fondo)
                    bx(i) = MeshGeometry.CurrentState.Fondo(i).Distance
                    by(i) = MeshGeometry.CurrentState.Fondo(i).Height
                Next

                ' The table is built only for Category 1, with Input.Factor as the text height and
                ' its top at fondo_min.
                If MeshGeometry.CurrentState.Input.Category = 1 Then Crea_Tabella(_selectedBlock, bx, by, MeshGeometry.CurrentState.Input.Factor, 0.0, fondo_min, "00.00 ")

            End If


            ' The block goes in at the first area's origin, shifted 4 units down in y.
            _viewer.BlockInsert(MeshGeometry.CurrentState.Aree(1).UnitWeight, MeshGeometry.CurrentState.Aree(1).SaturatedUnitWeight - 4, "tabella", Nothing)

        End If

        _viewer.DwRedraw()

    End Sub


    ''' <summary>
    ''' Builds a two-row table under the profile. Row height is the measured width of formato,
    ''' because the values are written rotated a quarter turn, so their width becomes their vertical
    ''' extent. Columns start at index 1 of x and y.
    ''' </summary>
    Public Sub Crea_Tabella(ByRef xxx As vdBlock, ByRef x() As Double, ByRef y() As Double, Optional ByRef testo_h As Double = 0.1, Optional ByRef xx As Double = 0.0#, Optional ByRef yy As Double = 0.0#, Optional ByRef formato As String = "00.00 ")
        Dim i As Short
        Dim kx As String
        Dim hx2 As Object
        Dim wx, hx As Single
        Dim n As Short

        n = UBound(x)
        ' The width of "x" becomes the unit for the header margin. The header column spans two
        ' units left of xx, and its divider is one unit left.
        _viewer.StringMeasure(_selectedBlock, "x", testo_h, wx, hx)
        hx2 = wx

        _viewer.StringMeasure(_selectedBlock, formato, testo_h, wx, hx)

        ' The frame runs from two units left of xx down to three row heights below yy, and the row
        ' divider is one row height below yy. For example, with a row height of 0.6, the divider
        ' is at yy-0.6 and the frame bottom is at yy-1.8.
        _viewer.DwRect(_selectedBlock, xx - 2 * hx2, yy, x(n) + 1 * hx2, yy - 3 * wx, 0, "", 0)

        _viewer.DwLine(_selectedBlock, xx - 2 * hx2, yy - 1.0 * wx, xx + x(n), yy - 1.0 * wx, 0)

        _viewer.DwLine(_selectedBlock, xx - hx2, yy, xx - hx2, yy - 3 * wx, 0)

        _viewer.DwText(_selectedBlock, HelpModule.LookupTranslation(959, "Quota"), xx - 2 * hx2, yy - wx, testo_h, 0, 0)
        _viewer.DwText(_selectedBlock, HelpModule.LookupTranslation(353, "Spessore"), xx - 2 * hx2, yy - 2 * wx, testo_h, 0, 0)

        For i = 1 To n
            ' The dash-dot leader runs from the table top straight to the profile point at that
            ' distance.
            _viewer.DwLine(_selectedBlock, x(i), yy, x(i), y(i), 0).LineType = _viewer.CurrentDocument.LineTypes.DPIDashDot

            ' The distance goes in the first row and the rounded height in the second. Both are
            ' rotated by pi/2 and prefixed with the same table string, and the height is
            ' right-justified.
            kx = StringTable.GetString(41291) & x(i).ToString(StringTable.GetString(41341))
            _viewer.DwText(_selectedBlock, kx, xx + x(i), yy - wx, testo_h, 0, 1.5707964)

            kx = StringTable.GetString(41291) & Math.Round(y(i), 2)
            _viewer.DwText(_selectedBlock, kx, xx + x(i), yy - 2 * wx, testo_h, 0, 1.5707964).HorJustify = VectorDraw.Professional.Constants.VdConstHorJust.VdTextHorRight
        Next
    End Sub

    Private Sub Command11_Click()

    End Sub


End Class
