' Prepares the combination dialog when it opens. It loads the logo, translates captions and
' adjusts the layout to the foundation typology and the standard name. It fills the
' resistance-factor combos and input boxes, then writes the header rows of four FlexGrid grids
' using the user's unit set. After the headers it calls LoadAzioniResistenze and, in qDesigning
' mode, the two limit-load loaders, then syncs the drainage and calculation-method menu checks
' from the project. PushOk_Click stores the chosen method index in ProjectState.ModeCode and saves
' through SaveAzioniResistenze, restoring ModeCode if saving throws; the drainage handlers write
' DrainageType and refresh the ToolsDropDown caption through OpzioniAnalisiText.
Imports C1.Win.FlexGrid

Partial Friend Class CombinationForm
    Inherits System.Windows.Forms.Form

#Region " Internal Declarations, Classes, and Enums "

    ''' <summary>
    ''' Steps run top to bottom, and order matters: the caption assignments after
    ''' Translate_TranslateForm replace whatever that call set for those same controls, and ModeCode
    ''' is read by the method combo before it is normalized further down.
    ''' </summary>
    Private Sub FRM_COMBINAZIONI_Load(ByVal a As Object, ByVal b As EventArgs) Handles MyBase.Load
        WindowCommands.SyncWindowIcon(Me)
        Try
            ' A missing manifest resource returns Nothing and leaves the picture box untouched,
            ' and the empty Catch swallows any failure, such as unreadable image data, so the form
            ' still loads without a logo.
            Using sr As IO.Stream = Me.GetType().Assembly.GetManifestResourceStream(StringTable.erp(42522))
                If sr IsNot Nothing Then
                    Using img As System.Drawing.Image = System.Drawing.Image.FromStream(sr)
                        ' The image is copied into a new Bitmap because an image made by
                        ' Image.FromStream needs its stream kept open; the copy lets both Using
                        ' blocks dispose the stream and the source image safely.
                        LogoPictureBox.Image = New System.Drawing.Bitmap(img)
                    End Using
                    LogoPictureBox.SizeMode = PictureBoxSizeMode.Zoom
                    LogoPictureBox.Anchor = AnchorStyles.Left Or AnchorStyles.Top
                    LogoPictureBox.Location = New Point(250, 3)
                    ' The 100-pixel logo height fits inside the 110-pixel first layout row set
                    ' below for typologies other than 5.
                    LogoPictureBox.Size = New Size(240, 100)
                End If
            End Using
        Catch
        End Try

        HelpModule.Translate_TranslateForm(Me)

        ' With FoundationTypology = 5 the logo row collapses to zero height and SecondGrid columns 4 to 8 are
        ' hidden. Any other value restores both.
        If FoundationAnalysis.Project.FoundationTypology = 5 Then
            LayoutPanel.RowStyles.Item(0).Height = 0.0
            For i = 4 To 8
                SecondGrid.Cols(i).Visible = False
            Next
        Else
            LayoutPanel.RowStyles.Item(0).Height = 110.0
            For i = 4 To 8
                SecondGrid.Cols(i).Visible = True
            Next
        End If

        SecondToolButton.Text =
            HelpModule.LookupTranslation(951, "")

        ' The form width is fixed at 994 pixels whatever size the designer gave it.
        Width = 994

        ' A null StandardName is given a default first, because calling Contains on Nothing would
        ' throw.
        If ProjectState.Factors.StandardName Is Nothing Then ProjectState.Factors.StandardName = StringTable.erp(42824)
        ' When the standard name contains this marker, the dialog switches to a fixed-list mode:
        ' the model dropdown is hidden, the title shows the standard name itself, and both
        ' resistance combos accept only listed items.
        If ProjectState.Factors.StandardName.Contains(StringTable.erp(42864)) Then
            ModelDropDown.Visible = False
            TitleLabel.Text = ProjectState.Factors.StandardName
            ResistanceFactorCombo.DropDownStyle = ComboBoxStyle.DropDownList
            ResistanceFactorSlidingCombo.DropDownStyle = ComboBoxStyle.DropDownList

            ' Both combos are emptied before filling, so they hold only the entries added from
            ' ResistanceTable in the loop below.
            ResistanceFactorCombo.Items.Clear()
            ResistanceFactorSlidingCombo.Items.Clear()
            ResistanceFactorSlidingCombo.DisplayMember = StringTable.erp(42782)
            ResistanceFactorCombo.DisplayMember = StringTable.erp(42782)

            ' A single pass routes each table entry by its Standard value; the combos receive new
            ' ResistanceEntry objects built from the entry's Name, Factor and Standard.
            For Each entry As ResistanceTables.ResistanceEntry In ResistanceTables.ResistanceTable
                If entry.Standard = StringTable.erp(42806) Then
                    ResistanceFactorCombo.Items.Add(New ResistanceTables.ResistanceEntry(entry.Name, entry.Factor, entry.Standard))
                    ' If several entries carry the default factor, each match reassigns
                    ' SelectedItem, so the last one reached stays selected.
                    If entry.Factor = ResistanceTables.DefaultResistance Then ResistanceFactorCombo.SelectedItem = entry
                End If

                If entry.Standard = StringTable.erp(42810) Then
                    ResistanceFactorSlidingCombo.Items.Add(New ResistanceTables.ResistanceEntry(entry.Name, entry.Factor, entry.Standard))
                    If entry.Factor = ResistanceTables.MaxResistance Then ResistanceFactorSlidingCombo.SelectedItem = entry
                End If

                If entry.Standard = StringTable.erp(42814) Then
                    FourthInputTextBox.Text = CStr(entry.Factor)
                End If

            Next

            ' DetailGrid is taken out of the layout and ResultPanel is placed at column 1, row 4,
            ' the cell the results take in this mode; DetailGrid's headers are still written
            ' further down.
            LayoutPanel.Controls.Remove(DetailGrid)

            LayoutPanel.Controls.Add(ResultPanel, 1, 4)

        Else
            ModelDropDown.Visible = True
            ' In the other branch ResultPanel keeps its designer position but is hidden.
            ResultPanel.Visible = False
            TitleLabel.Text = HelpModule.LookupTranslation(926, "")
        End If

        ' These three boxes are filled after the branch in both modes, from the ResistanceTables
        ' defaults.
        InputTextBox.Text = CStr(ResistanceTables.DefaultResistance)

        ThirdInputTextBox.Text = CStr(ResistanceTables.MaxResistance)

        FourthInputTextBox.Text = CStr(ResistanceTables.MinResistance)

        StatusLabel2.Visible = False

        ModelDropDown.Text = HelpModule.LookupTranslation(1140, StringTable.erp(42786))
        ' Each menu item keeps its translation key in Tag; Val reads the leading number from that
        ' text and passes it to LookupTranslation.
        ToolsDropDown.Text = HelpModule.LookupTranslation(Val(ToolsDropDown.Tag), "")
        DrainedConditionItem.Text = HelpModule.LookupTranslation(Val(DrainedConditionItem.Tag), "")
        UndrainedConditionItem.Text = HelpModule.LookupTranslation(Val(UndrainedConditionItem.Tag), "")
        WeightedMeanItem.Text = HelpModule.LookupTranslation(Val(WeightedMeanItem.Tag), "")
        ClassicMethodItem.Text = HelpModule.LookupTranslation(Val(ClassicMethodItem.Tag), "")

        CreateContextmenu()

        LayoutPanel.Dock = DockStyle.Fill
        SecondPanel.Dock = DockStyle.Fill
        ThirdPanel.Dock = DockStyle.Fill
        ' A negative ModeCode is raised to 0 so the index check below can still select the first
        ' method.
        If ProjectState.ModeCode < 0 Then ProjectState.ModeCode = 0

        With MethodComboBox
            .Items.Clear()
            .Items.Add(HelpModule.LookupTranslation(453, StringTable.erp(42792)))
            .Items.Add(HelpModule.LookupTranslation(947, StringTable.erp(42970)))

            ' Two items were just added, so only indices 0 and 1 select anything; a larger
            ' ModeCode leaves the combo without a selection.
            If ProjectState.ModeCode >= 0 And ProjectState.ModeCode < MethodComboBox.Items.Count Then
                MethodComboBox.SelectedIndex = ProjectState.ModeCode
            End If

        End With

        SecondSeparator = StringTable.erp(42952)
        FirstSeparator = StringTable.erp(42958)

        ThirdSeparator = StringTable.erp(43002)
        BoxedCode = 26367
        HeaderColor = System.Drawing.Color.FromArgb(51, 51, 153)
        AccentColor = System.Drawing.Color.Fuchsia


        ' ModeCode is normalized after the combo took its index, and since negatives became 0
        ' above, it ends as 1 or 2. Example: 0 selects index 0, then becomes 1; 1 selects index 1
        ' and stays 1; 2 selects nothing and stays 2.
        If ProjectState.ModeCode = 0 Or ProjectState.ModeCode > 2 Then ProjectState.ModeCode = 1

        TitleText = HelpModule.LookupTranslation(1029, StringTable.erp(42939))
        CaptionText = HelpModule.LookupTranslation(1030, StringTable.erp(44769))
        FooterText = HelpModule.LookupTranslation(1031, StringTable.erp(44709))

        MainTabControl.SelectedIndex = 0

        ' Each grid gets Flex_HeaderGriglia before its row 0 captions are written, and a row-0
        ' height is then set to fit the multi-line captions.
        GridHelpers.Flex_HeaderGriglia(SecondGrid, TextAlignEnum.CenterCenter, 80)

        SecondGrid.Rows(0).Height = 70
        ' Cells are addressed as (row, column); row 0 is the header row in all four grids.
        SecondGrid(0, 1) = StringTable.erp(45055)

        SecondGrid(0, 2) =
            HelpModule.LookupTranslation(944, StringTable.erp(43634))

        ' Unit text comes from UnitConversions indexed by UserUnit and is wrapped by Parentesi, so
        ' headers show the unit system active when the form loaded.
        SecondGrid(0, 3) =
            HelpModule.LookupTranslation(762, StringTable.erp(43747)) & Environment.NewLine &
            ProjectState.Parentesi(ProjectState.UnitConversions(ProjectState.UserUnit).PressureUnit)

        SecondGrid(0, 4) = StringTable.erp(43649) & Environment.NewLine &
                    ProjectState.Parentesi(ProjectState.UnitConversions(ProjectState.UserUnit).ForceUnit)

        ' Columns 5 and 6 join the force unit and the length unit with a separator string inside
        ' one Parentesi call.
        SecondGrid(0, 5) = StringTable.erp(43843) & Environment.NewLine &
                    ProjectState.Parentesi(ProjectState.UnitConversions(ProjectState.UserUnit).ForceUnit & StringTable.erp(43840) & ProjectState.UnitConversions(ProjectState.UserUnit).LengthUnit)

        SecondGrid(0, 6) = StringTable.erp(43850) & Environment.NewLine &
                    ProjectState.Parentesi(ProjectState.UnitConversions(ProjectState.UserUnit).ForceUnit & StringTable.erp(43840) & ProjectState.UnitConversions(ProjectState.UserUnit).LengthUnit)

        SecondGrid(0, 7) = StringTable.erp(43855) & Environment.NewLine &
                    ProjectState.Parentesi(ProjectState.UnitConversions(ProjectState.UserUnit).ForceUnit)

        SecondGrid(0, 8) = StringTable.erp(43852) & Environment.NewLine &
                    ProjectState.Parentesi(ProjectState.UnitConversions(ProjectState.UserUnit).ForceUnit)

        SecondGrid(0, 9) =
            HelpModule.LookupTranslation(924, StringTable.erp(43889))

        ' The map is cleared so it holds only keys 0 and 1 when it is attached.
        ColumnDataMap.Clear()

        ColumnDataMap.Add(0,
                HelpModule.LookupTranslation(918, StringTable.erp(43892)))

        ColumnDataMap.Add(1,
                HelpModule.LookupTranslation(919, StringTable.erp(43875)))


        ' As the column's DataMap, it makes FlexGrid show the translated text for stored values 0
        ' and 1 instead of the raw numbers.
        SecondGrid.Cols(9).DataMap = ColumnDataMap


        ' dt is used only in the unit part of the DetailGrid column 2 header; it is chosen by
        ' SeismicAnalysisType and stays empty for values outside 0 to 5.
        Dim dt As String = ""
        ' For FoundationTypology values outside 0 to 5, dt stays empty and the column 2 header gets an empty
        ' parenthesis.
        Select Case FoundationAnalysis.State.SeismicAnalysisType
            Case 0
                dt =
                    HelpModule.LookupTranslation(1028, StringTable.erp(43882))

            Case 1
                dt = StringTable.erp(43794)

            Case 2
                dt = StringTable.erp(43787)

            Case 3
                dt = StringTable.erp(43810)

            Case 4
                dt = StringTable.erp(43995)

            Case 5
                dt = StringTable.erp(43970)

        End Select

        GridHelpers.Flex_HeaderGriglia(DetailGrid, TextAlignEnum.CenterCenter, 80)

        DetailGrid.Rows(0).Height = 50

        DetailGrid(0, 1) = StringTable.erp(45055)

        DetailGrid(0, 2) = HelpModule.LookupTranslation(950, StringTable.erp(43977)) _
                    & Environment.NewLine &
                    ProjectState.Parentesi(dt)

        DetailGrid(0, 3) =
            HelpModule.LookupTranslation(866, StringTable.erp(44030))

        DetailGrid(0, 4) =
            HelpModule.LookupTranslation(867, StringTable.erp(43918))

        DetailGrid(0, 5) =
            HelpModule.LookupTranslation(868, StringTable.erp(43060)).Trim

        DetailGrid(0, 6) =
            HelpModule.LookupTranslation(920, StringTable.erp(43387))

        DetailGrid(0, 7) =
            HelpModule.LookupTranslation(921, StringTable.erp(43295)) & Environment.NewLine

        DetailGrid(0, 8) =
            HelpModule.LookupTranslation(922, StringTable.erp(43322))

        DetailGrid(0, 9) =
            HelpModule.LookupTranslation(923, StringTable.erp(43458))

        GridHelpers.Flex_HeaderGriglia(QlimOutGrid, TextAlignEnum.CenterCenter, 80)

        QlimOutGrid.Rows(0).Height = 50

        QlimOutGrid(0, 1) =
            HelpModule.LookupTranslation(944, StringTable.erp(43634))

        QlimOutGrid(0, 2) =
            HelpModule.LookupTranslation(945, StringTable.erp(43498))

        QlimOutGrid(0, 3) =
            HelpModule.LookupTranslation(453, StringTable.erp(42792)) & Environment.NewLine & StringTable.erp(43452) & Environment.NewLine &
            ProjectState.Parentesi(ProjectState.UnitConversions(ProjectState.UserUnit).PressureUnit)

        QlimOutGrid(0, 4) =
            HelpModule.LookupTranslation(955, StringTable.erp(43429)) & Environment.NewLine & StringTable.erp(54903) & Environment.NewLine &
            ProjectState.Parentesi(ProjectState.UnitConversions(ProjectState.UserUnit).PressureUnit)

        QlimOutGrid(0, 5) =
            HelpModule.LookupTranslation(635, StringTable.erp(54906)) & Environment.NewLine & StringTable.erp(54881) & Environment.NewLine &
            ProjectState.Parentesi(ProjectState.UnitConversions(ProjectState.UserUnit).PressureUnit)

        QlimOutGrid(0, 6) =
            HelpModule.LookupTranslation(947, StringTable.erp(42970)) & Environment.NewLine & StringTable.erp(54893)

        QlimOutGrid(0, 7) =
            HelpModule.LookupTranslation(948, StringTable.erp(54558)) & Environment.NewLine & StringTable.erp(54566)

        QlimOutGrid(0, 8) =
            HelpModule.LookupTranslation(953, StringTable.erp(54574))

        QlimOutGrid(0, 9) =
            HelpModule.LookupTranslation(949, StringTable.erp(54745)) & Environment.NewLine &
            ProjectState.Parentesi(ProjectState.UnitConversions(ProjectState.UserUnit).Label4)


        GridHelpers.Flex_HeaderGriglia(MainGrid, TextAlignEnum.CenterCenter, 80)

        MainGrid.Rows(0).Height = 50

        MainGrid(0, 1) =
            HelpModule.LookupTranslation(944, StringTable.erp(43634))

        MainGrid(0, 2) =
            HelpModule.LookupTranslation(776, StringTable.erp(54757)) & Environment.NewLine &
            ProjectState.Parentesi(ProjectState.UnitConversions(ProjectState.UserUnit).PressureUnit)

        MainGrid(0, 3) =
            HelpModule.LookupTranslation(778, StringTable.erp(54711)) & Environment.NewLine &
            ProjectState.Parentesi(StringTable.erp(53499))

        MainGrid(0, 4) =
            HelpModule.LookupTranslation(777, StringTable.erp(53393)) & Environment.NewLine &
            ProjectState.Parentesi(StringTable.erp(53385))

        MainGrid(0, 5) =
            HelpModule.LookupTranslation(955, StringTable.erp(43429)) & Environment.NewLine & StringTable.erp(54903) & Environment.NewLine &
            ProjectState.Parentesi(ProjectState.UnitConversions(ProjectState.UserUnit).ForceUnit)

        MainGrid(0, 6) =
            HelpModule.LookupTranslation(789, StringTable.erp(53428)) & Environment.NewLine & StringTable.erp(54881) & Environment.NewLine &
            ProjectState.Parentesi(ProjectState.UnitConversions(ProjectState.UserUnit).ForceUnit)

        MainGrid(0, 7) =
            HelpModule.LookupTranslation(947, StringTable.erp(42970)) & Environment.NewLine & StringTable.erp(56336)

        MainGrid(0, 8) =
            HelpModule.LookupTranslation(948, StringTable.erp(54558)) & Environment.NewLine & StringTable.erp(54566)


        ' Data loading starts only after every grid header exists; the two limit-load loaders run
        ' only in qDesigning mode.
        LoadAzioniResistenze()

        If Mode = CalculationMode.qDesigning Then

            LoadCaricoLimiteVerticale()
            LoadCaricoLimiteOrizontale()

        End If

        ' Only values 1 and 2 update the checks. Any other DrainageType keeps the designer's check states.
        If FoundationAnalysis.Project.DrainageType = 1 Then
            DrainedConditionItem.CheckState = CheckState.Checked
            UndrainedConditionItem.CheckState = CheckState.Unchecked
        ElseIf FoundationAnalysis.Project.DrainageType = 2 Then
            DrainedConditionItem.CheckState = CheckState.Unchecked
            UndrainedConditionItem.CheckState = CheckState.Checked
        End If

        ' Called after the drainage checks are synced, so the ToolsDropDown caption set earlier
        ' from its Tag is rebuilt with the drainage suffix.
        OpzioniAnalisiText()

        ' CalcMethod 1 checks the weighted-mean item and 0 the classic item; any other value keeps
        ' the designer's check states.
        If FoundationAnalysis.Project.CalcMethod = 1 Then
            WeightedMeanItem.CheckState = CheckState.Checked
            ClassicMethodItem.Checked = False
        ElseIf FoundationAnalysis.Project.CalcMethod = 0 Then
            WeightedMeanItem.CheckState = CheckState.Unchecked
            ClassicMethodItem.Checked = True
        End If

        Try
            ' With Layers' upper bound at 0, meaning a single element, combinations are generated
            ' at once; any exception, including one from a Nothing Layers array, is swallowed so
            ' loading completes.
            If ProjectState.Layers.GetUpperBound(0) = 0 Then
                CmdGeneraCombinazione_Click(New Object(), New EventArgs())
            End If
        Catch ex As Exception
        End Try

        ' In fnNoVerifica mode the verification tools and buttons are hidden and layout rows 3 to
        ' 6 are switched to absolute size with zero height, so they take no space.
        If Mode = CalculationMode.fnNoVerifica Then
            ToolsDropDown.Visible = False
            MethodComboBox.Visible = False
            ToolStripInfoLabel.Visible = False
            SecondToolButton.Visible = False
            CalculateButton.Visible = False
            ExtraButton.Visible = False

            Dim f As Integer

            For f = 3 To 6
                LayoutPanel.RowStyles(f).SizeType = SizeType.Absolute
                LayoutPanel.RowStyles.Item(f).Height = 0.0
            Next

        End If

    End Sub

    Private Sub TsBtnGeneraCombinazione_Click(ByVal a As Object, ByVal b As EventArgs)
        ' Passes the same sender and arguments through unchanged.
        CmdGeneraCombinazione_Click(a, b)
    End Sub

    Private Sub PushOk_Click(ByVal a As Object, ByVal b As EventArgs) Handles OkButton.Click

        ' The old code is kept before ModeCode is overwritten so the Catch can put it back.
        Dim previousMode As Integer = ProjectState.ModeCode
        Try
            ' With no method selected, SelectedIndex is -1 and that is the value stored.
            ProjectState.ModeCode = CShort(MethodComboBox.SelectedIndex)
            SaveAzioniResistenze()
            ' Close is reached only if saving succeeded. On any exception the error is shown, the
            ' method code is restored and the dialog stays open.
            Me.Close()
        Catch ex As Exception
            ProjectState.ModeCode = CShort(previousMode)
            MessageBox.Show(ex.Message)
        End Try

    End Sub


    Private Sub CondizioneDrenata_Click(ByVal a As Object, ByVal b As EventArgs) Handles DrainedConditionItem.Click
        ' DrainageType is set before OpzioniAnalisiText because that method reads it to choose the
        ' caption suffix.
        FoundationAnalysis.Project.DrainageType = 1
        DrainedConditionItem.CheckState = CheckState.Checked
        UndrainedConditionItem.CheckState = CheckState.Unchecked
        OpzioniAnalisiText()
    End Sub

    ''' <summary>
    ''' This mirrors CondizioneDrenata_Click with DrainageType = 2.
    ''' </summary>
    Private Sub CondizioneNonDrenataToolStripMenuItem_Click(ByVal a As Object, ByVal b As EventArgs) Handles UndrainedConditionItem.Click
        FoundationAnalysis.Project.DrainageType = 2
        UndrainedConditionItem.CheckState = CheckState.Checked
        DrainedConditionItem.CheckState = CheckState.Unchecked
        OpzioniAnalisiText()
    End Sub

    ''' <summary>
    ''' Rebuilds the ToolsDropDown caption from the current DrainageType. Values other than 1 or 2 add no
    ''' suffix.
    ''' </summary>
    Public Sub OpzioniAnalisiText()

        Dim s As String = ""

        If FoundationAnalysis.Project.DrainageType = 1 Then
            s = StringTable.erp(55902)
        ElseIf FoundationAnalysis.Project.DrainageType = 2 Then
            s = StringTable.erp(55933)
        End If
        ' The caption is translation key 485 followed by the suffix; for example, DrainageType 2
        ' appends StringTable.erp(55933), while DrainageType 0 leaves only the translated text.
        ToolsDropDown.Text = HelpModule.LookupTranslation(485, "") & s

    End Sub

#End Region

End Class
