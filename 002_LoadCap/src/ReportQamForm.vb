' Shows a bearing-capacity table in an MDI child window. Columns are foundation widths, rows are
' depths, and each cell is filled by FoundationAnalysis.CaricolimiteV for the chosen view mode and
' step value. The load handler fills both combos, corrects the scale and step limits, and checks
' the grid size before the first draw. Changing either combo recomputes the table through
' View_report. That routine sets the shared FoundationAnalysis.Project.D for each row and puts its
' old value back afterward. The changed flag blocks view-mode redraws after a failed size check,
' and ActivateT keeps the step combo from redrawing while the form loads.
Partial Friend Class ReportQamForm
    ''' <summary>
    ''' Passed ByRef to View_report and on to CaricolimiteV, so that call may change it between
    ''' rows.
    ''' </summary>
    Dim Pass As Single
    ''' <summary>
    ''' Calculation mode code: 0 to 3 when GroundType is 1, and 4 or 5 when GroundType is 2.
    ''' </summary>
    Dim Piano As Short
    ''' <summary>
    ''' Set True when the load handler finds no width columns or no depth rows; the view-mode
    ''' handler then stops before redrawing.
    ''' </summary>
    Dim changed As Boolean
    ''' <summary>
    ''' Step value from StepCombo, converted into internal length units.
    ''' </summary>
    Dim Comboli1 As Single
    ''' <summary>
    ''' When False, a step change only updates Comboli1 and Lnull and does not redraw the grid.
    ''' </summary>
    Dim ActivateT As Boolean
    Dim ActivateL As Boolean
    Dim Lnull As Boolean
    Dim ttip As ToolTip = New ToolTip()
    Dim ContextMenu As ContextMenuStrip = New ContextMenuStrip
    Private flexgrid As Class_Flexgrid
    Public Sub New()
        MyBase.New()
        InitializeComponent()

        MdiParent = My.Forms.MDIForm1
        My.Forms.MDIForm1.Show()
    End Sub

    Private Sub CmbL_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles StepCombo.SelectedIndexChanged
        If Len(StepCombo.Text) Then

            ' The displayed text is converted back to internal units by multiplying by
            ' LengthFactor. The load handler fills the list by dividing by the same factor. Any
            ' entry that Val reads as zero gives Comboli1 = 0.
            Comboli1 = Val(Replace(StepCombo.Text, StringTable.erp(21048), StringTable.erp(21222))) * ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor
            If Comboli1 = 0 Then Lnull = True Else Lnull = False


            If (ActivateT) Then View_report(Piano, Comboli1, Pass, Lnull)
        End If
    End Sub

    ''' <summary>
    ''' Runs the step handler first, so Comboli1 and Lnull match the step combo before Piano is
    ''' chosen.
    ''' </summary>
    Private Sub Combo1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ViewModeCombo.SelectedIndexChanged
        CmbL_SelectedIndexChanged(StepCombo, New System.EventArgs())
        If changed Then Exit Sub

        ' These index-to-Piano maps must stay in line with the items the load handler adds for
        ' each GroundType.
        If FoundationAnalysis.Project.GroundType = 1 Then

            Select Case ViewModeCombo.SelectedIndex
                Case 0
                    Piano = 0
                Case 1
                    Piano = 1
                Case 2
                    Piano = 2
                Case 3
                    Piano = 3

            End Select
        ElseIf FoundationAnalysis.Project.GroundType = 2 Then
            Select Case ViewModeCombo.SelectedIndex

                Case 0
                    Piano = 4

                Case 1
                    Piano = 5

            End Select

        End If
        View_report(Piano, Comboli1, Pass, Lnull)
    End Sub

    ''' <summary>
    ''' Fills the grid for one mode and step value. Each depth row is computed by setting Project.D
    ''' and calling CaricolimiteV. Project.D is saved in T at the start and written back at the end.
    ''' </summary>
    Public Sub View_report(ByRef Piano As Short, ByVal comboli As Single, ByRef Pass As Single, ByRef Lnull As Boolean)
        Dim C As Short
        Dim Progv As Short
        Dim T As Single
        Dim t2 As Single
        Dim Valori_Vert() As Single
        Dim TT As Single
        Dim str As String
        On Error GoTo ext

        On Error Resume Next
        If FoundationAnalysis.Project.AppArrotondimento = 0 Then FoundationAnalysis.Project.AppArrotondimento = 2
        T = FoundationAnalysis.Project.D
        With flexgrid

            ' Width column count. For example, WidthMin 1, WidthMax 3 and WidthStep 0.5 give (3 -
            ' 1) / 0.5 + 1 = 5 columns. The grid only grows, to the count plus three.
            C = CShort(CInt((ProjectState.GeneralParams.WidthMax - ProjectState.GeneralParams.WidthMin) / ProjectState.GeneralParams.WidthStep + 1))
            If C > .Cols Then .Cols = C + 3
            Application.DoEvents()

            .Redraw = False
            For C = 0 To .Cols - 1
                .ColWidth(C) = 100
            Next

            .TextMatrix(0, 0) = StringTable.erp(21220) & ProjectState.UnitConversions(ProjectState.UserUnit).LengthUnit & StringTable.erp(21139)
            If Lnull Then
                str = StringTable.erp(20779)
            Else
                str = StringTable.erp(20949)
            End If
            ' Each header shows the grid width converted to the user's length unit. The str prefix
            ' depends on whether the step value is zero.
            For C = 1 To CShort(CInt((ProjectState.GeneralParams.WidthMax - ProjectState.GeneralParams.WidthMin) / ProjectState.GeneralParams.WidthStep + 1))
                TT = ProjectState.GeneralParams.WidthMin + ProjectState.GeneralParams.WidthStep * (C - 1)

                .TextMatrix(0, C) = str & Format(TT / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor, StringTable.erp(24010))

            Next

            'E'ncessaria per la visualizzazione con select
            Select Case Piano
                Case 0
                    Me.Text = StringTable.erp(23283) & ProjectState.UnitConversions(ProjectState.UserUnit).PressureUnit
                Case 1
                    Me.Text = StringTable.erp(23292) & ProjectState.UnitConversions(ProjectState.UserUnit).PressureUnit

                Case 2
                    Me.Text = StringTable.erp(23277) & ProjectState.UnitConversions(ProjectState.UserUnit).PressureUnit
                Case 3
                    Me.Text = StringTable.erp(23168) & ProjectState.UnitConversions(ProjectState.UserUnit).PressureUnit
                Case 4
                    Me.Text = StringTable.erp(23292) & ProjectState.UnitConversions(ProjectState.UserUnit).PressureUnit
                Case 5
                    Me.Text = StringTable.erp(23180) & ProjectState.UnitConversions(ProjectState.UserUnit).PressureUnit
            End Select
            Progv = 0
            t2 = 0
            ' Total soil thickness, summed over layers 1 to LayerCount.
            For C = 1 To FoundationAnalysis.LayerCount
                t2 = t2 + SoilData.Layer(C).Thickness
            Next
            ' Keeps the deepest row two depth steps above the bottom of the soil. For example,
            ' layers totalling 10 with DepthStep 0.5 cap DepthMax at 9. This changes the shared
            ' ProjectState value.
            If ProjectState.GeneralParams.DepthMax >= t2 Then ProjectState.GeneralParams.DepthMax = t2 - 2 * ProjectState.GeneralParams.DepthStep
            ' The 0.000001 margin keeps DepthMax as a row even when the Single loop counter drifts
            ' slightly below it.
            For TT = ProjectState.GeneralParams.DepthMin To ProjectState.GeneralParams.DepthMax + 0.000001 Step ProjectState.GeneralParams.DepthStep
                Progv = Progv + 1
                FoundationAnalysis.Project.D = TT
                .TextMatrix(Progv, 0) = Format(TT / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor, StringTable.erp(23202))

                ' Project.D has just been set to this row's depth, and CaricolimiteV fills
                ' Valori_Vert for it.
                FoundationAnalysis.CaricolimiteV(Piano, Valori_Vert, comboli, Pass, 0, Lnull)

                ' Columns 1 to UBound(Valori_Vert) get the values, each divided by PressureFactor
                ' and then by LengthFactor for display.
                For C = 1 To UBound(Valori_Vert)
                    t2 = Valori_Vert(C) / ProjectState.UnitConversions(ProjectState.UserUnit).PressureFactor
                    .TextMatrix(Progv, C) = Format(t2 / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor, StringTable.erp(23373))
                Next
            Next
            .Redraw = True


        End With

        FoundationAnalysis.Project.D = T
        Exit Sub
ext:
        If T > 0 Then
            FoundationAnalysis.Project.D = T
        End If


    End Sub

    Public Sub mnuclose(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub


    Private Sub FRM_ReportQam_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Comboi As Single
        Dim Vc(,) As Single
        Dim sics(,) As Single
        Dim ctu(,) As Single
        Dim Qfond(,) As Single
        WindowCommands.SyncWindowIcon(Me)

        ' Trial Version
        DormetoTrial.DemoOverlay.Cover(Me, Not (ClassRegistrazione.VersioneGPA_WP() = ClassRegistrazione.EVersion.FULL), Dormeto.Translation.ClassTranslate.Translate().CurrentLanguage)

        ' Zero-sized placeholders; nothing else in this handler uses them.
        ReDim Vc(0, 0)
        ReDim sics(0, 0)
        ReDim ctu(0, 0)
        ReDim Qfond(0, 0)

        Me.WindowState = FormWindowState.Normal
        Dim conMnuCopy As ToolStripMenuItem = New ToolStripMenuItem
        conMnuCopy.Text = HelpModule.LookupTranslation(215, "")
        conMnuCopy.Name = StringTable.erp(23429)
        Dim conMnuClose As ToolStripMenuItem = New ToolStripMenuItem
        conMnuClose.Text = HelpModule.LookupTranslation(352, StringTable.erp(22619))
        conMnuClose.Name = StringTable.erp(22621)
        conMnuClose.Tag = 352

        ' Copy and Close are the grid's right-click menu items.
        AddHandler conMnuCopy.Click, AddressOf mnu_copy
        AddHandler conMnuClose.Click, AddressOf mnuclose

        ContextMenu.Items.Add(conMnuCopy)
        ContextMenu.Items.Add(conMnuClose)
        Me.ReportGrid.ContextMenuStrip = ContextMenu


        flexgrid = New Class_Flexgrid(ReportGrid)

        Me.ViewModeCombo.Items.Clear()
        ttip.SetToolTip(Me.StepCombo, HelpModule.LookupTranslation(103, ""))
        ' Two view lists: four entries for GroundType 1 and two for GroundType 2. Any other ground
        ' type shows a message, and the grid stays empty.
        If FoundationAnalysis.Project.GroundType = 1 Then
            ViewModeCombo.Items.Add(StringTable.erp(22635))
            ViewModeCombo.Items.Add(StringTable.erp(22636))

            ViewModeCombo.Items.Add(StringTable.erp(22555))
            ViewModeCombo.Items.Add(StringTable.erp(22530))
        ElseIf FoundationAnalysis.Project.GroundType = 2 Then
            ViewModeCombo.Items.Add(StringTable.erp(22636))
            ViewModeCombo.Items.Add(StringTable.erp(22588))
        Else
            ' With no view to list, the table is not filled.
            MessageBox.Show(HelpModule.LookupTranslation(619, ""), StringTable.erp(22568), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Me.StepCombo.Items.Clear()

        ' An empty or reversed scale range is reset to 1 through 6, and a step of 0.1 or less
        ' becomes 0.4. With those values the combo lists 1, 1.4, and so on up to 5.8, which is 13
        ' entries.
        If ProjectState.Limits.ScaleStart >= ProjectState.Limits.ScaleEnd Then
            ProjectState.Limits.ScaleEnd = 6
            ProjectState.Limits.ScaleStart = 1
        End If
        If ProjectState.Limits.ScaleStep <= 0.1 Then
            ProjectState.Limits.ScaleStep = 0.4
        End If

        ' A start or end below 0.3 falls back to 0.3 through 1 in steps of 0.1.
        If ProjectState.Limits.ScaleStart > ProjectState.Limits.ScaleEnd Or ProjectState.Limits.ScaleStart < 0.3 Or ProjectState.Limits.ScaleEnd < 0.3 Then
            ProjectState.Limits.ScaleStart = 0.3
            ProjectState.Limits.ScaleEnd = 1
            ProjectState.Limits.ScaleStep = 0.1
        End If
        For Comboi = ProjectState.Limits.ScaleStart To ProjectState.Limits.ScaleEnd Step ProjectState.Limits.ScaleStep
            Me.StepCombo.Items.Add(Format(Comboi / ProjectState.UnitConversions(ProjectState.UserUnit).LengthFactor, StringTable.erp(22747)))
        Next
        ' An extra entry is added after the numeric steps.
        Me.StepCombo.Items.Add(StringTable.erp(22748))

        If FoundationAnalysis.Project.FoundationTypology <> 0 Then
            changed = False

            FoundationAnalysis.CalcStrat()
            ' A zero step is set to 0.1 before the column and row counts below divide by it.
            If ProjectState.GeneralParams.WidthStep = 0 Or ProjectState.GeneralParams.DepthStep = 0 Then
                ProjectState.GeneralParams.WidthStep = 0.1
                ProjectState.GeneralParams.DepthStep = 0.1

            End If

            ' A width range that gives no columns shows a message and sets changed, so later
            ' view-mode changes do not draw the grid.
            If CShort((ProjectState.GeneralParams.WidthMax - ProjectState.GeneralParams.WidthMin) / ProjectState.GeneralParams.WidthStep + 1) <= 0 Then
                MessageBox.Show(HelpModule.LookupTranslation(658, ""), StringTable.erp(22568), MessageBoxButtons.OK, MessageBoxIcon.Information)
                changed = True
                Exit Sub
            End If


            ' The same check for the depth range; it uses the DepthMax value from before
            ' View_report caps it.
            If CShort((ProjectState.GeneralParams.DepthMax - ProjectState.GeneralParams.DepthMin) / ProjectState.GeneralParams.DepthStep + 1) <= 0 Then
                MessageBox.Show(HelpModule.LookupTranslation(659, ""), StringTable.erp(22568), MessageBoxButtons.OK, MessageBoxIcon.Information)
                changed = True
                Exit Sub
            End If

            Piano = 0
            ' The starting step value is ScaleStart in internal units, matching the first
            ' StepCombo entry once it is converted back.
            Comboli1 = ProjectState.Limits.ScaleStart


            Application.DoEvents()
            ' Selecting the first view can raise the view-mode handler, which draws the table.
            ' ActivateT is held False while the step text is set so that this selection does not
            ' redraw the grid a second time.
            ViewModeCombo.Text = ViewModeCombo.Items(0)
            ActivateT = False
            StepCombo.Text = StepCombo.Items(0)
            ActivateT = True
            ' The window is shown without a border or caption buttons; it can still be closed from
            ' the grid's context menu.
            Me.ControlBox = False
            Me.MinimizeBox = False
            Me.MaximizeBox = False
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None

        End If

    End Sub

    Public Sub mnu_copy(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Copies the grid through GridHelpers in Copy mode.
        GridHelpers.Flex_Copia_Incolla_Seleziona(ReportGrid, GridHelpers.EditAction.Copy, False)

    End Sub

    Private Sub OKButton_Click()
        Me.Close()
    End Sub

End Class
