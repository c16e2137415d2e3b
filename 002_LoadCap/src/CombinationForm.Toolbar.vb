' Handles the form's toolbar and menu events. The method menu items write the project's CalcMethod
' and keep two check marks in step with it. The buttons set ProjectState.ModeCode before calling
' the assignment or calculation routine that runs after it, so the order of those two steps
' matters. The design-case items generate combinations and reload the form, one button writes the
' grids into a report, and Mode2 stores the mode that later picks the help page and sets the
' title.
Imports Dormeto.Report
Imports Dormeto.Translation
Imports C1.Win.FlexGrid

Partial Friend Class CombinationForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Aliases share the numeric value of their base member, so Select Case on a mode treats rpa
    ''' exactly like Alternative and qDesigning exactly like Standard.
    ''' </summary>
    Public Enum CalculationMode As Integer
        Standard = 1
        Alternative = 2
        Seismic = 3
        ' Names the callers use: command 453 opens the bearing-capacity check (title 453), command
        ' 268 the combinations without the check.
        rps = Standard
        qDesigning = Standard
        rpa = Alternative
        fnNoVerifica = Alternative
    End Enum

    ''' <summary>
    ''' CalcMethod 1 goes with the weighted-mean item and 0 with the classic item; each click checks
    ''' one and clears the other, so the pair acts as a single choice.
    ''' </summary>
    Private Sub MediaPesataToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles WeightedMeanItem.Click
        FoundationAnalysis.Project.CalcMethod = 1
        WeightedMeanItem.CheckState = CheckState.Checked
        ClassicMethodItem.CheckState = CheckState.Unchecked
    End Sub

    Private Sub MetodoClassicoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClassicMethodItem.Click
        FoundationAnalysis.Project.CalcMethod = 0
        WeightedMeanItem.CheckState = CheckState.Unchecked
        ClassicMethodItem.CheckState = CheckState.Checked
    End Sub

    ''' <summary>
    ''' Forces the combo to index 0 and ModeCode to 0 before the assignment runs, so it ignores any
    ''' earlier selection in the combo.
    ''' </summary>
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles SecondToolButton.Click 'effettua comb
        MethodComboBox.SelectedIndex = 0
        ProjectState.ModeCode = 0
        CmdAssegnaCarico_Click(sender, e)
    End Sub

    Private Sub PushButton1_Click(sender As Object, e As EventArgs) Handles ExtraButton.Click
        Dim Langua As String

        Dim flgPeso As Boolean, Stringa As String, intI As Integer
        flgPeso = False

        'apro relazione di calcolo
        ReportHelpers.ReportPrinter = New Dormeto.Report.ClassPrintReport
        ReportHelpers.ReportPrinter.SelectedLanguage = ClassTranslate.Translate.CurrentLanguage
        ReportHelpers.ReportPrinter.IndiceClear()
        ReportHelpers.ReportPrinter.showForm(FormWindowState.Maximized)
        ReportHelpers.ReportPrinter.SelectedLanguage = ClassTranslate.Translate.CurrentLanguage
        Dim myTX = ReportHelpers.ReportPrinter.getTxTextControl

        myTX.EditMode = TXTextControl.EditMode.ReadAndSelect

        ' Each table is written as a translated heading, then the grid, then a blank line; the
        ' same pattern repeats for the three grids below.
        Langua = LookupTranslation(925, StringTable.GetString(56059))
        Stringa = Langua & System.Environment.NewLine
        StampaF(myTX, Stringa, False, False, 0, 0)
        Flex_Table_TextControl(SecondGrid, myTX, Color.White.ToArgb(), 1L)
        Stringa = System.Environment.NewLine
        StampaF(myTX, Stringa, False, False, 0, 0)

        Langua = LookupTranslation(926, StringTable.GetString(55947))
        Stringa = Langua & System.Environment.NewLine
        StampaF(myTX, Stringa, False, False, 0, 0)
        Flex_Table_TextControl(DetailGrid, myTX, Color.White.ToArgb(), 1L)
        Stringa = System.Environment.NewLine
        StampaF(myTX, Stringa, False, False, 0, 0)

        Langua = LookupTranslation(946, StringTable.GetString(56137))
        Stringa = Langua & System.Environment.NewLine
        StampaF(myTX, Stringa, False, False, 0, 0)
        Flex_Table_TextControl(QlimOutGrid, myTX, Color.White.ToArgb(), 1L)
        Stringa = System.Environment.NewLine
        StampaF(myTX, Stringa, False, False, 0, 0)

        ' The loop starts at index 1, so slot 0 of LoadCases is never checked. For example, slopes
        ' 0, 0 and 5 in slots 1 to 3 set the flag, and MainGrid is appended as a fourth table.
        For intI = 1 To FoundationAnalysis.LoadCases.GetUpperBound(0)
            If FoundationAnalysis.LoadCases(intI).Details.Slope <> 0 Then flgPeso = True
        Next intI

        If flgPeso = True Then
            Langua = LookupTranslation(957, StringTable.GetString(56161))
            Stringa = Langua & System.Environment.NewLine
            StampaF(myTX, Stringa, False, False, 0, 0)
            Flex_Table_TextControl(MainGrid, myTX, Color.White.ToArgb(), 1L)
            Stringa = System.Environment.NewLine
            StampaF(myTX, Stringa, False, False, 0, 0)

        End If

    End Sub

    Private Sub PushCalcola_Click(sender As Object, e As EventArgs) Handles CalculateButton.Click
        ' ModeCode must take the combo index before the calculation starts, because the
        ' calculation is the next call.
        ProjectState.ModeCode = MethodComboBox.SelectedIndex
        CalcoloCaricoLimite()
    End Sub

    ''' <summary>
    ''' Each design-case item calls the generator with its own pair of middle arguments: (1,1),
    ''' (2,2), (1,3) or (2,3). The form is reloaded afterwards so it reads the generated output.
    ''' </summary>
    Private Sub DA1_A1_M1_R1_Click(sender As Object, e As EventArgs) Handles DesignCase1Item.Click
        GeneraCombinazioneSLU(0, 1, 1, False)
        LoadAzioniResistenze()
    End Sub

    Private Sub DA1_A2_M2_R2_Click(sender As Object, e As EventArgs) Handles DesignCase2Item.Click
        GeneraCombinazioneSLU(0, 2, 2, False)
        LoadAzioniResistenze()
    End Sub

    Private Sub DA2_A1_M1_R3_Click(sender As Object, e As EventArgs) Handles DesignCase3Item.Click
        GeneraCombinazioneSLU(0, 1, 3, False)
        LoadAzioniResistenze()
    End Sub

    Private Sub DA3_A1_M2_R3_Click(sender As Object, e As EventArgs) Handles DesignCase4Item.Click
        GeneraCombinazioneSLU(0, 2, 3, False)
        LoadAzioniResistenze()
    End Sub

    ''' <summary>
    ''' Uses the same arguments as DesignCase3Item.
    ''' </summary>
    Private Sub NTC2018_A1_M1_R3_Click(sender As Object, e As EventArgs) Handles Ntc2018Item.Click
        GeneraCombinazioneSLU(0, 1, 3, False)
        LoadAzioniResistenze()
    End Sub

    Private Sub SISMAToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SismaItem.Click
        ' Same as the NTC2018 item except that the last flag is True.
        GeneraCombinazioneSLU(0, 1, 3, True)
        LoadAzioniResistenze()
    End Sub

    Private Sub SLDToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SldItem.Click
        GeneraCombinazioneSLD(0)
        LoadAzioniResistenze()
    End Sub

    Private Sub SLEToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SleItem.Click
        GeneraCombinazioneSLE(0)
        LoadAzioniResistenze()
    End Sub

    Private Sub CmbResistanceFactor_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ResistanceFactorCombo.SelectedIndexChanged
        ' Expects the combo to hold ResistanceEntry objects and to have an item selected. The
        ' factor is copied as text into the input box.
        InputTextBox.Text = CType(ResistanceFactorCombo.SelectedItem, ResistanceTables.ResistanceEntry).Factor.ToString
    End Sub

    Private Sub CmbResistanceFactorSliding_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ResistanceFactorSlidingCombo.SelectedIndexChanged
        ' Without ToString, the factor is converted to the text box string by Visual Basic's
        ' implicit conversion.
        ThirdInputTextBox.Text = CType(ResistanceFactorSlidingCombo.SelectedItem, ResistanceTables.ResistanceEntry).Factor
    End Sub

    Private Sub fg2_SetupEditor(sender As Object, e As RowColEventArgs) Handles SecondGrid.SetupEditor
        ' Only column 9 uses a combo editor. It becomes pick-only with a fixed 120-pixel
        ' drop-down, because IntegralHeight is off.
        If e.Col = 9 Then
            Dim c As ComboBox = CType(SecondGrid.Editor, ComboBox)
            c.DropDownStyle = ComboBoxStyle.DropDownList
            c.IntegralHeight = False
            c.DropDownHeight = 120
        End If
    End Sub

    Private Async Sub PushHelp_Click(sender As Object, e As EventArgs) Handles HelpButton.Click
        ' Seismic mode opens its own help context, and every other mode, aliases included, shares
        ' the second one.
        Select Case Mode
            Case CalculationMode.Seismic
                Await RemoteHelp.HTMLHelpContextualAsync(Me, 1840, "")
            Case Else
                Await RemoteHelp.HTMLHelpContextualAsync(Me, 18400, "")
        End Select
    End Sub

    Private Sub MediaPesataToolStripMenuItem_CheckStateChanged(sender As Object, e As EventArgs) Handles WeightedMeanItem.CheckStateChanged
        ' Derives the check mark from CalcMethod rather than from the click, so the item always
        ' mirrors the project value.
        If FoundationAnalysis.Project.CalcMethod = 1 Then
            WeightedMeanItem.Checked = True
        Else
            WeightedMeanItem.Checked = False
        End If
    End Sub

    Private Sub ToolStripButton2_CheckStateChanged(sender As Object, e As EventArgs) Handles SecondToolButton.CheckStateChanged
        If FoundationAnalysis.Project.CalcMethod = 0 Then
            ClassicMethodItem.Checked = True
        Else
            ClassicMethodItem.Checked = False
        End If
    End Sub

    Public WriteOnly Property Mode2 As CalculationMode
        Set(value As CalculationMode)
            ' Mode is stored before the title switch. An Alternative value gets no case here, so
            ' it leaves the current title unchanged.
            Mode = value
            Select Case value
                Case CalculationMode.Standard
                    Me.Text = LookupTranslation(453, StringTable.GetString(56066))
                Case CalculationMode.Seismic
                    Me.Text = LookupTranslation(373, "Muri puntoni")
            End Select
        End Set
    End Property
End Class
