' Gathers the inputs for a surveyed embankment section: trapezoid or four-vertex geometry, unit
' weight, flow, strength values and a pile grid. It writes them into the shared
' PileCalculator.CurrentSurvey, FoundationAnalysis and SoilData state. Salvadati does the writing
' and scales lengths, pressures, forces and unit weights by the factors for ProjectState.UserUnit.
' It returns the label texts of the fields that fail its checks. cmdApplica_Click runs it, reports
' those texts, shows the self-weight from PileCalculator.RilevatoPesoProprio and then calls the
' main MDI form's foundation-system step. cmdOk_Click only stores and closes, and Salvadati_old
' stores the same fields as typed, with no unit factors.
Partial Public Class FRM_RILEVATO
    Inherits System.Windows.Forms.Form

    Friend WithEvents ResultLink As LinkLabel
    Public WithEvents Label7 As Label
    ''' <summary>
    ''' Salvadati reads SelectedIndex here. Index 1 switches the section to freeform vertex input,
    ''' and any other index keeps the trapezoid fields from Text_Base_Inferiore, Text_Base_Superiore
    ''' and Text_Altezza.
    ''' </summary>
    Friend WithEvents InputTabs As TabControl
    Friend WithEvents FirstTab As TabPage
    Friend WithEvents SecondTab As TabPage
    Public WithEvents TB_CoordV4y As TextBox
    Public WithEvents Lbl_Um_Lun13 As Label
    Public WithEvents Label24 As Label
    Public WithEvents Label4 As Label
    Public WithEvents Lbl_Um_Lun10 As Label
    Public WithEvents TB_CoordV3y As TextBox
    Public WithEvents TB_CoordV2y As TextBox
    Public WithEvents Lbl_Um_Lun11 As Label
    Public WithEvents Label11 As Label
    ''' <summary>
    ''' The TB_CoordV* boxes feed Vertices(1) to Vertices(4), and the array is addressed from 1.
    ''' Vertices 1 and 4 set the freeform base length.
    ''' </summary>
    Public WithEvents TB_CoordV1y As TextBox
    Public WithEvents Lbl_Um_Lun12 As Label
    Public WithEvents Label15 As Label
    Friend WithEvents SketchPicture As PictureBox
    Public WithEvents TB_CoordV4x As TextBox
    Public WithEvents TB_CoordV3x As TextBox
    Public WithEvents TB_CoordV2x As TextBox
    Public WithEvents TB_CoordV1x As TextBox
    ''' <summary>
    ''' Shown only after an Apply, where it holds the formatted self-weight line.
    ''' </summary>
    Friend WithEvents ResultLabel As Label
    Public WithEvents Label2 As Label
    Public WithEvents Lbl_Um_Lun As Label
    ''' <summary>
    ''' Stored into FoundationAnalysis.Project.l, scaled by the length factor.
    ''' </summary>
    Public WithEvents TbLunghezza As TextBox

    Private Sub cmdApplica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdApplica.Click
        Dim mess As List(Of String) = Salvadati()
        ' Failed checks do not stop the Apply. The messages are shown as one information box, and
        ' the self-weight display and the MDI apply step still run.
        If mess IsNot Nothing AndAlso mess.Count > 0 Then
            Dim messa As String = ""
            Dim cont As Integer = 1

            For Each m In mess
                ' Each entry is prefixed with a line break, so the text starts with a blank line.
                ' For example, entries "A" and "B" give vbCrLf & "A  " & vbCrLf & "B  ".
                messa = messa & vbCrLf & m & "  "
                cont += 1
            Next

            MessageBox.Show(messa, "Attenzione", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If
        ' All five Single locals start at 0. Only area, pp, iX and iZ are handed to
        ' RilevatoPesoProprio.
        Dim area, pp, iX, iY, iZ As Single
        ' This must follow Salvadati so the self-weight is computed from the values just stored.
        ' The section has no Y component, so iY stays 0.
        PileCalculator.RilevatoPesoProprio(area, pp, iX, iZ)
        ' Each caption comes from HelpModule.LookupTranslation with an id and an Italian text.
        ' Each value is formatted with "F2", two decimals in the current culture, and labelled in
        ' newtons.
        Dim st As String = String.Concat(HelpModule.LookupTranslation(1188, "Peso proprio") & ": ", pp.ToString("F2"), " [N] " & "(" & HelpModule.LookupTranslation(1185, "sull'ascissa X") & ": ", iX.ToString("F2"), " [N], " & HelpModule.LookupTranslation(1186, "Ascissa Y") & ": " & iY.ToString("F2"), " [N], " & HelpModule.LookupTranslation(1187, "sull'ascissa Z") & ": ", iZ.ToString("F2"), "  [N])")

        Me.ResultLabel.Visible = True
        ResultLabel.Text = st
        ' This runs after the label update whether or not Salvadati reported problems.
        My.Forms.MDIForm1.Mnu_applica_sistema_fondazione()
    End Sub
    ''' <summary>
    ''' Returns a list that is never Nothing and is empty when every check passes. The same text can
    ''' appear more than once. Before returning it writes every field into shared state, so invalid
    ''' values are stored too.
    ''' </summary>
    Public Function Salvadati() As List(Of String)
        Dim mess As New List(Of String)
        '**calcolo dimensioni dalle quote del poligono
        Try
            ' Lengths are multiplied by the current unit's LengthFactor. For example, 2.5 typed
            ' with a factor of 100 is stored as 250.
            FoundationAnalysis.Project.B = AppUtilities.ValR(Me.Text_Base_Inferiore.Text) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
            FoundationAnalysis.Project.BaseHeight = 0.0#
            FoundationAnalysis.Project.UpperHeight = AppUtilities.ValR(Me.Text_Altezza.Text) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor

            PileCalculator.CurrentSurvey.Vertices(1).X = AppUtilities.ValR(Me.TB_CoordV1x.Text) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
            PileCalculator.CurrentSurvey.Vertices(1).Y = AppUtilities.ValR(Me.TB_CoordV1y.Text) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor

            PileCalculator.CurrentSurvey.Vertices(2).X = AppUtilities.ValR(Me.TB_CoordV2x.Text) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
            PileCalculator.CurrentSurvey.Vertices(2).Y = AppUtilities.ValR(Me.TB_CoordV2y.Text) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor

            PileCalculator.CurrentSurvey.Vertices(3).X = AppUtilities.ValR(Me.TB_CoordV3x.Text) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
            PileCalculator.CurrentSurvey.Vertices(3).Y = AppUtilities.ValR(Me.TB_CoordV3y.Text) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor

            PileCalculator.CurrentSurvey.Vertices(4).X = AppUtilities.ValR(Me.TB_CoordV4x.Text) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
            PileCalculator.CurrentSurvey.Vertices(4).Y = AppUtilities.ValR(Me.TB_CoordV4y.Text) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor

            FoundationAnalysis.Project.l = AppUtilities.ValR(Me.TbLunghezza.Text) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
        Catch ex As Exception
        End Try

        ' D and SlopeAngle are cleared here and D again further down. SlopeAngle is later
        ' overwritten from BaseInclination.
        FoundationAnalysis.Project.D = 0.0#
        FoundationAnalysis.SlopeAngle = 0


        ' The freeform flag is saved before the branch so later checks, and
        ' RilevatoInclinazioneBase, see the current mode.
        PileCalculator.CurrentSurvey.IsFreeform = (Me.InputTabs.SelectedIndex = 1)
        If (PileCalculator.CurrentSurvey.IsFreeform = True) Then
            ' In freeform mode the typed base is replaced by the distance from vertex 1 to vertex
            ' 4. For example, V1 at (0,0) and V4 at (3,4) give B = 5.
            FoundationAnalysis.Project.B = Math.Sqrt((PileCalculator.CurrentSurvey.Vertices(4).X - PileCalculator.CurrentSurvey.Vertices(1).X) ^ 2 + (PileCalculator.CurrentSurvey.Vertices(4).Y - PileCalculator.CurrentSurvey.Vertices(1).Y) ^ 2)
            ' This must follow the vertex assignments above, since the inclination is derived from
            ' the survey just stored. The value is treated as radians when it is converted to
            ' degrees further down.
            PileCalculator.CurrentSurvey.Reserved3 = PileCalculator.RilevatoInclinazioneBase()
            ' A right offset of 0.1 applies only to freeform sections. The trapezoid mode sets it
            ' back to 0.
            FoundationAnalysis.MinOffsetRight = 0.1
        Else
            PileCalculator.CurrentSurvey.Reserved3 = 0
            FoundationAnalysis.MinOffsetRight = 0
        End If
        With PileCalculator.CurrentSurvey
            .BaseUpper = AppUtilities.ValR(Me.Text_Base_Superiore.Text) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
            ' Reserved2 and Reserved1 copy B and UpperHeight after the freeform override, so in
            ' freeform mode Reserved2 is the vertex-1-to-4 distance.
            .Reserved2 = FoundationAnalysis.Project.B
            .Reserved1 = FoundationAnalysis.Project.UpperHeight
            ' Unit weight uses UnitWeightFactor and cohesion uses PressureFactor. Flow and
            ' friction angle are stored as typed.
            .SpecificWeight = AppUtilities.ValR(Me.Tb_PesoSpecifico.Text) * ProjectState.UnitConversions(ProjectState.UserUnit).UnitWeightFactor
            .Hydraulics.Flow = AppUtilities.ValR(Me.Tb_Portata.Text)
            .Description = Me.TbDescrizione.Text
            .FrictionAngle = AppUtilities.ValR(Me.TbAngAttr.Text)
            .Cohesion = AppUtilities.ValR(Me.TbCoesione.Text) * ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor
            .IsChecked = Me.OptionCheckBox.Checked

            With .Piles
                .Diameter = AppUtilities.ValR(Me.Tb_Diametro.Text) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
                .Length = AppUtilities.ValR(Me.Tb_Lunghezza.Text) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
                .SpacingX = AppUtilities.ValR(Me.Tb_IX.Text) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
                .SpacingZ = AppUtilities.ValR(Me.Tb_Iz.Text) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
                .Kind = Me.OptionsComboBox.SelectedIndex
                ' Written through the full path because the inner With targets Piles, and
                ' permeability belongs to the survey's Hydraulics.
                PileCalculator.CurrentSurvey.Hydraulics.Permeability = AppUtilities.ValR(Me.Tb_permeabilita.Text)
                .IsActive = Me.PolesActiveCheckBox.Checked
                ' The first and last pile positions in X and Z are stored as typed, with no length
                ' factor, unlike diameter, length and spacing.
                .FirstPositionX = AppUtilities.ValR(Me.Tb_PosizionePrimo_PaloX.Text)
                .LastPositionX = AppUtilities.ValR(Me.Tb_PosizioneUltimo_PaloX.Text)


                .FirstPositionZ = AppUtilities.ValR(Me.Tb_PosizionePrimo_PaloZ.Text)
                .LastPositionZ = AppUtilities.ValR(Me.Tb_PosizioneUltimo_PaloZ.Text)


                ' The colour is kept as a packed ARGB integer taken from the picture's current
                ' background.
                .Colour = Me.ClickablePicture.BackColor.ToArgb()
                ' Elasticity is scaled by PressureFactor and the single-pile load limit by
                ' ForceFactor.
                .Elasticity = AppUtilities.ValR(Me.TbElasticita.Text) * ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor
                .LoadLimit = AppUtilities.ValR(Me.TbCaricoLimiteSingoloPalo.Text) * ProjectState.UnitConversions(ProjectState.UserUnit).ForceFactor
            End With
        End With

        ' The trapezoid checks apply only outside freeform mode, because in freeform mode B comes
        ' from the vertices.
        If PileCalculator.CurrentSurvey.IsFreeform = False Then

            ' For example, B = 6 and BaseUpper = 7 add the upper-base label.
            If PileCalculator.CurrentSurvey.BaseUpper > FoundationAnalysis.Project.B Then
                mess.Add(Me.LblBaseSuperiore.Text)
            End If
            If PileCalculator.CurrentSurvey.Reserved1 <= 0 Then

                mess.Add(Me.LblBaseSuperiore.Text)
            End If

        End If
        If PileCalculator.CurrentSurvey.SpecificWeight <= 0 Then
            mess.Add(Me.LblPesoSpecifico.Text)
        End If
        ' Pile checks run only when piles are active. They require first ≤ last position on each
        ' axis and positive spacing, diameter and length.
        If PileCalculator.CurrentSurvey.Piles.IsActive = True Then
            If PileCalculator.CurrentSurvey.Piles.FirstPositionX > PileCalculator.CurrentSurvey.Piles.LastPositionX Then
                mess.Add(Me.LbLPosX.Text)

            End If

            If PileCalculator.CurrentSurvey.Piles.FirstPositionZ > PileCalculator.CurrentSurvey.Piles.LastPositionZ Then
                mess.Add(Me.LbLPosZ.Text)
            End If

            If PileCalculator.CurrentSurvey.Piles.SpacingX <= 0 Then

                ' Both spacing checks add the same label, so that text appears twice when both
                ' spacings are ≤ 0.
                mess.Add(Me.LbLInterasseXZ.Text)
            End If
            If PileCalculator.CurrentSurvey.Piles.SpacingZ <= 0 Then
                mess.Add(Me.LbLInterasseXZ.Text)
            End If

            If PileCalculator.CurrentSurvey.Piles.Diameter <= 0 Then

                mess.Add(Me.LbLdiam.Text)
            End If

            If PileCalculator.CurrentSurvey.Piles.Length <= 0 Then
                mess.Add(Me.LbLlunghezza.Text)
            End If
        End If


        '**SETTAGGIO DEGI ATTRIBUTI
        FoundationAnalysis.Project.FoundationColor = Me.ColoreFondazPicture.BackColor.ToArgb()
        FoundationAnalysis.SlopeGeometry.SlopeLengthRight = AppUtilities.ValR(Me.Text1_13.Text) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
        FoundationAnalysis.SlopeGeometry.SlopeLengthLeft = AppUtilities.ValR(Me.Text1_14.Text) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
        ' Both slope lengths fall back to 4.0 only when neither is positive. If one is positive,
        ' the other is kept even if it is ≤ 0.
        If FoundationAnalysis.SlopeGeometry.SlopeLengthRight <= 0 AndAlso FoundationAnalysis.SlopeGeometry.SlopeLengthLeft <= 0 Then
            FoundationAnalysis.SlopeGeometry.SlopeLengthLeft = 4.0#
            FoundationAnalysis.SlopeGeometry.SlopeLengthRight = 4.0#
        End If
        '**FALDA
        FoundationAnalysis.Project.a0 = 0.0#
        ' The difference between lower and upper base is split evenly. For example, B = 6 and
        ' BaseUpper = 2 give a setback of 2 on each side, and an upper base wider than B gives
        ' negative setbacks.
        FoundationAnalysis.Project.SetbackLeft = ((FoundationAnalysis.Project.B - PileCalculator.CurrentSurvey.BaseUpper) * 0.5)
        FoundationAnalysis.Project.SetbackRight = ((FoundationAnalysis.Project.B - PileCalculator.CurrentSurvey.BaseUpper) * 0.5)

        FoundationAnalysis.Project.D = 0.0#
        ' Converts the stored radians to degrees, so 0.1 rad becomes about 5.73°. SlopeAngle takes
        ' the same value, which replaces the zero set earlier.
        FoundationAnalysis.Project.BaseInclination = PileCalculator.CurrentSurvey.Reserved3 * (180 / Math.PI)
        FoundationAnalysis.SlopeAngle = FoundationAnalysis.Project.BaseInclination
        '**DATI SPINTE
        If SoilData.FoundationLayer.FrictionAngle <= 0.0# Then SoilData.FoundationLayer.FrictionAngle = 20.0#
        FoundationAnalysis.Project.npSpinta = 5
        ' npSpinta ends as 1, because the later assignment wins.
        FoundationAnalysis.Project.npSpinta = 1
        FoundationAnalysis.MinOffsetLeft = 0.0#
        FoundationAnalysis.Project.Opz_Input = 1
        If FoundationAnalysis.Project.Opz_Input = 0 AndAlso FoundationAnalysis.Project.a0 = 0.0# Then
            MessageBox.Show(HelpModule.LookupTranslation(640, "L'elevazione della faglia e' nulla!!, impossibile determinare l'inclinazione di Beta0, pertanto l'inctinazione verra settata a 0!!"), "Attenzione!!", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return mess
        End If
        '**Falda
        FoundationAnalysis.Parameters.BlindingOverhang = 0.0#
        FoundationAnalysis.Parameters.BlindingThickness = 0.0#
        FoundationAnalysis.Parameters.elast = 1
        If FoundationAnalysis.Parameters.BlindingOverhang = 0.0# AndAlso FoundationAnalysis.Parameters.BlindingThickness = 0.0# Then FoundationAnalysis.Parameters.elast = 0
        ' Green is used only while BlindingColor is still 0. Any colour set earlier is kept.
        If FoundationAnalysis.Parameters.BlindingColor = 0 Then FoundationAnalysis.Parameters.BlindingColor = RGB(0, 255, 0)

        ' Water depth uses the length factor, and the four Use flags are then always cleared for
        ' this section type.
        SoilData.FoundationLayer.WaterDepth = AppUtilities.ValR(Me.TxtFalda.Text) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
        FoundationAnalysis.UseGroundwater = False
        FoundationAnalysis.UseSeismicLoad = False
        FoundationAnalysis.UseCohesion = False
        FoundationAnalysis.UseFriction = False
        Return mess

    End Function
    ''' <summary>
    ''' Follows the same order of steps and checks as Salvadati, but every value is stored as typed,
    ''' with no unit factor.
    ''' </summary>
    Public Function Salvadati_old() As List(Of String)
        Dim mess As New List(Of String)
        '**calcolo dimensioni dalle quote del poligono
        Try
            FoundationAnalysis.Project.B = AppUtilities.ValR(Me.Text_Base_Inferiore.Text)
            FoundationAnalysis.Project.BaseHeight = 0.0#
            FoundationAnalysis.Project.UpperHeight = AppUtilities.ValR(Me.Text_Altezza.Text)

            PileCalculator.CurrentSurvey.Vertices(1).X = AppUtilities.ValR(Me.TB_CoordV1x.Text)
            PileCalculator.CurrentSurvey.Vertices(1).Y = AppUtilities.ValR(Me.TB_CoordV1y.Text)

            PileCalculator.CurrentSurvey.Vertices(2).X = AppUtilities.ValR(Me.TB_CoordV2x.Text)
            PileCalculator.CurrentSurvey.Vertices(2).Y = AppUtilities.ValR(Me.TB_CoordV2y.Text)

            PileCalculator.CurrentSurvey.Vertices(3).X = AppUtilities.ValR(Me.TB_CoordV3x.Text)
            PileCalculator.CurrentSurvey.Vertices(3).Y = AppUtilities.ValR(Me.TB_CoordV3y.Text)

            PileCalculator.CurrentSurvey.Vertices(4).X = AppUtilities.ValR(Me.TB_CoordV4x.Text)
            PileCalculator.CurrentSurvey.Vertices(4).Y = AppUtilities.ValR(Me.TB_CoordV4y.Text)

            FoundationAnalysis.Project.l = AppUtilities.ValR(Me.TbLunghezza.Text)
        Catch ex As Exception

        End Try

        FoundationAnalysis.Project.D = 0.0#
        FoundationAnalysis.SlopeAngle = 0


        PileCalculator.CurrentSurvey.IsFreeform = (Me.InputTabs.SelectedIndex = 1)
        If PileCalculator.CurrentSurvey.IsFreeform = True Then
            ' Same vertex-1-to-4 distance as in Salvadati, here on unscaled coordinates.
            FoundationAnalysis.Project.B = Math.Sqrt((PileCalculator.CurrentSurvey.Vertices(4).X - PileCalculator.CurrentSurvey.Vertices(1).X) ^ 2 + (PileCalculator.CurrentSurvey.Vertices(4).Y - PileCalculator.CurrentSurvey.Vertices(1).Y) ^ 2)
            PileCalculator.CurrentSurvey.Reserved3 = PileCalculator.RilevatoInclinazioneBase()
            FoundationAnalysis.MinOffsetRight = 0.1
        Else
            PileCalculator.CurrentSurvey.Reserved3 = 0
            FoundationAnalysis.MinOffsetRight = 0
        End If
        With PileCalculator.CurrentSurvey
            .BaseUpper = AppUtilities.ValR(Me.Text_Base_Superiore.Text)
            .Reserved2 = FoundationAnalysis.Project.B
            .Reserved1 = FoundationAnalysis.Project.UpperHeight
            .SpecificWeight = AppUtilities.ValR(Me.Tb_PesoSpecifico.Text)

            .Hydraulics.Flow = AppUtilities.ValR(Me.Tb_Portata.Text)
            .Description = Me.TbDescrizione.Text
            .FrictionAngle = AppUtilities.ValR(Me.TbAngAttr.Text)
            .Cohesion = AppUtilities.ValR(Me.TbCoesione.Text)
            .IsChecked = Me.OptionCheckBox.Checked


            With .Piles
                .Diameter = AppUtilities.ValR(Me.Tb_Diametro.Text)
                .Length = AppUtilities.ValR(Me.Tb_Lunghezza.Text)
                .SpacingX = AppUtilities.ValR(Me.Tb_IX.Text)
                .SpacingZ = AppUtilities.ValR(Me.Tb_Iz.Text)
                .Kind = Me.OptionsComboBox.SelectedIndex
                PileCalculator.CurrentSurvey.Hydraulics.Permeability = AppUtilities.ValR(Me.Tb_permeabilita.Text)
                .IsActive = Me.PolesActiveCheckBox.Checked
                .FirstPositionX = AppUtilities.ValR(Me.Tb_PosizionePrimo_PaloX.Text)
                .LastPositionX = AppUtilities.ValR(Me.Tb_PosizioneUltimo_PaloX.Text)


                .FirstPositionZ = AppUtilities.ValR(Me.Tb_PosizionePrimo_PaloZ.Text)
                .LastPositionZ = AppUtilities.ValR(Me.Tb_PosizioneUltimo_PaloZ.Text)


                .Colour = Me.ClickablePicture.BackColor.ToArgb()
                .Elasticity = AppUtilities.ValR(Me.TbElasticita.Text)
                .LoadLimit = AppUtilities.ValR(Me.TbCaricoLimiteSingoloPalo.Text)
            End With
        End With
        If PileCalculator.CurrentSurvey.IsFreeform = False Then
            If PileCalculator.CurrentSurvey.BaseUpper > FoundationAnalysis.Project.B Then
                mess.Add(Me.LblBaseSuperiore.Text)
            End If
            If PileCalculator.CurrentSurvey.Reserved1 <= 0 Then
                mess.Add(Me.LblBaseSuperiore.Text)
            End If

        End If
        If PileCalculator.CurrentSurvey.SpecificWeight <= 0 Then
            mess.Add(Me.LblPesoSpecifico.Text)
        End If
        If PileCalculator.CurrentSurvey.Piles.IsActive = True Then
            If PileCalculator.CurrentSurvey.Piles.FirstPositionX > PileCalculator.CurrentSurvey.Piles.LastPositionX Then
                mess.Add(Me.LbLPosX.Text)
            End If

            If PileCalculator.CurrentSurvey.Piles.FirstPositionZ > PileCalculator.CurrentSurvey.Piles.LastPositionZ Then
                mess.Add(Me.LbLPosZ.Text)
            End If

            If PileCalculator.CurrentSurvey.Piles.SpacingX <= 0 Then
                mess.Add(Me.LbLInterasseXZ.Text)
            End If
            If PileCalculator.CurrentSurvey.Piles.SpacingZ <= 0 Then
                mess.Add(Me.LbLInterasseXZ.Text)
            End If

            If PileCalculator.CurrentSurvey.Piles.Diameter <= 0 Then

                mess.Add(Me.LbLdiam.Text)
            End If

            If PileCalculator.CurrentSurvey.Piles.Length <= 0 Then
                mess.Add(Me.LbLlunghezza.Text)
            End If
        End If


        '**SETTAGGIO DEGI ATTRIBUTI
        FoundationAnalysis.Project.FoundationColor = Me.ColoreFondazPicture.BackColor.ToArgb()
        FoundationAnalysis.SlopeGeometry.SlopeLengthRight = AppUtilities.ValR(Me.Text1_13.Text)
        FoundationAnalysis.SlopeGeometry.SlopeLengthLeft = AppUtilities.ValR(Me.Text1_14.Text)
        ' Uses And instead of AndAlso. Both operands are plain comparisons, so the outcome matches
        ' the short-circuit form.
        If FoundationAnalysis.SlopeGeometry.SlopeLengthRight <= 0 And FoundationAnalysis.SlopeGeometry.SlopeLengthLeft <= 0 Then
            FoundationAnalysis.SlopeGeometry.SlopeLengthLeft = 4.0#
            FoundationAnalysis.SlopeGeometry.SlopeLengthRight = 4.0#
        End If
        '**FALDA
        FoundationAnalysis.Project.a0 = 0.0#
        ' Half of the base difference per side, as in Salvadati. For example, B = 8 and BaseUpper
        ' = 4 give 2 each.
        FoundationAnalysis.Project.SetbackLeft = ((FoundationAnalysis.Project.B - PileCalculator.CurrentSurvey.BaseUpper) * 0.5)
        FoundationAnalysis.Project.SetbackRight = ((FoundationAnalysis.Project.B - PileCalculator.CurrentSurvey.BaseUpper) * 0.5)

        FoundationAnalysis.Project.D = 0.0#
        FoundationAnalysis.Project.BaseInclination = PileCalculator.CurrentSurvey.Reserved3 * (180 / Math.PI)
        FoundationAnalysis.SlopeAngle = FoundationAnalysis.Project.BaseInclination
        '**DATI SPINTE
        If SoilData.FoundationLayer.FrictionAngle <= 0.0# Then SoilData.FoundationLayer.FrictionAngle = 20.0#
        FoundationAnalysis.Project.npSpinta = 5
        FoundationAnalysis.Project.npSpinta = 1
        FoundationAnalysis.MinOffsetLeft = 0.0#
        FoundationAnalysis.Project.Opz_Input = 1
        If FoundationAnalysis.Project.Opz_Input = 0 AndAlso FoundationAnalysis.Project.a0 = 0.0# Then
            MessageBox.Show(HelpModule.LookupTranslation(640, "L'elevazione della faglia e' nulla!!, impossibile determinare l'inclinazione di Beta0, pertanto l'inctinazione verra settata a 0!!"), "Attenzione!!", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return mess
        End If
        '**Falda
        FoundationAnalysis.Parameters.BlindingOverhang = 0.0#
        FoundationAnalysis.Parameters.BlindingThickness = 0.0#
        FoundationAnalysis.Parameters.elast = 1
        ' Here too elast ends as 0, because both blinding values were just zeroed.
        If FoundationAnalysis.Parameters.BlindingOverhang = 0.0# And FoundationAnalysis.Parameters.BlindingThickness = 0.0# Then FoundationAnalysis.Parameters.elast = 0
        If FoundationAnalysis.Parameters.BlindingColor = 0 Then FoundationAnalysis.Parameters.BlindingColor = RGB(0, 255, 0)

        SoilData.FoundationLayer.WaterDepth = AppUtilities.ValR(Me.TxtFalda.Text)
        FoundationAnalysis.UseGroundwater = False
        FoundationAnalysis.UseSeismicLoad = False
        FoundationAnalysis.UseCohesion = False
        FoundationAnalysis.UseFriction = False
        Return mess

    End Function
    ''' <summary>
    ''' Closes without storing. Values written by an earlier Apply stay in the shared state.
    ''' </summary>
    Private Sub cmdcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        cmdcancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Stores the values and closes, ignoring the returned message list. Invalid values are
    ''' therefore kept without a warning, and neither the self-weight display nor the MDI apply step
    ''' runs.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Salvadati()
        Me.Close()
    End Sub


    ''' <summary>
    ''' The dialog is preset from the stored FoundationColor, not the picture's BackColor. After an
    ''' unsaved pick, it reopens on the stored colour.
    ''' </summary>
    Private Sub PictColoreFondaz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColoreFondazPicture.Click
        Dim f As New ColorDialog
        f.Color = System.Drawing.Color.FromArgb(FoundationAnalysis.Project.FoundationColor)
        ' On Cancel the picture keeps its current colour. Lay_Cols itself changes only when
        ' Salvadati runs.
        If f.ShowDialog() = DialogResult.OK Then
            ColoreFondazPicture.BackColor = f.Color
        End If
    End Sub


End Class
