Partial Class CombinationForm
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CombinationForm))
        Me.OkButton = New System.Windows.Forms.Button()
        Me.HelpButton = New System.Windows.Forms.Button()
        Me.CalculateButton = New System.Windows.Forms.Button()
        Me.ExtraButton = New System.Windows.Forms.Button()
        Me.QlimOutGrid = New C1.Win.FlexGrid.C1FlexGrid()
        Me.MainGrid = New C1.Win.FlexGrid.C1FlexGrid()
        Me.SecondGrid = New C1.Win.FlexGrid.C1FlexGrid()
        Me.DetailGrid = New C1.Win.FlexGrid.C1FlexGrid()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.SubtitleLabel = New System.Windows.Forms.Label()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.MainTabControl = New System.Windows.Forms.TabControl()
        Me.FirstTabPage = New System.Windows.Forms.TabPage()
        Me.SecondTabPage = New System.Windows.Forms.TabPage()
        Me.LogoBox = New System.Windows.Forms.PictureBox()
        Me.HeaderLabel = New System.Windows.Forms.Label()
        Me.FooterLabel = New System.Windows.Forms.Label()
        Me.ToolsDropDown = New System.Windows.Forms.ToolStripDropDownButton()
        Me.DrainedConditionItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UndrainedConditionItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WeightedMeanItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClassicMethodItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MethodComboBox = New System.Windows.Forms.ToolStripComboBox()
        Me.SecondToolButton = New System.Windows.Forms.ToolStripButton()
        Me.MainToolStrip = New System.Windows.Forms.ToolStrip()
        Me.ModelDropDown = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ModelItemOne = New System.Windows.Forms.ToolStripMenuItem()
        Me.DesignCase1Item = New System.Windows.Forms.ToolStripMenuItem()
        Me.DesignCase2Item = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModelItemTwo = New System.Windows.Forms.ToolStripMenuItem()
        Me.DesignCase3Item = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModelItemThree = New System.Windows.Forms.ToolStripMenuItem()
        Me.DesignCase4Item = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModelItemFour = New System.Windows.Forms.ToolStripMenuItem()
        Me.Ntc2018Item = New System.Windows.Forms.ToolStripMenuItem()
        Me.SismaItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SldItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SleItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripInfoLabel = New System.Windows.Forms.ToolStripLabel()
        Me.LayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.FirstPanel = New System.Windows.Forms.Panel()
        Me.StatusLabel2 = New System.Windows.Forms.Label()
        Me.ThirdPanel = New System.Windows.Forms.Panel()
        Me.SecondPanel = New System.Windows.Forms.Panel()
        Me.LogoPictureBox = New System.Windows.Forms.PictureBox()
        Me.ResultPanel = New System.Windows.Forms.Panel()
        Me.SecondOptionGroup = New System.Windows.Forms.GroupBox()
        Me.FourthInputLabel = New System.Windows.Forms.Label()
        Me.FourthInputTextBox = New System.Windows.Forms.TextBox()
        Me.FifthInputLabel = New System.Windows.Forms.Label()
        Me.InputGroup = New System.Windows.Forms.GroupBox()
        Me.FirstInputLabel = New System.Windows.Forms.Label()
        Me.SecondInputLabel = New System.Windows.Forms.Label()
        Me.ThirdInputTextBox = New System.Windows.Forms.TextBox()
        Me.ResistanceFactorSlidingCombo = New System.Windows.Forms.ComboBox()
        Me.FirstOptionGroup = New System.Windows.Forms.GroupBox()
        Me.UnitLabel = New System.Windows.Forms.Label()
        Me.ResultLabel = New System.Windows.Forms.Label()
        Me.InputTextBox = New System.Windows.Forms.TextBox()
        Me.ResistanceFactorCombo = New System.Windows.Forms.ComboBox()
        Me.ThemeController = New C1.Win.Themes.C1ThemeController()
        CType(Me.QlimOutGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MainGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SecondGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DetailGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainTabControl.SuspendLayout()
        Me.FirstTabPage.SuspendLayout()
        Me.SecondTabPage.SuspendLayout()
        CType(Me.LogoBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainToolStrip.SuspendLayout()
        Me.LayoutPanel.SuspendLayout()
        Me.FirstPanel.SuspendLayout()
        Me.ThirdPanel.SuspendLayout()
        Me.SecondPanel.SuspendLayout()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ResultPanel.SuspendLayout()
        Me.SecondOptionGroup.SuspendLayout()
        Me.InputGroup.SuspendLayout()
        Me.FirstOptionGroup.SuspendLayout()
        CType(Me.ThemeController, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OkButton
        '
        Me.OkButton.AllowDrop = True
        Me.OkButton.BackColor = System.Drawing.SystemColors.Control
        Me.OkButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.OkButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OkButton.Location = New System.Drawing.Point(820, 8)
        Me.OkButton.Name = "OkButton"
        Me.OkButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OkButton.Size = New System.Drawing.Size(61, 24)
        Me.OkButton.TabIndex = 13
        Me.OkButton.Text = "Manual"
        Me.OkButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.OkButton.UseVisualStyleBackColor = False
        '
        'HelpButton
        '
        Me.HelpButton.AllowDrop = True
        Me.HelpButton.BackColor = System.Drawing.SystemColors.Control
        Me.HelpButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.HelpButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.HelpButton.Location = New System.Drawing.Point(887, 8)
        Me.HelpButton.Name = "HelpButton"
        Me.HelpButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HelpButton.Size = New System.Drawing.Size(40, 24)
        Me.HelpButton.TabIndex = 14
        Me.HelpButton.Text = "Calc."
        Me.HelpButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.HelpButton.UseVisualStyleBackColor = False
        '
        'CalculateButton
        '
        Me.CalculateButton.AllowDrop = True
        Me.CalculateButton.BackColor = System.Drawing.SystemColors.Control
        Me.CalculateButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CalculateButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CalculateButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CalculateButton.Location = New System.Drawing.Point(662, 8)
        Me.CalculateButton.Name = "CalculateButton"
        Me.CalculateButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CalculateButton.Size = New System.Drawing.Size(152, 24)
        Me.CalculateButton.TabIndex = 15
        Me.CalculateButton.Tag = "cmdCombinationAuto"
        Me.CalculateButton.Text = "Combination Case cohesive"
        Me.CalculateButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CalculateButton.UseVisualStyleBackColor = False
        '
        'ExtraButton
        '
        Me.ExtraButton.AllowDrop = True
        Me.ExtraButton.BackColor = System.Drawing.SystemColors.Control
        Me.ExtraButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ExtraButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ExtraButton.Location = New System.Drawing.Point(514, 8)
        Me.ExtraButton.Name = "ExtraButton"
        Me.ExtraButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ExtraButton.Size = New System.Drawing.Size(142, 24)
        Me.ExtraButton.TabIndex = 24
        Me.ExtraButton.Tag = "cmdReset"
        Me.ExtraButton.Text = "Reset"
        Me.ExtraButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ExtraButton.UseVisualStyleBackColor = False
        '
        'QlimOutGrid
        '
        Me.QlimOutGrid.AllowSorting = C1.Win.FlexGrid.AllowSortingEnum.None
        Me.QlimOutGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.QlimOutGrid.AutoResize = True
        Me.QlimOutGrid.BackColor = System.Drawing.Color.White
        Me.QlimOutGrid.BorderStyle = C1.Win.FlexGrid.Util.BaseControls.BorderStyleEnum.Light3D
        Me.QlimOutGrid.ColumnInfo = "20,0,0,0,0,0,Columns:"
        Me.QlimOutGrid.ExtendLastCol = True
        Me.QlimOutGrid.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.QlimOutGrid.Location = New System.Drawing.Point(6, 6)
        Me.QlimOutGrid.Name = "QlimOutGrid"
        Me.QlimOutGrid.Rows.Count = 3000
        Me.QlimOutGrid.Rows.DefaultSize = 19
        Me.QlimOutGrid.Size = New System.Drawing.Size(938, 107)
        Me.QlimOutGrid.StyleInfo = resources.GetString("QlimOutGrid.StyleInfo")
        Me.QlimOutGrid.TabIndex = 10
        Me.ThemeController.SetTheme(Me.QlimOutGrid, "(default)")
        Me.QlimOutGrid.Tree.LineColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        '
        'MainGrid
        '
        Me.MainGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MainGrid.BackColor = System.Drawing.Color.White
        Me.MainGrid.BorderStyle = C1.Win.FlexGrid.Util.BaseControls.BorderStyleEnum.Light3D
        Me.MainGrid.ColumnInfo = "20,0,0,0,0,0,Columns:"
        Me.MainGrid.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.MainGrid.Location = New System.Drawing.Point(8, 3)
        Me.MainGrid.Name = "MainGrid"
        Me.MainGrid.Rows.Count = 2000
        Me.MainGrid.Rows.DefaultSize = 19
        Me.MainGrid.Size = New System.Drawing.Size(936, 118)
        Me.MainGrid.StyleInfo = resources.GetString("MainGrid.StyleInfo")
        Me.MainGrid.TabIndex = 11
        Me.ThemeController.SetTheme(Me.MainGrid, "(default)")
        Me.MainGrid.Tree.LineColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        '
        'SecondGrid
        '
        Me.SecondGrid.AllowSorting = C1.Win.FlexGrid.AllowSortingEnum.None
        Me.SecondGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SecondGrid.AutoResize = True
        Me.SecondGrid.BackColor = System.Drawing.Color.White
        Me.SecondGrid.BorderStyle = C1.Win.FlexGrid.Util.BaseControls.BorderStyleEnum.Light3D
        Me.SecondGrid.ColumnInfo = "20,0,0,0,0,0,Columns:"
        Me.SecondGrid.EmptyAsNull = True
        Me.SecondGrid.ExtendLastCol = True
        Me.SecondGrid.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.SecondGrid.Location = New System.Drawing.Point(11, 133)
        Me.SecondGrid.Name = "SecondGrid"
        Me.SecondGrid.Rows.Count = 500
        Me.SecondGrid.Rows.DefaultSize = 19
        Me.SecondGrid.Size = New System.Drawing.Size(950, 155)
        Me.SecondGrid.StyleInfo = resources.GetString("SecondGrid.StyleInfo")
        Me.SecondGrid.TabIndex = 1
        Me.ThemeController.SetTheme(Me.SecondGrid, "(default)")
        Me.SecondGrid.Tree.LineColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        '
        'DetailGrid
        '
        Me.DetailGrid.AllowSorting = C1.Win.FlexGrid.AllowSortingEnum.None
        Me.DetailGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DetailGrid.AutoResize = True
        Me.DetailGrid.BackColor = System.Drawing.Color.White
        Me.DetailGrid.BorderStyle = C1.Win.FlexGrid.Util.BaseControls.BorderStyleEnum.Light3D
        Me.DetailGrid.ColumnInfo = "20,0,0,0,0,0,Columns:"
        Me.DetailGrid.ExtendLastCol = True
        Me.DetailGrid.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.DetailGrid.Location = New System.Drawing.Point(11, 314)
        Me.DetailGrid.Name = "DetailGrid"
        Me.DetailGrid.Rows.Count = 500
        Me.DetailGrid.Rows.DefaultSize = 19
        Me.DetailGrid.Size = New System.Drawing.Size(950, 155)
        Me.DetailGrid.StyleInfo = resources.GetString("DetailGrid.StyleInfo")
        Me.DetailGrid.TabIndex = 7
        Me.ThemeController.SetTheme(Me.DetailGrid, "(default)")
        Me.DetailGrid.Tree.LineColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        '
        'TitleLabel
        '
        Me.TitleLabel.AllowDrop = True
        Me.TitleLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TitleLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(156, Byte), Integer), CType(CType(189, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.LayoutPanel.SetColumnSpan(Me.TitleLabel, 2)
        Me.TitleLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleLabel.ForeColor = System.Drawing.Color.White
        Me.TitleLabel.Location = New System.Drawing.Point(3, 291)
        Me.TitleLabel.Name = "TitleLabel"
        Me.TitleLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TitleLabel.Size = New System.Drawing.Size(958, 17)
        Me.TitleLabel.TabIndex = 8
        Me.TitleLabel.Tag = "Rd"
        Me.TitleLabel.Text = "Determination of the cohesive reinforcement"
        '
        'SubtitleLabel
        '
        Me.SubtitleLabel.AllowDrop = True
        Me.SubtitleLabel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SubtitleLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(156, Byte), Integer), CType(CType(189, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.LayoutPanel.SetColumnSpan(Me.SubtitleLabel, 2)
        Me.SubtitleLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SubtitleLabel.ForeColor = System.Drawing.Color.White
        Me.SubtitleLabel.Location = New System.Drawing.Point(3, 472)
        Me.SubtitleLabel.Name = "SubtitleLabel"
        Me.SubtitleLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SubtitleLabel.Size = New System.Drawing.Size(958, 20)
        Me.SubtitleLabel.TabIndex = 6
        Me.SubtitleLabel.Tag = "W_"
        Me.SubtitleLabel.Text = "Verifications work"
        '
        'StatusLabel
        '
        Me.StatusLabel.AllowDrop = True
        Me.StatusLabel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StatusLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(156, Byte), Integer), CType(CType(189, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.LayoutPanel.SetColumnSpan(Me.StatusLabel, 2)
        Me.StatusLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusLabel.ForeColor = System.Drawing.Color.White
        Me.StatusLabel.Location = New System.Drawing.Point(3, 110)
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StatusLabel.Size = New System.Drawing.Size(958, 20)
        Me.StatusLabel.TabIndex = 0
        Me.StatusLabel.Tag = "SD"
        Me.StatusLabel.Text = "Determination of actions SLU"
        '
        'MainTabControl
        '
        Me.MainTabControl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LayoutPanel.SetColumnSpan(Me.MainTabControl, 2)
        Me.MainTabControl.Controls.Add(Me.FirstTabPage)
        Me.MainTabControl.Controls.Add(Me.SecondTabPage)
        Me.MainTabControl.Location = New System.Drawing.Point(3, 495)
        Me.MainTabControl.Name = "MainTabControl"
        Me.MainTabControl.SelectedIndex = 0
        Me.MainTabControl.Size = New System.Drawing.Size(958, 142)
        Me.MainTabControl.TabIndex = 34
        '
        'FirstTabPage
        '
        Me.FirstTabPage.Controls.Add(Me.QlimOutGrid)
        Me.FirstTabPage.Location = New System.Drawing.Point(4, 22)
        Me.FirstTabPage.Name = "FirstTabPage"
        Me.FirstTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.FirstTabPage.Size = New System.Drawing.Size(950, 116)
        Me.FirstTabPage.TabIndex = 0
        Me.FirstTabPage.Tag = "GCnHC_"
        Me.FirstTabPage.Text = "Geotechnical characteristics of the Cohesive"
        Me.FirstTabPage.UseVisualStyleBackColor = True
        '
        'SecondTabPage
        '
        Me.SecondTabPage.Controls.Add(Me.MainGrid)
        Me.SecondTabPage.Location = New System.Drawing.Point(4, 22)
        Me.SecondTabPage.Name = "SecondTabPage"
        Me.SecondTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.SecondTabPage.Size = New System.Drawing.Size(950, 116)
        Me.SecondTabPage.TabIndex = 1
        Me.SecondTabPage.Tag = "GCnR_"
        Me.SecondTabPage.Text = "Geotechnical characteristics of the reinforcement"
        Me.SecondTabPage.UseVisualStyleBackColor = True
        '
        'LogoBox
        '
        Me.LogoBox.AllowDrop = True
        Me.LogoBox.Location = New System.Drawing.Point(10, 3)
        Me.LogoBox.Name = "LogoBox"
        Me.LogoBox.Size = New System.Drawing.Size(168, 94)
        Me.LogoBox.TabIndex = 29
        Me.LogoBox.TabStop = False
        '
        'HeaderLabel
        '
        Me.HeaderLabel.AllowDrop = True
        Me.HeaderLabel.AutoSize = True
        Me.HeaderLabel.BackColor = System.Drawing.Color.Transparent
        Me.HeaderLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.HeaderLabel.Location = New System.Drawing.Point(22, 67)
        Me.HeaderLabel.Name = "HeaderLabel"
        Me.HeaderLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HeaderLabel.Size = New System.Drawing.Size(207, 13)
        Me.HeaderLabel.TabIndex = 28
        Me.HeaderLabel.Tag = "AppStz"
        Me.HeaderLabel.Text = "Module for bearing capacity verification"
        '
        'FooterLabel
        '
        Me.FooterLabel.AllowDrop = True
        Me.FooterLabel.AutoSize = True
        Me.FooterLabel.BackColor = System.Drawing.Color.Transparent
        Me.FooterLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FooterLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FooterLabel.Location = New System.Drawing.Point(22, 37)
        Me.FooterLabel.Name = "FooterLabel"
        Me.FooterLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FooterLabel.Size = New System.Drawing.Size(126, 14)
        Me.FooterLabel.TabIndex = 27
        Me.FooterLabel.Tag = "ACA"
        Me.FooterLabel.Text = "Reinforced soil structures"
        '
        'ToolsDropDown
        '
        Me.ToolsDropDown.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolsDropDown.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DrainedConditionItem, Me.UndrainedConditionItem, Me.WeightedMeanItem, Me.ClassicMethodItem})
        Me.ToolsDropDown.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolsDropDown.Image = CType(resources.GetObject("ToolsDropDown.Image"), System.Drawing.Image)
        Me.ToolsDropDown.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolsDropDown.Name = "ToolsDropDown"
        Me.ToolsDropDown.Size = New System.Drawing.Size(98, 22)
        Me.ToolsDropDown.Tag = "CAPacity"
        Me.ToolsDropDown.Text = "Combination Case"
        '
        'DrainedConditionItem
        '
        Me.DrainedConditionItem.Name = "DrainedConditionItem"
        Me.DrainedConditionItem.Size = New System.Drawing.Size(188, 22)
        Me.DrainedConditionItem.Tag = "APPRC_A"
        Me.DrainedConditionItem.Text = "Approach A1+M1"
        '
        'UndrainedConditionItem
        '
        Me.UndrainedConditionItem.Name = "UndrainedConditionItem"
        Me.UndrainedConditionItem.Size = New System.Drawing.Size(188, 22)
        Me.UndrainedConditionItem.Tag = "SLV"
        Me.UndrainedConditionItem.Text = "Approach A2+M2"
        '
        'WeightedMeanItem
        '
        Me.WeightedMeanItem.Name = "WeightedMeanItem"
        Me.WeightedMeanItem.Size = New System.Drawing.Size(188, 22)
        Me.WeightedMeanItem.Tag = "APPRC_A2aM2"
        Me.WeightedMeanItem.Text = "Approach A2+M2 Straight"
        '
        'ClassicMethodItem
        '
        Me.ClassicMethodItem.Name = "ClassicMethodItem"
        Me.ClassicMethodItem.Size = New System.Drawing.Size(188, 22)
        Me.ClassicMethodItem.Tag = "APPRC_NTC2018"
        Me.ClassicMethodItem.Text = "User Lev1 Lev2 Lev3"
        '
        'MethodComboBox
        '
        Me.MethodComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MethodComboBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MethodComboBox.Name = "MethodComboBox"
        Me.MethodComboBox.Size = New System.Drawing.Size(121, 25)
        Me.MethodComboBox.Tag = "T_APPRC"
        '
        'SecondToolButton
        '
        Me.SecondToolButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.SecondToolButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondToolButton.Image = CType(resources.GetObject("SecondToolButton.Image"), System.Drawing.Image)
        Me.SecondToolButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SecondToolButton.Name = "SecondToolButton"
        Me.SecondToolButton.Size = New System.Drawing.Size(85, 22)
        Me.SecondToolButton.Tag = "BTNTSET"
        Me.SecondToolButton.Text = "Reset Data"
        '
        'MainToolStrip
        '
        Me.MainToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ModelDropDown, Me.ToolsDropDown, Me.ToolStripInfoLabel, Me.MethodComboBox, Me.SecondToolButton})
        Me.MainToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.MainToolStrip.Name = "MainToolStrip"
        Me.MainToolStrip.Size = New System.Drawing.Size(1389, 25)
        Me.MainToolStrip.TabIndex = 35
        Me.MainToolStrip.Text = "MainToolStrip"
        '
        'ModelDropDown
        '
        Me.ModelDropDown.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ModelDropDown.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ModelItemOne, Me.DesignCase1Item, Me.DesignCase2Item, Me.ModelItemTwo, Me.DesignCase3Item, Me.ModelItemThree, Me.DesignCase4Item, Me.ModelItemFour, Me.Ntc2018Item, Me.SismaItem, Me.SldItem, Me.SleItem})
        Me.ModelDropDown.Image = CType(resources.GetObject("ModelDropDown.Image"), System.Drawing.Image)
        Me.ModelDropDown.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ModelDropDown.Name = "ModelDropDown"
        Me.ModelDropDown.Size = New System.Drawing.Size(75, 22)
        Me.ModelDropDown.Tag = "CHART"
        Me.ModelDropDown.Text = "Chart"
        '
        'ModelItemOne
        '
        Me.ModelItemOne.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ModelItemOne.Name = "ModelItemOne"
        Me.ModelItemOne.Size = New System.Drawing.Size(134, 22)
        Me.ModelItemOne.Text = "Resistance"
        '
        'DesignCase1Item
        '
        Me.DesignCase1Item.Name = "DesignCase1Item"
        Me.DesignCase1Item.Size = New System.Drawing.Size(134, 22)
        Me.DesignCase1Item.Text = "Excentricity Y"
        '
        'DesignCase2Item
        '
        Me.DesignCase2Item.Name = "DesignCase2Item"
        Me.DesignCase2Item.Size = New System.Drawing.Size(134, 22)
        Me.DesignCase2Item.Text = "Excentricity X"
        '
        'ModelItemTwo
        '
        Me.ModelItemTwo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ModelItemTwo.Name = "ModelItemTwo"
        Me.ModelItemTwo.Size = New System.Drawing.Size(134, 22)
        Me.ModelItemTwo.Text = "Results Howland"
        '
        'DesignCase3Item
        '
        Me.DesignCase3Item.Name = "DesignCase3Item"
        Me.DesignCase3Item.Size = New System.Drawing.Size(134, 22)
        Me.DesignCase3Item.Text = "Excentricity Y"
        '
        'ModelItemThree
        '
        Me.ModelItemThree.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ModelItemThree.Name = "ModelItemThree"
        Me.ModelItemThree.Size = New System.Drawing.Size(134, 22)
        Me.ModelItemThree.Text = "Excentricity X"
        '
        'DesignCase4Item
        '
        Me.DesignCase4Item.Name = "DesignCase4Item"
        Me.DesignCase4Item.Size = New System.Drawing.Size(134, 22)
        Me.DesignCase4Item.Text = "Bearing Capacity"
        '
        'ModelItemFour
        '
        Me.ModelItemFour.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ModelItemFour.Name = "ModelItemFour"
        Me.ModelItemFour.Size = New System.Drawing.Size(134, 22)
        Me.ModelItemFour.Text = "Tensions verified"
        '
        'Ntc2018Item
        '
        Me.Ntc2018Item.Name = "Ntc2018Item"
        Me.Ntc2018Item.Size = New System.Drawing.Size(134, 22)
        Me.Ntc2018Item.Text = "Geotechnical SLU"
        '
        'SismaItem
        '
        Me.SismaItem.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.SismaItem.Name = "SismaItem"
        Me.SismaItem.Size = New System.Drawing.Size(134, 22)
        Me.SismaItem.Tag = "STZ_FLSS"
        Me.SismaItem.Text = "Stress in FLC"
        '
        'SldItem
        '
        Me.SldItem.Name = "SldItem"
        Me.SldItem.Size = New System.Drawing.Size(134, 22)
        Me.SldItem.Tag = "FLC"
        Me.SldItem.Text = "Stress FLC"
        '
        'SleItem
        '
        Me.SleItem.Name = "SleItem"
        Me.SleItem.Size = New System.Drawing.Size(134, 22)
        Me.SleItem.Tag = "INTER"
        Me.SleItem.Text = "Interaction Nmax/Qmax"
        '
        'ToolStripInfoLabel
        '
        Me.ToolStripInfoLabel.Name = "ToolStripInfoLabel"
        Me.ToolStripInfoLabel.Size = New System.Drawing.Size(148, 22)
        Me.ToolStripInfoLabel.Tag = "T_APPRC"
        Me.ToolStripInfoLabel.Text = "Approach to apply"
        '
        'LayoutPanel
        '
        Me.LayoutPanel.ColumnCount = 2
        Me.LayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 0.8298755!))
        Me.LayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 99.17013!))
        Me.LayoutPanel.Controls.Add(Me.FirstPanel, 1, 7)
        Me.LayoutPanel.Controls.Add(Me.SecondGrid, 1, 2)
        Me.LayoutPanel.Controls.Add(Me.MainTabControl, 0, 6)
        Me.LayoutPanel.Controls.Add(Me.DetailGrid, 1, 4)
        Me.LayoutPanel.Controls.Add(Me.StatusLabel, 0, 1)
        Me.LayoutPanel.Controls.Add(Me.SubtitleLabel, 0, 5)
        Me.LayoutPanel.Controls.Add(Me.TitleLabel, 0, 3)
        Me.LayoutPanel.Controls.Add(Me.ThirdPanel, 0, 0)
        Me.LayoutPanel.Controls.Add(Me.SecondPanel, 1, 0)
        Me.LayoutPanel.Location = New System.Drawing.Point(0, 28)
        Me.LayoutPanel.Name = "LayoutPanel"
        Me.LayoutPanel.RowCount = 8
        Me.LayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 110.0!))
        Me.LayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.LayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.LayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.LayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.LayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.LayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.LayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 42.0!))
        Me.LayoutPanel.Size = New System.Drawing.Size(964, 697)
        Me.LayoutPanel.TabIndex = 36
        '
        'FirstPanel
        '
        Me.FirstPanel.Controls.Add(Me.OkButton)
        Me.FirstPanel.Controls.Add(Me.ExtraButton)
        Me.FirstPanel.Controls.Add(Me.StatusLabel2)
        Me.FirstPanel.Controls.Add(Me.HelpButton)
        Me.FirstPanel.Controls.Add(Me.CalculateButton)
        Me.FirstPanel.Location = New System.Drawing.Point(11, 656)
        Me.FirstPanel.Name = "FirstPanel"
        Me.FirstPanel.Size = New System.Drawing.Size(940, 35)
        Me.FirstPanel.TabIndex = 37
        '
        'StatusLabel2
        '
        Me.StatusLabel2.AutoSize = True
        Me.StatusLabel2.Location = New System.Drawing.Point(22, 14)
        Me.StatusLabel2.Name = "StatusLabel2"
        Me.StatusLabel2.Size = New System.Drawing.Size(38, 13)
        Me.StatusLabel2.TabIndex = 25
        Me.StatusLabel2.Text = "UnitLabel"
        '
        'ThirdPanel
        '
        Me.ThirdPanel.BackColor = System.Drawing.Color.White
        Me.ThirdPanel.Controls.Add(Me.LogoBox)
        Me.ThirdPanel.Location = New System.Drawing.Point(3, 3)
        Me.ThirdPanel.Name = "ThirdPanel"
        Me.ThirdPanel.Size = New System.Drawing.Size(2, 100)
        Me.ThirdPanel.TabIndex = 38
        '
        'SecondPanel
        '
        Me.SecondPanel.BackColor = System.Drawing.Color.White
        Me.SecondPanel.Controls.Add(Me.LogoPictureBox)
        Me.SecondPanel.Controls.Add(Me.HeaderLabel)
        Me.SecondPanel.Controls.Add(Me.FooterLabel)
        Me.SecondPanel.Location = New System.Drawing.Point(11, 3)
        Me.SecondPanel.Name = "SecondPanel"
        Me.SecondPanel.Size = New System.Drawing.Size(940, 104)
        Me.SecondPanel.TabIndex = 30
        '
        'LogoPictureBox
        '
        Me.LogoPictureBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LogoPictureBox.Location = New System.Drawing.Point(752, 3)
        Me.LogoPictureBox.Name = "LogoPictureBox"
        Me.LogoPictureBox.Size = New System.Drawing.Size(175, 103)
        Me.LogoPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.LogoPictureBox.TabIndex = 29
        Me.LogoPictureBox.TabStop = False
        '
        'ResultPanel
        '
        Me.ResultPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ResultPanel.Controls.Add(Me.SecondOptionGroup)
        Me.ResultPanel.Controls.Add(Me.InputGroup)
        Me.ResultPanel.Controls.Add(Me.FirstOptionGroup)
        Me.ResultPanel.Location = New System.Drawing.Point(992, 28)
        Me.ResultPanel.Name = "ResultPanel"
        Me.ResultPanel.Size = New System.Drawing.Size(865, 144)
        Me.ResultPanel.TabIndex = 37
        '
        'SecondOptionGroup
        '
        Me.SecondOptionGroup.Controls.Add(Me.FourthInputLabel)
        Me.SecondOptionGroup.Controls.Add(Me.FourthInputTextBox)
        Me.SecondOptionGroup.Controls.Add(Me.FifthInputLabel)
        Me.SecondOptionGroup.Location = New System.Drawing.Point(13, 10)
        Me.SecondOptionGroup.Name = "SecondOptionGroup"
        Me.SecondOptionGroup.Size = New System.Drawing.Size(216, 130)
        Me.SecondOptionGroup.TabIndex = 57
        Me.SecondOptionGroup.TabStop = False
        Me.SecondOptionGroup.Text = "Values from Terrain"
        '
        'FourthInputLabel
        '
        Me.FourthInputLabel.AutoSize = True
        Me.FourthInputLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FourthInputLabel.Location = New System.Drawing.Point(17, 72)
        Me.FourthInputLabel.Name = "FourthInputLabel"
        Me.FourthInputLabel.Size = New System.Drawing.Size(30, 14)
        Me.FourthInputLabel.TabIndex = 54
        Me.FourthInputLabel.Text = "Load"
        '
        'FourthInputTextBox
        '
        Me.FourthInputTextBox.AcceptsReturn = True
        Me.FourthInputTextBox.BackColor = System.Drawing.Color.White
        Me.FourthInputTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.FourthInputTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FourthInputTextBox.ForeColor = System.Drawing.Color.Black
        Me.FourthInputTextBox.Location = New System.Drawing.Point(53, 70)
        Me.FourthInputTextBox.MaxLength = 0
        Me.FourthInputTextBox.Name = "FourthInputTextBox"
        Me.FourthInputTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FourthInputTextBox.Size = New System.Drawing.Size(51, 21)
        Me.FourthInputTextBox.TabIndex = 55
        Me.FourthInputTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'FifthInputLabel
        '
        Me.FifthInputLabel.Location = New System.Drawing.Point(17, 25)
        Me.FifthInputLabel.Name = "FifthInputLabel"
        Me.FifthInputLabel.Size = New System.Drawing.Size(193, 36)
        Me.FifthInputLabel.TabIndex = 1
        Me.FifthInputLabel.Text = "Gradient terrain:"
        '
        'InputGroup
        '
        Me.InputGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InputGroup.Controls.Add(Me.FirstInputLabel)
        Me.InputGroup.Controls.Add(Me.SecondInputLabel)
        Me.InputGroup.Controls.Add(Me.ThirdInputTextBox)
        Me.InputGroup.Controls.Add(Me.ResistanceFactorSlidingCombo)
        Me.InputGroup.Location = New System.Drawing.Point(244, 77)
        Me.InputGroup.Name = "InputGroup"
        Me.InputGroup.Size = New System.Drawing.Size(680, 64)
        Me.InputGroup.TabIndex = 56
        Me.InputGroup.TabStop = False
        Me.InputGroup.Text = "Dead Load"
        '
        'FirstInputLabel
        '
        Me.FirstInputLabel.AutoSize = True
        Me.FirstInputLabel.Location = New System.Drawing.Point(16, 30)
        Me.FirstInputLabel.Name = "FirstInputLabel"
        Me.FirstInputLabel.Size = New System.Drawing.Size(91, 13)
        Me.FirstInputLabel.TabIndex = 0
        Me.FirstInputLabel.Text = "Density (t/m3) γ1:"
        '
        'SecondInputLabel
        '
        Me.SecondInputLabel.AutoSize = True
        Me.SecondInputLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondInputLabel.Location = New System.Drawing.Point(584, 31)
        Me.SecondInputLabel.Name = "SecondInputLabel"
        Me.SecondInputLabel.Size = New System.Drawing.Size(21, 14)
        Me.SecondInputLabel.TabIndex = 1
        Me.SecondInputLabel.Text = "Defined"
        '
        'ThirdInputTextBox
        '
        Me.ThirdInputTextBox.AcceptsReturn = True
        Me.ThirdInputTextBox.BackColor = System.Drawing.Color.White
        Me.ThirdInputTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ThirdInputTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ThirdInputTextBox.ForeColor = System.Drawing.Color.Black
        Me.ThirdInputTextBox.Location = New System.Drawing.Point(613, 27)
        Me.ThirdInputTextBox.MaxLength = 0
        Me.ThirdInputTextBox.Name = "ThirdInputTextBox"
        Me.ThirdInputTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ThirdInputTextBox.Size = New System.Drawing.Size(51, 21)
        Me.ThirdInputTextBox.TabIndex = 53
        Me.ThirdInputTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ResistanceFactorSlidingCombo
        '
        Me.ResistanceFactorSlidingCombo.FormattingEnabled = True
        Me.ResistanceFactorSlidingCombo.Location = New System.Drawing.Point(199, 27)
        Me.ResistanceFactorSlidingCombo.Name = "ResistanceFactorSlidingCombo"
        Me.ResistanceFactorSlidingCombo.Size = New System.Drawing.Size(354, 21)
        Me.ResistanceFactorSlidingCombo.TabIndex = 54
        '
        'FirstOptionGroup
        '
        Me.FirstOptionGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FirstOptionGroup.Controls.Add(Me.UnitLabel)
        Me.FirstOptionGroup.Controls.Add(Me.ResultLabel)
        Me.FirstOptionGroup.Controls.Add(Me.InputTextBox)
        Me.FirstOptionGroup.Controls.Add(Me.ResistanceFactorCombo)
        Me.FirstOptionGroup.Location = New System.Drawing.Point(244, 11)
        Me.FirstOptionGroup.Name = "FirstOptionGroup"
        Me.FirstOptionGroup.Size = New System.Drawing.Size(680, 60)
        Me.FirstOptionGroup.TabIndex = 55
        Me.FirstOptionGroup.TabStop = False
        Me.FirstOptionGroup.Text = "'Artificial layer: γK1'"
        '
        'UnitLabel
        '
        Me.UnitLabel.AutoSize = True
        Me.UnitLabel.Location = New System.Drawing.Point(16, 30)
        Me.UnitLabel.Name = "UnitLabel"
        Me.UnitLabel.Size = New System.Drawing.Size(160, 13)
        Me.UnitLabel.TabIndex = 0
        Me.UnitLabel.Text = "Weight density:γK1 (t/m3):"
        '
        'ResultLabel
        '
        Me.ResultLabel.AutoSize = True
        Me.ResultLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResultLabel.Location = New System.Drawing.Point(584, 31)
        Me.ResultLabel.Name = "ResultLabel"
        Me.ResultLabel.Size = New System.Drawing.Size(23, 14)
        Me.ResultLabel.TabIndex = 1
        Me.ResultLabel.Text = "ResultLabel"
        '
        'InputTextBox
        '
        Me.InputTextBox.AcceptsReturn = True
        Me.InputTextBox.BackColor = System.Drawing.Color.White
        Me.InputTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.InputTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputTextBox.ForeColor = System.Drawing.Color.Black
        Me.InputTextBox.Location = New System.Drawing.Point(613, 27)
        Me.InputTextBox.MaxLength = 0
        Me.InputTextBox.Name = "InputTextBox"
        Me.InputTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.InputTextBox.Size = New System.Drawing.Size(51, 21)
        Me.InputTextBox.TabIndex = 53
        Me.InputTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ResistanceFactorCombo
        '
        Me.ResistanceFactorCombo.FormattingEnabled = True
        Me.ResistanceFactorCombo.Location = New System.Drawing.Point(199, 27)
        Me.ResistanceFactorCombo.Name = "ResistanceFactorCombo"
        Me.ResistanceFactorCombo.Size = New System.Drawing.Size(354, 21)
        Me.ResistanceFactorCombo.TabIndex = 54
        '
        'CombinationForm
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1389, 757)
        Me.Controls.Add(Me.ResultPanel)
        Me.Controls.Add(Me.LayoutPanel)
        Me.Controls.Add(Me.MainToolStrip)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Location = New System.Drawing.Point(3, 49)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CombinationForm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "frmCohesion"
        Me.Text = "Cohesion"
        CType(Me.QlimOutGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MainGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SecondGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DetailGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainTabControl.ResumeLayout(False)
        Me.FirstTabPage.ResumeLayout(False)
        Me.SecondTabPage.ResumeLayout(False)
        CType(Me.LogoBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainToolStrip.ResumeLayout(False)
        Me.MainToolStrip.PerformLayout()
        Me.LayoutPanel.ResumeLayout(False)
        Me.FirstPanel.ResumeLayout(False)
        Me.FirstPanel.PerformLayout()
        Me.ThirdPanel.ResumeLayout(False)
        Me.SecondPanel.ResumeLayout(False)
        Me.SecondPanel.PerformLayout()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResultPanel.ResumeLayout(False)
        Me.SecondOptionGroup.ResumeLayout(False)
        Me.SecondOptionGroup.PerformLayout()
        Me.InputGroup.ResumeLayout(False)
        Me.InputGroup.PerformLayout()
        Me.FirstOptionGroup.ResumeLayout(False)
        Me.FirstOptionGroup.PerformLayout()
        CType(Me.ThemeController, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
