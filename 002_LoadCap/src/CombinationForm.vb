' Handles a form whose load-assignment button runs the calculate handler and then writes one
' value, derived from the footing width, into column 3 of every filled row of SecondGrid. Any
' error in that sequence is shown in a message box titled with the form's caption. A separate
' function computes the effective bearing area of a circular footing from its radius and load
' eccentricity, and the cancel handler closes the form.
Partial Class CombinationForm

#Region "  FINESTRA DESIGNER"
    Inherits System.Windows.Forms.Form
    Friend WithEvents FirstTabPage As TabPage
    Friend WithEvents SecondTabPage As TabPage
    Friend WithEvents ToolsDropDown As ToolStripDropDownButton
    Friend WithEvents UndrainedConditionItem As ToolStripMenuItem
    Friend WithEvents WeightedMeanItem As ToolStripMenuItem
    Friend WithEvents SecondToolButton As ToolStripButton
    Friend WithEvents SecondPanel As Panel
    Friend WithEvents ThirdPanel As Panel
    Friend WithEvents ModelDropDown As ToolStripDropDownButton
    Friend WithEvents DesignCase2Item As ToolStripMenuItem
    Friend WithEvents ModelItemTwo As ToolStripMenuItem
    Friend WithEvents SismaItem As ToolStripMenuItem
    Friend WithEvents SldItem As ToolStripMenuItem
    Friend WithEvents SleItem As ToolStripMenuItem
    Friend WithEvents StatusLabel2 As Label
    Friend WithEvents LogoPictureBox As PictureBox
    Friend WithEvents ResultPanel As Panel
    Friend WithEvents ResultLabel As Label
    Friend WithEvents UnitLabel As Label
    Public WithEvents InputTextBox As TextBox
    Friend WithEvents InputGroup As GroupBox
    Public WithEvents ThirdInputTextBox As TextBox
    Friend WithEvents SecondOptionGroup As GroupBox
    Public WithEvents FourthInputTextBox As TextBox
    Friend WithEvents ToolStripInfoLabel As ToolStripLabel
#End Region

#Region "  BUTTON"
    Private Sub cmd_Meyerhof_Click(sender As Object, e As EventArgs)

    End Sub
    Private Sub CmdAssegnaCarico_Click(sender As Object, e As EventArgs)
        Dim f, k As Integer
        Try
            ' The calculate handler runs before the grid is read, so if it throws, the error box
            ' appears and no row is written.
            Call PushCalcola_Click(CalculateButton, New EventArgs)
            ' This default means that when column 1 has no empty cell, every row from 1 to the
            ' last is written.
            f = SecondGrid.Rows.Count - 1
            For k = 1 To SecondGrid.Rows.Count - 1
                ' Row 0 is skipped. f becomes the last row before the first empty cell in column
                ' 1. With no empty cell, every row is written.
                If Convert.ToString(CType(Me.SecondGrid(k, 1), Object)) = "" Then f = k - 1 : Exit For
            Next
            For k = 1 To f
                ' Each filled row gets the same value, converted by the user's unit factor,
                ' divided by 3 and rounded to 2 decimals. Example: 4.5 with PressureFactor 1 gives "1.5".
                Me.SecondGrid(k, 3) = CStr(Math.Round(_footingWidth / ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor / 3, 2))
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub Cmdcancel_Click(sender As Object, e As EventArgs)
        Me.Close()

    End Sub
#End Region

#Region "CALCOLO SUPERFICIE D'APPOGGIO COMPITA PER FONDAZIONE SUPERFICIALE CIRCOLARE"
    ''' <summary>
    ''' Both arguments are passed ByRef but only read. Example: R = 2 and e = 0.5 give a ratio 2e/R
    ''' of 0.5 and a root term of 0.5·√0.75 ≈ 0.433, so Ae = 2·(ArcCosRad(0.5) − 0.433).
    ''' </summary>
    Private Function AreaEfficaceFondazioneCircolare(ByRef R As Single, ByRef e As Single) As Double
        Dim Ae As Double
        Try
            ' The zero preset is what the function returns when the formula throws, because the
            ' Catch block is empty.
            Ae = 0
            Ae = R ^ 2 / 2 * (ProjectState.MathHelper.ArcCosRad(2 * e / R) - 2 * e / R * Math.Sqrt(1 - (2 * e / R) ^ 2))
        Catch ex As Exception

        End Try
        Return Ae
    End Function
#End Region

End Class
