' Code-behind for the combination form's result and input grids. LoadAzioniResistenze fills
' SecondGrid and DetailGrid from ProjectState.Layers, running ControllaCoeffcienti on each layer
' first so that defaults are written back before display. LoadCaricoLimiteOrizontale and
' LoadCaricoLimiteVerticale copy the computed FoundationAnalysis.LoadCases into MainGrid and
' QlimOutGrid. The vertical pass also stores the governing case in slot 0 of LoadCases and writes
' a summary to the main form. The event handlers keep DetailGrid in step with edits and clicks on
' SecondGrid and check entered values against the footing size.
Imports System.Text

Partial Class CombinationForm
    Inherits System.Windows.Forms.Form

#Region "Variabili Locali"

#End Region

    ''' <summary>
    ''' Runs after a SecondGrid cell edit and uses the edited row and column. Column 1 is mirrored
    ''' into DetailGrid. Columns 5 and 6 are checked against the plan size plus twice
    ''' BlindingOverhang. Column 9 may fill column 3 with a computed value.
    ''' </summary>
    Private Sub fg2_AfterEdit(sender As Object, e As C1.Win.FlexGrid.RowColEventArgs) Handles SecondGrid.AfterEdit
        Dim R As Integer, C As Integer, ValRT As Single, ValRL As Single,
            RisAtt As Single, Tens As Single,
            LungFaseScelta As Single, Largh As Single

        R = e.Row
        C = e.Col

        ' For any column except 1 and 2, a DetailGrid cell at the same position that reads as zero
        ' or blank is reset to "1". This happens before the column-specific checks, so it still
        ' applies when they exit early.
        If C = 1 Then
            DetailGrid.Item(R, C) = Convert.ToString(SecondGrid.Item(R, C))
        ElseIf C <> 2 Then
            If Val(Convert.ToString(DetailGrid.Item(R, C))) = 0 Then
                DetailGrid.Item(R, C) = CStr(1)
            End If
        End If

        ' The ratio is the absolute value of column 5 divided by column 4. For example, 10 and 2
        ' give 5. With Project.l = 8 and an overhang of 0.5, the length is 9, and 9 - 2*5 = -1 <=
        ' 0, so the message shows and the handler exits.
        If C = 5 Then 'Dim 1
            ValRT = AppUtilities.ValR(Convert.ToString(SecondGrid.Item(R, C)))
            ValRL = AppUtilities.ValR(Convert.ToString(SecondGrid.Item(R, 4)))

            ' Testing that column 4 is non-zero prevents the division from failing. If either
            ' value is zero, the check is skipped entirely.
            If (ValRT <> 0 And ValRL <> 0) Then
                RisAtt = Math.Abs(ValRT / ValRL)
                LungFaseScelta = FoundationAnalysis.Project.l + 2 * FoundationAnalysis.Parameters.BlindingOverhang
                If (LungFaseScelta - (2 * RisAtt) <= 0) Then
                    MessageBox.Show(HelpModule.LookupTranslation(940, StringTable.GetString(39244)) & StringTable.GetString(39182) & Format(RisAtt, StringTable.GetString(39217)) & Environment.NewLine & HelpModule.LookupTranslation(941, StringTable.GetString(39220)) & Format(LungFaseScelta, StringTable.GetString(39217)), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            End If
        ElseIf C = 6 Then 'Dim 2 larghezza
            ' This branch applies the same test as column 5, but compares against Project.B plus
            ' twice the overhang instead of Project.l.
            Largh = FoundationAnalysis.Project.B + 2 * FoundationAnalysis.Parameters.BlindingOverhang
            ValRT = AppUtilities.ValR(Convert.ToString(SecondGrid.Item(R, C)))
            ValRL = AppUtilities.ValR(Convert.ToString(SecondGrid.Item(R, 4)))

            If (ValRT <> 0 And ValRL <> 0) Then
                RisAtt = Math.Abs(ValRT / ValRL)
                If (Largh - (2 * RisAtt) <= 0) Then
                    MessageBox.Show(HelpModule.LookupTranslation(940, StringTable.GetString(39244)) & StringTable.GetString(39379) & Format(RisAtt, StringTable.GetString(39217)) & Environment.NewLine & HelpModule.LookupTranslation(942, StringTable.GetString(39382)) & Format(Largh, StringTable.GetString(39217)), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            End If

        ElseIf C = 9 Then
            ' This branch uses SecondGrid.Row, the grid's current row, rather than e.Row. An empty
            ' column 9 leaves Ok at 0, so nothing is computed.
            Dim k, Ok As Integer
            k = SecondGrid.Row
            Ok = 0
            If SecondGrid.GetData(k, 9).ToString().Length > 0 Then
                Ok = CInt(SecondGrid.GetData(k, 9))
            End If

            If Ok = 1 Then
                Largh = FoundationAnalysis.Project.B + 2 * FoundationAnalysis.Parameters.BlindingOverhang
                LungFaseScelta = FoundationAnalysis.Project.l + 2 * FoundationAnalysis.Parameters.BlindingOverhang

                ' Column 3 is filled only when it reads as zero. A value the user has already
                ' entered is never overwritten.
                If (AppUtilities.ValR(Convert.ToString(SecondGrid.Item(k, 3))) = 0) Then
                    Dim A As Single = AppUtilities.ValR(CStr(SecondGrid.Item(k, 4)))
                    Dim B As Single = AppUtilities.ValR(CStr(SecondGrid.Item(k, 5)))
                    Dim Kcb As Single = AppUtilities.ValR(CStr(SecondGrid.Item(k, 6)))
                    Dim malfa As Single = AppUtilities.ValR(CStr(SecondGrid.Item(k, 7)))
                    Dim clfa As Single = AppUtilities.ValR(CStr(SecondGrid.Item(k, 8)))

                    ' TensioneCalcolo receives columns 6, 5 and 4, in that order, together with
                    ' both enlarged plan sizes.
                    Tens = TensioneCalcolo(Kcb, B, A, Largh, LungFaseScelta)
                    ' SI units store the value rounded to 2 decimals. S_TECNICO scales it by
                    ' 0.0001 and rounds to 4 decimals, so 25000 becomes 2.5. Any other unit
                    ' setting leaves column 3 unchanged.
                    If ProjectState.UserUnit = ProjectState.UnitUserE.SiUnits Then
                        SecondGrid.Item(k, 3) = CStr(Math.Round(Tens, 2))
                    ElseIf ProjectState.UserUnit = ProjectState.UnitUserE.S_TECNICO Then
                        SecondGrid.Item(k, 3) = CStr(Math.Round(Tens * (0.0001), 4))
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Clicking a SecondGrid row selects column 1 of the same DetailGrid row. The header row and
    ''' the last row index are excluded.
    ''' </summary>
    Private Sub Fg2_Click(sender As Object, e As EventArgs) Handles SecondGrid.Click
        Dim i As Integer
        i = SecondGrid.Row
        If i > 0 And i < DetailGrid.Rows.Count - 1 Then
            DetailGrid.Select(i, 1, i, 1)
        End If
    End Sub

    Private Sub fg2_ComboCloseUp(sender As Object, e As C1.Win.FlexGrid.RowColEventArgs) Handles SecondGrid.ComboCloseUp
    End Sub

    ''' <summary>
    ''' Applies only to clicks in DetailGrid column 2. With seismic type 0, the checkbox is forced
    ''' back to checked and TitleText is shown. With type 5, column 8 is set to 2.3 or 1.8 depending
    ''' on the check state read here.
    ''' </summary>
    Private Sub fg22_Click(sender As Object, e As EventArgs) Handles DetailGrid.Click
        If DetailGrid.MouseCol = 2 Then
            If FoundationAnalysis.State.SeismicAnalysisType = 0.0 Then
                DetailGrid.SetCellCheck(DetailGrid.Row, 2, C1.Win.FlexGrid.CheckEnum.Checked)

                MessageBox.Show(TitleText, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            If FoundationAnalysis.State.SeismicAnalysisType = 5.0 Then

                If DetailGrid.GetCellCheck(DetailGrid.Row, 2) = C1.Win.FlexGrid.CheckEnum.Unchecked Then
                    DetailGrid.Item(DetailGrid.Row, 8) = CStr(2.3)
                Else
                    DetailGrid.Item(DetailGrid.Row, 8) = CStr(1.8)
                End If
            End If
        End If

    End Sub

    Private Sub FgQlimOut_Click(sender As Object, e As EventArgs) Handles QlimOutGrid.Click
    End Sub

#Region "Procedure Public"

    ''' <summary>
    ''' Writes one MainGrid row for each load case from index 1 upward, so slot 0 is never shown.
    ''' Normal is divided by PressureFactor, and the two coefficients by ForceFactor, each rounded
    ''' to 2 decimals. Span and Shear are written unconverted.
    ''' </summary>
    Public Sub LoadCaricoLimiteOrizontale()

        ' Controlli Carichi Orizzontali

        Dim ris As Single = 300, ValS As String

        Try

            ' The grid helper is called with EditAction.inizio before any cell is written.
            GridHelpers.Flex_Copia_Incolla_Seleziona(MainGrid, GridHelpers.EditAction.inizio, False)

            ' With more than 200 cases, LoadCases is replaced by an array holding only slot 0, so
            ' the loop below writes no rows.
            If FoundationAnalysis.LoadCases.GetUpperBound(0) > 200 Then
                FoundationAnalysis.LoadCases = New FoundationAnalysis.LoadCase(0) {}
            End If

            For i As Integer = 1 To FoundationAnalysis.LoadCases.GetUpperBound(0)

                MainGrid.Item(i, 1) = FoundationAnalysis.LoadCases(i).CaseLabel

                ' ValS is a String, so each rounded number is turned into text before it is
                ' assigned to the cell.
                ValS = Math.Round(FoundationAnalysis.LoadCases(i).Details.Normal / ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor, 2)

                MainGrid.Item(i, 2) = ValS

                ValS = FoundationAnalysis.LoadCases(i).Details.Span
                MainGrid.Item(i, 3) = ValS
                ValS = FoundationAnalysis.LoadCases(i).Details.Shear
                MainGrid.Item(i, 4) = ValS

                ValS = Math.Round(FoundationAnalysis.LoadCases(i).Details.CoefficientX / ProjectState.UnitConversions(ProjectState.UserUnit).ForceFactor, 2)

                MainGrid.Item(i, 5) = ValS
                ValS = Math.Round(FoundationAnalysis.LoadCases(i).Details.CoefficientY / ProjectState.UnitConversions(ProjectState.UserUnit).ForceFactor, 2)

                MainGrid.Item(i, 6) = ValS
                ' A zero safety factor fills columns 7 and 8 with string 39403. A factor of
                ' exactly 1000 leaves column 7 blank but still writes the caption. Any other
                ' factor is shown rounded to 2 decimals.
                If FoundationAnalysis.LoadCases(i).Details.SafetyFactor <> 0 Then

                    If FoundationAnalysis.LoadCases(i).Details.SafetyFactor = 1000 Then
                        MainGrid.Item(i, 7) = ""
                    Else
                        ValS = Math.Round(FoundationAnalysis.LoadCases(i).Details.SafetyFactor, 2)

                        MainGrid.Item(i, 7) = ValS
                    End If

                    MainGrid.Item(i, 8) = FoundationAnalysis.LoadCases(i).Details.Caption
                Else
                    MainGrid.Item(i, 7) = StringTable.GetString(39403)
                    MainGrid.Item(i, 8) = StringTable.GetString(39403)
                End If

                If FoundationAnalysis.LoadCases(i).Details.SafetyFactor < ris Then
                    ris = FoundationAnalysis.LoadCases(i).Details.SafetyFactor
                End If
            Next

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Lays out QlimOutGrid as one label row per load case, followed by one row per stratum from
    ''' index 1. k is the running row. For example, two cases with two strata each use rows 1, 2, 3
    ''' for the first case and 4, 5, 6 for the second.
    ''' </summary>
    Public Sub LoadCaricoLimiteVerticale()

        Dim rul As Single, L21 As Single,
            i As Integer, aa As Integer, n As Integer, k As Integer, kb As Integer

        Dim StringCalc As New StringBuilder
        Dim RifS As Integer
        k = 0

        Try

            ' The 300000 start values act as ceilings for the running minimum searches below. A
            ' limit pressure at or above 300000 never becomes the minimum.
            _footingWidth = 300000
            rul = 300000
            _minLoadGroupOne = 300000
            _minLoadGroupTwo = 300000
            GridHelpers.Flex_Copia_Incolla_Seleziona(QlimOutGrid, GridHelpers.EditAction.inizio, False)

            For i = 1 To FoundationAnalysis.LoadCases.GetUpperBound(0)

                k += 1

                QlimOutGrid.Item(k, 1) = FoundationAnalysis.LoadCases(i).CaseLabel

                For n = 1 To FoundationAnalysis.LoadCases(i).Strata.GetUpperBound(0)
                    k += 1

                    QlimOutGrid.Item(k, 2) = FoundationAnalysis.LoadCases(i).Strata(n).Description

                    ' The three pressure columns are divided by PressureFactor, and the settlement
                    ' in column 9 by LengthFactor. All use the same format string.
                    QlimOutGrid.Item(k, 3) = Format(FoundationAnalysis.LoadCases(i).Strata(n).LimitState.LimitPressure / ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor, StringTable.GetString(34392))

                    QlimOutGrid.Item(k, 4) = Format(FoundationAnalysis.LoadCases(i).Strata(n).LimitState.AdmissibleLoad / ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor, StringTable.GetString(34392))

                    QlimOutGrid.Item(k, 5) = Format(FoundationAnalysis.LoadCases(i).Strata(n).LimitState.UltimateLoad / ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor, StringTable.GetString(34392))

                    QlimOutGrid.Item(k, 6) = FoundationAnalysis.LoadCases(i).Strata(n).LimitState.SafetyFactor

                    QlimOutGrid.Item(k, 7) = FoundationAnalysis.LoadCases(i).Strata(n).LimitState.VerificationText

                    ' Column 8 is rebuilt for every stratum from its case. Active cases get the
                    ' short-term text, plus factors only when Factor is non-zero. Inactive cases
                    ' get the long-term text and always include Factor and Factor2.
                    StringCalc = New StringBuilder("")

                    If FoundationAnalysis.LoadCases(i).IsActive = True Then
                        StringCalc = New StringBuilder(StringTable.GetString(34250) & HelpModule.LookupTranslation(686, "a breve termine") & StringTable.GetString(34179))
                        If (FoundationAnalysis.LoadCases(i).Factor <> 0) Then
                            StringCalc.Append(StringTable.GetString(32942) & Format(FoundationAnalysis.LoadCases(i).Factor, StringTable.GetString(33115)) & StringTable.GetString(33091) & Format(FoundationAnalysis.LoadCases(i).Factor2, StringTable.GetString(33115)))
                        End If
                    Else
                        StringCalc = New StringBuilder(StringTable.GetString(34250) & HelpModule.LookupTranslation(687, "a lungo termine") & StringTable.GetString(34179))
                        StringCalc.Append(StringTable.GetString(32942) & Format(FoundationAnalysis.LoadCases(i).Factor, StringTable.GetString(33115)) & StringTable.GetString(33091) & Format(FoundationAnalysis.LoadCases(i).Factor2, StringTable.GetString(33115)))
                    End If

                    QlimOutGrid.Item(k, 8) = StringCalc.ToString()

                    QlimOutGrid.Item(k, 9) = Format(FoundationAnalysis.LoadCases(i).Strata(n).LimitState.SettlementMax / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor, StringTable.GetString(34392))

                    ' Tecnico mode picks the row with the lowest limit pressure and Imperiale mode
                    ' picks the lowest non-zero safety factor. In any other mode aa and RifS stay 0, so no
                    ' row is highlighted and slot 0 is assigned to itself.
                    If ProjectState.ModeCode = ProjectState.UnitUserE.S_TECNICO Then
                        If (FoundationAnalysis.LoadCases(i).Strata(n).LimitState.LimitPressure < _footingWidth) Then
                            _footingWidth = FoundationAnalysis.LoadCases(i).Strata(n).LimitState.LimitPressure
                            RifS = i
                            kb = n
                            aa = k
                        End If
                    ElseIf ProjectState.ModeCode = ProjectState.UnitUserE.S_IMPERIALE Then
                        If (AppUtilities.ValR(FoundationAnalysis.LoadCases(i).Strata(n).LimitState.SafetyFactor) < rul) Then
                            If AppUtilities.ValR(FoundationAnalysis.LoadCases(i).Strata(n).LimitState.SafetyFactor) <> 0 Then
                                rul = FoundationAnalysis.LoadCases(i).Strata(n).LimitState.SafetyFactor
                                RifS = i
                                kb = n
                                aa = k
                            End If
                        End If
                    End If

                    ' Alongside the main selection, keeps separate minimum limit pressures for
                    ' cases whose Index is 1 or 2. Cases with other Index values do not affect
                    ' either minimum.
                    If FoundationAnalysis.LoadCases(i).Index = 2 Then
                        If FoundationAnalysis.LoadCases(i).Strata(n).LimitState.LimitPressure < _minLoadGroupTwo Then
                            _minLoadGroupTwo = FoundationAnalysis.LoadCases(i).Strata(n).LimitState.LimitPressure
                        End If
                    ElseIf FoundationAnalysis.LoadCases(i).Index = 1 Then
                        If FoundationAnalysis.LoadCases(i).Strata(n).LimitState.LimitPressure < _minLoadGroupOne Then
                            _minLoadGroupOne = FoundationAnalysis.LoadCases(i).Strata(n).LimitState.LimitPressure
                        End If
                    End If
                Next
            Next

            ' Slot 0 receives the governing case and its stratum index. The summary block below
            ' reads only slot 0, so this must come after the loop.
            FoundationAnalysis.LoadCases(0) = FoundationAnalysis.LoadCases(RifS)
            FoundationAnalysis.LoadCases(0).GoverningStratum = kb

            ' The whole grid is reset to white first, so only the newly selected row ends up
            ' green. The grid then scrolls that row to the top, and the separator text is appended
            ' to its column 1.
            GridHelpers.Flex_AssegnaColore(QlimOutGrid, 1, 1, QlimOutGrid.Rows.Count - 1, QlimOutGrid.Cols.Count - 1, Color.White)

            If aa <> 0 Then
                GridHelpers.Flex_AssegnaColore(QlimOutGrid, aa, 1, aa, QlimOutGrid.Cols.Count - 1, Color.LightGreen)

                QlimOutGrid.TopRow = aa

                If Len(Convert.ToString(QlimOutGrid.Item(aa, 1))) > 0 Then
                    QlimOutGrid.Item(aa, 1) = Convert.ToString(QlimOutGrid.Item(aa, 1)) & StringTable.GetString(33147) & SecondSeparator
                Else
                    QlimOutGrid.Item(aa, 1) = SecondSeparator
                End If
            End If

            If (FoundationAnalysis.LoadCases.GetUpperBound(0) > 0) Then
                ' The range check keeps the Strata lookup inside the array. For example, when no
                ' row was selected, kb is 0 and no summary is written. The text shown on
                ' MDIForm1.TextBox3 joins the case label, the stratum description and the
                ' converted limit pressure with its unit.
                If FoundationAnalysis.LoadCases(0).GoverningStratum > 0 And FoundationAnalysis.LoadCases(0).GoverningStratum <= FoundationAnalysis.LoadCases(0).Strata.GetUpperBound(0) Then
                    L21 = FoundationAnalysis.LoadCases(0).Strata(FoundationAnalysis.LoadCases(0).GoverningStratum).LimitState.LimitPressure / ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor
                    If L21 > 0 Then
                        StringCalc = New StringBuilder(FoundationAnalysis.LoadCases(0).CaseLabel & StringTable.GetString(33149))
                        StringCalc = New StringBuilder(StringCalc.ToString() & HelpModule.LookupTranslation(945, StringTable.GetString(33050)) & StringTable.GetString(33027) & FoundationAnalysis.LoadCases(0).Strata(FoundationAnalysis.LoadCases(0).GoverningStratum).Description & StringTable.GetString(33149))
                        StringCalc = New StringBuilder(StringCalc.ToString() & HelpModule.LookupTranslation(128, StringTable.GetString(36453)) & StringTable.GetString(36390) & Format(L21, StringTable.GetString(34392)) & StringTable.GetString(33149) & ProjectState.UnitConversions(ProjectState.UserUnit).PressureUnit)
                        My.Forms.MDIForm1.TextBox3.Text = StringCalc.ToString
                    End If
                End If
            End If

        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Fills SecondGrid and DetailGrid with one row per layer from index 1. Each layer is first
    ''' normalised by ControllaCoeffcienti, so the grid shows the corrected coefficients and
    ''' ProjectState holds them too.
    ''' </summary>
    Public Sub LoadAzioniResistenze()

        Dim i As Integer

        GridHelpers.Flex_Copia_Incolla_Seleziona(SecondGrid, GridHelpers.EditAction.inizio, False)

        GridHelpers.Flex_Copia_Incolla_Seleziona(DetailGrid, GridHelpers.EditAction.inizio, False)

        'Checkare tutti i coefficienti
        For i = 1 To ProjectState.Layers.GetUpperBound(0)
            DetailGrid.SetCellCheck(i, 2, C1.Win.FlexGrid.CheckEnum.Checked)
        Next

        ' With S_IMPERIALE, columns 5 and 6 are divided by the fixed 0.001356. Every other unit
        ' uses ForceFactor. Other columns always use the table factors.
        If ProjectState.UserUnit = ProjectState.UnitUserE.S_IMPERIALE Then
            _scaleFactor = 0.001356F
        Else
            _scaleFactor = ProjectState.UnitConversions(ProjectState.UserUnit).ForceFactor
        End If

        For i = 1 To ProjectState.Layers.GetUpperBound(0)

            ControllaCoeffcienti(i)

            SecondGrid.Item(i, 1) = Convert.ToString(i)
            SecondGrid.Item(i, 2) = ProjectState.Layers(i).Caption
            SecondGrid.Item(i, 3) = Convert.ToString(ProjectState.Layers(i).Parameters.Ratio / ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor)
            SecondGrid.Item(i, 4) = Convert.ToString(ProjectState.Layers(i).Parameters.Length / ProjectState.UnitConversions(ProjectState.UserUnit).ForceFactor)
            SecondGrid.Item(i, 5) = Convert.ToString(ProjectState.Layers(i).Parameters.EccX / _scaleFactor)
            SecondGrid.Item(i, 6) = Convert.ToString(ProjectState.Layers(i).Parameters.EccY / _scaleFactor)
            SecondGrid.Item(i, 7) = Convert.ToString(ProjectState.Layers(i).Parameters.OffsetValue / ProjectState.UnitConversions(ProjectState.UserUnit).ForceFactor)
            SecondGrid.Item(i, 8) = Convert.ToString(ProjectState.Layers(i).Parameters.Slope / ProjectState.UnitConversions(ProjectState.UserUnit).ForceFactor)
            ' Kh is parsed with Integer.Parse and stored as an integer. Column 9 then holds the
            ' value that fg2_AfterEdit compares with 1.
            SecondGrid.SetData(i, 9, Integer.Parse(ProjectState.Layers(i).Parameters.Kh))

            'Coefficienti 
            DetailGrid.Item(i, 1) = Convert.ToString(i)

            If FoundationAnalysis.State.SeismicAnalysisType <> 0 Then
                ' With a non-zero seismic type, a stored Cs of 1 or 2 is applied as the cell's
                ' check state. Any other Cs keeps the default checked state.
                If ProjectState.Layers(i).Geometry.Cs = 1 Or ProjectState.Layers(i).Geometry.Cs = 2 Then
                    DetailGrid.SetCellCheck(i, 2, ProjectState.Layers(i).Geometry.Cs)
                End If
            End If

            DetailGrid.Item(i, 3) = Convert.ToString(ProjectState.Layers(i).Geometry.PesoProprioStrutturale)
            DetailGrid.Item(i, 4) = Convert.ToString(ProjectState.Layers(i).Geometry.Sisma)
            DetailGrid.Item(i, 5) = Convert.ToString(ProjectState.Layers(i).Geometry.PermanentiStrutturali)
            DetailGrid.Item(i, 6) = Convert.ToString(ProjectState.Layers(i).Geometry.PermanentiNonStrutturali_G2)
            DetailGrid.Item(i, 7) = Convert.ToString(ProjectState.Layers(i).Geometry.Accidentale)
            DetailGrid.Item(i, 8) = Convert.ToString(ProjectState.Layers(i).Geometry.PsiMax(1))
            DetailGrid.Item(i, 9) = Convert.ToString(ProjectState.Layers(i).Geometry.PsiMin(1))
        Next
    End Sub

    ''' <summary>
    ''' Replaces missing or too-small layer coefficients with 1 before they are displayed.
    ''' PesoProprioStrutturale is replaced when it is at or below 0.1, Sisma and
    ''' PermanentiStrutturali at or below 0, and the others at or below 1. The last group can
    ''' therefore never hold a value under 1.
    ''' </summary>
    Public Sub ControllaCoeffcienti(index As Integer)

        If ProjectState.Layers Is Nothing Then Exit Sub
        ' In Visual Basic, comparing a String with Nothing is also true for an empty string. Both
        ' cases get default text 36714.
        If ProjectState.Layers(index).Caption = Nothing Then ProjectState.Layers(index).Caption = StringTable.GetString(36714)

        If ProjectState.Layers(index).Geometry.PesoProprioStrutturale <= 0.1 Then ProjectState.Layers(index).Geometry.PesoProprioStrutturale = 1
        If ProjectState.Layers(index).Geometry.Sisma <= 0 Then ProjectState.Layers(index).Geometry.Sisma = 1
        If ProjectState.Layers(index).Geometry.PermanentiStrutturali <= 0 Then ProjectState.Layers(index).Geometry.PermanentiStrutturali = 1
        If ProjectState.Layers(index).Geometry.PermanentiNonStrutturali_G2 <= 1 Then ProjectState.Layers(index).Geometry.PermanentiNonStrutturali_G2 = 1
        If ProjectState.Layers(index).Geometry.Accidentale <= 1 Then ProjectState.Layers(index).Geometry.Accidentale = 1
        ' If PsiMax is Nothing or has no index 1, the read throws. The catch then resizes the
        ' array to upper bound 1, keeping any index 0 value, and sets index 1 to 1. PsiMin below
        ' is handled the same way.
        Try
            If ProjectState.Layers(index).Geometry.PsiMax(1) <= 1 Then ProjectState.Layers(index).Geometry.PsiMax(1) = 1
        Catch ex As Exception
            ReDim Preserve ProjectState.Layers(index).Geometry.PsiMax(1)
            ProjectState.Layers(index).Geometry.PsiMax(1) = 1
        End Try
        Try
            If ProjectState.Layers(index).Geometry.PsiMin(1) <= 1 Then ProjectState.Layers(index).Geometry.PsiMin(1) = 1
        Catch ex As Exception
            ReDim Preserve ProjectState.Layers(index).Geometry.PsiMin(1)
            ProjectState.Layers(index).Geometry.PsiMin(1) = 1
        End Try

    End Sub
#End Region

End Class
