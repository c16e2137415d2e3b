Imports System.Drawing.Text

Partial Class FontColorSettingsControl
    Inherits System.Windows.Forms.UserControl

    Private ColorDialog1 As New System.Windows.Forms.ColorDialog

    Private Sub CmdApplica_Click(sender As System.Object, e As System.EventArgs) Handles ApplyButton.Click
        With ProjectState.SoilMaterials
            .Primary.FontSize = AppUtilities.ValR(Me.FirstValueCombo.Text)
            ' One font name from the single font box goes to all three label groups.
            .Primary.FontName = Me.FontComboBox.Text
            ' Colours are stored as ARGB integers; LoadDati turns them back with Color.FromArgb.
            .Primary.LabelColor = Me.FirstColorBox.BackColor.ToArgb
            .Secondary.FontSize = AppUtilities.ValR(Me.SecondValueCombo.Text)
            .Secondary.FontName = Me.FontComboBox.Text
            .Secondary.LabelColor = Me.SecondColorBox.BackColor.ToArgb
            .Tertiary.FontSize = AppUtilities.ValR(Me.ThirdValueCombo.Text)
            .Tertiary.FontName = Me.FontComboBox.Text
            .Tertiary.LabelColor = Me.ThirdColorBox.BackColor.ToArgb
        End With
        ' The redraw runs after all nine values are stored, so the drawing never mixes old and new
        ' settings.
        My.Forms.CanvasRefresher.Canvas_Paint_Refresh()
    End Sub

    Public Sub LoadDati()
        With ProjectState.SoilMaterials
            ' A size of zero or less or an empty font name is replaced in the project itself
            ' before the controls are filled.
            If .Primary.FontSize <= 0 Then .Primary.FontSize = 0.11
            If Len(.Primary.FontName) <= 0 Then .Primary.FontName = "Center"
            If .Tertiary.FontSize <= 0 Then .Tertiary.FontSize = 0.11
            If Len(.Tertiary.FontName) <= 0 Then .Tertiary.FontName = "Center"
            If .Secondary.FontSize <= 0 Then .Secondary.FontSize = 0.11
            If Len(.Secondary.FontName) <= 0 Then .Secondary.FontName = "Center"
        End With
        ' The font box is set three times, so the Tertiary name, set last, is the one it shows.
        With ProjectState.SoilMaterials
            Me.FirstValueCombo.Text = .Primary.FontSize
            Me.FontComboBox.Text = .Primary.FontName
            Me.FirstColorBox.BackColor = Color.FromArgb(.Primary.LabelColor)
            Me.SecondValueCombo.Text = .Secondary.FontSize
            Me.FontComboBox.Text = .Secondary.FontName
            Me.SecondColorBox.BackColor = Color.FromArgb(.Secondary.LabelColor)
            Me.ThirdValueCombo.Text = .Tertiary.FontSize
            Me.FontComboBox.Text = .Tertiary.FontName
            Me.ThirdColorBox.BackColor = Color.FromArgb(.Tertiary.LabelColor)
        End With
    End Sub

    Private Sub FRM_DIMTESTI_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim objFonts As New InstalledFontCollection
        Dim colFamilies As FontFamily() = objFonts.Families
        Dim objFamily As FontFamily
        Me.FontComboBox.Items.Clear()
        For Each objFamily In objFonts.Families
            Me.FontComboBox.Items.Add(objFamily.Name)
        Next objFamily

    End Sub

    Private Sub PushDefault_Click(sender As System.Object, e As System.EventArgs) Handles DefaultButton.Click
        ' Apply runs first so the settings file is written with the values just chosen.
        CmdApplica_Click(sender, e)
        ConfigFile.Salva_config(My.Application.Info.DirectoryPath & "\loadcap.ini")
    End Sub

    Private Sub _cFont_0_Click(sender As Object, e As System.EventArgs)
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As System.EventArgs) Handles FirstColorBox.Click
        ' Seeding the dialog with the current colour means a cancelled dialog writes back the same
        ' colour.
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
