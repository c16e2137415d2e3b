' Lets the user edit the font height, font name and colour of three text styles held in
' ProjectState.SoilMaterials: LabelStyle, DimensionStyle and Tertiary. LoadDati fills in missing
' values and copies the styles into the controls, the three colour boxes edit colours through one
' shared dialog, and Apply writes the controls back and repaints the drawing. The font list is
' filled on Load, and the Default button also saves the configuration file.
Imports System.Drawing.Text

Partial Class FontColorSettingsControl
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' One dialog instance serves all three colour boxes and is disposed when the control is
    ''' disposed.
    ''' </summary>
    Private ColorDialog1 As New System.Windows.Forms.ColorDialog

    Private Sub CmdApplica_Click(sender As System.Object, e As System.EventArgs) Handles ApplyButton.Click
        ' All three styles take their font name from the single FontComboBox, so they always end
        ' up with the same name.
        With ProjectState.SoilMaterials
            .LabelStyle.FontHeight = AppUtilities.ValR(Me.FirstValueCombo.Text)
            .LabelStyle.FontName = Me.FontComboBox.Text
            ' Colours are stored as ARGB integers, which LoadDati turns back into colours with
            ' Color.FromArgb.
            .LabelStyle.FontColor = Me.FirstColorBox.BackColor.ToArgb
            .DimensionStyle.FontHeight = AppUtilities.ValR(Me.SecondValueCombo.Text)
            .DimensionStyle.FontName = Me.FontComboBox.Text
            .DimensionStyle.FontColor = Me.SecondColorBox.BackColor.ToArgb
            .Tertiary.FontHeight = AppUtilities.ValR(Me.ThirdValueCombo.Text)
            .Tertiary.FontName = Me.FontComboBox.Text
            .Tertiary.FontColor = Me.ThirdColorBox.BackColor.ToArgb
        End With
        ' Repaints the drawing so the new styles show at once.
        My.Forms.DrawingForm.Canvas_Paint_Refresh()
    End Sub

    Public Sub LoadDati()
        With ProjectState.SoilMaterials
            ' A height of zero or less becomes 0.11, and an empty name becomes "Center", before
            ' anything is shown.
            If .LabelStyle.FontHeight <= 0 Then .LabelStyle.FontHeight = 0.11
            If Len(.LabelStyle.FontName) <= 0 Then .LabelStyle.FontName = "Center"
            If .Tertiary.FontHeight <= 0 Then .Tertiary.FontHeight = 0.11
            If Len(.Tertiary.FontName) <= 0 Then .Tertiary.FontName = "Center"
            If .DimensionStyle.FontHeight <= 0 Then .DimensionStyle.FontHeight = 0.11
            If Len(.DimensionStyle.FontName) <= 0 Then .DimensionStyle.FontName = "Center"
        End With
        With ProjectState.SoilMaterials
            Me.FirstValueCombo.Text = .LabelStyle.FontHeight
            Me.FontComboBox.Text = .LabelStyle.FontName
            Me.FirstColorBox.BackColor = Color.FromArgb(.LabelStyle.FontColor)
            Me.SecondValueCombo.Text = .DimensionStyle.FontHeight
            ' FontComboBox is assigned three times, so it ends up showing the Tertiary font name.
            Me.FontComboBox.Text = .DimensionStyle.FontName
            Me.SecondColorBox.BackColor = Color.FromArgb(.DimensionStyle.FontColor)
            Me.ThirdValueCombo.Text = .Tertiary.FontHeight
            Me.FontComboBox.Text = .Tertiary.FontName
            Me.ThirdColorBox.BackColor = Color.FromArgb(.Tertiary.FontColor)
        End With
    End Sub

    Private Sub FRM_DIMTESTI_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim objFonts As New InstalledFontCollection
        Dim colFamilies As FontFamily() = objFonts.Families
        Dim objFamily As FontFamily
        Me.FontComboBox.Items.Clear()
        ' Lists each installed font family by name as a choice for FontComboBox.
        For Each objFamily In objFonts.Families
            Me.FontComboBox.Items.Add(objFamily.Name)
        Next objFamily
        objFonts.Dispose()

    End Sub

    Private Sub PushDefault_Click(sender As System.Object, e As System.EventArgs) Handles DefaultButton.Click
        ' Applies the current control values first, then saves config.cnf in the application
        ' folder.
        CmdApplica_Click(sender, e)
        ConfigFile.Salva_config(My.Application.Info.DirectoryPath & "\config.cnf")
    End Sub

    Private Sub _cFont_0_Click(sender As Object, e As System.EventArgs)
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As System.EventArgs) Handles FirstColorBox.Click
        ' The dialog opens on the box's current colour. Cancel leaves Color unchanged, so the box
        ' keeps its colour.
        ColorDialog1.Color = Me.FirstColorBox.BackColor
        ColorDialog1.ShowDialog()
        Me.FirstColorBox.BackColor = ColorDialog1.Color
    End Sub

    Private Sub PictureBoxTQ_Click(sender As Object, e As System.EventArgs) Handles SecondColorBox.Click
        ColorDialog1.Color = Me.SecondColorBox.BackColor
        ColorDialog1.ShowDialog()
        Me.SecondColorBox.BackColor = ColorDialog1.Color
    End Sub

    Private Sub PictureBoxLQ_Click(sender As Object, e As System.EventArgs) Handles ThirdColorBox.Click
        ColorDialog1.Color = Me.ThirdColorBox.BackColor
        ColorDialog1.ShowDialog()
        Me.ThirdColorBox.BackColor = ColorDialog1.Color
    End Sub

    Private Sub USC_DIMTESTI_Disposed(sender As Object, e As System.EventArgs) Handles MyBase.Disposed
        ColorDialog1.Dispose()
    End Sub
End Class
