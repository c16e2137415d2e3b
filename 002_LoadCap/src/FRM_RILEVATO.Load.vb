' Loads the embankment input form from CurrentSurvey, FoundationAnalysis.Project and SoilData, and
' handles its events. Each stored value is divided by the matching factor of the unit set selected
' by ProjectState.UserUnit before it is shown. The result link calls Salvadati, then counts piles
' with NrPaliX and NrPaliZ, gets an influence radius and a drawdown from the PileCalculator
' functions, and writes the drawdown into its own text. The other handlers keep enabled and
' visible states in step with the pile check box, the water-depth box and the selected input tab.
Partial Public Class FRM_RILEVATO
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the icon sync and the form-wide translation first, so the explicit Text assignments
    ''' below come later and are the values the controls end up showing.
    ''' </summary>
    Private Sub FRM_RILEVATI_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        WindowCommands.SyncWindowIcon(Me)

        HelpModule.Translate_TranslateForm(Me)

        ' Sets the starting caption of the result link; LinkLabel1_LinkClicked later replaces it
        ' with the caption plus the computed drawdown.
        ResultLink.Text = HelpModule.LookupTranslation(1179, StringTable.erp(42132))
        ' Every unit label reads the UnitConversions entry picked by ProjectState.UserUnit, the
        ' same entry whose factors divide the values further down.
        Me.Lbl_Um_Coesione.Text = ProjectState.UnitConversions(ProjectState.UserUnit).PressureUnit
        Me.Lbl_Um_PesoSpec.Text = ProjectState.UnitConversions(ProjectState.UserUnit).UnitWeightUnit
        Me.Lbl_Um_E_Mpa.Text = ProjectState.UnitConversions(ProjectState.UserUnit).Label5
        Me.Lbl_Um_Qlim.Text = ProjectState.UnitConversions(ProjectState.UserUnit).ForceUnit
        Dim r As String
        ' One length-unit string is shared by all fourteen length labels, Lbl_Um_Lun and
        ' Lbl_Um_Lun1 through Lbl_Um_Lun13.
        r = ProjectState.UnitConversions(ProjectState.UserUnit).LengthUnit.ToString
        Me.Lbl_Um_Lun.Text = r
        Me.Lbl_Um_Lun1.Text = r
        Me.Lbl_Um_Lun2.Text = r
        Me.Lbl_Um_Lun3.Text = r
        Me.Lbl_Um_Lun4.Text = r
        Me.Lbl_Um_Lun5.Text = r
        Me.Lbl_Um_Lun6.Text = r
        Me.Lbl_Um_Lun7.Text = r
        Me.Lbl_Um_Lun8.Text = r
        Me.Lbl_Um_Lun9.Text = r
        Me.Lbl_Um_Lun10.Text = r
        Me.Lbl_Um_Lun11.Text = r
        Me.Lbl_Um_Lun12.Text = r
        Me.Lbl_Um_Lun13.Text = r

        ' The two items are added in PileKind order (Standard = 0, Alternate = 1), because
        ' .Piles.Kind is later used directly as SelectedIndex.
        With OptionsComboBox
            .Items.Clear()
            .Items.Add(HelpModule.LookupTranslation(1191, StringTable.erp(42168)))
            .Items.Add(HelpModule.LookupTranslation(1192, StringTable.erp(42145)))
        End With

        ' Sets the shared seismic flag to True every time this form loads.
        ProjectState.IsSeismic = True
        ColoreFondazPicture.BackColor = Color.FromArgb(FoundationAnalysis.Project.FoundationColor)

        ' Stored lengths are divided by LengthFactor for display. For example, a stored 2.5 with a
        ' factor of 0.01 is shown as 250, formatted by FormatDouble.
        Me.TbLunghezza.Text = FormatDouble(FoundationAnalysis.Project.l / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor)
        Me.Text_Base_Superiore.Text = FormatDouble(CurrentSurvey.BaseUpper / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor)
        Me.Text_Base_Inferiore.Text = FormatDouble(FoundationAnalysis.Project.B / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor)
        Me.Text_Altezza.Text = FormatDouble(FoundationAnalysis.Project.UpperHeight / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor)
        Me.Text1_13.Text = FormatDouble(FoundationAnalysis.SlopeGeometry.SlopeLengthRight / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor)
        Me.Text1_14.Text = FormatDouble(FoundationAnalysis.SlopeGeometry.SlopeLengthLeft / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor)

        ' Changing this text raises TxtFalda_TextChanged, which enables ResultLink only when the
        ' water depth is positive.
        Me.TxtFalda.Text = FormatDouble(SoilData.FoundationLayer.WaterDepth / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor)

        With CurrentSurvey
            Me.TbDescrizione.Text = .Description
            ' The friction angle, pile positions and load limit are written with CStr or ToString,
            ' so they use the current culture. The pile positions are also shown without the LengthFactor
            ' division used for the other lengths.
            Me.TbAngAttr.Text = CStr(.FrictionAngle)
            ' Each quantity is divided by its own factor: cohesion by PressureFactor, unit weight
            ' by UnitWeightFactor, elasticity by Factor5 and the single-pile load limit by
            ' ForceFactor.
            Me.TbCoesione.Text = FormatDouble(.Cohesion / ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor)
            Me.Text_Base_Superiore.Text = FormatDouble(.BaseUpper / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor)

            OptionCheckBox.Checked = .IsChecked
            ' PALI
            PolesActiveCheckBox.Checked = .Piles.IsActive
            ' Set here as well as in the handler, because assigning Checked raises CheckedChanged
            ' only when the value actually changes.
            SecondGroupBox.Enabled = PolesActiveCheckBox.Checked
            Me.Tb_PesoSpecifico.Text = FormatDouble(.SpecificWeight / ProjectState.UnitConversions(ProjectState.UserUnit).UnitWeightFactor)
            Me.Tb_Diametro.Text = FormatDouble(.Piles.Diameter / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor)
            Me.Tb_Lunghezza.Text = FormatDouble(.Piles.Length / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor)
            Me.Tb_IX.Text = FormatDouble(.Piles.SpacingX / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor)
            Me.Tb_Iz.Text = FormatDouble(.Piles.SpacingZ / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor)
            ' The PileKind value converts to its integer, which is used as the combo box index.
            OptionsComboBox.SelectedIndex = .Piles.Kind
            ' Flow and permeability are shown without any unit factor.
            Me.Tb_Portata.Text = FormatDouble(.Hydraulics.Flow)
            Me.Tb_permeabilita.Text = FormatDouble(.Hydraulics.Permeability)
            ClickablePicture.BackColor = Color.FromArgb(.Piles.Colour)
            Me.Tb_PosizionePrimo_PaloX.Text = .Piles.FirstPositionX.ToString
            Me.Tb_PosizioneUltimo_PaloX.Text = .Piles.LastPositionX.ToString
            Me.Tb_PosizionePrimo_PaloZ.Text = .Piles.FirstPositionZ.ToString
            Me.Tb_PosizioneUltimo_PaloZ.Text = .Piles.LastPositionZ.ToString
            Me.TbElasticita.Text = FormatDouble(.Piles.Elasticity / ProjectState.UnitConversions(ProjectState.UserUnit).Factor5)
            Me.TbCaricoLimiteSingoloPalo.Text = CStr(.Piles.LoadLimit / ProjectState.UnitConversions(ProjectState.UserUnit).ForceFactor)

            ' A freeform embankment opens on the vertex tab. When the index changes,
            ' TB_InsRilevato_SelectedIndexChanged runs and updates Frame3 and ResultLabel.
            If CurrentSurvey.IsFreeform Then
                InputTabs.SelectedIndex = 1
            Else
                InputTabs.SelectedIndex = 0
            End If
            ' Any exception while filling the vertex boxes is ignored, so those boxes keep their
            ' designer text.
            Try
                ' A length of at least 5 guarantees that index 4 exists. Only vertices 1 to 4 are
                ' shown; index 0 is not used.
                If CurrentSurvey.Vertices IsNot Nothing AndAlso CurrentSurvey.Vertices.Length >= 5 Then
                    TB_CoordV1x.Text = FormatDouble(CurrentSurvey.Vertices(1).X / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor)
                    TB_CoordV1y.Text = FormatDouble(CurrentSurvey.Vertices(1).Y / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor)
                    TB_CoordV2x.Text = FormatDouble(CurrentSurvey.Vertices(2).X / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor)
                    TB_CoordV2y.Text = FormatDouble(CurrentSurvey.Vertices(2).Y / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor)
                    TB_CoordV3x.Text = FormatDouble(CurrentSurvey.Vertices(3).X / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor)
                    TB_CoordV3y.Text = FormatDouble(CurrentSurvey.Vertices(3).Y / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor)
                    TB_CoordV4x.Text = FormatDouble(CurrentSurvey.Vertices(4).X / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor)
                    TB_CoordV4y.Text = FormatDouble(CurrentSurvey.Vertices(4).Y / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor)
                End If
            Catch ex As Exception
            End Try
        End With

    End Sub

    Private Function FormatDouble(valore As Double) As String
        ' Formats with the invariant culture, so the decimal separator does not depend on the
        ' user's regional settings.
        Return valore.ToString(StringTable.erp(42331), Globalization.CultureInfo.InvariantCulture)
    End Function

    Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ClickablePicture.Click
        ' Using disposes the dialog when the block ends, whatever the dialog result.
        Using objColorDialog As New ColorDialog
            ' The dialog opens on the colour stored in CurrentSurvey.Piles.Colour, not on the
            ' picture's current BackColor.
            objColorDialog.Color = Color.FromArgb(CurrentSurvey.Piles.Colour)
            ' On cancel the picture keeps its colour. CurrentSurvey is not changed here.
            If objColorDialog.ShowDialog() = DialogResult.OK Then Me.ClickablePicture.BackColor = objColorDialog.Color
        End Using
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles ResultLink.LinkClicked
        ' Salvadati runs before any CurrentSurvey value is read below.
        Salvadati()
        Dim nPaliTot As Integer
        ' NrPaliX and NrPaliZ return Single. Their product is rounded to the nearest Integer, so
        ' 2.5 × 3 = 7.5 gives 8.
        nPaliTot = NrPaliX() * NrPaliZ()

        ' With no piles the link text keeps its previous value.
        If nPaliTot <= 0 Then Exit Sub

        ' BtR in metri (palificata equivalente)
        Dim BtR As Double = Math.Sqrt(nPaliTot) * CurrentSurvey.Piles.Diameter / 2

        ' The radius is 0 when either spacing is not positive. Log(0 / BtR) then gives negative
        ' infinity, and the check below stops the method.
        Dim RadiusOfInfluence     As Single = FaldaCalcolaRaggioInfluenza(FoundationAnalysis.Project.B, FoundationAnalysis.Project.l, CurrentSurvey.Piles.SpacingX, CurrentSurvey.Piles.SpacingZ, CurrentSurvey.Piles.Diameter)
        Dim AbbassamentoPZ        As Single = FaldaCalcolaAbbassamento(CurrentSurvey.Hydraulics.Flow, CurrentSurvey.Hydraulics.Permeability, CurrentSurvey.Piles.Length, RadiusOfInfluence, BtR)
        ' A drawdown that is not positive leaves the link text unchanged.
        If AbbassamentoPZ <= 0 Then Exit Sub
        ' The result is appended after the translated caption, formatted by the StringTable format
        ' string.
        Me.ResultLink.Text = HelpModule.LookupTranslation(1179, "") & StringTable.erp(42304) & Format(AbbassamentoPZ, StringTable.erp(42315)) & StringTable.erp(42419)
    End Sub

    Private Sub Chk_PaliAttivi_CheckedChanged(sender As Object, e As EventArgs) Handles PolesActiveCheckBox.CheckedChanged
        SecondGroupBox.Enabled = PolesActiveCheckBox.Checked
    End Sub

    Private Sub TxtFalda_TextChanged(sender As Object, e As EventArgs) Handles TxtFalda.TextChanged
        ' The result link is enabled only while the parsed water depth is greater than zero.
        ResultLink.Enabled = AppUtilities.ValR(Me.TxtFalda.Text) > 0
    End Sub

    Private Sub TB_InsRilevato_SelectedIndexChanged(sender As Object, e As EventArgs) Handles InputTabs.SelectedIndexChanged
        ' The vertex tab (index 1) disables Frame3 and shows ResultLabel, which is cleared on
        ' every tab change.
        Frame3.Enabled = Not (InputTabs.SelectedIndex = 1)
        ResultLabel.Visible = InputTabs.SelectedIndex = 1
        ResultLabel.Text = ""
    End Sub

End Class
