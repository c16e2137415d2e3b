' Edits a project's general data and seismic inputs through one dialog that reads and writes
' shared state in ProjectState, FoundationAnalysis and SeismicParameters. Load fills every control
' from that state, lists the seismic standards found by a reader in a folder under the startup
' path, and builds the message texts the other handlers show. OK, or Enter in the analysis-type
' list, writes the controls back and closes. Choosing a standard loads its code and copies its
' partial and resistance factors into ProjectState.Factors. Compute runs a parameter calculator
' picked by the stored standard name, and zone lookup geocodes the zone text and centres the
' embedded map.
Imports DormetoSismica
Imports Dormeto.Standard.Geo.Classi
Imports System.Xml
Imports System.IO
Imports System.Globalization

Partial Friend Class GeneralDataForm

    ''' <summary>
    ''' Five message slots, of which Load fills 0, 1 and 3; slot 3 is the text written back to the
    ''' results box whenever a correction checkbox changes, slot 0 is shown for seismic-norm index
    ''' 2.
    ''' </summary>
    Private ReadOnly msgBodyNotFountTR As String() = New String(4) {}

    ''' <summary>
    ''' Prefix for the results text when a seismic norm other than index 2 is chosen; it is set in
    ''' Load.
    ''' </summary>
    Private msgNoResultPressioneText As String
    Private msgAvvisoTRText As String

    ''' <summary>
    ''' Early-exit guard read only by CmbNormativaSismica_SelectedIndexChanged; when True that
    ''' handler does nothing.
    ''' </summary>
    Private ReadOnly controllaNormative As Boolean

    ''' <summary>
    ''' Created in Load only when the standards folder exists. CmBStandard_SelectedIndexChanged
    ''' dereferences it; the combo gets items only in the same branch that creates it, so a
    ''' selection change implies it is set.
    ''' </summary>
    Private sistemaSismico As Dormeto.Standard.Geo.Reader

    ''' <summary>
    ''' Cleared each time a different standard is selected.
    ''' </summary>
    Private errPRovider As New ErrorProvider

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        ' The process environment variable is set before InitializeComponent, so it is already
        ' present when the designer controls are built, and it lasts for the rest of the process.
        MyBase.New()
        ' QUESTO VALORE POSSIAMO SOSTITUIRLO CON UN VALORE DEFINIBILE IN MODIFICA A LIVELLO DI APPLICATIVO
        System.Environment.SetEnvironmentVariable(StringTable.erp(1631), Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), StringTable.erp(1656), StringTable.erp(1632), StringTable.erp(1640)))

        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' OK is wired here rather than with Handles; Enter in the analysis-type list is routed to
        ' the same handler below.
        AddHandler ConfirmButton.Click, AddressOf Command1_Click
        AddHandler AnalysisTypeCombo.KeyDown, AddressOf ComboAnalisiSismica_KeyDown
    End Sub

    Private Sub CheckBoxCorrezioneC_CheckStateChanged(a As Object, b As EventArgs) Handles CorrectionCheckBox.CheckStateChanged
        ' Any change of this box discards the text in the results box and puts back the message
        ' from slot 3.
        ResultsTextBox.Text = msgBodyNotFountTR(3)
    End Sub

    Private Sub CheckBoxCorrezioneFi_CheckStateChanged(a As Object, b As EventArgs) Handles FiCorrectionCheckBox.CheckStateChanged
        ResultsTextBox.Text = msgBodyNotFountTR(3)
    End Sub

    Private Sub CmbNormativaSismica_SelectedIndexChanged(a As Object, b As EventArgs) Handles SeismicNormCombo.SelectedIndexChanged

        If controllaNormative Then
            Return
        End If

        ' Example: index 7 forces coefficient category 9 and enables Compute; index 2 enables
        ' Compute and shows message slot 0; index 3 disables Compute and shows the prefix,
        ' separator and the combo's own text.
        Dim r As Int16 = SeismicNormCombo.SelectedIndex

        If r = 7 Then
            SeismicParameters.CoefficientParams.CoefficientCategory = 9

        End If
        ' Compute is enabled only for indices 0, 2, 6, 7, 8 and 9; every other index, including -1
        ' for no selection, disables it.
        If r = 2 Or r = 6 Or r = 7 Or r = 0 Or r = 8 Or r = 9 Then
            ComputeButton.Enabled = True
        Else
            ComputeButton.Enabled = False
        End If

        If r = 2 Then
            ResultsTextBox.Text = msgBodyNotFountTR(0)
        Else
            ResultsTextBox.Text = msgNoResultPressioneText & StringTable.erp(49681) & SeismicNormCombo.Text
        End If

        ' Index 8 selects the first analysis type and index 9 the third; the item-count guard
        ' avoids assigning an index to an empty list, which would throw.
        If r = 8 And Not AnalysisTypeCombo.Items.Count <= 0 Then
            AnalysisTypeCombo.SelectedIndex = 0
        End If

        If (SeismicNormCombo.SelectedIndex = 9 And Not AnalysisTypeCombo.Items.Count <= 0) Then
            AnalysisTypeCombo.SelectedIndex = 2
        End If

    End Sub

    Private Async Sub Cmd_Help_Analisi_Click(a As Object, b As EventArgs) Handles HelpAnalysisButton.Click
        ' Opens contextual help with topic id 1320.
        Await RemoteHelp.HTMLHelpContextualAsync(Me, 1320, "")
    End Sub

    Private Sub CmdClose_Click(a As Object, b As EventArgs) Handles CloseButton.Click
        ' Errors raised while closing, for example by closing handlers, are ignored.
        On Error Resume Next
        Me.Close()
    End Sub

    ''' <summary>
    ''' OK: stores the boxes back into project state, the inverse of the Load handler, then closes.
    ''' The standard and its factors are stored when it is selected.
    ''' </summary>
    Private Sub Command1_Click(a As Object, b As EventArgs)
        ' CheckState is stored as its number, 0, 1 or 2; Load accepts only 0 or 1 back, so an
        ' indeterminate box reloads unchecked.
        FoundationAnalysis.CaseCode = ManualCheckBox.CheckState

        ProjectState.ProjectSettings.cxs = HiddenNotesBox.Text
        ProjectState.ProjectSettings.cxt = CommentBox.Text
        ProjectState.ProjectSettings.cxu = DescriptionBox.Text
        ProjectState.ProjectSettings.cxv = NotesBox.Text
        ProjectState.ProjectSettings.cxw = ValidityDatePicker.Value
        ProjectState.ProjectSettings.cxx = ExtraCheckBox.CheckState

        ' The zone is stored trimmed; latitude and longitude are converted from the box text by
        ' AppUtilities.ValR.
        SeismicParameters.WorkingRecord.ckl = Trim(Me.ZoneBox.Text)
        SeismicParameters.WorkingRecord.Latitude = AppUtilities.ValR(Me.LatitudeBox.Text)
        SeismicParameters.WorkingRecord.Longitude = AppUtilities.ValR(Me.LongitudeBox.Text)

        FoundationAnalysis.State.EarthquakeMagnitude = AppUtilities.ValR(Me.LimitBox.Text)
        ' GroundType is the list index plus one, so no selection (-1) stores 0, which Load turns
        ' back into no selection.
        FoundationAnalysis.Project.GroundType = SiteClassCombo.SelectedIndex + 1
        FoundationAnalysis.UseTerzaghiCorrection = (CorrectionCheckBox.CheckState = CheckState.Checked)
        FoundationAnalysis.IsShallow = (FiCorrectionCheckBox.CheckState = CheckState.Checked)
        ' The raw list index is stored, -1 when nothing is selected, which Load can assign back
        ' unchanged.
        FoundationAnalysis.State.SeismicAnalysisType = AnalysisTypeCombo.SelectedIndex

        FoundationAnalysis.Project.PeakGroundAcceleration = AppUtilities.ValR(Me.ReferenceValueBox.Text)
        SeismicParameters.WorkingRecord.HorizontalSeismicCoefficient = AppUtilities.ValR(Me.SecondFactorBox.Text)
        SeismicParameters.WorkingRecord.VerticalSeismicCoefficient = AppUtilities.ValR(Me.ThirdFactorBox.Text)

        ' Both options are stored as CheckState numbers; Load resets values outside 0 to 1.
        FoundationAnalysis.State.NgammaReducedPhi = FirstOptionCheckBox.CheckState
        FoundationAnalysis.State.UnitDepthFactors = SecondOptionCheckBox.CheckState

        Me.Close()
    End Sub

    ''' <summary>
    ''' Enter in the analysis-type list confirms the dialog, as OK does.
    ''' </summary>
    Private Sub ComboAnalisiSismica_KeyDown(a As Object, b As KeyEventArgs)
        ' The key event args are passed on as the sender's event args, so OK runs exactly as if
        ' clicked.
        If b.KeyCode = Keys.Enter Then Command1_Click(a, b)
    End Sub

    Private Sub FRM_DATIGENERALI_DoubleClick(a As Object, b As EventArgs) Handles MyBase.DoubleClick
        ' Double-clicking the form clears the zone, resets both coordinates to fixed texts and
        ' recomputes whether zone lookup is allowed.
        ZoneBox.Text = ""
        LatitudeBox.Text = StringTable.erp(53168)
        LongitudeBox.Text = StringTable.erp(53162)
        AbilitaPulsanteZona()
    End Sub

    ''' <summary>
    ''' Two-item menu for the menu button; each item's Tag holds its translation id (1116 or 1117),
    ''' the same id that mnuclick dispatches on.
    ''' </summary>
    Function CreatecontextMenu() As ContextMenuStrip

        Dim retval As New ContextMenuStrip

        Dim mnuimporta As New ToolStripMenuItem
        With mnuimporta
            .Text = HelpModule.LookupTranslation(1116, "")
            .Name = StringTable.erp(52022)
            .Tag = 1116
            AddHandler .Click, AddressOf mnuclick
        End With

        Dim mnucancella As New ToolStripMenuItem
        With mnucancella
            .Text = HelpModule.LookupTranslation(1117, "")
            .Name = StringTable.erp(52003)
            .Tag = 1117
            AddHandler .Click, AddressOf mnuclick
        End With

        retval.Items.Add(mnuimporta)
        retval.Items.Add(mnucancella)

        Return retval

    End Function

    Public Sub mnuclick(a As Object, b As EventArgs)

        ' Reads late bound the clicked item's property named by the string-table entry and
        ' compares it with the ids stored by CreatecontextMenu; any other value does nothing.
        Select Case CallByName(a, StringTable.erp(52013), CallType.Get)
            Case 1116
                AccelerogrammaImporta()
            Case 1117
                AccelerogrammaCancella()
        End Select

    End Sub

    Private Sub FRM_DATIGENERALI_Load(a As Object, b As EventArgs) Handles MyBase.Load

        WindowCommands.SyncWindowIcon(Me)

        Dim nomelingua As String = Dormeto.Translation.ClassTranslate.Translate().CurrentLanguage
        ResultsTextBox.BorderStyle = BorderStyle.None 'senza bordo
        ' Compute starts enabled only for two interface languages; a later seismic-norm change can
        ' enable or disable it again.
        If nomelingua = StringTable.erp(52183) Or nomelingua = StringTable.erp(52163) Then
            ComputeButton.Enabled = True
        Else
            ComputeButton.Enabled = False
        End If

        Dim tt As New ToolTip()
        tt.SetToolTip(MenuButton, HelpModule.LookupTranslation(1116, ""))

        ' Without the standards folder the reader is never created and the standard list stays
        ' disabled and empty.
        If IO.Directory.Exists(Application.StartupPath & StringTable.erp(63036)) Then
            sistemaSismico = New Dormeto.Standard.Geo.Reader(Application.StartupPath & StringTable.erp(63036))

            StandardCombo.Items.Clear()
            Dim listaNormative As String() = sistemaSismico.ElencoNormative()

            For i As Integer = 0 To listaNormative.Length - 1
                ' Moves the first entry after position 0 whose lower-case name matches the
                ' string-table entry to the front, so it becomes the default choice. It is a swap:
                ' [A, B, X] with X matching becomes [X, B, A].
                If i > 0 AndAlso listaNormative(i).ToLower = StringTable.erp(63220) Then 'scambio
                    Dim normativa As String = listaNormative(0)
                    listaNormative(0) = listaNormative(i)
                    listaNormative(i) = normativa
                    Exit For
                End If
            Next

            For Each normativa As String In listaNormative
                ' Each standard name is shown through a format string, and that formatted text is
                ' what the selection handler later passes to CaricaNormativa.
                StandardCombo.Items.Add(String.Format(StringTable.erp(61589), normativa))  'Caricare la combo
            Next
            StandardCombo.Enabled = True
        Else
            StandardCombo.Enabled = False
        End If

        ' A stored index is restored only when it is above 0 and inside the list; 0 or out of
        ' range falls back to the first item. Either assignment raises
        ' CmBStandard_SelectedIndexChanged, which loads the standard and copies its factors, and
        ' whatever it writes to the results box is replaced at the end of Load.
        If ProjectState.Factors.StandardIndex > 0 And ProjectState.Factors.StandardIndex < StandardCombo.Items.Count Then
            StandardCombo.SelectedIndex = ProjectState.Factors.StandardIndex
        Else
            If StandardCombo.Items.Count > 0 Then StandardCombo.SelectedIndex = 0
        End If

        ' The menu is built once per load and shown by MenuButton's click handler.
        MenuButton.ContextMenuStrip = CreatecontextMenu()

        ' Each message takes the translation for its id and falls back to the string-table text;
        ' slot 3 joins two such texts with a separator.
        msgBodyNotFountTR(0) = HelpModule.LookupTranslation(1005, StringTable.erp(61572))
        msgBodyNotFountTR(1) = HelpModule.LookupTranslation(1032, StringTable.erp(64003))
        msgBodyNotFountTR(3) = HelpModule.LookupTranslation(393, StringTable.erp(63807)) & StringTable.erp(59309) & HelpModule.LookupTranslation(1048, StringTable.erp(58450))

        msgNoResultPressioneText = HelpModule.LookupTranslation(929, StringTable.erp(58547))
        msgAvvisoTRText = HelpModule.LookupTranslation(1004, StringTable.erp(58538))

        'Translate Form
        HelpModule.Translate_TranslateForm(Me)

        ' Only 0 and 1 are copied to the box; any other code, including 2, shows it unchecked.
        If FoundationAnalysis.CaseCode = 0 Or FoundationAnalysis.CaseCode = 1 Then
            ManualCheckBox.CheckState = FoundationAnalysis.CaseCode
        Else
            ManualCheckBox.CheckState = CheckState.Unchecked
        End If

        HiddenNotesBox.Text = ProjectState.ProjectSettings.cxs
        CommentBox.Text = ProjectState.ProjectSettings.cxt
        DescriptionBox.Text = ProjectState.ProjectSettings.cxu
        NotesBox.Text = ProjectState.ProjectSettings.cxv

        ' An unset date is replaced by the current date, so the picker always receives a real
        ' date.
        If ProjectState.ProjectSettings.cxw = Nothing Then
            ValidityDatePicker.Value = Date.Now
        Else
            ValidityDatePicker.Value = ProjectState.ProjectSettings.cxw
        End If

        ' Only values above 0 and at most 1 are applied; a stored 0 leaves the checkbox as the
        ' designer set it.
        If ProjectState.ProjectSettings.cxx > 0 And ProjectState.ProjectSettings.cxx <= 1 Then ExtraCheckBox.CheckState = ProjectState.ProjectSettings.cxx

        ' Numbers are converted to text implicitly here, using the current culture's format.
        ZoneBox.Text = SeismicParameters.WorkingRecord.ckl
        LatitudeBox.Text = SeismicParameters.WorkingRecord.Latitude
        LongitudeBox.Text = SeismicParameters.WorkingRecord.Longitude

        OpenMapButton.Visible = False 'NON PIU VISIBILE 
        ' The embedded map is shown without its own toolbar and search.
        MapBrowser.MostraToolbar = False
        MapBrowser.MostraRicerca = False

        Me.LimitBox.Text = FoundationAnalysis.State.EarthquakeMagnitude
        ' Evaluated after the zone and coordinates are filled, so the lookup button reflects the
        ' loaded values.
        AbilitaPulsanteZona()

        With Me.SiteClassCombo
            .Items.Clear()
            .Items.Add(HelpModule.LookupTranslation(400, StringTable.erp(58624)))
            .Items.Add(HelpModule.LookupTranslation(401, StringTable.erp(58682)))
            ' GroundType is 1-based. It must be 0, 1 or 2, and 0 leaves nothing selected. Any other value
            ' makes the assignment throw.
            .SelectedIndex = FoundationAnalysis.Project.GroundType - 1
        End With

        If FoundationAnalysis.UseTerzaghiCorrection Then
            CorrectionCheckBox.CheckState = CheckState.Checked
        Else
            CorrectionCheckBox.CheckState = CheckState.Unchecked
        End If

        If FoundationAnalysis.IsShallow Then
            FiCorrectionCheckBox.CheckState = CheckState.Checked
        Else
            FiCorrectionCheckBox.CheckState = CheckState.Unchecked
        End If

        With Me.AnalysisTypeCombo 'COMMISIONAMENTO Categorie di suolo 
            .Items.Clear()
            .Items.Add(HelpModule.LookupTranslation(1027, StringTable.erp(58835)))
            .Items.Add(StringTable.erp(58817))
            .Items.Add(StringTable.erp(58759))
            .Items.Add(StringTable.erp(58798))
            .Items.Add(StringTable.erp(57981))
            .Items.Add(StringTable.erp(57959))
            ' SeismicAnalysisType must be -1 to 5 to match the six items added above.
            .SelectedIndex = CInt(FoundationAnalysis.State.SeismicAnalysisType)
        End With

        ' Acceleration and both coefficients are shown as stored; OK converts them back with
        ' AppUtilities.ValR.
        Me.ReferenceValueBox.Text = FoundationAnalysis.Project.PeakGroundAcceleration
        Me.SecondFactorBox.Text = SeismicParameters.WorkingRecord.HorizontalSeismicCoefficient
        Me.ThirdFactorBox.Text = SeismicParameters.WorkingRecord.VerticalSeismicCoefficient

        ' Overwrites any text written while the standard was selected earlier in Load.
        ResultsTextBox.Text = msgBodyNotFountTR(3)

        ' Out-of-range values are corrected in project state as well as on screen. NgammaReducedPhi defaults to
        ' 0 here, but UnitDepthFactors defaults to 1.
        If FoundationAnalysis.State.NgammaReducedPhi < 0 Or FoundationAnalysis.State.NgammaReducedPhi > 1 Then FoundationAnalysis.State.NgammaReducedPhi = 0
        Me.FirstOptionCheckBox.CheckState = FoundationAnalysis.State.NgammaReducedPhi

        ' The caption is extended with a string-table suffix each time Load runs.
        Me.SecondOptionCheckBox.Text = Me.SecondOptionCheckBox.Text & StringTable.erp(57966)
        If FoundationAnalysis.State.UnitDepthFactors < 0 Or FoundationAnalysis.State.UnitDepthFactors > 1 Then
            FoundationAnalysis.State.UnitDepthFactors = 1
        End If
        ' Assigned after the range correction above, so the checkbox always gets 0 or 1.
        SecondOptionCheckBox.CheckState = FoundationAnalysis.State.UnitDepthFactors
    End Sub

    ''' <summary>
    ''' Disables zone lookup only when the zone and both coordinates are each shorter than two
    ''' characters after trimming; any one field of two or more enables it. Example: zone empty,
    ''' latitude "45.1" gives enabled.
    ''' </summary>
    Sub AbilitaPulsanteZona()

        If Len(Trim(Me.ZoneBox.Text)) < 2 And Len(Trim(Me.LatitudeBox.Text)) < 2 And Len(Trim(Me.LongitudeBox.Text)) < 2 Then
            Me.ZoneLookupButton.Enabled = False
        Else
            Me.ZoneLookupButton.Enabled = True
        End If

    End Sub

    Sub AccelerogrammaImporta()

    End Sub

    ''' <summary>
    ''' ReDim without Preserve discards the accelerogram data, leaving one-element arrays and a
    ''' count of 0, and the drawing form is repainted so it shows the cleared state.
    ''' </summary>
    Sub AccelerogrammaCancella()

        ReDim ProjectState.Accelerogram.del(0)
        ReDim ProjectState.Accelerogram.Thicknesses(0)
        ProjectState.Accelerogram.Count = 0
        My.Forms.DrawingForm.Canvas_Paint_Refresh()

    End Sub

    Private Sub PushButton1_Click(a As Object, b As EventArgs) Handles ComputeButton.Click

        Dim SISMICA As New RO
        Dim NTC As New NTC
        Dim NT2 As New OPCM

        Dim NL As String
        NL = Dormeto.Translation.ClassTranslate.Translate().CurrentLanguage
        NL = NL.ToUpper

        ' The zone and coordinates are stored before the conversion below, so the calculator
        ' receives the values now on screen.
        SeismicParameters.WorkingRecord.ckl = Trim(Me.ZoneBox.Text)
        SeismicParameters.WorkingRecord.Latitude = AppUtilities.ValR(Me.LatitudeBox.Text)
        SeismicParameters.WorkingRecord.Longitude = AppUtilities.ValR(Me.LongitudeBox.Text)

        ' With no standard chosen yet the default name is stored, which also makes the first
        ' branch below match.
        If ProjectState.Factors.StandardName Is Nothing Then ProjectState.Factors.StandardName = StringTable.erp(57990)

        If ProjectState.Factors.StandardName.Contains(StringTable.erp(57990)) Then

            ' A work type of 0 is treated as unset and replaced by 2 before the parameters are
            ' packed.
            If SeismicParameters.WorkingRecord.WorkTypeOsp = 0 Then SeismicParameters.WorkingRecord.WorkTypeOsp = 2
            NTC.SoftwareName = StringTable.erp(60595)

            ' Round trip: the local record is packed into DllParameters, NTC.Show edits it, and
            ' its result is stored in DllParameters before ParametriSismiciConvertStructInLoc
            ' unpacks it into the local record.
            SeismicParameters.DllParameters = SeismicParameters.ParametriSismiciConvertStructInDLL()
            NTC.Show(SeismicParameters.DllParameters) 'CHIAMA OGGETTO CON FORM
            SeismicParameters.DllParameters = NTC.VParametriSismici
            SeismicParameters.ParametriSismiciConvertStructInLoc()

            ' ReferenceLimitState is 0-based while StateLimits is read from 1, so only states 0 to
            ' 3 (vv 1 to 4) update the boxes; other values leave them untouched. Example: state 2
            ' reads StateLimits(3).
            Dim vv As Integer = SeismicParameters.WorkingRecord.ReferenceLimitState + 1
            If vv > 0 And vv <= 4 Then
                ReferenceValueBox.Text = Format(SeismicParameters.WorkingRecord.StateLimits(vv).GroundAcceleration, StringTable.erp(60773))
                SecondFactorBox.Text = Format(SeismicParameters.WorkingRecord.StateLimits(vv).HorizontalCoefficient, StringTable.erp(60773))
                ThirdFactorBox.Text = Format(SeismicParameters.WorkingRecord.StateLimits(vv).Khi, StringTable.erp(60773))
                ScaleFactorBox.Text = StringTable.erp(60782)
                SeismicParameters.WorkingRecord.PeakAcceleration = SeismicParameters.WorkingRecord.StateLimits(vv).MaxAcceleration

                ' Replaces the formatted value just written with the peak acceleration divided by
                ' 9.81 and rounded to three decimals; 2.4525 becomes 0.25.
                ReferenceValueBox.Text = Math.Round(SeismicParameters.WorkingRecord.PeakAcceleration / 9.81, 3)
            End If

        ElseIf ProjectState.Factors.StandardName.Contains(StringTable.erp(60780)) OrElse ProjectState.Factors.StandardName.Contains(StringTable.erp(60689)) OrElse ProjectState.Factors.StandardName.Contains(StringTable.erp(60702)) Then

            ' For the three other name matches, the current acceleration and both coefficients go
            ' into SISMICA.show and its ag, Kh and kv are copied back into project state; any
            ' other standard name does nothing.
            SISMICA.show(FoundationAnalysis.Project.PeakGroundAcceleration, 1, FoundationAnalysis.State.SeismicKh, FoundationAnalysis.State.SeismicKv)
            FoundationAnalysis.Project.PeakGroundAcceleration = SISMICA.ag
            FoundationAnalysis.State.SeismicKh = SISMICA.Kh
            FoundationAnalysis.State.SeismicKv = SISMICA.kv

        End If

    End Sub

    Private Sub PushButtonIndividuaZona_Click(a As Object, b As EventArgs) Handles ZoneLookupButton.Click

        Dim canUpdate As Boolean = LoadCap.ClassRegistrazione.LicenzaOBVOBEX_WP.UserCanUpdate

        Dim isProva As Boolean = LoadCap.ClassRegistrazione.VersioneDiprovaOBVOBEX_WP("")
        ' Geocoding runs only outside the trial version; the trial shows a message instead.
        If Not isProva Then

            Try

                Dim latlong As New LoadCap.LatLon
                ' Exceptions raised by the lookup or by reading its result are swallowed by the
                ' empty Catch below.
                latlong = GetLatLongFromAddress(Me.ZoneBox.Text)
                Me.LatitudeBox.Text = CStr(latlong.Latitude)
                Me.LongitudeBox.Text = CStr(latlong.Longitude)
            Catch ex As Exception

            End Try

        Else

            MessageBox.Show(LoadCap.ClassRegistrazione.LicenzaOBVOBEX_WP.GetStringResource(66), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If
        ' The map is moved in both branches, using whatever coordinates the boxes now hold, and
        ' navigation errors are ignored.
        Try
            If LatitudeBox.Text.Trim.Length > 0 AndAlso LongitudeBox.Text.Trim.Length > 0 Then

                MapBrowser.Navigate(LatitudeBox.Text, LongitudeBox.Text, True, Nothing, False)

            End If
        Catch

        End Try

    End Sub

    Private Sub TextWGS84Lat_Leave(a As Object, b As EventArgs) Handles LatitudeBox.Leave
        AbilitaPulsanteZona()
    End Sub

    Private Sub TextWGS84Long_Leave(a As Object, b As EventArgs) Handles LongitudeBox.Leave
        AbilitaPulsanteZona()
    End Sub

    Private Sub TextZona_TextChanged(a As Object, b As EventArgs) Handles ZoneBox.TextChanged
        AbilitaPulsanteZona()
    End Sub

    Private Sub PushButton2_Click(a As Object, b As EventArgs) Handles MenuButton.Click
        ' MousePosition is in screen coordinates, so the menu opens at the cursor wherever the
        ' form is.
        MenuButton.ContextMenuStrip.Show(MousePosition) 'visualizza menu a video in posizione del clic del mouse
    End Sub

    Private Sub TextZona_Leave(a As Object, b As EventArgs) Handles ZoneBox.Leave
        AbilitaPulsanteZona()
    End Sub

    Private Sub CmBStandard_SelectedIndexChanged(a As Object, b As EventArgs) Handles StandardCombo.SelectedIndexChanged
        ' The whole body is skipped while no standard name is stored, including loading the code
        ' and storing the new name and index.
        errPRovider.Clear()
        If Not ProjectState.Factors.StandardName Is Nothing Then
            Dim msgbody As String = String.Format(StringTable.erp(60683), StringTable.erp(60710), StringTable.erp(60708), StringTable.erp(60714))
            ' The translated message has a placeholder token replaced by the reader's folder path.
            Dim msg As String = HelpModule.LookupTranslation(1141, StringTable.erp(60712))

            msg = msg.Replace(StringTable.erp(60843), sistemaSismico.Path)

            ' Loads the standard whose text is selected and keeps its code in ProjectState for the
            ' factor copies below.
            ProjectState.NormativeCode = sistemaSismico.CaricaNormativa(StandardCombo.Text)

            If Dormeto.Translation.ClassTranslate.Translate().CurrentLanguage = StringTable.erp(60847) Then
                ' Factors.StandardName still holds the previous standard's name here, because it is updated
                ' only after this block.
                If ProjectState.Factors.StandardName.Contains(StringTable.erp(60844)) Then
                    ResultsTextBox.Text = StringTable.erp(59991)

                Else
                    ' Lists the description and M1/M2 pair of each of the four GM_M groups, then
                    ' the R1 to R4 bearing pairs of GR_SF.BC, each on its own segment; the groups
                    ' are cast to CodiceDescr to read their descriptions.
                    ResultsTextBox.Text = msg & StringTable.erp(71200) & CType(ProjectState.NormativeCode.GM_M, CodiceDescr).Descrizione & StringTable.erp(73026) & CType(ProjectState.NormativeCode.GM_M.FI, CodiceDescr).Descrizione &
                        ProjectState.NormativeCode.GM_M.FI.M1 & StringTable.erp(71840) & ProjectState.NormativeCode.GM_M.FI.M2 &
                        StringTable.erp(71200) & CType(ProjectState.NormativeCode.GM_M.C, CodiceDescr).Descrizione & StringTable.erp(71840) & ProjectState.NormativeCode.GM_M.C.M1 & StringTable.erp(71840) & ProjectState.NormativeCode.GM_M.C.M2 &
                        StringTable.erp(71200) & CType(ProjectState.NormativeCode.GM_M.CU, CodiceDescr).Descrizione & StringTable.erp(71840) & ProjectState.NormativeCode.GM_M.CU.M1 & StringTable.erp(71840) & ProjectState.NormativeCode.GM_M.CU.M2 &
                        StringTable.erp(71200) & CType(ProjectState.NormativeCode.GM_M.G, CodiceDescr).Descrizione & StringTable.erp(71840) & ProjectState.NormativeCode.GM_M.G.M1 & StringTable.erp(71840) & ProjectState.NormativeCode.GM_M.G.M2 &
                        StringTable.erp(71200) & CType(ProjectState.NormativeCode.GR_SF, CodiceDescr).Descrizione & StringTable.erp(71840) & ProjectState.NormativeCode.GR_SF.BC.R1(0) & StringTable.erp(71846) & ProjectState.NormativeCode.GR_SF.BC.R1(1) &
                        StringTable.erp(71200) & ProjectState.NormativeCode.GR_SF.BC.R2(0) & StringTable.erp(71846) & ProjectState.NormativeCode.GR_SF.BC.R2(1) &
                        StringTable.erp(71200) & ProjectState.NormativeCode.GR_SF.BC.R3(0) & StringTable.erp(71846) & ProjectState.NormativeCode.GR_SF.BC.R3(1) &
                        StringTable.erp(71200) & ProjectState.NormativeCode.GR_SF.BC.R4(0) & StringTable.erp(71846) & ProjectState.NormativeCode.GR_SF.BC.R4(1) &
                        StringTable.erp(71200)
                End If
            End If


            ' Name and index are stored only now, after the message above has read the previous
            ' name; Load restores this index.
            ProjectState.Factors.StandardName = StandardCombo.Text
            ProjectState.Factors.StandardIndex = StandardCombo.SelectedIndex

            Try
                ' M1 goes to step 1 and M2 to step 2: G to Ground, FI to Seismic, C to Cohesion,
                ' CU to Load.
                ProjectState.Factors.StepFactors(1).Ground = ProjectState.NormativeCode.GM_M.G.M1
                ProjectState.Factors.StepFactors(2).Ground = ProjectState.NormativeCode.GM_M.G.M2              'COEFFICIENTI PARZIALI DELLE AZIONI 
                ProjectState.Factors.StepFactors(1).Seismic = ProjectState.NormativeCode.GM_M.FI.M1
                ProjectState.Factors.StepFactors(2).Seismic = ProjectState.NormativeCode.GM_M.FI.M2
                ProjectState.Factors.StepFactors(1).Cohesion = ProjectState.NormativeCode.GM_M.C.M1
                ProjectState.Factors.StepFactors(2).Cohesion = ProjectState.NormativeCode.GM_M.C.M2
                ProjectState.Factors.StepFactors(1).Load = ProjectState.NormativeCode.GM_M.CU.M1
                ProjectState.Factors.StepFactors(2).Load = ProjectState.NormativeCode.GM_M.CU.M2
            Catch ex As Exception
                ' Any failure replaces the array with a new three-element one (indices 0 to 2),
                ' discarding values already copied in this block.
                ProjectState.Factors.StepFactors = New ProjectState.StepFactor(2) {}
            End Try

            Try
                ' Bearing (BC) pairs go to First and sliding (SLID) pairs to Second; R1 to R4 map
                ' to indices 1 to 4, element 0 to cwj and element 1 to cwk.
                ProjectState.Factors.ResistanceFactors(1).First.cwj = ProjectState.NormativeCode.GR_SF.BC.R1(0)
                ProjectState.Factors.ResistanceFactors(1).First.cwk = ProjectState.NormativeCode.GR_SF.BC.R1(1)
                ProjectState.Factors.ResistanceFactors(2).First.cwj = ProjectState.NormativeCode.GR_SF.BC.R2(0)
                ProjectState.Factors.ResistanceFactors(2).First.cwk = ProjectState.NormativeCode.GR_SF.BC.R2(1)                      'RESISTENZE CARATTERISTICHE
                ProjectState.Factors.ResistanceFactors(3).First.cwj = ProjectState.NormativeCode.GR_SF.BC.R3(0)
                ProjectState.Factors.ResistanceFactors(3).First.cwk = ProjectState.NormativeCode.GR_SF.BC.R3(1)
                ProjectState.Factors.ResistanceFactors(4).First.cwj = ProjectState.NormativeCode.GR_SF.BC.R4(0)
                ProjectState.Factors.ResistanceFactors(4).First.cwk = ProjectState.NormativeCode.GR_SF.BC.R4(1)

                ProjectState.Factors.ResistanceFactors(1).Second.cwj = ProjectState.NormativeCode.GR_SF.SLID.R1(0)
                ProjectState.Factors.ResistanceFactors(1).Second.cwk = ProjectState.NormativeCode.GR_SF.SLID.R1(1)
                ProjectState.Factors.ResistanceFactors(2).Second.cwj = ProjectState.NormativeCode.GR_SF.SLID.R2(0)
                ProjectState.Factors.ResistanceFactors(2).Second.cwk = ProjectState.NormativeCode.GR_SF.SLID.R2(1)
                ProjectState.Factors.ResistanceFactors(3).Second.cwj = ProjectState.NormativeCode.GR_SF.SLID.R3(0)
                ProjectState.Factors.ResistanceFactors(3).Second.cwk = ProjectState.NormativeCode.GR_SF.SLID.R3(1)
                ProjectState.Factors.ResistanceFactors(4).Second.cwj = ProjectState.NormativeCode.GR_SF.SLID.R4(0)
                ProjectState.Factors.ResistanceFactors(4).Second.cwk = ProjectState.NormativeCode.GR_SF.SLID.R4(1)
            Catch ex As Exception
                ' A failure here resets only the resistance array, to five fresh elements (0 to
                ' 4); the step factors copied above are kept.
                ProjectState.Factors.ResistanceFactors = New ProjectState.LoadPair(4) {}
            End Try

        End If
    End Sub

    Private Sub Button1_Click(a As Object, b As EventArgs) Handles OpenMapButton.Click
        Dim isAbbonamento As Boolean = LoadCap.ClassRegistrazione.LicenzaOBVOBEX_WP.UserCanUpdate
        ' The trial version does nothing here; a non-subscribed user gets a message instead of the
        ' map.
        If Not LoadCap.ClassRegistrazione.VersioneDiprovaOBVOBEX_WP("") Then
            If isAbbonamento Then
                Dim Sic As Integer = 100

                Dim RisultatoR As String
                ' The query is the latitude and longitude, each with one string-table text
                ' replaced by another, joined by a separator; a result shorter than two characters
                ' is replaced by a fixed text.
                RisultatoR = Replace(Me.LatitudeBox.Text, StringTable.erp(72056), StringTable.erp(71954)) & StringTable.erp(71952) & Replace(Me.LongitudeBox.Text, StringTable.erp(72056), StringTable.erp(71954))

                If Len(RisultatoR) < 2 Then RisultatoR = StringTable.erp(71939)

                ' The fixed value 100 is inserted between two string-table texts after the
                ' coordinates.
                RisultatoR = RisultatoR & StringTable.erp(67511) & Sic & StringTable.erp(67488)


                Dim url As String

                url = StringTable.erp(66678) & RisultatoR


                ' UseShellExecute is needed to open a URL through the default handler; without it,
                ' newer .NET versions try to run the URL as an executable.
                System.Diagnostics.Process.Start(
                    New ProcessStartInfo(url) With {
                            .UseShellExecute = True
                        }
                )
            Else
                MessageBox.Show(LoadCap.ClassRegistrazione.LicenzaOBVOBEX_WP.GetStringResource(66), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If
        End If
    End Sub

    Private Sub TextWGS84Lat_TextChanged(a As Object, b As EventArgs) Handles LatitudeBox.TextChanged
        OpenMapButton.Enabled = (Len(Text) > 0)
    End Sub

    Private Sub TextWGS84Long_TextChanged(a As Object, b As EventArgs) Handles LongitudeBox.TextChanged
        OpenMapButton.Enabled = (Len(Text) > 0)
    End Sub

    ''' <summary>
    ''' Formats a string-table URL template with the address, downloads and parses the XML reply
    ''' with DTD processing ignored, and reads latitude and longitude from two XPath nodes under a
    ''' registered namespace prefix. Any failure, such as a network error, a missing node (InnerText
    ''' on Nothing) or unparsable text, returns Nothing.
    ''' </summary>
    Private Function GetLatLongFromAddress(a As String) As LoadCap.LatLon
        Try

            Dim url = String.Format(StringTable.erp(67055), a)

            Dim document As New XmlDocument()

            Using reader As XmlReader = XmlReader.Create(url, New XmlReaderSettings With {.DtdProcessing = DtdProcessing.Ignore})
                document.Load(reader)
            End Using

            Dim namespaceManager As New XmlNamespaceManager(document.NameTable)

            namespaceManager.AddNamespace(StringTable.erp(78528), StringTable.erp(78103))
            Dim lat As String = document.DocumentElement.SelectSingleNode(StringTable.erp(78285), namespaceManager).InnerText
            Dim [long] As String = document.DocumentElement.SelectSingleNode(StringTable.erp(78309), namespaceManager).InnerText

            ' The coordinates are parsed with the invariant culture.
            Dim latlong As New LoadCap.LatLon(Double.Parse(lat, CultureInfo.InvariantCulture), Double.Parse([long], CultureInfo.InvariantCulture))
            Return latlong
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Private Sub GsControlWebBrowser1_InfoCoordinate(a As Object, b As Dormeto.WebBrowser.GSControlWebBrowser.EventCoord) Handles MapBrowser.InfoCoordinate
        ' Coordinates picked on the map pass through AppUtilities.ValR and are rewritten in the
        ' current culture's number format.
        LatitudeBox.Text = AppUtilities.ValR(b.latitudine).ToString
        LongitudeBox.Text = AppUtilities.ValR(b.longitudine).ToString
    End Sub

    Private Async Sub FRM_DATIGENERALI_Shown(a As Object, b As EventArgs) Handles MyBase.Shown
        Try
            ' Runs after the form is first displayed. If getWebBrowser returns Nothing, the
            ' awaited value is Nothing and awaiting it throws, which lands in the Catch that hides
            ' the map.
            Await MapBrowser.getWebBrowser()?.EnsureCoreWebView2Async(Nothing, Nothing)
            ' Both coordinates present moves the map to them; otherwise the zone text is used for
            ' the search.
            If LatitudeBox.Text.Trim.Length > 0 AndAlso LongitudeBox.Text.Trim.Length > 0 Then
                MapBrowser.Navigate(LatitudeBox.Text, LongitudeBox.Text, True, Nothing, False)
            Else
                MapBrowser.Navigate(ZoneBox.Text, True, Nothing, False)
            End If
        Catch
            Try
                ' A failure while hiding the map is ignored as well.
                Me.MapBrowser.Visible = False
            Catch

            End Try

        End Try
    End Sub
End Class
