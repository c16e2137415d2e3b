Imports System.IO
Imports LoadCap
Imports Xunit

' Jobs 9-15 where the code lets them run: foundation geometry, the layers on the drawing board, the layer details and
' the soil database, each through the program's own forms in the started program.
Public Class GeometryStrataTests

    ' Message boxes the code shows while a test runs are closed as they appear (a modal box would block), and their texts kept.
    Private ReadOnly BoxCloser As New MessageBoxCloser

    ' The started program with two layers under a ground line at 0, 2 and 3 long (drawing units).
    Private Shared Function TwoLayers() As DrawingForm
        Dim board As DrawingForm = ShownDrawingForm()
        FoundationAnalysis.Profile.YCoordinates(2) = 0
        FoundationAnalysis.LayerCount = 2
        ReDim SoilData.Layer(2)
        SoilData.Layer(1).Thickness = 2 * Ddc : SoilData.Layer(1).FrictionAngle = 28
        SoilData.Layer(2).Thickness = 3 * Ddc : SoilData.Layer(2).FrictionAngle = 32
        Return board
    End Function

    Private Shared Function AllControls(parent As Control) As List(Of Control)
        Dim found As New List(Of Control)
        For Each c As Control In parent.Controls
            found.Add(c)
            found.AddRange(AllControls(c))
        Next
        Return found
    End Function

    Private Shared ReadOnly Property Ddc As Single
        Get
            Return ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
        End Get
    End Property

    <Fact>
    Public Sub GeometryApplySetsTheFooting()
        TwoLayers()
        Dim form As GeometryForm = LoadCap.My.MyProject.Forms.GeometryForm
        form.Show()
        ' Load shows every box through a hidden format, so each one is typed again, as a user does.
        For Each box As TextBox In {form.ValueBoxOne, form.ValueBoxTwo, form.ValueBoxThree, form.ValueBoxFour, form.ValueBoxFive,
                                    form.ValueBoxSix, form.ValueBoxSeven, form.ValueBoxEight, form.ValueBoxNine, form.DimValueOne,
                                    form.DimValueTwo, form.DimValueThree, form.DimValueFour, form.DimValueFive, form.DimValueSix,
                                    form.DimValueSeven, form.MagazineValueOne, form.MagazineValueTwo}
            box.Text = "0.5"
        Next
        form.ShapeTypeCombo.SelectedIndex = 1
        form.ValueBoxTwo.Text = "2.5"
        form.ValueBoxOne.Text = "4"
        form.ValueBoxThree.Text = "1.2"
        BoxCloser.Start()
        form.ButtonApply.PerformClick()
        form.Close()
        BoxCloser.Stop()
        Assert.Empty(BoxCloser.Boxes)
        Assert.Equal(2.5F * Ddc, FoundationAnalysis.Project.B, 3)
        Assert.Equal(4.0F * Ddc, FoundationAnalysis.Project.l, 3)
        Assert.Equal(1.2F * Ddc, FoundationAnalysis.Project.D, 3)
        Assert.Equal(2S, FoundationAnalysis.Project.FoundationTypology)
        ' Another type picked and then cancelled leaves the applied one.
        form = LoadCap.My.MyProject.Forms.GeometryForm
        form.Show()
        form.ShapeTypeCombo.SelectedIndex = 3
        form.ButtonCancel.PerformClick()
        Assert.Equal(2S, FoundationAnalysis.Project.FoundationTypology)
    End Sub

    <Fact>
    Public Sub EmbankmentApplyStoresItsValues()
        TwoLayers()
        Dim form As FRM_RILEVATO = LoadCap.My.MyProject.Forms.FRM_RILEVATO
        form.Show()
        ' Load shows the lengths through a hidden format, so the boxes Salvadati reads are typed again.
        For Each box As TextBox In {form.TB_CoordV1x, form.TB_CoordV1y, form.TB_CoordV2x, form.TB_CoordV2y, form.TB_CoordV3x,
                                    form.TB_CoordV3y, form.TB_CoordV4x, form.TB_CoordV4y, form.Tb_Portata, form.Tb_permeabilita,
                                    form.TbElasticita, form.TbCaricoLimiteSingoloPalo, form.TxtFalda, form.TbCoesione}
            box.Text = "0"
        Next
        form.InputTabs.SelectedIndex = 0
        form.Text_Base_Inferiore.Text = "10" : form.Text_Base_Superiore.Text = "6" : form.Text_Altezza.Text = "2"
        form.TbLunghezza.Text = "20" : form.Text1_13.Text = "5" : form.Text1_14.Text = "5"
        form.Tb_PesoSpecifico.Text = "19" : form.TbAngAttr.Text = "30"
        form.PolesActiveCheckBox.Checked = True
        form.Tb_Diametro.Text = "0.6" : form.Tb_Lunghezza.Text = "12" : form.Tb_IX.Text = "1.5" : form.Tb_Iz.Text = "1.5"
        form.Tb_PosizionePrimo_PaloX.Text = "1" : form.Tb_PosizioneUltimo_PaloX.Text = "9"
        form.Tb_PosizionePrimo_PaloZ.Text = "1" : form.Tb_PosizioneUltimo_PaloZ.Text = "19"
        BoxCloser.Start()
        form.cmdApplica.PerformClick()
        form.Close()
        BoxCloser.Stop()
        Assert.Empty(BoxCloser.Boxes)
        Assert.Equal({10.0, 2.0, 20.0, 2.0}, {FoundationAnalysis.Project.B, FoundationAnalysis.Project.UpperHeight, FoundationAnalysis.Project.l, FoundationAnalysis.Project.SetbackLeft}.Select(Function(v) Math.Round(v / Ddc, 3)))
        With PileCalculator.CurrentSurvey
            Assert.Equal(30.0F, .FrictionAngle)
            Assert.Equal({6.0, 0.6, 12.0, 1.5}, {.BaseUpper, .Piles.Diameter, .Piles.Length, .Piles.SpacingX}.Select(Function(v) Math.Round(v / Ddc, 3)))
            Assert.True(.Piles.IsActive)
            Assert.False(.IsFreeform)
        End With
        ' Its report rows give the pile spacing and X positions in the user's unit, like its other lengths.
        Dim unit = ProjectState.UserUnit
        ProjectState.UserUnit = ProjectState.UnitUserE.S_IMPERIALE
        Dim report As String = ReportBuilder.RilevatoStampa()
        ProjectState.UserUnit = unit
        Dim feet = Function(v As Single) CDbl(v / 0.3048F).ToString("0.00", Globalization.CultureInfo.InvariantCulture)
        With PileCalculator.CurrentSurvey.Piles
            Assert.Contains(feet(.SpacingX) & " x " & feet(.SpacingZ), report)
            Assert.Contains(feet(.FirstPositionX) & " x " & feet(.LastPositionX), report)
        End With
        ' A single pile column with no X spacing takes spacing 1, as a missing Z spacing does: 3 piles 0.5 across give
        ' alpha 0.5, efficiency 1 - 0.5 x 2 / 3, and 800 x 1 x 1 / 2 x 0.667 = 266.7.
        With PileCalculator.CurrentSurvey.Piles
            .FirstPositionX = 2 : .LastPositionX = 2 : .SpacingX = 0
            .FirstPositionZ = 0 : .LastPositionZ = 4 : .SpacingZ = 2 : .Diameter = 0.5F : .LoadLimit = 800
        End With
        FoundationAnalysis.Project.FoundationTypology = 5
        BoxCloser.Start()
        Dim increase As Single = PileCalculator.IncrementoCaricoLimitePali()
        BoxCloser.Stop()
        Assert.Empty(BoxCloser.Boxes)
        Assert.Equal(266.67, increase, 1)
    End Sub

    <Fact>
    Public Sub InsertingAndDeletingALayerOnTheBoardSplitsAndRemovesIt()
        Dim board As DrawingForm = TwoLayers()
        BoxCloser.Start()
        board.IntroduciStrato(-0.5F)
        Assert.Equal(3S, FoundationAnalysis.LayerCount)
        Assert.Equal({0.5F * Ddc, 1.5F * Ddc, 3 * Ddc}, Enumerable.Range(1, 3).Select(Function(k) SoilData.Layer(k).Thickness).ToArray())
        Assert.Equal(28.0F, SoilData.Layer(2).FrictionAngle)
        board.DeleteStrato(-3.0F)
        BoxCloser.Stop()
        Assert.Empty(BoxCloser.Boxes)
        Assert.Equal(2S, FoundationAnalysis.LayerCount)
        Assert.Equal({28.0F, 28.0F}, {SoilData.Layer(1).FrictionAngle, SoilData.Layer(2).FrictionAngle})
        ' In feet, a layer added below all others is stored in the same unit as they are: 2 drawing units below -5.
        Dim unit = ProjectState.UserUnit
        ProjectState.UserUnit = ProjectState.UnitUserE.S_IMPERIALE
        TwoLayers()
        board.IntroduciStrato(-7.0F)
        Assert.Equal(2 * Ddc, SoilData.Layer(3).Thickness, 4)
        ProjectState.UserUnit = unit
    End Sub

    ' Assign soil (283): a click on a layer points the soil pane at that layer; its combo holds every layer number, with
    ' no soil in the database here.
    <Fact>
    Public Sub AssignSoilPointsThePaneAtTheClickedLayer()
        Dim board As DrawingForm = TwoLayers()
        BoxCloser.Start()
        board.IntroduciStrato(-0.5F)
        BoxCloser.Stop()
        Dim pane As TerrainListControl = CType(GetType(DrawingForm).GetField("TerrainList", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(board), TerrainListControl)
        pane.LoadDati()
        pane.CurrentIndex = board.StratoCerca(-4.0F)
        Assert.Equal("3", pane.IndexComboBox.Text)
    End Sub

    <Fact>
    Public Sub LayerDetailsKeepTheirReferenceValues()
        TwoLayers()
        ReDim SoilData.Stratigraphies(0)
        ReDim SoilData.Stratigraphies(0).Layers(2)
        Dim form As New StratigraphyAdditionalForm With {.SelectedProfile = 0, .SelectedLayer = 2}
        form.Show()
        form.txtRef1.Text = "1.5" : form.txtRef2.Text = "2.5" : form.txtRef3.Text = "3.5" : form.txtRef4.Text = "4.5"
        form.cmbRif.SelectedIndex = 1
        form.cmdOK.PerformClick()
        ' The other values are joined and split with two different hidden separators: only these survive.
        Dim again As New StratigraphyAdditionalForm With {.SelectedProfile = 0, .SelectedLayer = 2}
        again.Show()
        Assert.Equal({"1.5", "2.5", "3.5", "4.5"}, {again.txtRef1.Text, again.txtRef2.Text, again.txtRef3.Text, again.txtRef4.Text})
        Assert.Equal(1, again.cmbRif.SelectedIndex)
        again.Close()
        ' The hatch tab lists the texture folder's Dek patterns; a texture folder without Dek lists none.
        Dim folder As String = Path.Combine(Directory.GetParent(Application.StartupPath).FullName, "AddImg")
        Directory.CreateDirectory(folder)
        Using view As New ListView
            TextureLoader.LoadRetiniHatch(view, "EN", StringTable.erp(70354))
            Assert.Empty(view.Items)
        End Using
        Directory.Delete(folder)
    End Sub

    <Fact>
    Public Sub SoilDatabaseWritesAndReadsItsFile()
        Dim main As MDIForm1 = TwoLayers().MdiParent
        ' The program's own database path (built from hidden strings at start); two soils in it.
        Dim path As String = ItemStore.DatabasePath
        ReDim ItemStore.Soils(2)
        FoundationAnalysis.LayerCount = 1
        ReDim SoilData.Layer(1)
        SoilData.Layer(1).SoilId = 2
        ItemStore.Soils(1).SoilDescription = "Sand" : ItemStore.Soils(1).SoilId = 1 : ItemStore.Soils(1).InternalFrictionAngle = 33
        ItemStore.Soils(2).SoilDescription = "Clay" : ItemStore.Soils(2).SoilId = 2 : ItemStore.Soils(2).InternalFrictionAngle = 22
        Try
            BoxCloser.Start()
            Dim form As ImageDropForm = LoadCap.My.MyProject.Forms.ImageDropForm
            form.Show()
            ' Export: a file that can't be written gives its error, not a silent end.
            Dim export As String = "/proc/loadcap-soils.txt"
            Dim save As New Timer With {.Interval = 300}
            AddHandler save.Tick, Sub()
                                      For Each d As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToArray()
                                          Dim all = AllControls(d)
                                          Dim saveButton = all.OfType(Of Button)().FirstOrDefault(Function(b) b.Text = "Save")
                                          If saveButton Is Nothing Then Continue For
                                          all.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = export
                                          saveButton.PerformClick()
                                      Next
                                  End Sub
            save.Start()
            form.ExportButton.PerformClick()
            save.Stop()
            Assert.Contains(BoxCloser.Boxes, Function(b) b.Contains(export))
            form.ConfirmButton.PerformClick()
            BoxCloser.Stop()
            Assert.True(File.Exists(path))
            ' OK also hands the soil linked to a layer (SoilId = tw) to that layer.
            Assert.Equal("Clay", SoilData.Layer(1).FormationName)
            Assert.Equal(22.0F, SoilData.Layer(1).FrictionAngle)
            ReDim ItemStore.Soils(0)
            main.LoadDataBaseMateriali()
            Assert.Equal(2, UBound(ItemStore.Soils))
            Assert.Equal({"Sand", "Clay"}, {ItemStore.Soils(1).SoilDescription, ItemStore.Soils(2).SoilDescription})
            Assert.Equal({33.0F, 22.0F}, {ItemStore.Soils(1).InternalFrictionAngle, ItemStore.Soils(2).InternalFrictionAngle})
        Finally
            File.Delete(path)
        End Try
    End Sub

End Class
