' Edits two parallel records, FoundationAnalysis.buf(1) and buf(2), each through a row of seven
' numeric text boxes, a name box and two color buttons. LoadDati fills the controls from the
' records. It divides stored values by the current user unit's factors, so it must run after
' ProjectState.UserUnit is set and before the panel is edited. The apply handler reverses this: it
' multiplies typed values by the same factors, writes both records, and asks DrawingForm to
' repaint. The color buttons share one dialog instance.
Partial Friend Class ColorPairSettingsPanel

    ''' <summary>
    ''' One dialog is reused by all four color buttons, so a new pick starts from whatever color the
    ''' clicked button already has.
    ''' </summary>
    Private cColori As System.Windows.Forms.ColorDialog = New System.Windows.Forms.ColorDialog

    ''' <summary>
    ''' Writes both records in full from the current control contents. The text boxes are read only
    ''' here, so nothing reaches the records until this runs.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ApplyButton.Click
        ' The flag is raised on every apply, before any record is written.
        ProjectState.IsSeismic = True
        With FoundationAnalysis.buf(1)
            .Label = Trim(PrimaryNameBox.Text)
            ' Typed values are in the user's unit and are multiplied into stored units. For
            ' example, with a LengthFactor of 100, typing 2.5 stores 250. LoadDati divides by the
            ' same factor, so 250 shows as 2.5 again.
            .Breadth = AppUtilities.ValR(PrimaryValueBox1.Text) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
            .Height = AppUtilities.ValR(PrimaryValueBox2.Text) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
            .LayerThickness = AppUtilities.ValR(PrimaryValueBox3.Text) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
            .LayerDepth = AppUtilities.ValR(PrimaryValueBox4.Text) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
            ' Only the fifth box is scaled by ForceFactor. Boxes 1–4, 6 and 7 all use
            ' LengthFactor, and LoadDati mirrors this.
            .Load = AppUtilities.ValR(PrimaryValueBox5.Text) * ProjectState.UnitConversions(ProjectState.UserUnit).ForceFactor
            .Weight = AppUtilities.ValR(PrimaryValueBox6.Text) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
            .Unit = AppUtilities.ValR(PrimaryValueBox7.Text) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
            ' Button colors are stored as packed ARGB integers in ElementCount and LayerIndex.
            ' LoadDati turns them back with Color.FromArgb.
            .ElementCount = PrimaryFirstColorButton.BackColor.ToArgb
            .LayerIndex = PrimarySecondColorButton.BackColor.ToArgb
        End With
        With FoundationAnalysis.buf(2)
            .Label = Trim(SecondaryNameBox.Text)
            .Breadth = AppUtilities.ValR(SecondaryValueBox1.Text) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
            .Height = AppUtilities.ValR(SecondaryValueBox2.Text) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
            .LayerThickness = AppUtilities.ValR(SecondaryValueBox3.Text) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
            .LayerDepth = AppUtilities.ValR(SecondaryValueBox4.Text) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
            .Load = AppUtilities.ValR(SecondaryValueBox5.Text) * ProjectState.UnitConversions(ProjectState.UserUnit).ForceFactor
            .Weight = AppUtilities.ValR(SecondaryValueBox6.Text) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
            .Unit = AppUtilities.ValR(SecondaryValueBox7.Text) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
            .ElementCount = SecondaryFirstColorButton.BackColor.ToArgb
            .LayerIndex = SecondarySecondColorButton.BackColor.ToArgb
        End With
        ' Repaints the drawing so it shows the values just written.
        My.Forms.DrawingForm.Canvas_Paint_Refresh()
    End Sub

    Public Sub LoadDati()
        ' Every readout except number 5 takes the length-unit caption. The order inside the array
        ' does not matter because each label gets the same text.
        Dim vl As Label() = {PrimaryReadout1, PrimaryReadout3, PrimaryReadout2, PrimaryReadout4, PrimaryReadout6, PrimaryReadout7, SecondaryReadout1, SecondaryReadout2, SecondaryReadout3, SecondaryReadout4, SecondaryReadout6, SecondaryReadout7}
        For Each l As Label In vl
            l.Text = StringTable.GetString(78532) & ProjectState.UnitConversions(ProjectState.UserUnit).LengthUnit & StringTable.GetString(78579)
        Next
        ' The fifth readouts label the force box, matching the ForceFactor scaling used for Load.
        PrimaryReadout5.Text = ProjectState.ParentesiQ(ProjectState.UnitConversions(ProjectState.UserUnit).ForceUnit)
        SecondaryReadout5.Text = PrimaryReadout5.Text

        With FoundationAnalysis.buf(1)
            PrimaryNameBox.Text = (CType(.Label, String))
            ' Divides to turn stored units back into the user's unit. A LengthFactor of zero would
            ' give infinity or NaN text here.
            PrimaryValueBox1.Text = CType(.Breadth / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor, String)
            PrimaryValueBox2.Text = CType(.Height / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor, String)

            PrimaryValueBox3.Text = CType(.LayerThickness / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor, String)
            PrimaryValueBox4.Text = CType(.LayerDepth / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor, String)
            PrimaryValueBox5.Text = CType(.Load / ProjectState.UnitConversions(ProjectState.UserUnit).ForceFactor, String)
            PrimaryValueBox6.Text = CType(.Weight / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor, String)
            PrimaryValueBox7.Text = CType(.Unit / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor, String)
            PrimaryFirstColorButton.BackColor = Color.FromArgb(.ElementCount)
            PrimarySecondColorButton.BackColor = Color.FromArgb(.LayerIndex)
        End With
        With FoundationAnalysis.buf(2)
            SecondaryNameBox.Text = (CType(.Label, String))
            SecondaryValueBox1.Text = CType(.Breadth / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor, String)
            SecondaryValueBox2.Text = CType(.Height / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor, String)
            SecondaryValueBox3.Text = CType(.LayerThickness / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor, String)
            SecondaryValueBox4.Text = CType(.LayerDepth / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor, String)
            SecondaryValueBox5.Text = CType(.Load / ProjectState.UnitConversions(ProjectState.UserUnit).ForceFactor, String)
            SecondaryValueBox6.Text = CType(.Weight / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor, String)
            SecondaryValueBox7.Text = CType(.Unit / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor, String)
            SecondaryFirstColorButton.BackColor = Color.FromArgb(.ElementCount)
            SecondarySecondColorButton.BackColor = Color.FromArgb(.LayerIndex)
        End With
    End Sub

    ''' <summary>
    ''' One handler serves all four color buttons. The sender is passed on as the Button to recolor.
    ''' </summary>
    Private Sub cColor1_1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SecondarySecondColorButton.Click, SecondaryFirstColorButton.Click, PrimaryFirstColorButton.Click, PrimarySecondColorButton.Click
        Colori(eventSender)
    End Sub
    Public Sub Colori(ByVal Obj As Button)
        With cColori
            ' The dialog opens on the button's current color. Its result is not checked, and the
            ' button takes whatever Color the dialog holds when it closes.
            .Color = Obj.BackColor
            .ShowDialog()
            Obj.BackColor = cColori.Color
        End With
    End Sub

    Private Sub USC_SOVRACCARICHI_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub
End Class
