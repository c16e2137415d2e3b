' Computes foundation settlement under a pressure at a chosen point, layer by layer, and shows it
' in two grids and a section drawing. A point is set either by typing a distance and angle from
' the section centre or by dragging on the drawing. Both paths call CalcolaCaricaCedimenti, which
' runs CalcoloCedimentoXY and CalcolaCedimentiCaricaGriglia to fill StrataGrid, copies the listed
' rows into ProjectState.Foundation.LayerSettlements and builds ten-point time curves with
' Decorso_Cedimenti_T. ProjectState.Foundation is the shared store: Load and Moment hold the
' centre, Shear and Stress the point, Depth and Thickness its distance and its angle in degrees,
' Length the pressure, and Safety the total. Load sets ScQuota, ScPosYmin and LunDw, which every
' calculation reads, and Activated repaints the grids and drawing from the stored results.
Option Explicit On

Imports LoadcapCore
Imports Dormeto.Translation.ClassTranslate
Imports VectorDraw.Professional.vdPrimaries
Imports VectorDraw.Professional.vdFigures
Imports VectorDraw.Geometry
Imports Dormeto.Report.ModuleServices
Imports Dormeto.Updater.Modules.AppUpdater
Imports Dormeto.Standard.Geo

Friend Class SettlementForm2
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Command IDs dispatched by CommandBars_Execute. CommandCalcola, CommandMenuaScelta and
    ''' CommandMenuaDistanza all run the same recalculation from the text boxes, and the literal 159
    ''' saves and closes.
    ''' </summary>
    Private Const CommandCalcola As Short = &H300
    Private Const CommandMenuaGrandeDim As Short = 944
    Private Const CommandMenuaScelta As Short = 958
    Private Const CommandMenuaDistanza As Short = 959

    ''' <summary>
    ''' Pressure from PressureTextBox in calculation units (the text value times PressureFactor),
    ''' set before each recalculation that starts from the text boxes.
    ''' </summary>
    Private LuceX As Single
    ''' <summary>
    ''' Running sum of SettlementFinal over the listed layers. It is reset to zero at the start of
    ''' CalcolaCedimentiCaricaGriglia and copied into Foundation.Safety afterwards.
    ''' </summary>
    Private TotXX As Single
    ''' <summary>
    ''' Angle typed in AngleTextBox, in degrees, with the ° sign removed.
    ''' </summary>
    Private LuceNorm As Single
    Private LuceW As Single
    ''' <summary>
    ''' Profile start bwl(ProfileIndex) converted to calculation units in Load. It is passed with
    ''' LunUp, which Load sets to 0, into every layer calculation.
    ''' </summary>
    Private LunDw As Single
    Private LunUp As Single
    Private ScQuota As Single
    Private ScPosYmin As Single
    Private ScBase As Single
    Private ScHeight As Single
    Private ScPosYmax As Single
    Private ScPosYman As Single
    ''' <summary>
    ''' Distance typed in DistanceTextBox, converted to calculation units with LengthFactor.
    ''' </summary>
    Private LuceDist As Single
    Public Drawer As DrawingHelper = New DrawingHelper
    ''' <summary>
    ''' True while Load fills the controls, so SchmertmannCombo's SelectedIndexChanged does not
    ''' start a calculation before ScQuota and the other inputs are set.
    ''' </summary>
    Private cvgs_Modificato As Boolean
    ''' <summary>
    ''' Translated text that starts every drag tooltip. It is read once in Load.
    ''' </summary>
    Dim cvgs_TransAngX0 As String
    ''' <summary>
    ''' Temporary line shown while dragging. It is created on a left MouseDown, moved on each
    ''' MouseMove and removed on MouseUp.
    ''' </summary>
    Dim cvgs_Line1 As vdLine = Nothing
    ''' <summary>
    ''' Line left on the drawing after a drag whose total settlement is positive. It is reassigned
    ''' on each such drag.
    ''' </summary>
    Dim cvgs_Line As vdLine = Nothing
    ''' <summary>
    ''' True between a left MouseDown with a positive pressure and the next left MouseUp. MouseMove
    ''' recalculates only while it is set.
    ''' </summary>
    Dim cvgs_Disegnamento As Boolean = False
    ''' <summary>
    ''' Last cursor position in display units. MouseMove keeps it so that MouseUp can end the final
    ''' line there.
    ''' </summary>
    Dim cvgs_MouseX As Single
    Dim cvgs_MouseY As Single

    ''' <summary>
    ''' Stores the chosen Schmertmann option and recomputes with the point given by the distance and
    ''' angle boxes. The steps are the same as in CommandBars_Execute and the Recalculate menu.
    ''' </summary>
    Private Sub CmbSchmertmann_SelectedIndexChanged(sender As Object, e As EventArgs) Handles SchmertmannCombo.SelectedIndexChanged
        If cvgs_Modificato Then Exit Sub
        FoundationAnalysis.SchmertmannMode = SchmertmannCombo.SelectedIndex

        Me.LuceX = AppUtilities.ValR(Me.PressureTextBox.Text) * ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor
        Me.LuceDist = AppUtilities.ValR(Me.DistanceTextBox.Text) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
        Me.LuceNorm = AppUtilities.ValR(Replace(Me.AngleTextBox.Text, "°", ""))
        ' The point is placed at LuceDist from the section centre (Load, Moment) along the typed
        ' angle. The degree value goes through TrafGrRad before Math.Cos and Math.Sin, which work
        ' in radians.
        ProjectState.Foundation.Shear = ProjectState.Foundation.Load + Me.LuceDist * Math.Cos(ProjectState.MathHelper.TrafGrRad(Me.LuceNorm))
        ProjectState.Foundation.Stress = ProjectState.Foundation.Moment + Me.LuceDist * Math.Sin(ProjectState.MathHelper.TrafGrRad(Me.LuceNorm))
        FoundationAnalysis.Project.SettlementTime = AppUtilities.ValR(Me.LoadValueCombo.Text)
        ' If neither radio is checked, ConsolidationGrade keeps its previous value.
        If PointLoadRadio.Checked Then
            FoundationAnalysis.ConsolidationGrade = 1
        ElseIf StripLoadRadio.Checked Then
            FoundationAnalysis.ConsolidationGrade = 2
        End If
        ' Length carries the pressure into CalcolaCaricaCedimenti, which hands it on as the load
        ' for every listed layer.
        ProjectState.Foundation.Length = Me.LuceX
        CalcolaCaricaCedimenti(ProjectState.Foundation.Length, ProjectState.Foundation.Shear, ProjectState.Foundation.Stress, Me.ScQuota)
    End Sub

    ''' <summary>
    ''' Dispatches command IDs sent by the menu and control click handlers.
    ''' </summary>
    Private Sub CommandBars_Execute(ByVal Control As Integer)
        Select Case Control
            Case 159
                ' Goes through PushOk_Click, so the Exit menu also stores the combination index
                ' before closing.
                PushOk_Click(OkButton, New System.EventArgs())
            Case CommandCalcola, CommandMenuaScelta, CommandMenuaDistanza
                Me.LuceX = AppUtilities.ValR(Me.PressureTextBox.Text) * ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor
                Me.LuceDist = AppUtilities.ValR(Me.DistanceTextBox.Text) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
                Me.LuceNorm = AppUtilities.ValR(Replace(Me.AngleTextBox.Text, "°", ""))
                ' This is the same polar step as in the Schmertmann handler. With Load = 3, Moment
                ' = 1, LuceDist = 2 and an angle whose converted cosine is 1 and sine is 0, the
                ' point becomes (5, 1).
                ProjectState.Foundation.Shear = ProjectState.Foundation.Load + Me.LuceDist * Math.Cos(ProjectState.MathHelper.TrafGrRad(Me.LuceNorm))
                ProjectState.Foundation.Stress = ProjectState.Foundation.Moment + Me.LuceDist * Math.Sin(ProjectState.MathHelper.TrafGrRad(Me.LuceNorm))
                FoundationAnalysis.Project.SettlementTime = AppUtilities.ValR(Me.LoadValueCombo.Text)
                If PointLoadRadio.Checked Then
                    FoundationAnalysis.ConsolidationGrade = 1
                ElseIf StripLoadRadio.Checked Then
                    FoundationAnalysis.ConsolidationGrade = 2
                End If
                ProjectState.Foundation.Length = Me.LuceX
                CalcolaCaricaCedimenti(ProjectState.Foundation.Length, ProjectState.Foundation.Shear, ProjectState.Foundation.Stress, Me.ScQuota)
            Case CommandMenuaGrandeDim
        End Select
    End Sub

    ''' <summary>
    ''' Refreshes the form from stored results each time it is activated: the boxes, the radios,
    ''' both grids and the drawing. No new calculation is started here.
    ''' </summary>
    Private Sub FRM_CEDIMENTIES_Activated(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MyBase.Activated
        ' Errors are skipped, so a failing step does not stop the grids and the drawing from being
        ' refreshed.
        On Error Resume Next
        ' A pressure of zero skips LoadAngoloDistanza, so the distance, angle and pressure boxes
        ' keep their current text.
        If ProjectState.Foundation.Length <> 0 Then Call LoadAngoloDistanza()

        LoadValueCombo.Text = FoundationAnalysis.Project.SettlementTime
        ' A ConsolidationGrade other than 1 or 2 leaves both load-type radios unchanged.
        Select Case FoundationAnalysis.ConsolidationGrade
            Case 1
                PointLoadRadio.Checked = True
            Case 2
                StripLoadRadio.Checked = True
        End Select

        ' A StressMethod outside 1 and 2 is forced to 1 so one pressure option is always checked.
        If FoundationAnalysis.Project.StressMethod = 1 Or FoundationAnalysis.Project.StressMethod = 2 Then
            If FoundationAnalysis.Project.StressMethod = 1 Then
                Pressure1Radio.Checked = True
            Else
                Pressure2Radio.Checked = True
            End If
        Else
            FoundationAnalysis.Project.StressMethod = 1
            Pressure1Radio.Checked = True
        End If

        ' Both grids are filled from Foundation.LayerSettlements and their LoadStrip curves, as
        ' CalcolaCaricaCedimenti last stored them.
        LoadCedimentiStrato()
        LoadDecorsoCedimenti()
        DisegnaVD()
    End Sub
    ''' <summary>
    ''' Shows the current point as a distance and an angle from the section centre, plus the
    ''' pressure, all in display units. Depth is rounded to two decimals before it is divided by
    ''' LengthFactor, so the shown distance can carry more decimals when LengthFactor is not 1.
    ''' Thickness is rounded to whole degrees.
    ''' </summary>
    Sub LoadAngoloDistanza()

        Dim Profondita As Double
        Dim Angolo As String
        Profondita = System.Math.Round(ProjectState.Foundation.Depth, 2)
        Angolo = CStr(CShort(System.Math.Round(ProjectState.Foundation.Thickness))) & "°"
        Me.DistanceTextBox.Text = CStr(Profondita / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor)
        Me.AngleTextBox.Text = Angolo
        ' Pressure is shown here with two decimals, while
        ' ControlComboCombinazioni_SelectedIndexChanged writes it with three.
        Me.PressureTextBox.Text = Format(ProjectState.Foundation.Length / ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor, "0.00")
    End Sub

    ''' <summary>
    ''' Refills StrataGrid from Foundation.LayerSettlements, dividing each stored value by its unit
    ''' factor to get display units. Rows 1 to UBound get the layers, and the row after them gets
    ''' the total from Foundation.Safety.
    ''' </summary>
    Sub LoadCedimentiStrato()
        Dim j As Short
        On Error GoTo ResumeErrore
        ' Starts at 1 because index 0 of LayerSettlements holds no layer. With only index 0 the
        ' loop is skipped and j stays at 1, so row 1 receives the total.
        For j = 1 To UBound(ProjectState.Foundation.LayerSettlements)
            Me.StrataGrid(j, 1) = ProjectState.Foundation.LayerSettlements(j).Direction
            Me.StrataGrid(j, 2) = ProjectState.Foundation.LayerSettlements(j).Magnitude / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
            Me.StrataGrid(j, 3) = ProjectState.Foundation.LayerSettlements(j).OffsetLoad / ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor
            Me.StrataGrid(j, 4) = ProjectState.Foundation.LayerSettlements(j).Spacing / ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor
            Me.StrataGrid(j, 5) = ProjectState.Foundation.LayerSettlements(j).Label
            Me.StrataGrid(j, 6) = ProjectState.Foundation.LayerSettlements(j).Area / ProjectState.UnitConversions(ProjectState.UserUnit).SettlementFactor
            Me.StrataGrid(j, 7) = ProjectState.Foundation.LayerSettlements(j).Ordinate / ProjectState.UnitConversions(ProjectState.UserUnit).SettlementFactor
            Me.StrataGrid(j, 8) = ProjectState.Foundation.LayerSettlements(j).SlopeValue / ProjectState.UnitConversions(ProjectState.UserUnit).SettlementFactor
        Next j

        ' After Next, j is UBound + 1, the row just below the last layer. Safety is rounded to
        ' five decimals here, against two decimals in CalcolaCedimentiCaricaGriglia.
        Me.StrataGrid(j, 8) = System.Math.Round(ProjectState.Foundation.Safety / ProjectState.UnitConversions(ProjectState.UserUnit).SettlementFactor, 5)
        ' SummaryLabel repeats that rounded total and uses translation 611, where
        ' CalcolaCedimentiCaricaGriglia uses 1092.
        Me.SummaryLabel.Text = HelpModule.LookupTranslation(611) & Chr(9) & "(" & Me.StrataGrid(j, 8) & Chr(9) & Chr(253) & "s = " & Chr(253) & "n" & " * " & ProjectState.UnitConversions(ProjectState.UserUnit).SettlementUnit & ")"
        Exit Sub
ResumeErrore:
        ' On any error Foundation.LayerSettlements is cut to index 0 only, so later loops from 1 to UBound do
        ' nothing.
        ReDim ProjectState.Foundation.LayerSettlements(0)
    End Sub


    ''' <summary>
    ''' Lists each stored layer's time curve in DecorsoGrid as a block of rows, one row per curve
    ''' point. Columns 1 and 2 (layer number and StripWidth) are written only on the block's first
    ''' row, because ij advances inside the inner loop. Columns 3 to 5 hold the settlement, the
    ''' percentage and the time of each point.
    ''' </summary>
    Sub LoadDecorsoCedimenti()

        Dim ij1 As Short
        Dim j As Short
        Dim ij As Short
        ij = 1

        For j = 1 To UBound(ProjectState.Foundation.LayerSettlements)
            With ProjectState.Foundation.LayerSettlements(j).LoadStrip
                Me.DecorsoGrid(ij, 1) = HelpModule.LookupTranslation(610) & ": " & CStr(.StartIndex)
                Me.DecorsoGrid(ij, 2) = "/S = " & Format(.StripWidth, "0.00")
                ' Xs and Ys come from Decorso_Cedimenti_T, sized 0 to 10 with index 0 unused, so
                ' each layer takes ten rows with percentages 10 to 100. If a layer's Xs has upper
                ' bound 0, it writes no point rows and the next layer's label overwrites its row.
                For ij1 = 1 To UBound(ProjectState.Foundation.LayerSettlements(j).LoadStrip.Xs)
                    Me.DecorsoGrid(ij, 3) = Format(.Xs(ij1), "0.00")
                    Me.DecorsoGrid(ij, 4) = ij1 * 10
                    Me.DecorsoGrid(ij, 5) = Format(.Ys(ij1), "0.00")
                    ij += 1
                Next ij1
            End With
        Next j
    End Sub

    ''' <summary>
    ''' Closes the form on Escape. A key code of zero is marked handled so it goes no further.
    ''' </summary>
    Private Sub FRM_CEDIMENTIES_KeyPress(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))
        If KeyAscii = System.Windows.Forms.Keys.Escape Then
            Me.Close()
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Prepares the form once: translations, drawer, docking, combo lists, grid headers, and the
    ''' section values that every later calculation reads. cvgs_Modificato stays True throughout, so
    ''' setting SchmertmannCombo.SelectedIndex here does not trigger a calculation.
    ''' </summary>
    Private Sub FRM_CEDIMENTIES_Load(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MyBase.Load
        WindowCommands.SyncWindowIcon(Me)
        ' The demo overlay covers the form unless the registration check reports the full version.
        LoadCap.DormetoTrial.DemoOverlay.Cover(Me, LoadCap.ClassRegistrazione.VersioneGPA_WP() <> LoadCap.ClassRegistrazione.EVersion.FULL, Dormeto.Translation.ClassTranslate.Translate().CurrentLanguage)
        ' From here on errors are skipped, so a failed translation lookup or control setting does
        ' not stop the rest of the setup.
        On Error Resume Next
        HelpModule.Translate_TranslateForm(Me)
        Me.StatusLabel.Text = HelpModule.LookupTranslation(1134)
        Me.ExitMenuItem.Text = HelpModule.LookupTranslation(159)  'Annulla
        cvgs_TransAngX0 = HelpModule.LookupTranslation(959)
        Me.RecalculateMenuItem.Text = HelpModule.LookupTranslation(999)

        ' DisegnaVD draws through Drawer, so Drawer must be initialised on DrawingControl before
        ' the first Activated.
        Call Drawer.Init(DrawingControl, False, True)
        Me.DrawingControl.Dock = DockStyle.Fill
        Me.LeftPanel.Dock = DockStyle.Fill
        Me.MainSplitter.FixedPanel = FixedPanel.Panel2
        Me.MainSplitter.Dock = DockStyle.Fill
        Me.DrawingControl.Dock = DockStyle.Fill
        Me.cvgs_Modificato = True
        With Me.LoadValueCombo.Items
            .Clear()
            .Add(HelpModule.LookupTranslation(1135))
            .Add(HelpModule.LookupTranslation(1141))
            .Add(HelpModule.LookupTranslation(1140))
            .Add(HelpModule.LookupTranslation(1133))
            .Add(HelpModule.LookupTranslation(1131))
            .Add(HelpModule.LookupTranslation(369))
            .Add(HelpModule.LookupTranslation(367))
        End With
        ' A SettlementTime of zero or less falls back to 7. The combo shows the number as text rather than
        ' selecting an item.
        If FoundationAnalysis.Project.SettlementTime <= 0 Then FoundationAnalysis.Project.SettlementTime = 7
        Me.LoadValueCombo.Text = FoundationAnalysis.Project.SettlementTime
        With Me.SchmertmannCombo.Items
            .Clear()
            .Add(HelpModule.LookupTranslation(1088))
            .Add(HelpModule.LookupTranslation(1089))
            .Add(HelpModule.LookupTranslation(1090))
        End With
        Me.SchmertmannCombo.SelectedIndex = FoundationAnalysis.SchmertmannMode
        ' A negative pressure is cleared to zero. Activated then skips LoadAngoloDistanza, and
        ' VD_MouseDown starts no drag.
        If ProjectState.Foundation.Length <= 0 Then ProjectState.Foundation.Length = 0

        With Me.CombinationCombo
            .Items.Clear()
            Dim n As Short
            Dim s As String
            ' Only layers with Kh = 1 are offered. Each item starts with "[n]" holding the layer
            ' index, which later handlers read back with Mid and Val.
            For n = 1 To UBound(ProjectState.Layers)
                If ProjectState.Layers(n).Parameters.Kh = 1 Then
                    s = "[" & n & "] " & ProjectState.Layers(n).Caption & " " & HelpModule.LookupTranslation(768) & " " & Format(ProjectState.Layers(n).Parameters.Ratio / ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor, "0.000") & " " & ProjectState.UnitConversions(ProjectState.UserUnit).PressureUnit
                    .Items.Add(s)
                End If
            Next n

            If Me.CombinationCombo.Items.Count > 0 Then
                ' A stored combination index that is zero, negative or past the last item falls
                ' back to the first item.
                If ProjectState.Foundation.Count <= 0 Or ProjectState.Foundation.Count >= Me.CombinationCombo.Items.Count Then ProjectState.Foundation.Count = 0
                Me.CombinationCombo.SelectedIndex = ProjectState.Foundation.Count
                ' For an item "[3] Clay ...", Mid from character 2 gives "3] Cla", and Val reads
                ' 3.
                n = CShort(Val(Mid(Me.CombinationCombo.Text, 2, 6)))
                Me.PressureTextBox.Text = ProjectState.Layers(n).Parameters.Ratio / ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor
            End If
        End With
        Me.Text = HelpModule.LookupTranslation(639)
        Me.HelpMenuItem.Text = ProjectState.UnitConversions(ProjectState.UserUnit).PressureUnit
        Me.CopyMenuItem.Text = ProjectState.UnitConversions(ProjectState.UserUnit).LengthUnit


        ' StrataGrid header row 0. Columns 1 to 8 match what CalcolaCedimentiCaricaGriglia writes:
        ' layer, mid-depth, two pressure values, method label, two settlements and their final
        ' value.
        GridHelpers.Flex_HeaderGriglia(Me.StrataGrid, C1.Win.FlexGrid.TextAlignEnum.CenterTop, 90)
        Me.StrataGrid(0, 1) = HelpModule.LookupTranslation(634)
        Me.StrataGrid(0, 2) = HelpModule.LookupTranslation(636) & vbCrLf & "(" & ProjectState.UnitConversions(ProjectState.UserUnit).LengthUnit & ")"
        Me.StrataGrid(0, 3) = HelpModule.LookupTranslation(635) & "(" & Chr(253) & Chr(116) & " = " & ProjectState.UnitConversions(ProjectState.UserUnit).PressureUnit & ")"
        Me.StrataGrid(0, 4) = HelpModule.LookupTranslation(646) & "(" & Chr(253) & Chr(115) & " = " & ProjectState.UnitConversions(ProjectState.UserUnit).PressureUnit & ")"
        Me.StrataGrid(0, 5) = HelpModule.LookupTranslation(326) 'Materiale
        Me.StrataGrid(0, 6) = HelpModule.LookupTranslation(644) & vbCrLf & "(" & Chr(145) & ProjectState.Parentesi(ProjectState.UnitConversions(ProjectState.UserUnit).SettlementUnit) & ")"
        Me.StrataGrid(0, 7) = HelpModule.LookupTranslation(645) & vbCrLf & "(" & Chr(145) & ProjectState.Parentesi(ProjectState.UnitConversions(ProjectState.UserUnit).SettlementUnit) & ")"
        Me.StrataGrid(0, 8) = HelpModule.LookupTranslation(611) & vbCrLf & "(" & Chr(145) & ProjectState.Parentesi(ProjectState.UnitConversions(ProjectState.UserUnit).SettlementUnit) & ")"

        ' DecorsoGrid header row for the columns that LoadDecorsoCedimenti fills.
        GridHelpers.Flex_HeaderGriglia(Me.DecorsoGrid, C1.Win.FlexGrid.TextAlignEnum.CenterTop, 50)
        Me.DecorsoGrid(0, 1) = HelpModule.LookupTranslation(610)
        Me.DecorsoGrid(0, 2) = HelpModule.LookupTranslation(611) & Chr(9) & "/S = " & Chr(253) & "n" & " * " & ProjectState.UnitConversions(ProjectState.UserUnit).SettlementUnit
        Me.DecorsoGrid(0, 3) = HelpModule.LookupTranslation(612) & Chr(9) & "/S = " & Chr(253) & "n" & " * " & ProjectState.UnitConversions(ProjectState.UserUnit).SettlementUnit
        Me.DecorsoGrid(0, 4) = HelpModule.LookupTranslation(677)
        Me.DecorsoGrid(0, 5) = HelpModule.LookupTranslation(613) & Chr(9) & "(" & Chr(253) & Chr(115) & " = " & HelpModule.LookupTranslation(614) & ")"

        ScHeight = ProjectState.MinX
        ScBase = ProjectState.MaxX
        ScPosYmax = FoundationAnalysis.Project.l + 2
        ScPosYman = -4
        Call FoundationAnalysis.CalcStrat()
        LunUp = 0
        ' bwl is held in display units. DisegnaVD draws with it directly, while the calculations
        ' multiply it by LengthFactor, as done here.
        LunDw = FoundationAnalysis.Profile.bwl(FoundationAnalysis.ProfileIndex) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
        ' ScQuota and ScPosYmin are the section width and height with 2 * BlindingOverhang added. ScQuota is
        ' passed as ds to every calculation, so a value of zero or less stops CalcoloCedimentoXY.
        ScQuota = FoundationAnalysis.Project.B + 2 * FoundationAnalysis.Parameters.BlindingOverhang
        ScPosYmin = FoundationAnalysis.Project.l + 2 * FoundationAnalysis.Parameters.BlindingOverhang
        ' The Schmertmann option is enabled only when TEST_SCHMERTMANN finds a layer within reach
        ' that has an elastic modulus.
        If TEST_SCHMERTMANN() Then
            MDIForm1.Label1.Text = " " & UCase(HelpModule.LookupTranslation(1091))
            System.Windows.Forms.Application.DoEvents()
            Me.SchmertmannCombo.Enabled = True
        Else
            Me.SchmertmannCombo.Enabled = False
        End If
        Me.StatusLabel.Text = HelpModule.LookupTranslation(1134)

        ' The form shows no border or window buttons, so closing goes through Escape, OK or the
        ' Exit menu.
        Me.ControlBox = False
        Me.MinimizeBox = False
        Me.MaximizeBox = False
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None

        Me.Text = HelpModule.LookupTranslation(353)
        Me.cvgs_Modificato = False
    End Sub
    ''' <summary>
    ''' Returns True at the first layer whose bottom lies deeper than Project.D, whose mid-depth is
    ''' less than 4 * B, and whose ElasticModulus is above zero. Otherwise it returns the default
    ''' False. Zm plus half the thickness equals sum, the layer bottom. For example, take
    ''' thicknesses 1 and 2 with D = 1.5 and B = 1. Layer 1 ends at 1, which is not below D. Layer 2
    ''' ends at 3 with mid-depth 2 &lt; 4, so its modulus decides the result.
    ''' </summary>
    Function TEST_SCHMERTMANN() As Boolean
        Dim n As Short
        Dim sum As Single
        Dim Zm As Single
        sum = 0
        For n = 1 To FoundationAnalysis.LayerCount
            sum += SoilData.Layer(n).Thickness
            Zm = sum - SoilData.Layer(n).Thickness * 0.5
            If Zm + SoilData.Layer(n).Thickness * 0.5 > FoundationAnalysis.Project.D And Zm < 4 * FoundationAnalysis.Project.B Then
                If SoilData.Layer(n).ElasticModulus > 0 Then
                    TEST_SCHMERTMANN = True
                    Exit Function
                End If
            End If
        Next n
    End Function

    ''' <summary>
    ''' Copies StrataGrid to the clipboard as text. Each row is preceded by a carriage return, and
    ''' every cell, including the last one, is followed by a tab, so the text begins with a carriage
    ''' return. Setting Row and Col to read Text moves the grid's current cell, which ends on the
    ''' last cell.
    ''' </summary>
    Sub mnucopia_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        On Error Resume Next
        Dim i As Short
        Dim j As Short
        Dim sStringa As String
        sStringa = ""
        My.Computer.Clipboard.Clear()

        With StrataGrid
            For i = 0 To .Rows.Count - 1
                sStringa = sStringa & Chr(13)
                .Row = i
                For j = 0 To .Cols.Count - 1
                    .Col = j
                    sStringa = sStringa & .Text & vbTab
                Next j
            Next i
        End With
        My.Computer.Clipboard.SetText(sStringa)
        System.Windows.Forms.Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Runs a full calculation at one point and stores the results. CalcoloCedimentoXY fills
    ''' StrataGrid and Foundation. The listed rows are then copied into LayerSettlements, each one
    ''' gets a time curve, and the time grid and boxes are refreshed. aXs is the pressure, aYas and
    ''' AYQds are the point's X and Y in calculation units, and ds is ScQuota.
    ''' </summary>
    Sub CalcolaCaricaCedimenti(ByRef aXs As Single, ByRef aYas As Single, ByRef AYQds As Single, ByRef ds As Single)
        ' Errors are skipped, so later steps still run on whatever the grid holds at that point.
        On Error Resume Next
        CalcoloCedimentoXY(aXs, aYas, AYQds, ds)
        ' Row count is the number of layers plus header row 0 and one totals row, the same count
        ' that CalcolaCedimentiCaricaGriglia sets.
        StrataGrid.Rows.Count = FoundationAnalysis.LayerCount + 2
        ' Safety takes the unconverted sum from TotXX, replacing the value that CalcoloCedimentoXY
        ' parsed from the function's text result.
        ProjectState.Foundation.Safety = Me.TotXX

        Dim s As Short
        Dim nlstratisenzamod As Short
        ' Counts the layer rows before the first row whose column 1 reads as zero. That row is
        ' either the totals row, whose column 1 is not written, or a row for a layer with no
        ' settlement method. With three computed layers, row 4 is the totals row, so
        ' nlstratisenzamod = 3.
        For s = 1 To StrataGrid.Rows.Count - 1
            If Val(StrataGrid(s, 1)) = 0 Then
                nlstratisenzamod = s - 1
                Exit For
            End If
        Next s
        ' Nothing was listed, so Foundation.LayerSettlements and the time grid keep their previous contents.
        If nlstratisenzamod = 0 Then Exit Sub
        ' Preserve keeps the entries up to the new bound, including index 0. Every field of
        ' entries 1 to nlstratisenzamod is rewritten below.
        ReDim Preserve ProjectState.Foundation.LayerSettlements(nlstratisenzamod)

        For s = 1 To UBound(ProjectState.Foundation.LayerSettlements)
            ' Values are parsed back from the grid text and multiplied by the unit factors. The
            ' stored values therefore carry the grid's rounding: two decimals for depths,
            ' pressures and settlements.
            ProjectState.Foundation.LayerSettlements(s).Direction = CShort(StrataGrid(s, 1))
            ProjectState.Foundation.LayerSettlements(s).Magnitude = AppUtilities.ValR((StrataGrid(s, 2))) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
            ProjectState.Foundation.LayerSettlements(s).OffsetLoad = AppUtilities.ValR(StrataGrid(s, 3)) * ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor
            ProjectState.Foundation.LayerSettlements(s).Spacing = AppUtilities.ValR(StrataGrid(s, 4)) * ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor
            ProjectState.Foundation.LayerSettlements(s).Label = Trim(StrataGrid(s, 5))
            ProjectState.Foundation.LayerSettlements(s).Area = AppUtilities.ValR(StrataGrid(s, 6)) * ProjectState.UnitConversions(ProjectState.UserUnit).SettlementFactor
            ProjectState.Foundation.LayerSettlements(s).Ordinate = AppUtilities.ValR(StrataGrid(s, 7)) * ProjectState.UnitConversions(ProjectState.UserUnit).SettlementFactor
            ProjectState.Foundation.LayerSettlements(s).SlopeValue = AppUtilities.ValR(StrataGrid(s, 8)) * ProjectState.UnitConversions(ProjectState.UserUnit).SettlementFactor
        Next s

        ' Each curve uses the layer number from column 1, and its final value is column 6 plus
        ' column 7 in display units, with no conversion. With 1.20 and 0.30 the StripWidth is 1.5,
        ' and the 50 % point is 0.75.
        For s = 1 To nlstratisenzamod
            With ProjectState.Foundation.LayerSettlements(s).LoadStrip
                .StartIndex = CShort(StrataGrid(s, 1))
                .StripWidth = AppUtilities.ValR(StrataGrid(s, 6)) + AppUtilities.ValR(StrataGrid(s, 7))
                Decorso_Cedimenti_T(.StartIndex, .StripWidth, .Xs, .Ys)
            End With
        Next s
        Call LoadDecorsoCedimenti()
        Call LoadAngoloDistanza()
    End Sub

    ''' <summary>
    ''' Places the section centre in Foundation.Load and Moment, stores the point in Shear and
    ''' Stress, and derives the point's distance (Depth) and its angle in degrees (Thickness). It
    ''' then runs the layer calculation and puts the total in Safety. p1QD is the pressure. A ds of
    ''' zero or less returns before anything changes, leaving Foundation and the grids as they were.
    ''' </summary>
    Sub CalcoloCedimentoXY(ByRef p1QD As Single, ByRef p1X As Single, ByRef p1Y As Single, ByRef ds As Single)
        If ds <= 0 Then Exit Sub

        HintLabelTwo.Visible = True
        HintLabelOne.Visible = True

        Dim sc As Short : sc = FoundationAnalysis.ProfileIndex

        With ProjectState.Foundation

            If FoundationAnalysis.Project.FoundationTypology = 5 Then
                Dim altezza As Single
                ' Band widths: for a freeform survey, the X span from vertex 1 to vertex 4;
                ' otherwise the left setback plus the base plus the right setback.
                If PileCalculator.CurrentSurvey.IsFreeform Then
                    altezza = PileCalculator.CurrentSurvey.Vertices(4).X - PileCalculator.CurrentSurvey.Vertices(1).X
                Else
                    altezza = FoundationAnalysis.Project.SetbackLeft + PileCalculator.CurrentSurvey.BaseUpper + FoundationAnalysis.Project.SetbackRight
                End If
                ' For FoundationTypology = 5 the centre X is bwl(1) plus half the summed band widths in altezza.
                .Load = (FoundationAnalysis.Profile.bwl(1) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor + altezza * 0.5)
            Else
                ' Load and Moment are the centre of the drawn section. X is the profile start plus
                ' half of B + 2 * BlindingOverhang, and Y is half of l + 2 * BlindingOverhang. With LengthFactor = 1, bwl = 1, B + 2
                ' * BlindingOverhang = 4 and l + 2 * BlindingOverhang = 2, the centre is (3, 1).
                .Load = (FoundationAnalysis.Profile.bwl(sc) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor + (FoundationAnalysis.Project.B + 2 * FoundationAnalysis.Parameters.BlindingOverhang) * 0.5)
            End If
            .Moment = (FoundationAnalysis.Project.l + 2 * FoundationAnalysis.Parameters.BlindingOverhang) * 0.5
            .Shear = p1X
            .Stress = p1Y
            ' Depth is the straight distance from the centre to the point. Centre (3, 1) and point
            ' (5, 1) give the square root of 2² + 0², which is 2.
            .Depth = CSng(Math.Sqrt((.Load - .Shear) * (.Load - .Shear) + (.Moment - .Stress) * (.Moment - .Stress)))
            ' The result is treated as radians and turned into degrees on the next line, for
            ' LoadAngoloDistanza and the tooltips.
            .Thickness = CSng(ProjectState.MathHelper.Angle(.Load, .Moment, .Shear, .Stress))
            .Thickness = CSng(.Thickness * 180.0 / Math.PI)

            ' CalcolaCedimentiCaricaGriglia rebuilds StrataGrid, and its text result is parsed
            ' back into Safety.
            .Safety = CSng(CalcolaCedimentiCaricaGriglia(p1QD, LunDw, LunUp, ds, .Shear, .Stress))

        End With
        ' The boxes are updated here because CalcolaCaricaCedimenti returns before its own
        ' LoadAngoloDistanza when no layer row is listed.
        LoadAngoloDistanza()

    End Sub
    ''' <summary>
    ''' Redraws the section from scratch. It draws the profile background, then the foundation:
    ''' three bands for FoundationTypology 5, otherwise a rectangle with an optional inset. A dashed
    ''' centre cross, a circle for FoundationTypology 4, width and height labels and a small red
    ''' marker follow. No settlement results are drawn.
    ''' </summary>
    Sub DisegnaVD()
        Dim Numero As String
        Dim sc As Short
        Dim sc1 As Short
        Dim ttt1 As Single
        Dim BaseV As Single
        Dim HeightV As Single
        Dim tt As Single
        Dim ttt As Single
        Dim tx As Double
        Dim ty As Double

        Dim TextHeight As Double = ProjectState.SoilMaterials.DimensionStyle.FontHeight

        Call Drawer.dwCLS()
        ' Drawing is in display units, so section sizes are divided by LengthFactor.
        BaseV = (FoundationAnalysis.Project.B + 2 * FoundationAnalysis.Parameters.BlindingOverhang) / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
        HeightV = (FoundationAnalysis.Project.l + 2 * FoundationAnalysis.Parameters.BlindingOverhang) / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
        Numero = Format(BaseV, "0.00")

        Dim Y2 As Single = (FoundationAnalysis.Parameters.BlindingOverhang / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor)

        sc = FoundationAnalysis.ProfileIndex
        sc1 = FoundationAnalysis.ProfileIndex + 1

        If FoundationAnalysis.Project.FoundationTypology <> 5 Then
            ' The white background spans the whole profile, from the first bwl point to the last,
            ' at the section height.
            Drawer.DwRect((FoundationAnalysis.Profile.bwl(1)), 0, (FoundationAnalysis.Profile.bwl(FoundationAnalysis.Profile.PointCount)), HeightV, 0, System.Drawing.Color.White.ToArgb, "", 0)
        End If

        If FoundationAnalysis.Project.FoundationTypology = 5 Then
            Dim pt1 As Single
            Dim pt2 As Single
            Dim pt3 As Single
            Dim pt4 As Single
            Dim x1, x2, x3, x4 As Single
            ' The band widths are laid end to end from bwl(1): left setback in green, base in
            ' yellow, right setback in green. A band of zero width is not drawn, and neither is
            ' its dash-dot divider.
            pt1 = ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
            If PileCalculator.CurrentSurvey.IsFreeform Then
                pt2 = (PileCalculator.CurrentSurvey.Vertices(2).X - PileCalculator.CurrentSurvey.Vertices(1).X) / pt1
                pt3 = (PileCalculator.CurrentSurvey.Vertices(3).X - PileCalculator.CurrentSurvey.Vertices(2).X) / pt1
                pt4 = (PileCalculator.CurrentSurvey.Vertices(4).X - PileCalculator.CurrentSurvey.Vertices(3).X) / pt1
            Else
                pt2 = (FoundationAnalysis.Project.SetbackLeft) / pt1
                pt3 = (PileCalculator.CurrentSurvey.BaseUpper) / pt1
                pt4 = (FoundationAnalysis.Project.SetbackRight) / pt1
            End If
            x1 = FoundationAnalysis.Profile.bwl(1)
            x2 = x1 + pt2
            x3 = x2 + pt3
            x4 = x3 + pt4
            If x2 > x1 Then
                Drawer.DwRect(x1, 0, x2, HeightV, 0, RGB(144, 238, 144), "", 0)
            End If
            If x3 > x2 Then
                Drawer.DwRect(x2, 0, x3, HeightV, 0, RGB(255, 252, 0), "", 0)
            End If
            If x4 > x3 Then
                Drawer.DwRect(x3, 0, x4, HeightV, 0, RGB(144, 238, 144), "", 0)
            End If
            If x2 > x1 Then
                Drawer.DwLine(x2, 0, x2, HeightV, RGB(0, 0, 0)).LineType = Drawer.CurrentDocument.LineTypes.DPIDashDot
            End If
            If x4 > x3 Then
                Drawer.DwLine(x3, 0, x3, HeightV, RGB(0, 0, 0)).LineType = Drawer.CurrentDocument.LineTypes.DPIDashDot
            End If
            ' tt and ttt are the centre and the full width of the drawn foundation, and the cross,
            ' labels and marker are placed from them. Bands of 0.5, 2 and 0.5 from x1 = 1 give x4
            ' = 4, tt = 2.5 and ttt = 3.
            tt = (x1 + x4) * 0.5
            ttt = x4 - x1
        Else
            Drawer.DwRect((FoundationAnalysis.Profile.bwl(sc)), 0, (FoundationAnalysis.Profile.bwl(sc1)), HeightV, 0, RGB(255, 252, 0), "", 0)
            If Y2 <> 0 Then
                ' A grey inner rectangle inset by BlindingOverhang on every side, drawn only when BlindingOverhang is not
                ' zero.
                Drawer.DwRect((FoundationAnalysis.Profile.bwl(sc)) + Y2, Y2, (FoundationAnalysis.Profile.bwl(sc1)) - Y2, HeightV - Y2, 0, RGB(235, 235, 235), "", 0)
            End If

            ' The centre is bwl(sc) plus half of BaseV. This is the centre X that
            ' CalcoloCedimentoXY stores in Foundation.Load, once divided by LengthFactor.
            tt = (FoundationAnalysis.Profile.bwl(sc) + BaseV * 0.5)
            ttt = BaseV
        End If

        ' The dashed cross through the centre spans the middle half of the height and the middle
        ' half of the width.
        Drawer.DwLine(tt, (HeightV * 0.25), tt, (HeightV * 0.75), RGB(0, 0, 0)).LineType = Drawer.CurrentDocument.LineTypes.DPIDash
        Drawer.DwLine((tt - ttt * 0.25), (HeightV * 0.5), (tt + ttt * 0.25), (HeightV * 0.5), RGB(0, 0, 0)).LineType = Drawer.CurrentDocument.LineTypes.DPIDash
        ' FoundationTypology 4 adds a circle of radius B/2 in display units. It is centred at
        ' (bwl(sc) + r, r), so it touches the left edge and the bottom line.
        If FoundationAnalysis.Project.FoundationTypology = 4 Then
            Dim sc9 As Single = ((FoundationAnalysis.Project.B * 0.5) / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor)
            Call Drawer.dwCircle(FoundationAnalysis.Profile.bwl(sc) + sc9, sc9, sc9, 0, RGB(255, 255, 0), 0)
        End If
        If FoundationAnalysis.Project.FoundationTypology = 5 Then
            ' For FoundationTypology = 5 the width label shows the total band width ttt.
            Numero = Format(ttt, "0.00")
        End If
        tx = tt
        ty = 0
        ' The width label starts at the centre on the bottom line. The height label starts at the
        ' left edge at mid-height.
        Drawer.PrintVD(Numero, tx, ty, TextHeight, 0, 0, VectorDraw.Professional.Constants.VdConstVerJust.VdTextVerBaseLine, VectorDraw.Professional.Constants.VdConstHorJust.VdTextHorLeft)
        Numero = Format(HeightV, "0.00")
        tx = tt - ttt * 0.5
        ty = HeightV * 0.5

        Drawer.PrintVD(Numero, tx, ty, TextHeight, 0, 0, VectorDraw.Professional.Constants.VdConstVerJust.VdTextVerBaseLine, VectorDraw.Professional.Constants.VdConstHorJust.VdTextHorLeft)
        ttt1 = tt

        ' A red marker sits at mid-height, LuceW to the left of the centre.
        Drawer.dwCircle(ttt1 - Me.LuceW, HeightV * 0.5, 0.01, 0, RGB(255, 0, 0), 0)
        Drawer.Zoom("E", 0, 0, 0, 0)

    End Sub

    ''' <summary>
    ''' Fills StrataGrid with one row per layer below D and adds each layer's SettlementFinal to TotXX. It then
    ''' writes the totals row and returns TotXX as text.
    ''' </summary>
    Public Function CalcolaCedimentiCaricaGriglia(ByRef d As Single, ByVal LunUp As Single, ByVal LunDw As Single, ByRef ds As Single, ByRef XX As Single, ByRef YY As Single) As String
        Dim ScTXX1 As Single, ScTXX2 As Single
        ' An error shows a message and resumes at the next statement, so the remaining layers and
        ' the totals row are still written.
        On Error GoTo errore
        Dim J As Short
        Dim ScP2 As Single, ScCXm As Single
        ' ScP2 is the running depth to the bottom of layer J, starting from 0.
        Dim ScHalf As Single = 0.0#
        ScP2 = ScHalf
        Me.TotXX = 0.0#
        Dim c1 As Short : c1 = 0
        Call GridHelpers.Flex_CancellaTutto(StrataGrid)
        ' c1 numbers only the listed layers, so rows past the totals row stay unused when some
        ' layers are skipped.
        StrataGrid.Rows.Count = FoundationAnalysis.LayerCount + 2
        For J = 1 To FoundationAnalysis.LayerCount
            ScP2 = ScP2 + SoilData.Layer(J).Thickness
            ' ScCXm is the layer's mid-depth, and ScCXm plus half the thickness equals ScP2, the
            ' layer bottom.
            ScCXm = ScP2 - SoilData.Layer(J).Thickness * 0.5
            ' A layer is listed only when its bottom lies more than 0.1 below Project.D. With
            ' thicknesses 2 and 3 and D = 1, both layers are listed, with mid-depths 1 and 3.5.
            ' With D = 2, layer 1 ends at 2, which is not beyond 2.1, so it is skipped.
            If ScCXm + SoilData.Layer(J).Thickness * 0.5 > FoundationAnalysis.Project.D + 0.1 Then

                c1 = c1 + 1

                ' The oedometric branch is tested first, so it wins over Schmertmann whenever GroundType
                ' = 1 and OedometricModulus > 0 or CompressibilityMode = 2.
                If FoundationAnalysis.Project.GroundType = 1 And (SoilData.Layer(J).OedometricModulus > 0 Or SoilData.Layer(J).CompressibilityMode = 2) Then
                    ' ScTXX1 and ScTXX2 come back by reference and are shown as pressures. The
                    ' settlement columns are read from FoundationAnalysis.Settlement right after
                    ' the call.
                    Call SettlementModule.Cedimento_Edometrico(d, ScCXm, ds, FoundationAnalysis.Project.D, Me.ScPosYmin, ScTXX2, LunUp, LunDw, XX, YY, ScTXX1)
                    With Me.StrataGrid
                        Me.StrataGrid(c1, 1) = CStr(J)
                        Me.StrataGrid(c1, 2) = Format(ScCXm / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor, "0.00")
                        Me.StrataGrid(c1, 3) = Format(ScTXX1 / ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor, "0.00")
                        Me.StrataGrid(c1, 4) = Format(ScTXX2 / ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor, "0.00")
                        Me.StrataGrid(c1, 5) = HelpModule.LookupTranslation(675)
                        Me.StrataGrid(c1, 6) = Math.Round(FoundationAnalysis.Settlement.SettlementOedometric / ProjectState.UnitConversions(ProjectState.UserUnit).SettlementFactor, 2)
                        Me.StrataGrid(c1, 7) = Math.Round(FoundationAnalysis.Settlement.SettlementCreep / ProjectState.UnitConversions(ProjectState.UserUnit).SettlementFactor, 2)
                        Me.StrataGrid(c1, 8) = Math.Round(FoundationAnalysis.Settlement.SettlementFinal / ProjectState.UnitConversions(ProjectState.UserUnit).SettlementFactor, 2)
                    End With
                ElseIf SoilData.Layer(J).ElasticModulus > 0 Then
                    ' FoundationAnalysis.Settlement is passed in and its elastic, creep and final
                    ' values are read afterwards. Columns 3 and 4 are cleared because this call
                    ' returns no pressure values.
                    Call FoundationAnalysis.Cedimenti_Schmertmann(d, FoundationAnalysis.Project.SettlementTime, Me.ScPosYmin, ds, ScCXm, FoundationAnalysis.Settlement)
                    With Me.StrataGrid
                        Me.StrataGrid(c1, 1) = CStr(J)
                        Me.StrataGrid(c1, 2) = Format(ScCXm / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor, "0.00")
                        Me.StrataGrid(c1, 3) = ""
                        Me.StrataGrid(c1, 4) = ""
                        Me.StrataGrid(c1, 5) = HelpModule.LookupTranslation(1093)
                        Me.StrataGrid(c1, 6) = Math.Round(FoundationAnalysis.Settlement.SettlementElastic / ProjectState.UnitConversions(ProjectState.UserUnit).SettlementFactor, 2)
                        Me.StrataGrid(c1, 7) = Math.Round(FoundationAnalysis.Settlement.SettlementCreep / ProjectState.UnitConversions(ProjectState.UserUnit).SettlementFactor, 2)
                        Me.StrataGrid(c1, 8) = Math.Round(FoundationAnalysis.Settlement.SettlementFinal / ProjectState.UnitConversions(ProjectState.UserUnit).SettlementFactor, 2)
                    End With
                Else
                    ' A layer with neither method is set to zero so TotXX does not add the SettlementFinal
                    ' still held from the previous layer.
                    FoundationAnalysis.Settlement.SettlementFinal = 0
                    With Me.StrataGrid
                        ' Column 1 stays empty on this row. The scan in CalcolaCaricaCedimenti
                        ' stops at the first row whose column 1 reads as zero, so layers listed
                        ' after this one are not copied into Foundation.LayerSettlements and get no time curve.
                        Me.StrataGrid(c1, 5) = HelpModule.LookupTranslation(1073)
                        Me.StrataGrid(c1, 6) = HelpModule.LookupTranslation(1073)
                        Me.StrataGrid(c1, 7) = HelpModule.LookupTranslation(1073)
                        Me.StrataGrid(c1, 8) = HelpModule.LookupTranslation(1073)
                    End With
                End If

                ' TotXX sums SettlementFinal in calculation units; only the grid shows converted
                ' values.
                Me.TotXX = Me.TotXX + FoundationAnalysis.Settlement.SettlementFinal
            End If
        Next J


        'Visualizza
        With Me.StrataGrid
            ' The totals row is the one after the last listed layer, coloured green and white from
            ' column 1 to the last column.
            c1 = c1 + 1
            GridHelpers.Flex_AssegnaColore(StrataGrid, c1, 1, c1, .Cols.Count - 1, System.Drawing.Color.Green, System.Drawing.Color.White)
            Me.StrataGrid(c1, 8) = Math.Round(Me.TotXX / ProjectState.UnitConversions(ProjectState.UserUnit).SettlementFactor, 2)
            Me.SummaryLabel.Text = HelpModule.LookupTranslation(1092) & Chr(9) & "(" & Me.StrataGrid(c1, 8) & Chr(9) & Chr(253) & "s = " & Chr(253) & "n" & " * " & ProjectState.UnitConversions(ProjectState.UserUnit).SettlementUnit & ")"
        End With
        ' Returned as text; CalcoloCedimentoXY turns it back into a Single with CSng.
        CalcolaCedimentiCaricaGriglia = CStr(Me.TotXX)
        Exit Function
errore:
        MessageBox.Show(Err.Description, strerror, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Resume Next
    End Function

    ''' <summary>
    ''' Fills Cedim and TempoC with ten points of settlement against time for layer ii. ReDim
    ''' replaces the caller's arrays, so when ConsolidationCoefficient is zero or less both come back as all zeros. Index
    ''' 0 is never filled.
    ''' </summary>
    Sub Decorso_Cedimenti_T(ByRef ii As Short, ByRef EdoC As Single, ByRef Cedim() As Single, ByRef TempoC() As Single)
        Dim Vari(10) As Short, ValP(10) As Single
        Dim i As Short
        Dim StratoC As Single, StratoK As Single
        ' Each completion percentage in Vari pairs with a factor in ValP that scales the time, and
        ' 100 % pairs with 1. Cedim(i) is that percentage of EdoC: with EdoC = 1.5, point 5 (50 %)
        ' is 0.75.
        Vari(1) = 10 : ValP(1) = 0.0077
        Vari(2) = 20 : ValP(2) = 0.0314
        Vari(3) = 30 : ValP(3) = 0.0707
        Vari(4) = 40 : ValP(4) = 0.126
        Vari(5) = 50 : ValP(5) = 0.196
        Vari(6) = 60 : ValP(6) = 0.286
        Vari(7) = 70 : ValP(7) = 0.403
        Vari(8) = 80 : ValP(8) = 0.567
        Vari(9) = 90 : ValP(9) = 0.848
        Vari(10) = 100 : ValP(10) = 1
        ReDim Cedim(10)
        ReDim TempoC(10)
        ' Layer ii is the layer number taken from StrataGrid column 1, so the curve uses that
        ' layer's thickness and ConsolidationCoefficient.
        StratoC = SoilData.Layer(ii).Thickness
        StratoK = SoilData.Layer(ii).ConsolidationCoefficient
        If StratoK > 0 Then
            For i = 1 To 10
                Cedim(i) = EdoC * Vari(i) / 100
                ' Thickness times 100 is squared, multiplied by ValP and divided by ConsolidationCoefficient, then
                ' divided by the 86400 seconds in a day. Thickness 2 and ConsolidationCoefficient 0.01 at 50 give 0.196
                ' * 200^2 / 0.01 / 86400 ≈ 9.07.
                TempoC(i) = CSng(ValP(i) * (StratoC * 100) ^ 2 / StratoK / 3600 / 24)
            Next i
        End If

    End Sub

    Private Async Sub PushHelp_Click(sender As Object, e As EventArgs) Handles HelpButton.Click
        Await RemoteHelp.HTMLHelpContextualAsync(Me, 21890, "")
    End Sub

    ''' <summary>
    ''' Stores the selected combination index so that the next Load reselects it, then closes.
    ''' </summary>
    Private Sub PushOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OkButton.Click
        ProjectState.Foundation.Count = CShort(Me.CombinationCombo.SelectedIndex)
        Me.Close()

    End Sub

    Private Sub ControlComboCombinazioni_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CombinationCombo.Click
        Call CommandBars_Execute(CommandMenuaGrandeDim)
    End Sub

    ''' <summary>
    ''' Clicking into the pressure box, not editing it, recalculates with the current values of the
    ''' boxes.
    ''' </summary>
    Private Sub ControlEditPressNormale_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PressureTextBox.Click
        Call CommandBars_Execute(CommandCalcola)
    End Sub


    ''' <summary>
    ''' Runs the same recalculation as the pressure box; the command ID differs only for dispatch.
    ''' </summary>
    Private Sub ControlEditAngolo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles AngleTextBox.Click
        Call CommandBars_Execute(CommandMenuaScelta)
    End Sub

    Private Sub ControlEditDistanza_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DistanceTextBox.Click
        Call CommandBars_Execute(CommandMenuaDistanza)
    End Sub

    Private Sub ToolStripMenuItemExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ExitMenuItem.Click
        Call CommandBars_Execute(159)
    End Sub

    ''' <summary>
    ''' A left press starts a drag only when the pressure is positive. The temporary line starts
    ''' with its end 0.0001 away from its start, so its two points differ, and MouseMove then sets
    ''' both ends.
    ''' </summary>
    Private Sub VD_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles DrawingControl.MouseDown
        If eventArgs.Button = System.Windows.Forms.MouseButtons.Left Then
            ' Pressure and SettlementTime are read from the controls, so the drag uses the values
            ' currently typed.
            ProjectState.Foundation.Length = AppUtilities.ValR((Me.PressureTextBox.Text)) * ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor
            FoundationAnalysis.Project.SettlementTime = AppUtilities.ValR(Me.LoadValueCombo.Text)
            If ProjectState.Foundation.Length <= 0 Then Exit Sub

            cvgs_Disegnamento = True

            Dim p1 As gPoint
            p1 = Me.DrawingControl.ActiveDocument.CCS_CursorPos()
            Dim p2 As gPoint
            ' A line left over from an earlier press is removed first, so at most one temporary
            ' line is in the document.
            If cvgs_Line1 IsNot Nothing Then
                Me.DrawingControl.ActiveDocument.ActiveLayOut.Entities.RemoveItem(cvgs_Line1)
                cvgs_Line1 = Nothing
            End If
            p2 = New gPoint(p1.x + 0.0001, p1.y + 0.0001)
            cvgs_Line1 = New vdLine(Me.DrawingControl.ActiveDocument, p1, p2)
            cvgs_Line1.ToolTip = ""
            Me.DrawingControl.ActiveDocument.ActiveLayOut.Entities.AddItem(cvgs_Line1)
            cvgs_Line1.Update()

            Me.DrawingControl.ActiveDocument.EnableToolTips = True
            Me.DrawingControl.ActiveDocument.ToolTipText = ""
            Me.DrawingControl.ActiveDocument.Redraw(True)
        End If

    End Sub
    ''' <summary>
    ''' Updates the coordinate readouts on every move. While dragging, it recalculates at the cursor
    ''' and moves the temporary line from the section centre to the cursor, with a tooltip showing
    ''' distance, angle and total settlement.
    ''' </summary>
    Private Sub VD_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles DrawingControl.MouseMove
        Dim p1 As gPoint
        p1 = Me.DrawingControl.ActiveDocument.CCS_CursorPos()
        Dim FlPositX As Single, FlPositY As Single

        FlPositX = CSng(p1.x)
        FlPositY = CSng(p1.y)
        Me.cvgs_MouseX = CSng(p1.x)
        Me.cvgs_MouseY = CSng(p1.y)

        MDIForm1.TextBox2.Text = CStr(Math.Round(FlPositX, 2)) & "" & CStr(Math.Round(FlPositY, 2))

        ProjectState.Foundation.Length = AppUtilities.ValR((Me.PressureTextBox.Text)) * ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor
        FoundationAnalysis.Project.SettlementTime = AppUtilities.ValR(Me.LoadValueCombo.Text)
        MDIForm1.Label1.Text = "" & CStr(ProjectState.Foundation.Length) & "" & CStr(FoundationAnalysis.Project.SettlementTime)

        If Not cvgs_Disegnamento OrElse cvgs_Line1 Is Nothing Then
            Me.DrawingControl.ActiveDocument.ToolTipText = ""
            Exit Sub
        End If

        If ProjectState.Foundation.Length <= 0 Then Exit Sub
        If PointLoadRadio.Checked Then
            FoundationAnalysis.ConsolidationGrade = 1
        ElseIf StripLoadRadio.Checked Then
            FoundationAnalysis.ConsolidationGrade = 2
        End If

        ' Cursor coordinates are in display units. Multiplying by LengthFactor gives the units that
        ' Foundation and the calculations use.
        Dim px As Single = (FlPositX * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor)
        Dim py As Single = (FlPositY * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor)

        ' Every move during a drag runs the whole calculation, rebuilding StrataGrid,
        ' LayerSettlements and the time curves.
        Call Me.CalcolaCaricaCedimenti(ProjectState.Foundation.Length, px, py, Me.ScQuota)

        ' The start point is the section centre that CalcoloCedimentoXY has just stored, divided
        ' by LengthFactor to match the cursor's display units.
        cvgs_Line1.StartPoint = New gPoint(ProjectState.Foundation.Load / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor, ProjectState.Foundation.Moment / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor)
        cvgs_Line1.EndPoint = New gPoint(FlPositX, FlPositY)
        cvgs_Line1.Update()
        Dim sLOC As String : sLOC = Math.Round(ProjectState.Foundation.Depth / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor, 2).ToString
        Dim Angolo As Short : Angolo = CShort(Math.Round(ProjectState.Foundation.Thickness))
        ' The total settlement is shown in display units, rounded to five decimals.
        Dim Testo As String = cvgs_TransAngX0 & "; d = " & sLOC & " ; a = " & Angolo & "" & Math.Round(ProjectState.Foundation.Safety / ProjectState.UnitConversions(ProjectState.UserUnit).SettlementFactor, 5) & "" & ProjectState.UnitConversions(ProjectState.UserUnit).SettlementUnit
        Me.DrawingControl.ActiveDocument.ToolTipText = Testo
        Me.DrawingControl.ActiveDocument.Redraw(True)

    End Sub
    ''' <summary>
    ''' Ends the drag. The temporary line is replaced by a heavier line to the last cursor position,
    ''' which is kept only when the total settlement is positive.
    ''' </summary>
    Private Sub VD_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles DrawingControl.MouseUp
        If eventArgs.Button = System.Windows.Forms.MouseButtons.Left Then
            cvgs_Disegnamento = False
            Me.DrawingControl.ActiveDocument.ToolTipText = ""

            If Not cvgs_Line1 Is Nothing Then
                Me.DrawingControl.ActiveDocument.ActiveLayOut.Entities.RemoveItem(cvgs_Line1)
                cvgs_Line1 = Nothing
            End If

            ' Safety comes from the last MouseMove calculation. A press and release with no move
            ' between them tests the value left from before.
            If ProjectState.Foundation.Safety > 0 Then

                cvgs_Line = DrawingHelpers.VDLine(Me.DrawingControl.ActiveDocument, CSng(ProjectState.Foundation.Load / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor), CSng(ProjectState.Foundation.Moment / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor), CSng(Me.cvgs_MouseX), CSng(Me.cvgs_MouseY))

                Dim sLOC As String : sLOC = CStr(Math.Round(ProjectState.Foundation.Depth / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor, 2)) & ""
                Dim Angolo As Short : Angolo = CShort(Math.Round(ProjectState.Foundation.Thickness))
                cvgs_Line.FadeEffect = 255
                cvgs_Line.Label = ""

                cvgs_Line.ToolTip = cvgs_TransAngX0 & "" & sLOC & "" & Angolo & "" & Math.Round(ProjectState.Foundation.Safety / ProjectState.UnitConversions(ProjectState.UserUnit).SettlementFactor, 5) & "" & ProjectState.UnitConversions(ProjectState.UserUnit).SettlementUnit
                cvgs_Line.LineWeight = VectorDraw.Professional.Constants.VdConstLineWeight.LW_120
                cvgs_Line.Update()
            End If
            Me.DrawingControl.ActiveDocument.Redraw(True)
        End If
    End Sub

    ''' <summary>
    ''' Acts only on the button being checked, so the other button's unchecking event does not
    ''' overwrite StressMethod.
    ''' </summary>
    Private Sub Optpressoure_1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Pressure1Radio.CheckedChanged
        If Pressure1Radio.Checked Then FoundationAnalysis.Project.StressMethod = 1
    End Sub

    Private Sub Optpressoure_2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Pressure2Radio.CheckedChanged
        ' Acts only on the button being checked, so the other button's unchecking event does not
        ' overwrite StressMethod.
        If Pressure2Radio.Checked Then FoundationAnalysis.Project.StressMethod = 2
    End Sub

    ''' <summary>
    ''' Reads the layer number from the "[n]" prefix: "[12] Sand ..." gives "12] Sa", which reads as
    ''' 12. That layer's Ratio is then shown in display units with three decimals. An index above
    ''' UBound(Layers) leaves the box unchanged.
    ''' </summary>
    Private Sub ControlComboCombinazioni_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CombinationCombo.SelectedIndexChanged
        Dim n As Integer = CInt(Val(Mid(Me.CombinationCombo.Text, 2, 6)))
        If n <= UBound(ProjectState.Layers) Then Me.PressureTextBox.Text = CStr(Math.Round(ProjectState.Layers(n).Parameters.Ratio / ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor, 3))
    End Sub

    ''' <summary>
    ''' Recalculates from the distance and angle boxes, with the same steps as the command handler.
    ''' </summary>
    Private Sub RicalcolaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RecalculateMenuItem.Click
        Me.LuceX = AppUtilities.ValR(Me.PressureTextBox.Text) * ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor
        Me.LuceDist = AppUtilities.ValR(Me.DistanceTextBox.Text) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
        Me.LuceNorm = AppUtilities.ValR(Replace(Me.AngleTextBox.Text, "°", ""))
        ProjectState.Foundation.Shear = ProjectState.Foundation.Load + Me.LuceDist * Math.Cos(ProjectState.MathHelper.TrafGrRad(Me.LuceNorm))
        ProjectState.Foundation.Stress = ProjectState.Foundation.Moment + Me.LuceDist * Math.Sin(ProjectState.MathHelper.TrafGrRad(Me.LuceNorm))
        FoundationAnalysis.Project.SettlementTime = AppUtilities.ValR(Me.LoadValueCombo.Text)
        If PointLoadRadio.Checked Then
            FoundationAnalysis.ConsolidationGrade = 1
        ElseIf StripLoadRadio.Checked Then
            FoundationAnalysis.ConsolidationGrade = 2
        End If
        ProjectState.Foundation.Length = Me.LuceX
        CalcolaCaricaCedimenti(ProjectState.Foundation.Length, ProjectState.Foundation.Shear, ProjectState.Foundation.Stress, Me.ScQuota)
    End Sub

    Private Sub FRM_CEDIMENTIEDOM_AutoValidateChanged(sender As Object, e As EventArgs) Handles MyBase.AutoValidateChanged

    End Sub

    Private Sub VD_Load(sender As Object, e As EventArgs) Handles DrawingControl.Load

    End Sub

    ''' <summary>
    ''' WinForms lays out docked controls from the back of the z-order. With MainMenu at the back,
    ''' it is placed before the Fill-docked splitter and drawing control take the remaining area.
    ''' </summary>
    Private Sub FRM_CEDIMENTIEDOM_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        MainMenu.SendToBack()
    End Sub

    Private Sub MenuStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles MainMenu.ItemClicked
    End Sub
End Class
