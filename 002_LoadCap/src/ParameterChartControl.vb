' A user control edits three length ranges (start, end, step) and one load value, shown in the
' user's units and stored in ProjectState. LoadDati fills the unit labels and boxes by dividing
' stored values by the current factors. The OK handler reads the boxes back, multiplies by the
' same factors, and then replaces unusable steps with fallback ranges. The auto-fill handler
' proposes the first two ranges from the project's D and B without storing anything. The Load
' handler is empty, so the boxes show stored values only after LoadDati has been called.
Partial Friend Class ParameterChartControl
    Inherits System.Windows.Forms.UserControl
    ''' <summary>
    ''' All nine range values and the load are written before any fallback runs, so each fallback
    ''' tests the converted, stored numbers rather than the typed text.
    ''' </summary>
    Private Sub cmdok_Click(ByVal a As Object, ByVal b As System.EventArgs) Handles OkButton2.Click
        ' Val returns 0 for empty or unreadable text and stops at the first character it cannot
        ' read. A blank box therefore stores 0, and only the step fallbacks below replace it.
        ' Lengths are shown divided by LengthFactor (LoadDati) and stored multiplied by it.
        ProjectState.GeneralParams.DepthMin = Val(Replace(PrimaryStartBox2.Text, StringTable.GetString(71083), StringTable.GetString(70208))) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
        ' Each range box gets the same substitution between two table strings before Val reads it.
        ProjectState.GeneralParams.DepthMax = Val(Replace(PrimaryEndBox2.Text, StringTable.GetString(71083), StringTable.GetString(70208))) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
        ProjectState.GeneralParams.DepthStep = Val(Replace(PrimaryStepBox2.Text, StringTable.GetString(71083), StringTable.GetString(70208))) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
        ProjectState.GeneralParams.WidthMin = Val(Replace(SecondaryStartBox2.Text, StringTable.GetString(71083), StringTable.GetString(70208))) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
        ProjectState.GeneralParams.WidthMax = Val(Replace(SecondaryEndBox2.Text, StringTable.GetString(71083), StringTable.GetString(70208))) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
        ProjectState.GeneralParams.WidthStep = Val(Replace(SecondaryStepBox2.Text, StringTable.GetString(71083), StringTable.GetString(70208))) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
        ProjectState.Limits.ScaleStart = Val(Replace(TertiaryStartBox2.Text, StringTable.GetString(71083), StringTable.GetString(70208))) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
        ProjectState.Limits.ScaleEnd = Val(Replace(TertiaryEndBox2.Text, StringTable.GetString(71083), StringTable.GetString(70208))) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
        ProjectState.Limits.ScaleStep = Val(Replace(TertiaryStepBox2.Text, StringTable.GetString(71083), StringTable.GetString(70208))) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
        ' The load is parsed with AppUtilities.ValR instead of the Val and Replace pair, and it is
        ' scaled by ForceFactor instead of LengthFactor.
        ProjectState.GeneralParams.TotalLoad = AppUtilities.ValR(ValueBox2.Text) * ProjectState.UnitConversions(ProjectState.UserUnit).ForceFactor
        ' A non-positive step becomes a quarter of the span, so start 1 and end 5 give a step of
        ' 1. If that is still not positive, the range comes from Project.l (l*0.1 to l by 0.1). If
        ' l is not positive either, the range is 0.5 to 8 by 0.1. These constants are assigned
        ' directly, without LengthFactor.
        If ProjectState.Limits.ScaleStep <= 0 Then
            ProjectState.Limits.ScaleStep = (ProjectState.Limits.ScaleEnd - ProjectState.Limits.ScaleStart) / 4
            If ProjectState.Limits.ScaleStep <= 0 Then
                ProjectState.Limits.ScaleEnd = FoundationAnalysis.Project.l
                ProjectState.Limits.ScaleStart = FoundationAnalysis.Project.l * 0.1
                ProjectState.Limits.ScaleStep = 0.1
                If ProjectState.Limits.ScaleEnd <= 0 Then
                    ProjectState.Limits.ScaleEnd = 8
                    ProjectState.Limits.ScaleStart = 0.5
                    ProjectState.Limits.ScaleStep = 0.1
                End If
            End If
        End If
        ' The same quarter-span rule applies here, so 0.5 to 2.5 gives a step of 0.5. There is no
        ' project-based step; the range falls straight to 0.5 to 6 by 0.5.
        If ProjectState.GeneralParams.DepthStep <= 0 Then
            ProjectState.GeneralParams.DepthStep = (ProjectState.GeneralParams.DepthMax - ProjectState.GeneralParams.DepthMin) / 4
            If ProjectState.GeneralParams.DepthStep <= 0 Then
                ProjectState.GeneralParams.DepthMin = 0.5
                ProjectState.GeneralParams.DepthMax = 6
                ProjectState.GeneralParams.DepthStep = 0.5
            End If
        End If
        ' Only an exact zero step is replaced here, first by a quarter of the span and then by the
        ' fixed range 1 to 8 by 0.5.
        If ProjectState.GeneralParams.WidthStep = 0 Then
            ProjectState.GeneralParams.WidthStep = (ProjectState.GeneralParams.WidthMax - ProjectState.GeneralParams.WidthMin) / 4
            If ProjectState.GeneralParams.WidthStep = 0 Then
                ProjectState.GeneralParams.WidthMax = 8
                ProjectState.GeneralParams.WidthMin = 1
                ProjectState.GeneralParams.WidthStep = 0.5
            End If
        End If
    End Sub
    'cmdok_Click
    Private Sub Command1_Click(ByVal a As Object, ByVal b As System.EventArgs) Handles HelpButton2.Click
        HelpModule.HTMLHelpContextual(Me, 21873, "")
    End Sub
    'Command1_Click
    Private Sub Command2_Click(ByVal a As Object, ByVal b As System.EventArgs) Handles AutoFillButton2.Click
        Dim dr, dp As Single
        ' With either dimension at zero there is nothing to seed from, so a translated message is
        ' shown and the boxes are left as they were.
        If FoundationAnalysis.Project.D = 0! Or FoundationAnalysis.Project.B = 0! Then
            MessageBox.Show(HelpModule.LookupTranslation(662, ""), StringTable.GetString(70249), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' The Single is turned into text, its dot is swapped for table entry 70187 so that Val can
        ' read it back, and the result is divided by LengthFactor for display.
        dr = Val(Replace(CStr(FoundationAnalysis.Project.D), ".", StringTable.GetString(70187))) / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
        dp = Val(Replace(CStr(FoundationAnalysis.Project.B), ".", StringTable.GetString(70187))) / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
        ' The end is four times the start and the step is fixed at 0.2, e.g. 1.5 gives 1.5, 6 and
        ' 0.2 with a LengthFactor of 1; as in LoadDati, the boxes show stored lengths divided by
        ' LengthFactor. Nothing is stored until OK is pressed.
        PrimaryStartBox2.Text = dr
        PrimaryEndBox2.Text = dr * 4
        ' Dividing by LengthFactor here means the multiplication in the OK handler stores exactly
        ' 0.2.
        PrimaryStepBox2.Text = 0.2 / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
        SecondaryStartBox2.Text = dp
        SecondaryEndBox2.Text = dp * 4
        SecondaryStepBox2.Text = 0.2 / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
    End Sub
    'Command2_Click
    Public Sub LoadDati()
        ' Every length label gets the same unit text. Each box shows its stored value divided by
        ' LengthFactor, which is the inverse of the OK handler.
        Dim EL As Label()
        EL = {TertiaryStepLabel2, TertiaryEndLabel2, TertiaryStartLabel2, SecondaryStepLabel2, SecondaryEndLabel2, SecondaryStartLabel2, PrimaryStepLabel2, PrimaryEndLabel2, PrimaryStartLabel2}
        For Each xx As Label In EL
            xx.Text = ProjectState.UnitConversions(ProjectState.UserUnit).LengthUnit
        Next
        PrimaryStartBox2.Text = ProjectState.GeneralParams.DepthMin / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
        PrimaryEndBox2.Text = ProjectState.GeneralParams.DepthMax / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
        PrimaryStepBox2.Text = ProjectState.GeneralParams.DepthStep / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
        SecondaryStartBox2.Text = ProjectState.GeneralParams.WidthMin / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
        SecondaryEndBox2.Text = ProjectState.GeneralParams.WidthMax / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
        SecondaryStepBox2.Text = ProjectState.GeneralParams.WidthStep / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
        TertiaryStartBox2.Text = ProjectState.Limits.ScaleStart / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
        TertiaryEndBox2.Text = ProjectState.Limits.ScaleEnd / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
        TertiaryStepBox2.Text = ProjectState.Limits.ScaleStep / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
        ' The load label places the force unit between two table strings.
        ValueLabel2.Text = StringTable.GetString(70532) & ProjectState.UnitConversions(ProjectState.UserUnit).ForceUnit & StringTable.GetString(70591)
        ' A zero load is replaced by 18.0 in stored units before display, so the box never starts
        ' at zero.
        If ProjectState.GeneralParams.TotalLoad = 0 Then ProjectState.GeneralParams.TotalLoad = 18.0
        ' The load is shown rounded to two decimals and then read back and stored, so ProjectState
        ' keeps the rounded value. For example, a stored 18.004 with a ForceFactor of 1 becomes
        ' 18.
        ValueBox2.Text = Math.Round(ProjectState.GeneralParams.TotalLoad / ProjectState.UnitConversions(ProjectState.UserUnit).ForceFactor, 2)
        ProjectState.GeneralParams.TotalLoad = AppUtilities.ValR(ValueBox2.Text) * ProjectState.UnitConversions(ProjectState.UserUnit).ForceFactor
        ' A DrawingMode of 1 selects the second radio button, and any other value selects the
        ' first.
        If FoundationAnalysis.Project.DrawingMode = 1 Then SecondModeRadio2.Checked = True Else FirstModeRadio2.Checked = True
    End Sub
    Private Sub USC_PARAMETRIGRAFICI_Load(ByVal a As Object, ByVal b As System.EventArgs) Handles Me.Load

    End Sub

End Class
