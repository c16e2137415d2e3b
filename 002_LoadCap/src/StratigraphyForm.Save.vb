' Keeps the stratigraphy editor form and the project's soil data in step. Picking a stratigraphy
' in the combo box loads its name and two layer grids and sets the length-unit labels. Saving
' writes the name, number and grid rows back into SoilData.Stratigraphies. Save_fg2 must run
' before Save_fg3, because it sets LayerCount and resizes the Layers array that Save_fg3 then
' fills. A separate button resizes the stratigraphy array and renames every entry.
Imports System.IO
Imports C1.Win.FlexGrid

Partial Friend Class StratigraphyForm
    Inherits Form

    ''' <summary>
    ''' Grid2 holds one row per layer with physical properties, colours, formation name and texture
    ''' path. Grid3 holds water depth, adhesion, SPT blows, soil type and Poisson ratio. In both
    ''' grids row j maps to Layers(j).
    ''' </summary>
    Friend WithEvents Grid2 As C1FlexGrid
    Friend WithEvents Grid3 As C1FlexGrid
    Friend WithEvents StratigraphyTabs As TabControl
    Friend WithEvents PageOne As TabPage
    Friend WithEvents PageTwo As TabPage
    Friend WithEvents PageThree As TabPage
    Friend WithEvents SecondColumnHeader As ColumnHeader
    Public WithEvents SettingsGroup As GroupBox
    Public WithEvents NameBox As TextBox
    Public WithEvents CodeBox As TextBox
    Public WithEvents DescriptionBox As TextBox
    Public WithEvents UnitLabel2 As Label
    Public WithEvents DepthLabel2 As Label
    Public WithEvents ThicknessLabel2 As Label
    Public WithEvents ColorLabel2 As Label
    Public WithEvents SampleLabel As Label
    Public WithEvents CommentLabel As Label
    Public WithEvents SourceLabel2 As Label
    Public WithEvents DateLabel As Label

    Private Sub CmbStratigrafie_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles StratigraphyComboBox.SelectedIndexChanged

        ' Any failing statement is skipped and execution continues with the next one, so a missing
        ' stratigraphy or layer leaves the form partly loaded instead of raising an error.
        On Error Resume Next

        Dim aa As Short

        ' The combo index is zero-based and Stratigraphies is one-based, so selecting the first
        ' item loads Stratigraphies(1).
        aa = StratigraphyComboBox.SelectedIndex + 1

        If Len(SoilData.Stratigraphies(aa).Name) = 0 Then
            ' An unnamed stratigraphy gets a translated prefix plus its index, for example the
            ' prefix followed by 2 for the second one.
            SoilData.Stratigraphies(aa).Name = StringTable.GetString(50552) & aa
        End If

        InputTextBox.Text = SoilData.Stratigraphies(aa).Name

        LoadGrid_FG2(aa)

        LoadGrid_FG3(aa)

        UnitLabel2.Text = ProjectState.UnitConversions(ProjectState.UserUnit).LengthUnit
        SourceLabel2.Text = ProjectState.UnitConversions(ProjectState.UserUnit).LengthUnit
        SampleLabel.Text = ProjectState.UnitConversions(ProjectState.UserUnit).LengthUnit

        Dim myCap() As XmlConfigReader.Stratum = Nothing

        If XmlConfigReader.FindStratigrafiaCaratteristica(StratigraphyComboBox.SelectedIndex + 1, myCap) Then
            CaricaComboStrati(myCap)
        End If

    End Sub

    Private Sub Save_fg3(ByRef i As Short)

        Dim j As Short

        ' Only rows 1 to LayerCount are read, so LayerCount must already reflect Grid2, as set by
        ' Save_fg2.
        With SoilData.Stratigraphies(i)
            For j = 1 To .LayerCount
                .Layers(j).WaterDepth = AppUtilities.ValR(Grid3(j, 2))
                .Layers(j).AdhesionFactor = AppUtilities.ValR(Grid3(j, 3))
                .Layers(j).SptBlows = CShort(AppUtilities.ValR(Grid3(j, 4)))

                ' Soil type is chosen by matching the cell text against two translated labels. Any
                ' other text leaves the previous SoilType unchanged.
                If Grid3(j, 5) = HelpModule.LookupTranslation(597, "") Then
                    .Layers(j).SoilType = 1
                ElseIf Grid3(j, 5) = HelpModule.LookupTranslation(598, "") Then
                    .Layers(j).SoilType = 2
                End If

                .Layers(j).PoissonRatio = AppUtilities.ValR(Grid3(j, 6))
            Next
        End With
    End Sub

    Private Sub Save_fg2(ByRef i As Short)

        Dim j As Short
        Dim Mess As String


        With SoilData.Stratigraphies(i)
            ProjectState.IsSeismic = True

            ' The first row whose column 1 value is 0 ends the layer list. For example, if rows 1
            ' to 3 are non-zero and row 4 is 0, LayerCount becomes 3. If no row is 0, LayerCount
            ' keeps its previous value.
            For j = 1 To Grid2.Rows.Count - 1

                If Val(Grid2(j, 1)) = 0 Then
                    .LayerCount = j - 1
                    Exit For
                End If

            Next

            ' Preserve keeps existing layer data, so fields not read from the grid, such as an
            ' existing Description, survive the resize.
            ReDim Preserve .Layers(.LayerCount)

            ReDim SoilData.HatchLegend.HatchColors(.LayerCount)

            For j = 1 To .LayerCount
                ' Grid values are in the user's units and are multiplied by the active unit
                ' factors to get stored values. A thickness of zero or less after conversion is
                ' replaced by 3.
                .Layers(j).Thickness = AppUtilities.ValR(Grid2(j, 3)) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
                If .Layers(j).Thickness <= 0 Then .Layers(j).Thickness = 3

                .Layers(j).UnitWeight = AppUtilities.ValR(Grid2(j, 4)) * ProjectState.UnitConversions(ProjectState.UserUnit).UnitWeightFactor
                .Layers(j).SaturatedUnitWeight = AppUtilities.ValR(Grid2(j, 5)) * ProjectState.UnitConversions(ProjectState.UserUnit).UnitWeightFactor
                .Layers(j).FrictionAngle = AppUtilities.ValR(Grid2(j, 6))
                .Layers(j).Cohesion = AppUtilities.ValR(Grid2(j, 7)) * ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor
                .Layers(j).UndrainedCohesion = AppUtilities.ValR(Grid2(j, 8)) * ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor
                .Layers(j).ElasticModulus = AppUtilities.ValR(Grid2(j, 9)) * ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor
                .Layers(j).OedometricModulus = AppUtilities.ValR(Grid2(j, 10)) * ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor
                If .Layers(j).Description Is Nothing Then .Layers(j).Description = CStr(Grid2(j, 11))
                .Layers(j).LayerColor = GridHelpers.Flex_Get_Colore(Grid2, j, 12).ToArgb
                .Layers(j).FormationName = Grid2(j, 14)
                ' A texture path is stored only if the file exists at save time. Otherwise it is
                ' cleared.
                If File.Exists(Grid2(j, 15)) Then
                    .Layers(j).TexturePath = Trim(Grid2(j, 15))
                Else
                    .Layers(j).TexturePath = ""
                End If
                SoilData.HatchLegend.HatchColors(j) = GridHelpers.Flex_Get_Colore(Grid2, j, 13).ToArgb
                ' A hatch colour whose ARGB value is -1 is replaced by a random colour in OLE
                ' form.
                If SoilData.HatchLegend.HatchColors(j) = -1 Then SoilData.HatchLegend.HatchColors(j) = ColorTranslator.ToOle(AppUtilities.RandomColor())
            Next

            ' When the form is flagged dirty, an error message is shown. Unit weights, cohesion,
            ' friction angle and moduli are then reset to fixed defaults: 20 and 22 for SI units,
            ' or 2000 and 2150 otherwise. The defaults are written into the grid first and read
            ' back through the same unit factors, so the grid and the stored values agree.
            If _isDirty Then

                MessageBox.Show(HelpModule.LookupTranslation(1148, StringTable.GetString(50433)), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)

                For j = 1 To .LayerCount
                    If ProjectState.UserUnit = ProjectState.UnitUserE.SiUnits Then
                        Grid2(j, 4) = 20
                        Grid2(j, 5) = 22

                    Else
                        Grid2(j, 4) = 2000
                        Grid2(j, 5) = 2150
                    End If
                    .Layers(j).UnitWeight = AppUtilities.ValR(Grid2(j, 4)) * ProjectState.UnitConversions(ProjectState.UserUnit).UnitWeightFactor
                    .Layers(j).SaturatedUnitWeight = AppUtilities.ValR(Grid2(j, 5)) * ProjectState.UnitConversions(ProjectState.UserUnit).UnitWeightFactor
                    Grid2(j, 7) = 0
                    .Layers(j).Cohesion = AppUtilities.ValR(Grid2(j, 7)) * ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor
                    SoilData.Layer(j).FrictionAngle = 32
                    If ProjectState.UserUnit = ProjectState.UnitUserE.SiUnits Then
                        Grid2(j, 9) = 25000
                        Grid2(j, 10) = 25000
                    Else
                        Grid2(j, 9) = 400
                        Grid2(j, 10) = 400
                    End If
                    SoilData.Layer(j).ElasticModulus = AppUtilities.ValR(Grid2(j, 9)) * ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor
                    .Layers(j).OedometricModulus = AppUtilities.ValR(Grid2(j, 10)) * ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor
                Next
            End If

            For j = 1 To .LayerCount
                ' A texture whose extension matches one resource string has that string replaced
                ' by another, and that file is loaded into the drawing canvas's hatch patterns. If
                ' loading fails, the path is placed on the clipboard.
                If Path.GetExtension(.Layers(j).TexturePath) = StringTable.GetString(50676) Then
                    Mess = .Layers(j).TexturePath.Replace(StringTable.GetString(50676), StringTable.GetString(50661))
                    If File.Exists(Mess) Then
                        Try
                            My.Forms.DrawingForm.DrawingCanvas.ActiveDocument.HatchPatterns.Load(Mess, True)
                        Catch ex As Exception
                            System.Windows.Forms.Clipboard.Clear()
                            System.Windows.Forms.Clipboard.SetText(Mess)
                        End Try
                    End If
                End If
            Next

        End With


    End Sub

    Private Sub CmdNrStratigrafie_Click(sender As System.Object, e As System.EventArgs) Handles StratigraphyNumberButton.Click
        Dim i, n As Short
        Dim mStra As String


        ' The prompt defaults to the current upper bound of Stratigraphies. A non-numeric or
        ' non-positive answer becomes 1.
        n = Val(InputBox(HelpModule.LookupTranslation(902, ""), My.Application.Info.Title, UBound(SoilData.Stratigraphies, 1)))

        If n <= 0 Then n = 1

        ' Preserve keeps existing stratigraphies when growing and drops the higher ones when
        ' shrinking.
        ReDim Preserve SoilData.Stratigraphies(n)
        ReDim Preserve SoilData.Stratigraphies(n).Layers(SoilData.Stratigraphies(n).LayerCount)

        With StratigraphyComboBox
            .Items.Clear()
            mStra = HelpModule.LookupTranslation(852, StringTable.GetString(49776)) & StringTable.GetString(49774)
            For i = 1 To UBound(SoilData.Stratigraphies, 1)
                ' Every stratigraphy is renamed to the prefix plus its index, which overwrites any
                ' names the user set.
                SoilData.Stratigraphies(i).Name = mStra & i
                .Items.Add(SoilData.Stratigraphies(i).Name)
            Next
            ' Setting SelectedIndex to 0 raises SelectedIndexChanged, which reloads the grids for
            ' stratigraphy 1.
            .SelectedIndex = 0
        End With


    End Sub

    Private Sub CmdSalvaStratigrafia_Click(sender As System.Object, e As System.EventArgs) Handles SaveStratigraphyButton.Click
        Dim i As Short

        i = StratigraphyComboBox.SelectedIndex + 1
        SoilData.Stratigraphies(i).Name = InputTextBox.Text
        ' The stored Number is the one-based combo position.
        SoilData.Stratigraphies(i).Number = i

        Call Save_fg2(i)
        Call Save_fg3(i)

    End Sub

    Private Sub CaricaComboStrati(ByRef myC() As XmlConfigReader.Stratum)
    End Sub

End Class
