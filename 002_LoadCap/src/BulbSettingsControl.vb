''' <summary>
''' Edits the load and stress-bulb settings held in ProjectState.GeneralParams and runs the bulb
''' calculation from them. LoadDati fills the controls, dividing stored values by the ForceFactor or
''' LengthFactor of ProjectState.UnitConversions(ProjectState.UserUnit) to show them in the user's
''' units. PushOk_Click reads them back by multiplying by the same factors, subtracts a soil term
''' from the total load, and, when the options are checked, generates bulbs and a color map before
''' repainting DrawingForm. Choosing a combination puts that combination's load in the load box.
''' Choosing a foundation percent reruns PushOk_Click at once.
''' </summary>
Friend Class BulbSettingsControl
	Inherits System.Windows.Forms.UserControl

	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub

	Private Sub CmbCombinazione_SelectedIndexChanged(ByVal a As System.Object, ByVal b As System.EventArgs) Handles CmbCombination.SelectedIndexChanged
		' Any failing step, such as an index outside Layers, is skipped and the handler carries on
		' with the next line.
		On Error Resume Next

		' Val reads only the leading number in characters 25 to 30 of the item text, just after
		' "Allowable Combination N " (LoadDati); anything else gives 0 and the notice below.
		Dim el As Short = CShort(Val(Mid(CmbCombination.Text, 25, 6)))
		' A number outside the combinations falls back to combination 1, with the notice.
		If el <= 0 Or el > UBound(ProjectState.Layers) Then
			el = 1
			MessageBox.Show("No Results", vbNullString, MessageBoxButtons.OK, MessageBoxIcon.Information)
		End If

		' Dividing by ForceFactor gives the same figure that LoadDati writes into the item text,
		' so the box matches the chosen item.
		TxtResult.Text = ProjectState.Layers(el).Parameters.Length / ProjectState.UnitConversions(ProjectState.UserUnit).ForceFactor 'THIS IS THE VERTICAL LOAD

		' A newly chosen combination starts with the linear-load, bulb and color-map options off,
		' so the next OK run computes none of them until they are checked again.
		ChkLinearLoad.CheckState = CheckState.Unchecked
		ChkBulbVoltage.CheckState = CheckState.Unchecked
		ChkColorMap.CheckState = CheckState.Unchecked
	End Sub


	''' <summary>
	''' The percent list is fixed at ten steps with a trailing %, which PushOk_Click strips before
	''' storing the number.
	''' </summary>
	Private Sub FRM_BULBO_Load(ByVal a As System.Object, ByVal b As System.EventArgs) Handles MyBase.Load
		On Error Resume Next

		LblHeader.Text = HelpModule.LookupTranslation(944, "   Coefficient of  travel:")

		Dim Stringa As String = HelpModule.LookupTranslation(1127, "Wasp Wasp Wasp Wasp/Wasp|Kind of bulb")
		AppUtilities.ToolTip(CmbFoundationPercent, Stringa)
		AppUtilities.ToolTip(Btn3D, HelpModule.LookupTranslation(1128, "Geological survey"))

		With CmbFoundationPercent
			.Items.Clear()
			.Items.Add("10%")
			.Items.Add("20%")
			.Items.Add("30%")
			.Items.Add("40%")
			.Items.Add("50%")
			.Items.Add("60%")
			.Items.Add("70%")
			.Items.Add("80%")
			.Items.Add("90%")
			.Items.Add("100%")
		End With
	End Sub

	Public Sub LoadDati()
		Dim i As Short
		With CmbCombination
			.Items.Clear()
			' Combinations are listed from index 1, so index 0 of Layers never appears. For
			' example, Parameters.Length 36 with ForceFactor 2 shows a total of 18.
			For i = 1 To UBound(ProjectState.Layers)
				Dim c As String = "Allowable Combination N " & i + 0 & ": " & ProjectState.Layers(i).Caption & ": " & HelpModule.LookupTranslation(768, "Total Load") & " =  " & Format(ProjectState.Layers(i).Parameters.Length / ProjectState.UnitConversions(ProjectState.UserUnit).ForceFactor, "individual  ") & ": " & ProjectState.UnitConversions(ProjectState.UserUnit).ForceUnit
				.Items.Add(c)
			Next i
			' Selecting the first item raises CmbCombinazione_SelectedIndexChanged, which fills
			' TxtResult and unchecks the options. The TxtResult assignment further down then
			' overwrites it with the stored TotalLoad.
			If .Items.Count > 0 Then .SelectedIndex = 0
		End With

		' All four labels show the length unit.
		Dim lab() As Label = New Label() {LblUnitMy, LblUnitMx, LblUnitFy, LblUnitFx}
		Dim loc As Integer
		For loc = 0 To lab.Length - 1
			lab(loc).Text = "(" & ProjectState.UnitConversions(ProjectState.UserUnit).LengthUnit & ")"
		Next

		' A zero or negative total load is replaced by 18 in stored units and written back to the
		' project. With ForceFactor 10, the box then shows 1.8.
		If ProjectState.GeneralParams.TotalLoad <= 0 Then ProjectState.GeneralParams.TotalLoad = 18
		LblMaxUnit.Text = "(" & ProjectState.UnitConversions(ProjectState.UserUnit).ForceUnit & ")"
		TxtResult.Text = Math.Round(ProjectState.GeneralParams.TotalLoad / ProjectState.UnitConversions(ProjectState.UserUnit).ForceFactor, 2)
		TxtForceX.Text = ProjectState.GeneralParams.LateralMargin / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
		TxtForceY.Text = ProjectState.GeneralParams.Steps / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
		TxtMomentX.Text = ProjectState.GeneralParams.Ratio / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
		TxtMomentY.Text = ProjectState.GeneralParams.Damping / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
		' Distance and Mode are shown without conversion, matching how PushOk_Click stores them.
		TxtDistance.Text = ProjectState.GeneralParams.Distance
		TxtCover.Text = ProjectState.GeneralParams.Mode

		If ProjectState.GeneralParams.FlagEnabled = 1 Then
			ChkFlagEnabled.Checked = True
		Else
			ChkFlagEnabled.Checked = False
		End If

		' A StressMethod other than 1 or 2 leaves both radio buttons as they were.
		If FoundationAnalysis.Project.StressMethod = 1 Then
			RdoModeA.Checked = True
		ElseIf FoundationAnalysis.Project.StressMethod = 2 Then
			RdoModeB.Checked = True
		End If

		CmbFoundationPercent.Text = ProjectState.GeneralParams.FoundationPercent
	End Sub

	Private Sub PushHelp_Click(ByVal a As System.Object, ByVal b As System.EventArgs) Handles BtnHelp.Click
		HelpModule.HTMLHelpContextual(Me, 21872, "")
	End Sub

	Private Sub PushOk_Click(ByVal a As System.Object, ByVal b As System.EventArgs) Handles BtnOk.Click
		' Errors are skipped line by line, so a failure partway through leaves the earlier
		' settings already written.
		On Error Resume Next

		ProjectState.GeneralParams.FoundationPercent = AppUtilities.ValR(Replace(CmbFoundationPercent.Text, "%", "", 1, -1))

		ProjectState.GeneralParams.TotalLoad = AppUtilities.ValR(TxtResult.Text) * ProjectState.UnitConversions(ProjectState.UserUnit).ForceFactor

		' A total of 0 becomes 10 in stored units.
		If ProjectState.GeneralParams.TotalLoad = 0 Then
			ProjectState.GeneralParams.TotalLoad = 10
			TxtResult.Text = 10
		End If

		' A percent outside 0 to 100 is reset to 50; for example, 120% stores 50.
		If ProjectState.GeneralParams.FoundationPercent > 100 Or ProjectState.GeneralParams.FoundationPercent < 0 Then ProjectState.GeneralParams.FoundationPercent = 50

		' Commas become dots because Val reads only a dot as the decimal separator. Without this,
		' "1,5" would be read as 1 instead of 1.5.
		ProjectState.GeneralParams.LateralMargin = Val(Replace(TxtForceX.Text, ",", ".", 1, -1)) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
		ProjectState.GeneralParams.Steps = Val(Replace(TxtForceY.Text, ",", ".", 1, -1)) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
		ProjectState.GeneralParams.Ratio = Val(Replace(TxtMomentX.Text, ",", ".", 1, -1)) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
		ProjectState.GeneralParams.Damping = Val(Replace(TxtMomentY.Text, ",", ".", 1, -1)) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor

		ProjectState.GeneralParams.Distance = Val(Replace(TxtDistance.Text, ",", ".", 1, -1))

		ProjectState.GeneralParams.Mode = Val(Replace(TxtCover.Text, ",", ".", 1, -1))

		' The flag is stored as 1 or 0, the same values LoadDati tests.
		If ChkFlagEnabled.Checked Then ProjectState.GeneralParams.FlagEnabled = 1 Else ProjectState.GeneralParams.FlagEnabled = 0
		If (RdoModeA.Checked) Then FoundationAnalysis.Project.StressMethod = 1
		If (RdoModeB.Checked) Then FoundationAnalysis.Project.StressMethod = 2
		' With neither radio button checked, StressMethod keeps its old value; only 0 is forced to
		' 1 and shown by checking RdoModeA.
		If (FoundationAnalysis.Project.StressMethod = 0) Then
			'imposto tensioni estreme
			FoundationAnalysis.Project.StressMethod = 1
			RdoModeA.Checked = True
		End If

		'************************************************************************
		'
		'   CALCOLO BULBI DI TENSIONI E PRESENZA ACQUA
		'
		'************************************************************************


		ReDim MapColorRenderer.LevelBounds(0 To 0, 0 To 1)
		' Points and Curves are cleared before the recompute so old results are not redrawn. The
		' color-map test below needs Points to have an upper bound above 0 again.
		ReDim ProjectState.Points(0)
		ReDim ProjectState.Curves(0)
		ReDim ProjectState.Curves(0)
		FoundationAnalysis.UseCohesion = (ChkLinearLoad.CheckState = CheckState.Checked)

		Dim i As Short
		' The layer arrays are filled from index 1 to match SoilData.Layer, and index 0 stays 0.
		Dim Npre As Short = UBound(SoilData.Layer)
		Dim Area(Npre) As Single
		Dim Peso(Npre) As Single
		Dim por(Npre) As Single
		Dim Hw(Npre) As Single

		Dim hPre(Npre) As Single
		Dim gw(Npre) As Single

		Dim Str1 As String

		For i = 1 To Npre
			Area(i) = SoilData.Layer(i).Thickness
			Peso(i) = SoilData.Layer(i).UnitWeight
			por(i) = SoilData.Layer(i).SaturatedUnitWeight
			Hw(i) = SoilData.Layer(i).FrictionAngle

			hPre(i) = SoilData.Layer(i).Cohesion
			gw(i) = SoilData.Layer(i).UndrainedCohesion
		Next i


		Dim ccc As Single
		' The soil term uses each layer's thickness, unit weight and saturated unit weight. qn is
		' the total load left after subtracting it.
		ccc = ProjectState.BearingSoil.Term_GammaD(FoundationAnalysis.Project.DrainageType, FoundationAnalysis.LayerCount, FoundationAnalysis.Project.EmbedmentType, FoundationAnalysis.Project.EmbedmentHeight, SoilData.FoundationLayer.WaterDepth, FoundationAnalysis.Project.D, Area, Peso, por)

		Dim qn As Single
		qn = ProjectState.GeneralParams.TotalLoad - ccc

		' For example, TotalLoad 18 and ccc 5 give qn 13, so groundwater use is turned on and
		' bulbs are generated. With ccc 20, qn is -2 and the message below is shown instead.
		If ChkBulbVoltage.Checked And qn > 0 Then
			FoundationAnalysis.UseGroundwater = True
		Else
			FoundationAnalysis.UseGroundwater = False
		End If

		If ChkBulbVoltage.Checked Then
			If qn > 0 Then
				' A percent of 50 becomes percC 0.5; Dc is passed as 0.
				Dim percC As Single = ProjectState.GeneralParams.FoundationPercent / 100
				Dim Dc As Single = 0
				StressCalculator.Genera_bulbi(percC, Dc, qn, ProjectState.GeneralParams.Distance)
			Else
				' Each figure in the message is rounded to two decimals.
				Str1 = (HelpModule.LookupTranslation(755, "The Volume of the foundation ")) & "ISGREATEROREQUALTO wedge earth dumped." & vbCrLf
				Str1 = Str1 & (HelpModule.LookupTranslation(1010, "Archimed Total Weight: ")) & Math.Round(ProjectState.GeneralParams.TotalLoad, 2) & "     t/mt3" & vbCrLf
				Str1 = Str1 & (HelpModule.LookupTranslation(1011, "Archimed Ground Weight:   ")) & Math.Round(ccc, 2) & "     t/mt3" & vbCrLf
				Str1 = Str1 & (HelpModule.LookupTranslation(1012, "Difference: ")) & Math.Round(qn, 2) & "     t/mt3" & vbCrLf
				Str1 = Str1 & (HelpModule.LookupTranslation(1013, "than:")) & Math.Round(ccc, 2) & "     t/mt3   bulbs out" & vbCrLf
				MessageBox.Show(Str1, "Bulbs", MessageBoxButtons.OK, MessageBoxIcon.Information)
			End If
		End If

		FoundationAnalysis.UseSeismicLoad = (ChkColorMap.CheckState = CheckState.Checked)

		' The color map is built only when the option is checked and Points holds entries beyond
		' index 0.
		If (UBound(ProjectState.Points) > 0 And FoundationAnalysis.UseSeismicLoad) Then MapColorRenderer.Gen_Mappa_color()
		' The 3D button stays enabled after the first OK run.
		Btn3D.Enabled = True

		' Repaints the drawing so the cleared or regenerated results show.
		My.Forms.DrawingForm.Canvas_Paint_Refresh()

	End Sub

	Private Sub CMBPercentualeLunghezzaFondazione_SelectedIndexChanged(ByVal a As System.Object, ByVal b As System.EventArgs) Handles CmbFoundationPercent.SelectedIndexChanged
		' Picking a percent runs the same steps as pressing OK.
		PushOk_Click(Nothing, b)
	End Sub

	Private Sub Push3D_Click(ByVal a As System.Object, ByVal b As System.EventArgs) Handles Btn3D.Click
		' Shows the drawing in isometric view.
		My.Forms.DrawingForm.Engine.View3D(DrawingHelper.ViewCommand.Isometric)
	End Sub

	Private Sub ChKBulbiTensione_CheckedChanged(ByVal a As System.Object, ByVal b As System.EventArgs) Handles ChkBulbVoltage.CheckedChanged

	End Sub

	Private Sub Push2D_Click(ByVal a As System.Object, ByVal b As System.EventArgs) Handles Btn2D.Click
		' Switches to top view, then zooms to fit the whole drawing.
		My.Forms.DrawingForm.Engine.View3D(DrawingHelper.ViewCommand.Top)
		My.Forms.DrawingForm.Engine.View3D(DrawingHelper.ViewCommand.ZoomExtents)
	End Sub
End Class
