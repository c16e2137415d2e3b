' Edits a foundation's geometry over a schematic picture. Load copies values from
' FoundationAnalysis and SoilData into text boxes, and Salvadati writes them back the opposite way
' when Ok or Apply is pressed. LoadSchemaCoordinate builds a table of hot rectangles on the
' picture. Moving the mouse over one highlights the text box whose Tag equals that rectangle's Id,
' and a click then focuses that box. Choosing a shape type in the combo swaps the visible picture,
' enables or disables fields, and writes FoundationTypology at once, so savedTypology keeps the
' type that Cancel restores.
Partial Friend Class GeometryForm
    'Mung dinh nghia loai du kien
    Private Structure ShapeRegion
        ''' <summary>
        ''' Declared with bounds 0 to 2, but only index 1 (top-left) and index 2 (bottom-right) are
        ''' read or written by the hit test and the scaling loop.
        ''' </summary>
        <VBFixedArray(2)> Dim Corners() As ProjectState.AxisValues
        Dim Caption As String
        Dim Sequence As Integer
        Dim Id As Short
        Sub Initialize()
            ReDim Corners(2)
        End Sub
    End Structure

    'Khai bao bien de luu toa do cac diem
    Dim regions(14) As ShapeRegion
    ''' <summary>
    ''' Built in Load. The mouse handler compares each box's Tag with a region Id, so the Tags of
    ''' these boxes are what link the picture to the fields.
    ''' </summary>
    Dim valueBoxes() As TextBox
    ''' <summary>
    ''' Set by the mouse handler to the box under the pointer, or to Nothing when the pointer is
    ''' over no region. The click handler acts on whatever box it holds.
    ''' </summary>
    Dim selectedBox As TextBox
    ''' <summary>The shape type that Cancel puts back: the one at Load, or at the last Ok or Apply.</summary>
    Dim savedTypology As Short

    ''' <summary>
    ''' Fills the region table in source units and then scales every corner down. It has to run
    ''' before the mouse handlers use regions, and Load calls it before any picture is shown.
    ''' </summary>
    Sub LoadSchemaCoordinate()
        Dim index As Integer

        'Khai bao mang
        For index = 0 To UBound(regions)
            ' Each structure element starts without a Corners array, so the corner assignments
            ' below would fail unless the array is created first.
            ReDim regions(index).Corners(2)
        Next

        ' Regions are filled in no particular order. The Id always equals the array index, and
        ' index 8 and index 12 are never filled, so their corners stay at zero.
        regions(14).Id = 14
        regions(14).Caption = erp(71531)
        regions(14).Corners(1).X = 1185
        regions(14).Corners(1).Y = 150
        regions(14).Corners(2).X = 1485
        regions(14).Corners(2).Y = 300

        regions(13).Id = 13
        regions(13).Caption = erp(71458)
        regions(13).Corners(1).X = 3765
        regions(13).Corners(1).Y = 1365
        regions(13).Corners(2).X = 4170
        regions(13).Corners(2).Y = 1635

        regions(6).Id = 6
        regions(6).Caption = erp(71667)
        regions(6).Corners(1).X = 1455
        regions(6).Corners(1).Y = 110
        regions(6).Corners(2).X = 1665
        regions(6).Corners(2).Y = 1350

        regions(11).Id = 11
        regions(11).Caption = erp(71661)
        regions(11).Corners(1).X = 1665
        regions(11).Corners(1).Y = 1310
        regions(11).Corners(2).X = 1995
        regions(11).Corners(2).Y = 1605

        ' All four corners are zero. Because the hit test uses strict greater-than and less-than,
        ' the pointer can never fall inside this region, and the same holds for the unfilled
        ' entries.
        regions(2).Id = 2
        regions(2).Caption = erp(71583)
        regions(2).Corners(1).X = 0
        regions(2).Corners(1).Y = 0
        regions(2).Corners(2).X = 0
        regions(2).Corners(2).Y = 0

        regions(1).Id = 1
        regions(1).Caption = erp(71554)
        regions(1).Corners(1).X = 2085
        regions(1).Corners(1).Y = 1245
        regions(1).Corners(2).X = 2880
        regions(1).Corners(2).Y = 1455

        regions(9).Id = 9
        regions(9).Caption = erp(71552)
        regions(9).Corners(1).X = 2940
        regions(9).Corners(1).Y = 150
        regions(9).Corners(2).X = 3225
        regions(9).Corners(2).Y = 390

        regions(10).Id = 10
        regions(10).Caption = erp(71557)
        regions(10).Corners(1).X = 2385
        regions(10).Corners(1).Y = 165
        regions(10).Corners(2).X = 2670
        regions(10).Corners(2).Y = 390

        regions(3).Id = 3
        regions(3).Caption = erp(71562)
        regions(3).Corners(1).X = 1965
        regions(3).Corners(1).Y = 915
        regions(3).Corners(2).X = 2190
        regions(3).Corners(2).Y = 1215

        regions(7).Id = 7
        regions(7).Caption = erp(71567)
        regions(7).Corners(1).X = 1625
        regions(7).Corners(1).Y = 675
        regions(7).Corners(2).X = 2010
        regions(7).Corners(2).Y = 930

        regions(4).Id = 4
        regions(4).Caption = erp(71564)
        regions(4).Corners(1).X = 3585
        regions(4).Corners(1).Y = 840
        regions(4).Corners(2).X = 3840
        regions(4).Corners(2).Y = 1110

        regions(0).Id = 0
        regions(0).Caption = erp(71602)
        regions(0).Corners(1).X = 4290
        regions(0).Corners(1).Y = 915
        regions(0).Corners(2).X = 4620
        regions(0).Corners(2).Y = 1170

        regions(5).Id = 5
        regions(5).Caption = erp(71607)
        regions(5).Corners(1).X = 2400
        regions(5).Corners(1).Y = 1005
        regions(5).Corners(2).X = 2730
        regions(5).Corners(2).Y = 1260

        ' Multiplies every corner by about one fifteenth. For example, region 14's X of 1185
        ' becomes about 79, and its Y of 150 becomes about 10. Zero corners stay zero.
        For index = 0 To UBound(regions)
            regions(index).Corners(1).X = regions(index).Corners(1).X * 0.06666666269302368
            regions(index).Corners(1).Y = regions(index).Corners(1).Y * 0.06666666269302368
            regions(index).Corners(2).X = regions(index).Corners(2).X * 0.06666666269302368
            regions(index).Corners(2).Y = regions(index).Corners(2).Y * 0.06666666269302368
        Next
    End Sub

    ''' <summary>
    ''' Loads the values shown on the form. The order matters: regions and valueBoxes are set up
    ''' first, the combo is filled before SelectedIndex is set, and savedTypology is taken before
    ''' the selection change rewrites the type.
    ''' </summary>
    Private Sub FRM_GEOMETRIA_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        WindowCommands.SyncWindowIcon(Me)

        ' From here on, any failing statement is skipped and the next one runs, so a bad value
        ' leaves only its own control unfilled.
        On Error Resume Next

        Call Translate_TranslateForm(Me)
        LoadSchemaCoordinate()
        ' The order here has no meaning of its own. Matching is done by Tag, not by position, and
        ' the boxes left out of this array are never highlighted.
        valueBoxes = {ValueBoxOne, ValueBoxTwo, ValueBoxEight, ValueBoxNine, ValueBoxFive, ValueBoxSeven, ValueBoxThree, ValueBoxSix, ValueBoxFour, DimValueSeven, DimValueSix, DimValueFive, DimValueOne, DimValueFour}

        With ShapeImageFirst
            ' Centres each picture across the panel. For example, a panel 400 wide and a picture
            ' 300 wide give a Left of 50.
            .Left = (ShapePanel.Width - .Width) / 2
            .Top = 10
        End With
        With ShapeImageSecond
            .Left = (ShapePanel.Width - .Width) / 2
            .Top = 10
        End With
        With ShapeImageFourth
            .Left = (ShapePanel.Width - .Width) / 2
            .Top = 10
        End With
        With ShapeImageThird
            .Left = (ShapePanel.Width - .Width) / 2
            .Top = 10
        End With

        With ShapeImageLower
            .Left = (ShapePanel.Width - .Width) / 2
            .Top = 10
        End With

        With ShapeTypeCombo
            .Items.Clear()

            ' Item order must match the Select Case in Cmbtipologia_SelectedIndexChanged: index
            ' 0..3 maps to FoundationTypology 1..4.
            .Items.Add(LookupTranslation(633, erp(71592)))                     '1-PLATEA DI FONDAZIONE
            .Items.Add(LookupTranslation(374, erp(70771)))                     '2-PLINTI Iterazione I
            .Items.Add(LookupTranslation(375, erp(70772)))                     '3-PLINTI Iterazione II
            .Items.Add(LookupTranslation(692, erp(70781)))                     '4-TRAVI ROVESCE
        End With

        ' The looked-up text is thrown away here. The group caption is set by the selection change
        ' further down, from the same lookups.
        If FoundationAnalysis.Project.FoundationTypology = 1 Then
            LookupTranslation(769, "")
        ElseIf FoundationAnalysis.Project.FoundationTypology = 2 Then
            LookupTranslation(770, "")
        ElseIf FoundationAnalysis.Project.FoundationTypology = 3 Then
            LookupTranslation(771, "")
        ElseIf FoundationAnalysis.Project.FoundationTypology = 4 Then
            LookupTranslation(772, "")
        End If

        IsSeismic = True

        ' Colours are stored as ARGB integers and turned back into Color values for the swatches.
        BackgroundColourPicture.BackColor = Color.FromArgb(FoundationAnalysis.Project.FoundationColor)
        MagazineColourPicture.BackColor = Color.FromArgb(FoundationAnalysis.Parameters.BlindingColor)
        ' Lengths are stored in one unit and shown divided by LengthFactor. For example, 150 with LengthFactor 100
        ' shows 1.5 before formatting.
        ValueBoxSix.Text = Format$(FoundationAnalysis.Project.EmbedmentHeight / UnitConversions(UserUnit).LengthFactor, erp(70763))
        DimValueSix.Text = Format$(FoundationAnalysis.SlopeGeometry.SlopeLengthRight / UnitConversions(UserUnit).LengthFactor, erp(70763))
        DimValueSeven.Text = Format$(FoundationAnalysis.SlopeGeometry.SlopeLengthLeft / UnitConversions(UserUnit).LengthFactor, erp(70763))
        ValueBoxTwo.Text = Format$(FoundationAnalysis.Project.B / UnitConversions(UserUnit).LengthFactor, erp(70763))
        ValueBoxOne.Text = Format$(FoundationAnalysis.Project.l / UnitConversions(UserUnit).LengthFactor, erp(70763))
        ValueBoxFive.Text = Format$(FoundationAnalysis.Project.BaseHeight / UnitConversions(UserUnit).LengthFactor, erp(70763))
        ValueBoxSeven.Text = Format$(FoundationAnalysis.Project.UpperHeight / UnitConversions(UserUnit).LengthFactor, erp(70763))
        ValueBoxEight.Text = Format$(FoundationAnalysis.Project.SetbackRight / UnitConversions(UserUnit).LengthFactor, erp(70763))
        ValueBoxNine.Text = Format$(FoundationAnalysis.Project.SetbackLeft / UnitConversions(UserUnit).LengthFactor, erp(70763))
        ValueBoxThree.Text = Format$(FoundationAnalysis.Project.D / UnitConversions(UserUnit).LengthFactor, erp(70763))
        ' This value and the next two are shown without the LengthFactor factor.
        ValueBoxFour.Text = Format$(FoundationAnalysis.Project.BaseInclination, erp(70763))
        DimValueFive.Text = Format$(FoundationAnalysis.Project.GroundInclination, erp(70763))
        DimValueTwo.Text = Format$(FoundationAnalysis.SlopeAngle, erp(70763))
        DimValueFour.Text = Format$(FoundationAnalysis.MinOffsetRight / UnitConversions(UserUnit).LengthFactor, erp(70763))
        DimValueOne.Text = Format$(FoundationAnalysis.MinOffsetLeft / UnitConversions(UserUnit).LengthFactor, erp(70763))
        DimCheck.Checked = FoundationAnalysis.SlopeGeometry.FollowSlope
        ' This raises SelectedIndexChanged, which shows the matching image and writes FoundationTypology back. A
        ' FoundationTypology of 0 gives -1, which clears the selection. Other out-of-range values throw, and the
        ' error is skipped.
        savedTypology = FoundationAnalysis.Project.FoundationTypology
        ShapeTypeCombo.SelectedIndex = FoundationAnalysis.Project.FoundationTypology - 1
        MagazineValueOne.Text = Format$(FoundationAnalysis.Parameters.BlindingOverhang / UnitConversions(UserUnit).LengthFactor, erp(70763))
        MagazineValueTwo.Text = Format$(FoundationAnalysis.Parameters.BlindingThickness / UnitConversions(UserUnit).LengthFactor, erp(70763))
        ' The stored number is used directly as a CheckState: 0 means unchecked, 1 means checked
        ' and 2 means indeterminate.
        OptionCheckBox.CheckState = FoundationAnalysis.Project.EmbedmentType
        ' The water depth is read from the soil data, not the project, but it is shown with the
        ' same length factor.
        DimValueThree.Text = Format$(SoilData.FoundationLayer.WaterDepth / UnitConversions(UserUnit).LengthFactor, erp(70763))

    End Sub

    ''' <summary>
    ''' Stores the boxes back into the project, the inverse of FRM_GEOMETRIA_Load: lengths shown
    ''' divided by LengthFactor are multiplied by it again, colours are kept as ARGB. The shape type (FoundationTypology)
    ''' is already stored by Cmbtipologia_SelectedIndexChanged, and is kept as the one Cancel puts back.
    ''' </summary>
    Sub Salvadati()
        ' Taking the current type here means that a Cancel after Apply restores the applied type,
        ' not the one the form opened with.
        savedTypology = FoundationAnalysis.Project.FoundationTypology
        FoundationAnalysis.Project.FoundationColor = BackgroundColourPicture.BackColor.ToArgb()
        FoundationAnalysis.Parameters.BlindingColor = MagazineColourPicture.BackColor.ToArgb()
        ' Each length is rebuilt from the text as shown, so any rounding done by the display
        ' format at Load time is what gets stored. For example, 1.5 with LengthFactor 100 stores
        ' 150.
        FoundationAnalysis.Project.EmbedmentHeight = AppUtilities.ValR(ValueBoxSix.Text) * UnitConversions(UserUnit).LengthFactor
        FoundationAnalysis.SlopeGeometry.SlopeLengthRight = AppUtilities.ValR(DimValueSix.Text) * UnitConversions(UserUnit).LengthFactor
        FoundationAnalysis.SlopeGeometry.SlopeLengthLeft = AppUtilities.ValR(DimValueSeven.Text) * UnitConversions(UserUnit).LengthFactor
        FoundationAnalysis.Project.B = AppUtilities.ValR(ValueBoxTwo.Text) * UnitConversions(UserUnit).LengthFactor
        FoundationAnalysis.Project.l = AppUtilities.ValR(ValueBoxOne.Text) * UnitConversions(UserUnit).LengthFactor
        FoundationAnalysis.Project.BaseHeight = AppUtilities.ValR(ValueBoxFive.Text) * UnitConversions(UserUnit).LengthFactor
        FoundationAnalysis.Project.UpperHeight = AppUtilities.ValR(ValueBoxSeven.Text) * UnitConversions(UserUnit).LengthFactor
        FoundationAnalysis.Project.SetbackRight = AppUtilities.ValR(ValueBoxEight.Text) * UnitConversions(UserUnit).LengthFactor
        FoundationAnalysis.Project.SetbackLeft = AppUtilities.ValR(ValueBoxNine.Text) * UnitConversions(UserUnit).LengthFactor
        FoundationAnalysis.Project.D = AppUtilities.ValR(ValueBoxThree.Text) * UnitConversions(UserUnit).LengthFactor
        ' These three are shown without the LengthFactor factor, so they are stored as typed.
        FoundationAnalysis.Project.BaseInclination = AppUtilities.ValR(ValueBoxFour.Text)
        FoundationAnalysis.Project.GroundInclination = AppUtilities.ValR(DimValueFive.Text)
        FoundationAnalysis.SlopeAngle = AppUtilities.ValR(DimValueTwo.Text)
        FoundationAnalysis.MinOffsetRight = AppUtilities.ValR(DimValueFour.Text) * UnitConversions(UserUnit).LengthFactor
        FoundationAnalysis.MinOffsetLeft = AppUtilities.ValR(DimValueOne.Text) * UnitConversions(UserUnit).LengthFactor
        FoundationAnalysis.SlopeGeometry.FollowSlope = DimCheck.Checked
        FoundationAnalysis.Parameters.BlindingOverhang = AppUtilities.ValR(MagazineValueOne.Text) * UnitConversions(UserUnit).LengthFactor
        FoundationAnalysis.Parameters.BlindingThickness = AppUtilities.ValR(MagazineValueTwo.Text) * UnitConversions(UserUnit).LengthFactor
        ' Stores the CheckState as its numeric value, the inverse of the conversion done in Load.
        FoundationAnalysis.Project.EmbedmentType = OptionCheckBox.CheckState
        SoilData.FoundationLayer.WaterDepth = AppUtilities.ValR(DimValueThree.Text) * UnitConversions(UserUnit).LengthFactor
    End Sub

    Private Sub PictTRave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ShapeImageFirst.Click, ShapeImageFourth.Click, ShapeImageSecond.Click, ShapeImageThird.Click, ShapeImageLower.Click

        ' Focuses the box picked up by the last mouse move and makes its font bold. The bold stays
        ' until the pointer moves over a region whose Id belongs to another box.
        If Not selectedBox Is Nothing Then selectedBox.Focus() : selectedBox.Font = New Drawing.Font(selectedBox.Font, FontStyle.Bold)

    End Sub

    ''' <summary>
    ''' Hit-tests the pointer against the scaled region table. The first region in index order that
    ''' contains the point wins, and its box is highlighted in GreenYellow.
    ''' </summary>
    Private Sub PictTRave_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles ShapeImageFirst.MouseMove, ShapeImageFourth.MouseMove, ShapeImageSecond.MouseMove, ShapeImageThird.MouseMove, ShapeImageLower.MouseMove
        Dim mouseY As Integer, mouseX As Integer
        mouseX = e.X
        mouseY = e.Y

        ShapeImageFirst.Cursor = Cursors.Cross

        ' Cleared before the search, so a click outside every region does nothing. The box colours
        ' are left as they were when no region matches.
        selectedBox = Nothing

        For i = 0 To UBound(regions)

            ' All four comparisons are strict, so a point lying exactly on an edge is outside the
            ' region.
            If mouseX > regions(i).Corners(1).X And mouseX < regions(i).Corners(2).X And mouseY > regions(i).Corners(1).Y And mouseY < regions(i).Corners(2).Y Then
                ShapeImageFirst.Cursor = Cursors.IBeam

                ' The form's Tag carries the region Id into the box comparison below.
                Me.Tag = regions(i).Id
                For Each box As TextBox In valueBoxes
                    ' The matching box becomes selectedBox. Every other box goes back to white
                    ' with a regular font, which also clears the bold from an earlier click.
                    If box.Tag = Me.Tag Then box.BackColor = Color.GreenYellow : selectedBox = box Else box.BackColor = Color.White : box.Font = New Drawing.Font(box.Font, FontStyle.Regular)
                Next

                Exit For
            End If

        Next i


    End Sub

    Private Sub cmdOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonOk.Click

        ' Saves before closing, so Ok keeps both the field values and the type chosen in the
        ' combo.
        Salvadati()

        Me.Close()

    End Sub

    Private Sub cmdcancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonCancel.Click

        ' ButtonCancel is also the form's CancelButton, so Esc ends here and closes without
        ' saving, putting back the shape type that the combo already wrote.
        FoundationAnalysis.Project.FoundationTypology = savedTypology
        ' No field is written back, so only the shape type needs restoring.
        Me.Close()

    End Sub

    Private Sub cmdApplica_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonApply.Click

        Salvadati()
        ' Saves first so the call below sees the new values. The form stays open, and
        ' savedTypology now holds the applied type.
        MDIForm1.Mnu_applica_sistema_fondazione()

    End Sub

    Private Sub PictColoreFondaz_Click(sender As Object, e As EventArgs) Handles BackgroundColourPicture.Click

        Dim dialog As New ColorDialog()

        ' The dialog starts from the stored project colour, not from the swatch, so an unsaved
        ' pick made earlier is not offered as the starting colour.
        dialog.Color = Color.FromArgb(FoundationAnalysis.Project.FoundationColor)
        ' On cancel the swatch keeps its colour, including any unsaved pick.
        If dialog.ShowDialog() = DialogResult.OK Then BackgroundColourPicture.BackColor = dialog.Color

    End Sub

    Private Sub PictColoreMag_Click(sender As Object, e As EventArgs) Handles MagazineColourPicture.Click


        Dim dialog As New ColorDialog()

        dialog.Color = Color.FromArgb(FoundationAnalysis.Parameters.BlindingColor)
        ' Same as above: cancelling keeps the swatch's colour.
        If dialog.ShowDialog() = DialogResult.OK Then MagazineColourPicture.BackColor = dialog.Color

    End Sub

    ''' <summary>
    ''' Rebuilds the form for the chosen shape type. It relabels the length captions, hides every
    ''' picture, then shows one picture and sets which fields can be edited. A SelectedIndex of -1
    ''' matches no case, so every picture stays hidden and FoundationTypology is left unchanged.
    ''' </summary>
    Private Sub Cmbtipologia_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ShapeTypeCombo.SelectedIndexChanged

        Dim labels As Label()

        labels = {FieldLabel19, FieldLabel18, FieldLabel17, FieldLabel16, FieldLabel15, FieldLabel14, FieldLabel13, FieldLabel12, DimLabel12, DimLabel11, DimLabel5, DimLabel1, MagazineLabel2}
        For i As Integer = 0 To labels.Length - 1
            ' Each of these captions is rebuilt on every change, with the current length unit
            ' placed between two fixed texts.
            labels(i).Text = erp(71508) + UnitConversions(UserUnit).LengthUnit + erp(71525)
        Next

        ShapeImageFirst.Visible = False
        ShapeImageSecond.Visible = False
        ShapeImageFourth.Visible = False
        ShapeImageThird.Visible = False
        ShapeImageLower.Visible = False
        ShapeLabel.Visible = False

        Select Case ShapeTypeCombo.SelectedIndex
            Case 0 'PLATEA fondazione
                ShapeLabel.Visible = True
                ' Each case writes FoundationTypology as soon as the selection changes; Cancel puts the
                ' saved one back.
                FoundationAnalysis.Project.FoundationTypology = 1
                ShapeImageFirst.Visible = True
                FieldLabel3.Text = LookupTranslation(515, "")
                FieldLabel8.Enabled = True
                ValueBoxSeven.Enabled = True
                FieldLabel10.Enabled = True
                ValueBoxNine.Enabled = True
                FieldLabel9.Enabled = True
                ValueBoxEight.Enabled = True
                FieldLabel2.Enabled = True
            Case 1 'PLINT Prima iterazione
                FoundationAnalysis.Project.FoundationTypology = 2
                ShapeImageSecond.Visible = True
                FieldLabel3.Text = LookupTranslation(515, "")
                FieldLabel8.Enabled = True
                ValueBoxSeven.Enabled = True
                FieldLabel10.Enabled = True
                ValueBoxNine.Enabled = True
                FieldLabel9.Enabled = True
                ValueBoxEight.Enabled = True
                FieldLabel2.Enabled = True
            ' Second-iteration plinths disable the upper height and both setbacks, while
            ' FieldLabel2 stays enabled.
            Case 2 'PLINT Seconda iterazione
                FoundationAnalysis.Project.FoundationTypology = 3
                ShapeImageThird.Visible = True
                FieldLabel3.Text = LookupTranslation(515, "")
                FieldLabel8.Enabled = False
                ValueBoxSeven.Enabled = False
                FieldLabel10.Enabled = False
                ValueBoxNine.Enabled = False
                FieldLabel9.Enabled = False
                ValueBoxEight.Enabled = False
                FieldLabel2.Enabled = True
            ' Inverted beams disable the same fields as case 2 and FieldLabel2 as well, and they
            ' use a different caption for FieldLabel3.
            Case 3 'TRAVI ROVESCE
                FoundationAnalysis.Project.FoundationTypology = 4
                ShapeImageFourth.Visible = True
                FieldLabel3.Text = LookupTranslation(693, "")
                FieldLabel8.Enabled = False
                ValueBoxSeven.Enabled = False
                FieldLabel10.Enabled = False
                ValueBoxNine.Enabled = False
                FieldLabel9.Enabled = False
                ValueBoxEight.Enabled = False
                FieldLabel2.Enabled = False
        End Select

        ' The caption follows the stored type rather than the index. With no selection and a
        ' stored type of 0, no branch runs and the caption is kept.
        If FoundationAnalysis.Project.FoundationTypology = 1 Then
            GeometryGroup.Text = LookupTranslation(769, "")
        ElseIf FoundationAnalysis.Project.FoundationTypology = 2 Then
            GeometryGroup.Text = LookupTranslation(770, "")
        ElseIf FoundationAnalysis.Project.FoundationTypology = 3 Then
            GeometryGroup.Text = LookupTranslation(771, "")
        ElseIf FoundationAnalysis.Project.FoundationTypology = 4 Then
            GeometryGroup.Text = LookupTranslation(772, "")
        End If

    End Sub

    ''' <summary>
    ''' Opens the help topic for this form. Being Async Sub, the form stays responsive while the
    ''' help call runs.
    ''' </summary>
    Private Async Sub CmdHelp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonHelp.Click
        Await HTMLHelpContextualAsync(Me, 1850, "")
    End Sub
End Class
