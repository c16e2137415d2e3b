' Edits the reinforcement inputs held in ReinforcementModule.CurrentData and
' ProjectState.Foundation, runs the calculation, and shows its per-row results in a text box, in a
' printed report and on the drawing form. CaricaDati copies the shared values into the controls,
' dividing by the user's unit factors, and SalvaDati writes them back, multiplying by the same
' factors. The Calculate, OK and Redraw buttons call SalvaDati first, so the shared state matches
' the screen before anything reads it. Calculate then runs FoundationAnalysis.CalcStrat and
' ReinforcementModule.ReinforceCalcle, which fill the dia table and the dib value that this form
' displays. CaricaOut and CreaReport print that table in internal units, while the Calculate
' handler divides it by the unit factors.
Imports System.Globalization

Friend Class ReinforceForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One provider is created with the form and reused, so each calculation clears the previous
    ''' mark before it decides whether to flag ResultTextBox.
    ''' </summary>
    Private ErrorProvider1 As New ErrorProvider

    ''' <summary>
    ''' The printer is stored in ReportHelpers.ReportPrinter, so it stays reachable after this
    ''' handler returns. The window is shown maximized and its text control is set to
    ''' read-and-select before CreaReport fills it. This handler does not call SalvaDati, so the
    ''' report shows the last saved or calculated data rather than unsaved edits.
    ''' </summary>
    Private Sub BtnCreaReport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CreateReportButton.Click
        ReportHelpers.ReportPrinter = New Dormeto.Report.ClassPrintReport
        ReportHelpers.ReportPrinter.BarraSegnalibriVisibile = False
        ReportHelpers.ReportPrinter.SelectedLanguage = Dormeto.Translation.ClassTranslate.Translate().CurrentLanguage
        ReportHelpers.ReportPrinter.IndiceClear()
        ReportHelpers.ReportPrinter.showForm(FormWindowState.Maximized)
        Dim textControl As TXTextControl.TextControl = ReportHelpers.ReportPrinter.getTxTextControl()
        textControl.EditMode = TXTextControl.EditMode.ReadAndSelect

        CreaReport(textControl)
    End Sub

    ''' <summary>
    ''' Closes without calling SalvaDati, so edits since the last Calculate, Redraw or OK are
    ''' dropped from CurrentData.
    ''' </summary>
    Private Sub cmbcancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CancelButton.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' The order matters: inputs are saved first so that CalcStrat and ReinforceCalcle work on what
    ''' is on screen, and the results are then read back from CurrentData.dia and CurrentData.dib.
    ''' </summary>
    Private Sub CmdCalcle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CalculateButton.Click

        Dim row As Short
        Dim defbln As String
        defbln = ""
        Dim testo As New Dictionary(Of String, Integer)
        ' A tab character separates each label from its value, and these separators line up with
        ' the tab stops set on PreviewTextBox.
        defbln = Chr(9)
        PreviewTextBox.SelectionTabs = New Integer() {250, 252, 300}

        SalvaDati()

        FoundationAnalysis.CalcStrat()
        ReinforcementModule.ReinforceCalcle()

        Dim fc As Single
        Dim ft As Single
        Dim es As Single
        Dim gammams As Single

        ' These four factors convert internal values to display units by division. For example,
        ' with es = 2 a stored area of 7.1234 shows as Round(3.5617, 3) = 3.562.
        fc = ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
        ft = ProjectState.UnitConversions(ProjectState.UserUnit).ForceFactor
        es = ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor
        gammams = ProjectState.UnitConversions(ProjectState.UserUnit).SettlementFactor

        Dim sgammams As String

        sgammams = Chr(34) & ProjectState.UnitConversions(ProjectState.UserUnit).ForceUnit & "" & ProjectState.UnitConversions(ProjectState.UserUnit).LengthUnit

        ' gammams was already read for the current unit above, so this change to entry 3 only
        ' affects later calculations made while UserUnit is 3.
        ProjectState.UnitConversions(3).SettlementUnit = "N/cm2"
        ProjectState.UnitConversions(3).SettlementFactor = 2.54

        PreviewTextBox.Text = ""
        ' Rows start at 1, so row 0 of dia is never shown. Column 5 is scaled by 100 before it is
        ' divided: 0.0123 with gammams = 1 shows as 1.23. Columns 6 and 7 go through the grouping
        ' format, so 1234567.6 shows as 1,234,568. The A s1 line shows column 9 and the A s2 line
        ' shows column 8.
        For row = 1 To UBound(ReinforcementModule.CurrentData.dia, 1)

            PreviewTextBox.Text = PreviewTextBox.Text & Environment.NewLine & HelpModule.LookupTranslation(1082, "") & defbln & CStr(ReinforcementModule.CurrentData.dia(row, 1)) & Environment.NewLine &
                HelpModule.LookupTranslation(711, "") & "A sl# = " & defbln & CStr(ReinforcementModule.CurrentData.dia(row, 2) / fc) & Environment.NewLine &
                HelpModule.LookupTranslation(960, "") & "A tot wd# = " & defbln & CStr(Math.Round(ReinforcementModule.CurrentData.dia(row, 3) / es, 3)) & defbln & ProjectState.UnitConversions(ProjectState.UserUnit).PressureUnit & Environment.NewLine &
                HelpModule.LookupTranslation(998, "") & "aa#   = " & defbln & CStr(Math.Round(ReinforcementModule.CurrentData.dia(row, 4) / es, 3)) & defbln & ProjectState.UnitConversions(ProjectState.UserUnit).PressureUnit & Environment.NewLine &
                HelpModule.LookupTranslation(329, "") & "R sl# 1 = " & defbln & CStr(Math.Round(ReinforcementModule.CurrentData.dia(row, 5) * 100 / gammams, 5)) & defbln & ProjectState.UnitConversions(ProjectState.UserUnit).SettlementUnit & Environment.NewLine &
                HelpModule.LookupTranslation(1083, "") & "h plc =" & defbln & Format(ReinforcementModule.CurrentData.dia(row, 6), "###,###,##0") & Environment.NewLine &
                HelpModule.LookupTranslation(1084, "") & "h plc =" & defbln & Format(ReinforcementModule.CurrentData.dia(row, 7), "###,###,##0") & Environment.NewLine &
                HelpModule.LookupTranslation(1085, "") & "A s1# = " & defbln & CStr(Math.Round(ReinforcementModule.CurrentData.dia(row, 9) / ft, 3)) & defbln & sgammams & Environment.NewLine &
                HelpModule.LookupTranslation(1085, "") & "A s2# = " & defbln & CStr(Math.Round(ReinforcementModule.CurrentData.dia(row, 8) / ft, 3)) & defbln & sgammams & Environment.NewLine & Environment.NewLine

        Next
        ' A dib of zero or less puts an error icon at the top-left of the result box with
        ' translated text 1122. A positive dib only clears the icon.
        ResultTextBox.Text = CStr(Math.Round(ReinforcementModule.CurrentData.dib, 3))
        If ReinforcementModule.CurrentData.dib <= 0 Then
            ErrorProvider1.Clear()
            ErrorProvider1.SetIconAlignment(ResultTextBox, ErrorIconAlignment.TopLeft)
            ErrorProvider1.SetError(ResultTextBox, HelpModule.LookupTranslation(1122, ""))
        Else
            ErrorProvider1.Clear()
        End If
        ' The drawing is refreshed after the results are stored, so it reflects the new
        ' calculation.
        My.Forms.DrawingForm.Canvas_Paint_Refresh()

    End Sub

    ''' <summary>
    ''' OK saves before closing, unlike Cancel.
    ''' </summary>
    Private Sub cmdok_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OkButton.Click

        SalvaDati()
        Me.Close()

    End Sub

    ''' <summary>
    ''' Saves the inputs and repaints the drawing without running the calculation, so dia and dib
    ''' keep their previous values.
    ''' </summary>
    Private Sub CmdRidisegna_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RedrawButton.Click

        SalvaDati()

        My.Forms.DrawingForm.Canvas_Paint_Refresh()
    End Sub

    Private Sub FRM_REINFORCED_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        ' The second argument of Cover is True whenever the registration version is not FULL.
        WindowCommands.SyncWindowIcon(Me)
        LoadCap.DormetoTrial.DemoOverlay.Cover(PreviewTextBox, Not (LoadCap.ClassRegistrazione.VersioneGPA_WP() = LoadCap.ClassRegistrazione.EVersion.FULL), Dormeto.Translation.ClassTranslate.Translate().CurrentLanguage)

        ' The form is translated before the checkbox text is upper-cased, so it is the translated
        ' text that gets upper-cased.
        HelpModule.Translate_TranslateForm(Me)
        FlagCheckBox.Text = FlagCheckBox.Text.ToUpper()
        ' The combo gets four empty items. Its value is read and written through OptionCombo.Text,
        ' so typed text is what SalvaDati stores.
        With OptionCombo
            .Items.Clear()
            .Items.Add("")
            .Items.Add("")
            .Items.Add("")
            .Items.Add("")
        End With

        ' The unit labels come from the same UnitConversions entry that CaricaDati and SalvaDati
        ' use for scaling, so labels and values always refer to one unit set.
        ValueUnitLabel1.Text = ProjectState.UnitConversions(ProjectState.UserUnit).ForceUnit & "" & ProjectState.UnitConversions(ProjectState.UserUnit).LengthUnit
        ResultUnitLabel.Text = ProjectState.UnitConversions(ProjectState.UserUnit).ForceUnit & "" & ProjectState.UnitConversions(ProjectState.UserUnit).LengthUnit
        ValueUnitLabel2.Text = ProjectState.UnitConversions(ProjectState.UserUnit).LengthUnit
        ValueUnitLabel3.Text = ProjectState.UnitConversions(ProjectState.UserUnit).LengthUnit
        ValueUnitLabel4.Text = ProjectState.UnitConversions(ProjectState.UserUnit).LengthUnit
        AreaUnitLabel.Text = ProjectState.UnitConversions(ProjectState.UserUnit).PressureUnit
        ThirdUnitLabel.Text = ProjectState.UnitConversions(ProjectState.UserUnit).PressureUnit
        ValueUnitLabel5.Text = ProjectState.UnitConversions(ProjectState.UserUnit).UnitWeightUnit

        ' Inputs are loaded before CaricaOut, so the preview opens showing whatever results
        ' CurrentData already holds, before any new calculation.
        CaricaDati()

        CaricaOut()

    End Sub

    ''' <summary>
    ''' Unlike the Calculate handler, this prints dia values without dividing by unit factors and
    ''' joins its fields without line breaks, so the whole table comes out as one run of text.
    ''' </summary>
    Public Sub CaricaOut()
        'dati di output ...
        On Error Resume Next
        Dim row As Short
        Dim testo As String = ""
        Dim ts As String = Chr(9)

        For row = 1 To UBound(ReinforcementModule.CurrentData.dia, 1)

            testo = testo & HelpModule.LookupTranslation(1082, "") & ts & CStr(ReinforcementModule.CurrentData.dia(row, 1)) & "" &
                HelpModule.LookupTranslation(711, "") & "A sl# = " & ts & CStr(ReinforcementModule.CurrentData.dia(row, 2)) & "" &
                HelpModule.LookupTranslation(960, "") & "A tot wd# = " & ts & CStr(Math.Round(ReinforcementModule.CurrentData.dia(row, 3), 3)) & ts & "" &
                HelpModule.LookupTranslation(998, "") & "Aa# = " & ts & CStr(Math.Round(ReinforcementModule.CurrentData.dia(row, 4), 3)) & ts & "" &
                HelpModule.LookupTranslation(329, "") & "R sl# 1 = " & ts & CStr(Math.Round(ReinforcementModule.CurrentData.dia(row, 5) * 100, 5)) & ts & "" &
                HelpModule.LookupTranslation(1083, "") & "h plc =" & ts & Format(ReinforcementModule.CurrentData.dia(row, 6), "###,###,##0") & "" &
                HelpModule.LookupTranslation(1084, "") & "h plc =" & ts & Format(ReinforcementModule.CurrentData.dia(row, 7), "###,###,##0") & "" &
                HelpModule.LookupTranslation(1085, "") & "A s1# =" & ts & CStr(Math.Round(ReinforcementModule.CurrentData.dia(row, 9), 3)) & ts & "" &
                HelpModule.LookupTranslation(1085, "") & "A s2# =" & ts & CStr(Math.Round(ReinforcementModule.CurrentData.dia(row, 8), 3)) & ts & ""

        Next
        PreviewTextBox.Text = testo

        Dim dd(3, 2) As Single

        dd(1, 1) = 1 : dd(1, 2) = 1

        dd(2, 1) = 6 : dd(2, 2) = 2

        dd(3, 1) = 6.2 : dd(3, 2) = 1

        ' dib is rounded to 4 places here but to 3 places in the Calculate handler.
        ResultTextBox.Text = CStr(Math.Round(ReinforcementModule.CurrentData.dib, 4))
    End Sub

    ''' <summary>
    ''' Uses the invariant culture, so 12.5 becomes "12.5" even under a locale with a decimal comma,
    ''' and the "g" format drops trailing zeros.
    ''' </summary>
    Private Function F2(ByVal value As Double) As String
        F2 = value.ToString("g", CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Fills the inputs from the shared data, dividing internal values by the user's unit factors.
    ''' This is the inverse of SalvaDati. For example, with ForceFactor = 2.54 a stored dhl of 25.4 shows as
    ''' 10.
    ''' </summary>
    Public Sub CaricaDati()
        AreaTextBox.Text = F2(ProjectState.Foundation.Length / ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor)
        DescriptionTextBox.Text = ReinforcementModule.CurrentData.dhk

        Value1TextBox.Text = F2(ReinforcementModule.CurrentData.dhl / ProjectState.UnitConversions(ProjectState.UserUnit).ForceFactor)
        Value2TextBox.Text = F2(ReinforcementModule.CurrentData.dhm / ProjectState.UnitConversions(ProjectState.UserUnit).ForceFactor)
        ' dhn is a Short, so it is shown without scaling and without F2.
        Value3TextBox.Text = ReinforcementModule.CurrentData.dhn.ToString()

        OptionCombo.Text = F2(ReinforcementModule.CurrentData.ElasticModulus / ProjectState.UnitConversions(ProjectState.UserUnit).ForceFactor)
        Value4TextBox.Text = F2(ReinforcementModule.CurrentData.dho / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor)
        Value5TextBox.Text = F2(ReinforcementModule.CurrentData.dhp / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor)
        Value6TextBox.Text = F2(ReinforcementModule.CurrentData.Extent / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor)
        Value7TextBox.Text = F2(ReinforcementModule.CurrentData.dhq / ProjectState.UnitConversions(ProjectState.UserUnit).UnitWeightFactor)
        Value8TextBox.Text = F2(ReinforcementModule.CurrentData.dhr)

        ' The color is stored as an ARGB integer. FromArgb here and ToArgb in SalvaDati round-trip
        ' it without loss.
        ColorSwatch.BackColor = Color.FromArgb(ReinforcementModule.CurrentData.dht)
        If ReinforcementModule.CurrentData.dhu Then
            FlagCheckBox.CheckState = CheckState.Checked
        Else
            FlagCheckBox.CheckState = CheckState.Unchecked
        End If
    End Sub

    ''' <summary>
    ''' Writes every input back into the shared data, turning display units into internal units by
    ''' multiplying. Each factor must match the one CaricaDati divides by: dhl, dhm and dhs use ForceFactor;
    ''' dho, dhp and l use LengthFactor; dhq uses UnitWeightFactor; dao uses PressureFactor. dhn and dhr are stored unscaled.
    ''' </summary>
    Public Sub SalvaDati()
        ' The description text is stored as it is, with no parsing.
        ReinforcementModule.CurrentData.dhk = DescriptionTextBox.Text
        ReinforcementModule.CurrentData.dhl = AppUtilities.ValR(Value1TextBox.Text) * ProjectState.UnitConversions(ProjectState.UserUnit).ForceFactor
        ReinforcementModule.CurrentData.dhm = AppUtilities.ValR(Value2TextBox.Text) * ProjectState.UnitConversions(ProjectState.UserUnit).ForceFactor
        ' CShort rounds half to even, so 2.5 becomes 2. A value outside -32768..32767 is held to
        ' that range.
        ReinforcementModule.CurrentData.dhn = CShort(Math.Max(Short.MinValue, Math.Min(Short.MaxValue, AppUtilities.ValR(Value3TextBox.Text))))

        ReinforcementModule.CurrentData.dho = AppUtilities.ValR(Value4TextBox.Text) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
        ReinforcementModule.CurrentData.dhp = AppUtilities.ValR(Value5TextBox.Text) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
        ReinforcementModule.CurrentData.Extent = AppUtilities.ValR(Value6TextBox.Text) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor

        ReinforcementModule.CurrentData.dhq = AppUtilities.ValR(Value7TextBox.Text) * ProjectState.UnitConversions(ProjectState.UserUnit).UnitWeightFactor
        ReinforcementModule.CurrentData.dhr = AppUtilities.ValR(Value8TextBox.Text)

        ReinforcementModule.CurrentData.ElasticModulus = AppUtilities.ValR(OptionCombo.Text) * ProjectState.UnitConversions(ProjectState.UserUnit).ForceFactor
        ReinforcementModule.CurrentData.dht = ColorSwatch.BackColor.ToArgb()

        ' The comparison yields True only for Checked, so the Indeterminate state is saved as
        ' False.
        ReinforcementModule.CurrentData.dhu = FlagCheckBox.CheckState = CheckState.Checked

        ' This writes to the shared ProjectState.Foundation rather than to CurrentData.
        ProjectState.Foundation.Length = AppUtilities.ValR(AreaTextBox.Text) * ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor

    End Sub

    ''' <summary>
    ''' Writes into tx in order: the upper-cased title, ten input lines, a block of nine lines for
    ''' each dia row, and a closing dib line. Values are printed in internal units, with fixed "cm2"
    ''' and "%" suffixes.
    ''' </summary>
    Public Sub CreaReport(ByVal tx As TXTextControl.TextControl)

        Dim lines(10) As String

        ' Clearing tx first means that each call rebuilds the report from scratch rather than
        ' appending to earlier output.
        tx.Text = ""

        Dim idx As Short
        Dim sep As String
        Dim row As Short

        ReportHelpers.StampaF(tx, UCase(HelpModule.LookupTranslation(1081, "")) & ": ", False, False, 0, 0)

        ' The tabs table uses rows 1 to 3 with two values per row, and row 0 is left unused. It is
        ' passed to Manage_TabTx before any data lines are printed.
        Dim tabs(3, 2) As Single
        tabs(1, 1) = 1 : tabs(1, 2) = 1
        tabs(2, 1) = 10 : tabs(2, 2) = 2
        tabs(3, 1) = 10.1 : tabs(3, 2) = 1
        ReportHelpers.Manage_TabTx(tx, tabs)

        lines(1) = HelpModule.LookupTranslation(556, "") & " " & ReinforcementModule.CurrentData.dhk
        lines(2) = HelpModule.LookupTranslation(1073, "") & " " & CStr(ReinforcementModule.CurrentData.dhl) & "" & CStr(ReinforcementModule.CurrentData.dhm) & ""
        lines(3) = HelpModule.LookupTranslation(1074, "") & " " & CStr(ReinforcementModule.CurrentData.dhn)
        lines(4) = HelpModule.LookupTranslation(1075, "") & " " & CStr(ReinforcementModule.CurrentData.dho) & "%"
        lines(5) = HelpModule.LookupTranslation(1076, "") & " " & CStr(ReinforcementModule.CurrentData.dhp) & "%"
        lines(6) = HelpModule.LookupTranslation(1086, "") & " " & CStr(ReinforcementModule.CurrentData.Extent) & "%"
        lines(7) = HelpModule.LookupTranslation(1087, "") & " " & Format(ReinforcementModule.CurrentData.ElasticModulus, "###,###,##0") & ""
        lines(8) = HelpModule.LookupTranslation(1077, "") & " " & CStr(ReinforcementModule.CurrentData.dhq) & ""
        lines(9) = HelpModule.LookupTranslation(1078, "") & " " & CStr(ReinforcementModule.CurrentData.dhr) & ""
        lines(10) = HelpModule.LookupTranslation(863, "") & "" & CStr(ProjectState.Foundation.Length) & ""

        For idx = 1 To UBound(lines, 1)
            ReportHelpers.StampaF(tx, lines(idx) & " ", False, False, 0, 0)
        Next

        sep = " "

        For row = 1 To UBound(ReinforcementModule.CurrentData.dia, 1)

            lines(1) = HelpModule.LookupTranslation(1082, "") & sep & CStr(ReinforcementModule.CurrentData.dia(row, 1)) & " "
            lines(2) = HelpModule.LookupTranslation(711, "") & "A sl# = " & sep & CStr(ReinforcementModule.CurrentData.dia(row, 2))
            lines(3) = HelpModule.LookupTranslation(960, "") & "A tot wd# = " & sep & CStr(Math.Round(ReinforcementModule.CurrentData.dia(row, 3), 3)) & sep & "cm2"
            lines(4) = HelpModule.LookupTranslation(998, "") & "Aa# = " & sep & CStr(Math.Round(ReinforcementModule.CurrentData.dia(row, 4), 3)) & sep & "cm2"
            lines(5) = HelpModule.LookupTranslation(329, "") & "R sl# 1 = " & sep & CStr(Math.Round(ReinforcementModule.CurrentData.dia(row, 5) * 100, 5)) & sep & "%"
            lines(6) = HelpModule.LookupTranslation(1083, "") & "h M pu5 =" & sep & Format(ReinforcementModule.CurrentData.dia(row, 6), "###,###,##0")
            lines(7) = HelpModule.LookupTranslation(1084, "") & "h V pu3 =" & sep & Format(ReinforcementModule.CurrentData.dia(row, 7), "###,###,##0")
            lines(8) = HelpModule.LookupTranslation(1085, "") & "A s1# =" & sep & CStr(Math.Round(ReinforcementModule.CurrentData.dia(row, 9), 3)) & sep & "cm2"
            lines(9) = HelpModule.LookupTranslation(1085, "") & "A s2# =" & sep & CStr(Math.Round(ReinforcementModule.CurrentData.dia(row, 8), 3)) & sep & "cm2"

            ' A blank paragraph separates each row block from the one before it.
            ReportHelpers.StampaF(tx, " ", False, False, 0, 0)
            For idx = 1 To 9
                ReportHelpers.StampaF(tx, lines(idx) & " ", False, False, 0, 0)
            Next
        Next
        ' lines(1) is reused for the closing dib line, which is rounded to 4 places.
        lines(1) = " " & HelpModule.LookupTranslation(1080, "") & "" & sep & CStr(Math.Round(ReinforcementModule.CurrentData.dib, 4)) & sep & ""

        ReportHelpers.StampaF(tx, lines(1) & " ", False, False, 0, 0)

    End Sub

    ''' <summary>
    ''' The dialog starts from the stored color rather than the swatch. A chosen color only changes
    ''' the swatch, and it reaches CurrentData.dht the next time SalvaDati runs. Cancelling leaves
    ''' the swatch unchanged.
    ''' </summary>
    Private Sub ColorPicher_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ColorSwatch.Click
        Dim dialog As New ColorDialog
        dialog.Color = Color.FromArgb(ReinforcementModule.CurrentData.dht)
        If dialog.ShowDialog() = DialogResult.OK Then ColorSwatch.BackColor = dialog.Color
    End Sub
End Class
