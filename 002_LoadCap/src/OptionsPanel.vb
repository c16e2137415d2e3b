''' <summary>
''' Keeps the panel's checkboxes and two three-way radio groups in step with
''' ProjectState.DisplayFlags, which holds the soil-property display switches and the legend
''' position. LoadDati copies the flags into the controls, and the confirm button writes them back
''' and then has DrawingForm repaint its canvas.
''' </summary>
Friend Class OptionsPanel
    Public Sub LoadDati()
        ' CInt(True) is -1 in VB, so Math.Abs gives 1 (CheckState.Checked), while False stays 0
        ' (Unchecked). The same mapping holds for the eight lines below.
        Me.CheckOption9.CheckState = Math.Abs(CInt(ProjectState.DisplayFlags.ShowUnitWeight))
        Me.CheckOption8.CheckState = Math.Abs(CInt(ProjectState.DisplayFlags.ShowSaturatedUnitWeight))
        Me.CheckOption6.CheckState = Math.Abs(CInt(ProjectState.DisplayFlags.ShowFrictionAngle))
        Me.CheckOption7.CheckState = Math.Abs(CInt(ProjectState.DisplayFlags.ShowCohesion))
        Me.CheckOption4.CheckState = Math.Abs(CInt(ProjectState.DisplayFlags.ShowElasticModulus))
        Me.CheckOption5.CheckState = Math.Abs(CInt(ProjectState.DisplayFlags.ShowOedometricModulus))
        Me.CheckOption3.CheckState = Math.Abs(CInt(ProjectState.DisplayFlags.ShowPoissonRatio))
        Me.CheckOption2.CheckState = Math.Abs(CInt(ProjectState.DisplayFlags.ShowSoilDescription))
        Me.CheckOption1.CheckState = Math.Abs(CInt(ProjectState.DisplayFlags.ShowUndrainedCohesion))

        ' Only values 1 to 3 select a button; any other value leaves that radio group as it was.
        Select Case ProjectState.DisplayFlags.LegendVerticalPosition
            Case 1
                ModeRadio1.Checked = True
            Case 2
                ModeRadio2.Checked = True
            Case 3
                ModeRadio3.Checked = True
        End Select
        Select Case ProjectState.DisplayFlags.LegendHorizontalPosition
            Case 1
                StyleRadio1.Checked = True
            Case 2
                StyleRadio2.Checked = True
            Case 3
                StyleRadio3.Checked = True
        End Select

    End Sub

    Private Sub CmdOK_Click_1(sender As Object, e As EventArgs) Handles ConfirmButton.Click
        ' A failing assignment is skipped, so the remaining flags are still written and the canvas
        ' is still refreshed.
        On Error Resume Next
        ' CBool maps Unchecked (0) to False and any other state, Indeterminate (2) included, to
        ' True.
        ProjectState.DisplayFlags.ShowUnitWeight = CBool(CheckOption9.CheckState)
        ProjectState.DisplayFlags.ShowSaturatedUnitWeight = CBool(CheckOption8.CheckState)
        ProjectState.DisplayFlags.ShowFrictionAngle = CBool(CheckOption6.CheckState)
        ProjectState.DisplayFlags.ShowCohesion = CBool(CheckOption7.CheckState)
        ProjectState.DisplayFlags.ShowElasticModulus = CBool(CheckOption4.CheckState)
        ProjectState.DisplayFlags.ShowOedometricModulus = CBool(CheckOption5.CheckState)
        ProjectState.DisplayFlags.ShowPoissonRatio = CBool(CheckOption3.CheckState)
        ProjectState.DisplayFlags.ShowSoilDescription = CBool(CheckOption2.CheckState)
        ProjectState.DisplayFlags.ShowUndrainedCohesion = CBool(CheckOption1.CheckState)

        ' If no button in a group is checked, the stored position keeps its earlier value.
        If ModeRadio1.Checked Then ProjectState.DisplayFlags.LegendVerticalPosition = 1
        If ModeRadio2.Checked Then ProjectState.DisplayFlags.LegendVerticalPosition = 2
        If ModeRadio3.Checked Then ProjectState.DisplayFlags.LegendVerticalPosition = 3
        If StyleRadio1.Checked Then ProjectState.DisplayFlags.LegendHorizontalPosition = 1
        If StyleRadio2.Checked Then ProjectState.DisplayFlags.LegendHorizontalPosition = 2
        If StyleRadio3.Checked Then ProjectState.DisplayFlags.LegendHorizontalPosition = 3

        ' The repaint comes after every flag is stored, so the drawing reads the new settings.
        DrawingForm.Canvas_Paint_Refresh()
    End Sub
End Class
