' Dialog that edits extra compressibility and descriptive data for one layer of one stratigraphy
' profile in SoilData. The caller sets SelectedProfile and SelectedLayer first. Load then fills
' the combos and, for a valid layer index, CaricaDati copies the layer's fields into the text
' boxes. OK writes the boxes back to the same layer, packing the nine descriptive values into the
' layer's Description string. The Ctrl+C context menu copies the previous layer over the current
' one and reloads the boxes.
Partial Friend Class StratigraphyAdditionalForm

	Private layerIndex As Short
	Private profileIndex As Short

	''' <summary>
	''' Four slots (0 to 3), of which Load fills 0 to 2, one note per author choice in cmbAutore.
	''' </summary>
	Private authorNotes(3) As String

	Private Sub CmbAutore_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAutore.SelectedIndexChanged
		lblAuthorNote.Text = authorNotes(cmbAutore.SelectedIndex)
	End Sub

	Private Sub cmbcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
		Me.Close()
	End Sub

	Private Sub cmbrif_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbRif.SelectedIndexChanged

		' Only index 1 enables the labels of the two ratio fields (txtRef3 and txtRef4) that
		' compressibility mode 2 uses.
		Select Case cmbRif.SelectedIndex
			Case 0
				lblRef4.Enabled = False
				lblRef3.Enabled = False
			Case 1
				lblRef4.Enabled = True
				lblRef3.Enabled = True
		End Select

	End Sub

	Private Sub cmdok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
		' Any runtime error makes execution carry on at the next statement rather than stop the
		' save.
		On Error Resume Next

		Dim message, value7, value3 As String

		With SoilData.Stratigraphies(profileIndex).Layers(layerIndex)

			.CreepCoefficient = Valr(txtRef1.Text)
			.ConsolidationCoefficient = Valr(txtRef2.Text)
			.RecompressionRatio = Valr(txtRef3.Text)
			.CompressionRatio = Valr(txtRef4.Text)


			' Combo index 0 or 1 maps to mode 1 or 2. With no selection (-1) the mode would be 0,
			' which the next line turns into 1.
			.CompressibilityMode = cmbRif.SelectedIndex + 1
			If (.CompressibilityMode <> 1) And (.CompressibilityMode <> 2) Then .CompressibilityMode = 1
			' Returns with the form still open. The four coefficients and the mode written above
			' are already stored on the layer.
			If .CompressibilityMode = 2 And .RecompressionRatio = 0 And .CompressionRatio = 0 Then
				MessageBox.Show(HelpModule.LookupTranslation(669, ""), StringTable.erp(50286), MessageBoxButtons.OK, MessageBoxIcon.Information)
				Exit Sub
			End If

			' Values 3 and 7 are stored multiplied by PressureFactor and shown divided by it, so with PressureFactor 10
			' a typed 2 is saved as 20 and shows as 2 again.
			value3 = Valr(txtValue3.Text) * ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor
			value7 = Valr(txtValue7.Text) * ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor
			' The nine fields are stored in a fixed order with the author index last. CaricaDati
			' reads them back by position 0 to 8.
			.Description = txtValue0.Text & StringTable.erp(50415) & txtValue1.Text & StringTable.erp(50415) & txtValue2.Text & StringTable.erp(50415) & value3 & StringTable.erp(50415) & txtValue4.Text & StringTable.erp(50415) & txtValue5.Text & StringTable.erp(50415) & txtValue6.Text & StringTable.erp(50415) & value7 & StringTable.erp(50415) & cmbAutore.SelectedIndex

			Select Case cmbAutore.SelectedIndex
				Case 0
					' Shows an information message only when both the sixth field and the scaled
					' seventh value are positive. It is for author 0 only, and saving still goes
					' ahead.
					If Valr(txtValue6.Text) > 0 And Valr(value7) > 0 Then
						message = StringTable.erp(49952) & HelpModule.LookupTranslation(1098, StringTable.erp(49281))
						MessageBox.Show(message, StringTable.erp(50286), MessageBoxButtons.OK, MessageBoxIcon.Information)
					End If

				Case 1
				Case 2
			End Select

		End With


		Me.Close()

	End Sub

	Private Sub FRM_STRATIGRAFIA_ADDIZIONALI_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

		WindowCommands.SyncWindowIcon(Me)
		HelpModule.Translate_TranslateForm(Me)


		Dim menu As ContextMenuStrip = New ContextMenuStrip
		Dim item As ToolStripMenuItem
		item = New ToolStripMenuItem(HelpModule.LookupTranslation(678, StringTable.erp(49436)))
		item.Tag = 678
		item.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
		menu.Items.Add(item)
		AddHandler item.Click, AddressOf mnucopia_Click

		grpSoilData.ContextMenuStrip = menu

		authorNotes(0) = StringTable.erp(49459) & HelpModule.LookupTranslation(1093, StringTable.erp(49614)) & StringTable.erp(49555)
		authorNotes(1) = StringTable.erp(49542) & HelpModule.LookupTranslation(1094, StringTable.erp(52824)) & StringTable.erp(52995)
		authorNotes(2) = StringTable.erp(53001) & HelpModule.LookupTranslation(1095, StringTable.erp(53028)) & StringTable.erp(53212)

		With cmbAutore
			.Items.Clear()
			.Items.Add(StringTable.erp(53222))
			.Items.Add(StringTable.erp(51902))
			.Items.Add(StringTable.erp(51880))
		End With

		lblUnit3.Text = ProjectState.UnitConversions(ProjectState.UserUnit).PressureUnit
		lblUnit7.Text = ProjectState.UnitConversions(ProjectState.UserUnit).PressureUnit

		With cmbRif
			.Items.Clear()
			.Items.Add(HelpModule.LookupTranslation(602, StringTable.erp(52090)))
			.Items.Add(HelpModule.LookupTranslation(603, StringTable.erp(51989)))
		End With

		' Index 0, or one past FoundationAnalysis.LayerCount, leaves the boxes empty instead of
		' reading a layer.
		If layerIndex = 0 Or layerIndex > FoundationAnalysis.LayerCount Then Exit Sub

		CaricaDati()

	End Sub

	Sub CaricaDati()

		Dim parts() As String
		With SoilData.Stratigraphies(profileIndex).Layers(layerIndex)
			txtRef1.Text = .CreepCoefficient
			txtRef2.Text = .ConsolidationCoefficient
			txtRef3.Text = .RecompressionRatio
			txtRef4.Text = .CompressionRatio

			If .CompressibilityMode = 1 Then
				cmbRif.SelectedIndex = 0
			ElseIf .CompressibilityMode = 2 Then
				cmbRif.SelectedIndex = 1
			Else
				cmbRif.SelectedIndex = 0
			End If

			parts = Split(.Description, StringTable.erp(52016))
			' Fewer than nine fields are padded to nine, so the reads below up to index 8 find an
			' element.
			If UBound(parts) < 8 Then ReDim Preserve parts(8)

			' After the padding above the array always has at least nine elements, so every field
			' is assigned.
			If UBound(parts) >= 5 Then
				txtValue0.Text = parts(0)
				txtValue1.Text = parts(1)
				txtValue2.Text = parts(2)
				txtValue3.Text = Valr(parts(3)) / ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor
				txtValue4.Text = parts(4)
				txtValue5.Text = parts(5)
				' An empty or zero sixth field falls back to the layer's SptBlows value.
				parts(6) = IIf(Valr(parts(6)) = 0, SoilData.Stratigraphies(profileIndex).Layers(layerIndex).SptBlows, parts(6))
				txtValue6.Text = parts(6)
				txtValue7.Text = Valr(parts(7)) / ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor
				' An empty padded element gives Val 0, so author 0 is selected.
				cmbAutore.SelectedIndex = Val(parts(8))
			End If

		End With
	End Sub

	''' <summary>
	''' Both indexes must be set before the form loads, because Load and the OK handler read them.
	''' The Integer value is narrowed to Short.
	''' </summary>
	Public WriteOnly Property SelectedLayer() As Integer
		Set(ByVal value As Integer)
			layerIndex = value
		End Set
	End Property

	Public WriteOnly Property SelectedProfile() As Short
		Set(ByVal value As Short)
			profileIndex = value
		End Set
	End Property

	''' <summary>
	''' Val reads the leading number after the replacement, so text without one gives 0.
	''' </summary>
	Private Function Valr(ByRef text As Object) As Single
		Valr = Val(Replace(text, StringTable.erp(52015), StringTable.erp(52177), 1, -1, CompareMethod.Binary))
	End Function

	Public Sub mnucopia_Click()
		On Error Resume Next
		' Layer 0 has no earlier layer to copy from.
		If layerIndex <= 0 Then Exit Sub

		' Overwrites the whole current layer with the previous one, then refreshes the boxes from
		' it.
		SoilData.Stratigraphies(profileIndex).Layers(layerIndex) = SoilData.Stratigraphies(profileIndex).Layers(layerIndex - 1)
		Call CaricaDati()

	End Sub
End Class
