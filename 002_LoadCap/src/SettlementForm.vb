' Edits the inputs for the footing's immediate-settlement calculation and shows its two results,
' converting between stored internal values and the user's units. On load it lists the layers
' whose Kh equals 1, fills any empty footing fields with defaults from soil and analysis state,
' and divides stored values by the unit factors for display. SalvaDati multiplies by the same
' factors and writes everything back into ProjectState.Foundation.Footing. Both the calculate and
' OK handlers call it first, so the footing record matches the screen before it is used. Here
' .Length holds the pressure, .Width the modulus, .Stress the ratio, .Shear the depth and .Safety
' the load.
Partial Class SettlementForm : Inherits System.Windows.Forms.Form

    Private Sub CmbCombinazione_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CombinationComboBox.SelectedIndexChanged
        On Error Resume Next
        Dim i As Short
        ' Each list item begins with "NV" and the layer index, so reading from the third character
        ' gives the index, and Val stops at the following semicolon. For example, "NV12; ..."
        ' yields 12.
        i = Val(Mid$(CombinationComboBox.Text, 3, 6))
        ' Only the upper bound is checked here; empty text makes Val return 0.
        If i <= UBound(ProjectState.Layers) Then
            ' Dividing by PressureFactor turns the stored pressure into the user's pressure unit.
            PressureTextBox.Text = ProjectState.Layers(i).Parameters.Ratio / ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor
        End If
    End Sub

    Private Sub FRM_CEDIMENTIEL_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim i As Short

        Call WindowCommands.SyncWindowIcon(Me)
        ' The input group is covered by the demo overlay whenever the registered version is not
        ' FULL.
        LoadCap.DormetoTrial.DemoOverlay.Cover(InputGroup, LoadCap.ClassRegistrazione.VersioneGPA_WP() <> LoadCap.ClassRegistrazione.EVersion.FULL, Dormeto.Translation.ClassTranslate.Translate().CurrentLanguage)

        HeaderLabel.Text = HelpModule.LookupTranslation(944, "Pressione al piano di posa")

        UpperUnitLabel.Text = ProjectState.UnitConversions(ProjectState.UserUnit).PressureUnit
        DepthUnitLabel.Text = ProjectState.UnitConversions(ProjectState.UserUnit).PressureUnit

        LoadUnitLabel.Text = ProjectState.UnitConversions(ProjectState.UserUnit).LengthUnit
        ModulusUnitLabel.Text = ProjectState.UnitConversions(ProjectState.UserUnit).LengthUnit
        TopUnitLabel.Text = ProjectState.UnitConversions(ProjectState.UserUnit).LengthUnit
        BottomUnitLabel.Text = ProjectState.UnitConversions(ProjectState.UserUnit).LengthUnit
        Call HelpModule.Translate_TranslateForm(Me)

        Call FoundationAnalysis.CalcStrat()

        With CombinationComboBox
            .Items.Clear()
            For i = 1 To UBound(ProjectState.Layers)
                If ProjectState.Layers(i).Parameters.Kh = 1 Then
                    Dim s As String
                    ' This item text is the format that the index parsing in the selection handler
                    ' and below depends on.
                    s = "NV" & i & "; " & ProjectState.Layers(i).Caption & "; " & HelpModule.LookupTranslation(768, "P=") & " " & Format(ProjectState.Layers(i).Parameters.Ratio / ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor, "0.00") & " " & ProjectState.UnitConversions(ProjectState.UserUnit).PressureUnit
                    .Items.Add(s)
                End If
            Next i

            If .Items.Count > 0 Then
                ' Foundation.Count stores the saved list position. A value of zero or less, or one
                ' past the end, falls back to the first item; with 3 items, a saved 3 becomes 0.
                If ProjectState.Foundation.Count <= 0 Or ProjectState.Foundation.Count >= .Items.Count Then ProjectState.Foundation.Count = 0
                ' Setting SelectedIndex raises SelectedIndexChanged, which already fills
                ' PressureTextBox; the lines below fill it again from the same layer.
                .SelectedIndex = ProjectState.Foundation.Count
                i = Val(Mid$(.Text, 3, 6))
                If i <= UBound(ProjectState.Layers) Then
                    PressureTextBox.Text = ProjectState.Layers(i).Parameters.Ratio / ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor
                End If
            End If

        End With


        'Start Primo cedimento
        With RatioComboBox
            .Items.Clear()

            ' These are the only preset ratios, but the combo text can still be typed freely and
            ' is read back as entered.
            .Items.Add(CStr(0.2))
            .Items.Add(CStr(0.25))
            .Items.Add(CStr(0.3))
            .Items.Add(CStr(0.35))
            .Items.Add(CStr(0.4))
            .Items.Add(CStr(0.45))
        End With

        With ProjectState.Foundation.Footing
            ' Fields still at zero take defaults: the modulus from the foundation layer, the ratio
            ' from its Poisson ratio, and the depth from the analysis modulus.
            If .Width = 0 Then .Width = SoilData.FoundationLayer.ElasticModulus
            If .Stress < 0.00001 Then .Stress = SoilData.FoundationLayer.PoissonRatio
            If .Shear = 0 Then .Shear = FoundationAnalysis.State.EModulus
            If .Length = 0 Then .Length = 0
            ' A stored nonzero pressure replaces the pressure just taken from the selected
            ' combination.
            If .Length Then Me.PressureTextBox.Text = .Length / ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor


            Me.ModulusTextBox.Text = .Width / ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor

            ' If the soil default is also non-positive, the ratio falls back to 0.25.
            If .Stress <= 0 Then .Stress = 0.25
            Me.RatioComboBox.Text = .Stress


            Me.DepthTextBox.Text = AppUtilities.ValR(CStr(.Shear)) / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
            Me.LoadTextBox.Text = AppUtilities.ValR(CStr(.Safety)) / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
            ' The results are shown rounded to two decimals, and PushOk_Click stores that rounded
            ' text back.
            Me._resultUpperTextBox2.Text = Format(.Eccentricity / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor, "0.00")
            Me._resultLowerTextBox2.Text = Format(.Depth / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor, "0.00")

        End With
        'End Primo cedimento
    End Sub

    Private Sub PushButton1_Click(sender As Object, e As EventArgs) Handles CalculateButton.Click
        ' An error inside SalvaDati ends it early, and execution continues with the next statement
        ' here.
        On Error Resume Next
        Dim vL1 As Single, vL2 As Single
        Dim ClassSettl As New LoadcapCore.SettlementElastic

        SalvaDati()


        ' The plan dimensions grow by the blinding overhang on both sides; for example, B = 2 with
        ' an overhang of 0.1 gives 2.2.
        vL1 = FoundationAnalysis.Project.B + 2 * FoundationAnalysis.Parameters.BlindingOverhang
        vL2 = FoundationAnalysis.Project.l + 2 * FoundationAnalysis.Parameters.BlindingOverhang


        Dim dn As String = HelpModule.LookupTranslation(755, "D.Piano d'imposta")

        With ProjectState.Foundation.Footing
            ' The calculation runs only with a positive modulus and pressure; otherwise the shown
            ' results stay unchanged.
            If .Width > 0 And .Length > 0 Then
                ' The two results are then read from the footing's Eccentricity and Depth and
                ' shown in user units.
                ClassSettl.Cedimenti_Immediati(SoilData.Layer(1).UnitWeight, FoundationAnalysis.Project.D, dn, ProjectState.Foundation.Footing.Length, .Safety, ProjectState.Foundation.Footing.Width, vL1, .Shear, FoundationAnalysis.Project.D, vL2, .Stress, .Depth, .Eccentricity, .Cohesion, .Friction, .Density, .WaterLevel, .Surcharge, .Moment)
                Me._resultUpperTextBox2.Text = Format(ProjectState.Foundation.Footing.Eccentricity / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor, "0.00")
                Me._resultLowerTextBox2.Text = Format(ProjectState.Foundation.Footing.Depth / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor, "0.00")
            End If
        End With

    End Sub

    Sub SalvaDati()
        ' The saved list position is restored by the load handler.
        ProjectState.Foundation.Count = CombinationComboBox.SelectedIndex
        With ProjectState.Foundation.Footing
            ' Multiplying by the factors reverses the division done when the form loads.
            .Length = AppUtilities.ValR(Me.PressureTextBox.Text) * ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor
            .Width = AppUtilities.ValR(Me.ModulusTextBox.Text) * ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor
            .Stress = AppUtilities.ValR(Me.RatioComboBox.Text)
            ' CDbl, unlike ValR, raises an error on text it cannot parse.
            .Shear = AppUtilities.ValR(CStr(CDbl(Me.DepthTextBox.Text) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor))
            .Safety = AppUtilities.ValR(CStr(CDbl(Me.LoadTextBox.Text) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor))

        End With
    End Sub


    Private Sub PushHelp_Click()
        HelpModule.HTMLHelpContextual(Me, 218901&, "")
    End Sub


    Private Sub PushOk_Click(sender As Object, e As EventArgs) Handles OkButton.Click

        SalvaDati()

        ' OK also keeps the results as displayed, converting them from the user's length unit back
        ' to internal units.
        ProjectState.Foundation.Footing.Eccentricity = AppUtilities.ValR(Me._resultUpperTextBox2.Text) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
        ProjectState.Foundation.Footing.Depth = AppUtilities.ValR(Me._resultLowerTextBox2.Text) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor

        Me.Close()
    End Sub
End Class
