Imports System.Drawing.Text

Partial Class FontColorSettingsControl
    Inherits System.Windows.Forms.UserControl

    Private ColorDialog1 As New System.Windows.Forms.ColorDialog

    Private Sub CmdApplica_Click(sender As System.Object, e As System.EventArgs) Handles ApplyButton.Click
        With ProjectState.SoilMaterials
            .dbw.dbp = AppUtilities.ValR(Me.FirstValueCombo.Text)
            ' One font name from the single font box goes to all three label groups.
            .dbw.FontName = Me.FontComboBox.Text
            ' Colours are stored as ARGB integers; LoadDati turns them back with Color.FromArgb.
            .dbw.dbr = Me.FirstColorBox.BackColor.ToArgb
            .dbx.dbp = AppUtilities.ValR(Me.SecondValueCombo.Text)
            .dbx.FontName = Me.FontComboBox.Text
            .dbx.dbr = Me.SecondColorBox.BackColor.ToArgb
            .Tertiary.dbp = AppUtilities.ValR(Me.ThirdValueCombo.Text)
            .Tertiary.FontName = Me.FontComboBox.Text
            .Tertiary.dbr = Me.ThirdColorBox.BackColor.ToArgb
        End With
        ' The redraw runs after all nine values are stored, so the drawing never mixes old and new
        ' settings.
        My.Forms.DrawingForm.Canvas_Paint_Refresh()
    End Sub

    Public Sub LoadDati()
        With ProjectState.SoilMaterials
            ' A size of zero or less or an empty font name is replaced in the project itself
            ' before the controls are filled.
            If .dbw.dbp <= 0 Then .dbw.dbp = 0.11
            If Len(.dbw.FontName) <= 0 Then .dbw.FontName = "Center"
            If .Tertiary.dbp <= 0 Then .Tertiary.dbp = 0.11
            If Len(.Tertiary.FontName) <= 0 Then .Tertiary.FontName = "Center"
            If .dbx.dbp <= 0 Then .dbx.dbp = 0.11
            If Len(.dbx.FontName) <= 0 Then .dbx.FontName = "Center"
        End With
        ' The font box is set three times, so the Tertiary name, set last, is the one it shows.
        With ProjectState.SoilMaterials
            Me.FirstValueCombo.Text = .dbw.dbp
            Me.FontComboBox.Text = .dbw.FontName
            Me.FirstColorBox.BackColor = Color.FromArgb(.dbw.dbr)
            Me.SecondValueCombo.Text = .dbx.dbp
            Me.FontComboBox.Text = .dbx.FontName
            Me.SecondColorBox.BackColor = Color.FromArgb(.dbx.dbr)
            Me.ThirdValueCombo.Text = .Tertiary.dbp
            Me.FontComboBox.Text = .Tertiary.FontName
            Me.ThirdColorBox.BackColor = Color.FromArgb(.Tertiary.dbr)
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
        objFonts.Dispose()

    End Sub

    Private Sub PushDefault_Click(sender As System.Object, e As System.EventArgs) Handles DefaultButton.Click
        ' Apply runs first so the settings file is written with the values just chosen.
        CmdApplica_Click(sender, e)
        ConfigFile.Salva_config(My.Application.Info.DirectoryPath & "\config.cnf")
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
