<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StratumForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StratumForm))
        Me.MenuStripControl = New System.Windows.Forms.MenuStrip()
        Me.EditMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ColorMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyStratumMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpButton = New System.Windows.Forms.Button()
        Me.OptionsGroup = New System.Windows.Forms.GroupBox()
        Me.EnableCheckBox = New System.Windows.Forms.CheckBox()
        Me.ValueTextBox = New System.Windows.Forms.TextBox()
        Me.ValueLabel = New System.Windows.Forms.Label()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.OkButton = New System.Windows.Forms.Button()
        Me.StratumGroup = New System.Windows.Forms.GroupBox()
        Me.DensityTextBox = New System.Windows.Forms.TextBox()
        Me.WeightTextBox = New System.Windows.Forms.TextBox()
        Me.DepthTextBox = New System.Windows.Forms.TextBox()
        Me.ThicknessLabel = New System.Windows.Forms.Label()
        Me.DepthLabel = New System.Windows.Forms.Label()
        Me.WeightLabel = New System.Windows.Forms.Label()
        Me.UnitLabel = New System.Windows.Forms.Label()
        Me.SeparatorLabel = New System.Windows.Forms.Label()
        Me.Grid = New C1.Win.FlexGrid.C1FlexGrid()
        Me.PreviewList = New System.Windows.Forms.ListView()
        Me.SectionTabs = New System.Windows.Forms.TabControl()
        Me.FirstTab = New System.Windows.Forms.TabPage()
        Me.SecondTab = New System.Windows.Forms.TabPage()
        Me.ThirdTab = New System.Windows.Forms.TabPage()
        Me.FourthTab = New System.Windows.Forms.TabPage()
        Me.ToolStripHost = New System.Windows.Forms.ToolStripContainer()
        Me.ThemeController = New C1.Win.Themes.C1ThemeController()
        Me.MenuStripControl.SuspendLayout()
        Me.OptionsGroup.SuspendLayout()
        Me.StratumGroup.SuspendLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SectionTabs.SuspendLayout()
        Me.ToolStripHost.SuspendLayout()
        CType(Me.ThemeController, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStripControl
        '
        Me.MenuStripControl.Font = New System.Drawing.Font(StringTable.erp(26575), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStripControl.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditMenuItem})
        Me.MenuStripControl.Location = New System.Drawing.Point(0, 0)
        Me.MenuStripControl.Name = StringTable.erp(25715)
        Me.MenuStripControl.Size = New System.Drawing.Size(788, 24)
        Me.MenuStripControl.TabIndex = 13
        '
        'EditMenuItem
        '
        Me.EditMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ColorMenuItem, Me.CopyMenuItem, Me.PrintMenuItem, Me.CopyStratumMenuItem, Me.PasteMenuItem, Me.ImportMenuItem})
        Me.EditMenuItem.Font = New System.Drawing.Font(StringTable.erp(26575), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EditMenuItem.Name = StringTable.erp(25721)
        Me.EditMenuItem.Size = New System.Drawing.Size(85, 20)
        Me.EditMenuItem.Text = StringTable.erp(25618)
        '
        'ColorMenuItem
        '
        Me.ColorMenuItem.Font = New System.Drawing.Font(StringTable.erp(26575), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColorMenuItem.Name = StringTable.erp(25605)
        Me.ColorMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.ColorMenuItem.Text = StringTable.erp(25651)
        '
        'CopyMenuItem
        '
        Me.CopyMenuItem.Font = New System.Drawing.Font(StringTable.erp(26575), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CopyMenuItem.Name = StringTable.erp(25656)
        Me.CopyMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.CopyMenuItem.Text = StringTable.erp(25815)
        '
        'PrintMenuItem
        '
        Me.PrintMenuItem.Font = New System.Drawing.Font(StringTable.erp(26575), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrintMenuItem.Name = StringTable.erp(25904)
        Me.PrintMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.PrintMenuItem.Text = StringTable.erp(26051)
        '
        'CopyStratumMenuItem
        '
        Me.CopyStratumMenuItem.Font = New System.Drawing.Font(StringTable.erp(26575), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CopyStratumMenuItem.Name = StringTable.erp(26097)
        Me.CopyStratumMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.CopyStratumMenuItem.Text = StringTable.erp(26086)
        '
        'PasteMenuItem
        '
        Me.PasteMenuItem.Font = New System.Drawing.Font(StringTable.erp(26575), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PasteMenuItem.Name = StringTable.erp(25994)
        Me.PasteMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.PasteMenuItem.Text = StringTable.erp(26043)
        '
        'ImportMenuItem
        '
        Me.ImportMenuItem.Font = New System.Drawing.Font(StringTable.erp(26575), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ImportMenuItem.Name = StringTable.erp(26024)
        Me.ImportMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.ImportMenuItem.Text = StringTable.erp(25174)
        '
        'HelpButton
        '
        Me.HelpButton.BackColor = System.Drawing.SystemColors.Control
        Me.HelpButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.HelpButton.Font = New System.Drawing.Font(StringTable.erp(26575), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.HelpButton.Location = New System.Drawing.Point(608, 394)
        Me.HelpButton.Name = StringTable.erp(25165)
        Me.HelpButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HelpButton.Size = New System.Drawing.Size(40, 24)
        Me.HelpButton.TabIndex = 10
        Me.HelpButton.Text = StringTable.erp(24753)
        Me.HelpButton.UseVisualStyleBackColor = False
        '
        'OptionsGroup
        '
        Me.OptionsGroup.BackColor = System.Drawing.SystemColors.Control
        Me.OptionsGroup.Controls.Add(Me.EnableCheckBox)
        Me.OptionsGroup.Controls.Add(Me.ValueTextBox)
        Me.OptionsGroup.Controls.Add(Me.ValueLabel)
        Me.OptionsGroup.Font = New System.Drawing.Font(StringTable.erp(26575), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionsGroup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionsGroup.Location = New System.Drawing.Point(6, 434)
        Me.OptionsGroup.Name = StringTable.erp(24739)
        Me.OptionsGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.OptionsGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionsGroup.Size = New System.Drawing.Size(637, 64)
        Me.OptionsGroup.TabIndex = 2
        Me.OptionsGroup.TabStop = False
        '
        'EnableCheckBox
        '
        Me.EnableCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me.EnableCheckBox.Font = New System.Drawing.Font(StringTable.erp(26575), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnableCheckBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.EnableCheckBox.Location = New System.Drawing.Point(24, 21)
        Me.EnableCheckBox.Name = StringTable.erp(24921)
        Me.EnableCheckBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EnableCheckBox.Size = New System.Drawing.Size(361, 40)
        Me.EnableCheckBox.TabIndex = 4
        Me.EnableCheckBox.Text = StringTable.erp(24901)
        Me.EnableCheckBox.UseVisualStyleBackColor = False
        '
        'ValueTextBox
        '
        Me.ValueTextBox.AcceptsReturn = True
        Me.ValueTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.ValueTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ValueTextBox.Font = New System.Drawing.Font(StringTable.erp(26575), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueTextBox.ForeColor = System.Drawing.Color.Black
        Me.ValueTextBox.Location = New System.Drawing.Point(549, 60)
        Me.ValueTextBox.MaxLength = 0
        Me.ValueTextBox.Name = StringTable.erp(24834)
        Me.ValueTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ValueTextBox.Size = New System.Drawing.Size(76, 22)
        Me.ValueTextBox.TabIndex = 3
        Me.ValueTextBox.Visible = False
        '
        'ValueLabel
        '
        Me.ValueLabel.AutoSize = True
        Me.ValueLabel.BackColor = System.Drawing.SystemColors.Control
        Me.ValueLabel.Font = New System.Drawing.Font(StringTable.erp(26575), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ValueLabel.Location = New System.Drawing.Point(333, 69)
        Me.ValueLabel.Name = StringTable.erp(24890)
        Me.ValueLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ValueLabel.Size = New System.Drawing.Size(241, 14)
        Me.ValueLabel.TabIndex = 5
        Me.ValueLabel.Text = StringTable.erp(24871)
        Me.ValueLabel.Visible = False
        '
        'CancelButton
        '
        Me.CancelButton.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CancelButton.Font = New System.Drawing.Font(StringTable.erp(26575), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancelButton.Location = New System.Drawing.Point(543, 394)
        Me.CancelButton.Name = StringTable.erp(28379)
        Me.CancelButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CancelButton.Size = New System.Drawing.Size(61, 24)
        Me.CancelButton.TabIndex = 1
        Me.CancelButton.Tag = StringTable.erp(28353)
        Me.CancelButton.Text = StringTable.erp(27839)
        Me.CancelButton.UseVisualStyleBackColor = False
        '
        'OkButton
        '
        Me.OkButton.BackColor = System.Drawing.SystemColors.Control
        Me.OkButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.OkButton.Font = New System.Drawing.Font(StringTable.erp(26575), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OkButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OkButton.Location = New System.Drawing.Point(478, 394)
        Me.OkButton.Name = StringTable.erp(27939)
        Me.OkButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OkButton.Size = New System.Drawing.Size(61, 24)
        Me.OkButton.TabIndex = 0
        Me.OkButton.Tag = StringTable.erp(36877)
        Me.OkButton.Text = StringTable.erp(37073)
        Me.OkButton.UseVisualStyleBackColor = False
        '
        'StratumGroup
        '
        Me.StratumGroup.BackColor = System.Drawing.SystemColors.Control
        Me.StratumGroup.Controls.Add(Me.DensityTextBox)
        Me.StratumGroup.Controls.Add(Me.WeightTextBox)
        Me.StratumGroup.Controls.Add(Me.DepthTextBox)
        Me.StratumGroup.Controls.Add(Me.ThicknessLabel)
        Me.StratumGroup.Controls.Add(Me.DepthLabel)
        Me.StratumGroup.Controls.Add(Me.WeightLabel)
        Me.StratumGroup.Controls.Add(Me.UnitLabel)
        Me.StratumGroup.Controls.Add(Me.SeparatorLabel)
        Me.StratumGroup.Font = New System.Drawing.Font(StringTable.erp(26575), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StratumGroup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.StratumGroup.Location = New System.Drawing.Point(6, 313)
        Me.StratumGroup.Name = StringTable.erp(37077)
        Me.StratumGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.StratumGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StratumGroup.Size = New System.Drawing.Size(642, 69)
        Me.StratumGroup.TabIndex = 11
        Me.StratumGroup.TabStop = False
        Me.StratumGroup.Tag = StringTable.erp(37067)
        Me.StratumGroup.Text = StringTable.erp(37115)
        '
        'DensityTextBox
        '
        Me.DensityTextBox.AcceptsReturn = True
        Me.DensityTextBox.BackColor = System.Drawing.Color.White
        Me.DensityTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.DensityTextBox.Font = New System.Drawing.Font(StringTable.erp(26575), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DensityTextBox.ForeColor = System.Drawing.Color.Black
        Me.DensityTextBox.Location = New System.Drawing.Point(230, 15)
        Me.DensityTextBox.MaxLength = 0
        Me.DensityTextBox.Name = StringTable.erp(37016)
        Me.DensityTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DensityTextBox.Size = New System.Drawing.Size(42, 21)
        Me.DensityTextBox.TabIndex = 14
        Me.DensityTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'WeightTextBox
        '
        Me.WeightTextBox.AcceptsReturn = True
        Me.WeightTextBox.BackColor = System.Drawing.Color.White
        Me.WeightTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.WeightTextBox.Font = New System.Drawing.Font(StringTable.erp(26575), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WeightTextBox.ForeColor = System.Drawing.Color.Black
        Me.WeightTextBox.Location = New System.Drawing.Point(512, 15)
        Me.WeightTextBox.MaxLength = 0
        Me.WeightTextBox.Name = StringTable.erp(37275)
        Me.WeightTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.WeightTextBox.Size = New System.Drawing.Size(42, 21)
        Me.WeightTextBox.TabIndex = 13
        Me.WeightTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'DepthTextBox
        '
        Me.DepthTextBox.AcceptsReturn = True
        Me.DepthTextBox.BackColor = System.Drawing.Color.White
        Me.DepthTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.DepthTextBox.Font = New System.Drawing.Font(StringTable.erp(26575), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DepthTextBox.ForeColor = System.Drawing.Color.Black
        Me.DepthTextBox.Location = New System.Drawing.Point(230, 39)
        Me.DepthTextBox.MaxLength = 0
        Me.DepthTextBox.Name = StringTable.erp(37258)
        Me.DepthTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DepthTextBox.Size = New System.Drawing.Size(42, 21)
        Me.DepthTextBox.TabIndex = 12
        Me.DepthTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ThicknessLabel
        '
        Me.ThicknessLabel.AutoSize = True
        Me.ThicknessLabel.BackColor = System.Drawing.SystemColors.Control
        Me.ThicknessLabel.Font = New System.Drawing.Font(StringTable.erp(26575), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ThicknessLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ThicknessLabel.Location = New System.Drawing.Point(17, 23)
        Me.ThicknessLabel.Name = StringTable.erp(40534)
        Me.ThicknessLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ThicknessLabel.Size = New System.Drawing.Size(149, 13)
        Me.ThicknessLabel.TabIndex = 19
        Me.ThicknessLabel.Tag = StringTable.erp(40518)
        Me.ThicknessLabel.Text = StringTable.erp(40522)
        '
        'DepthLabel
        '
        Me.DepthLabel.AutoSize = True
        Me.DepthLabel.BackColor = System.Drawing.SystemColors.Control
        Me.DepthLabel.Font = New System.Drawing.Font(StringTable.erp(26575), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DepthLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DepthLabel.Location = New System.Drawing.Point(311, 21)
        Me.DepthLabel.Name = StringTable.erp(40467)
        Me.DepthLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DepthLabel.Size = New System.Drawing.Size(171, 13)
        Me.DepthLabel.TabIndex = 18
        Me.DepthLabel.Tag = StringTable.erp(40476)
        Me.DepthLabel.Text = StringTable.erp(40460)
        '
        'WeightLabel
        '
        Me.WeightLabel.AutoSize = True
        Me.WeightLabel.BackColor = System.Drawing.SystemColors.Control
        Me.WeightLabel.Font = New System.Drawing.Font(StringTable.erp(26575), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WeightLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.WeightLabel.Location = New System.Drawing.Point(17, 47)
        Me.WeightLabel.Name = StringTable.erp(40667)
        Me.WeightLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.WeightLabel.Size = New System.Drawing.Size(122, 13)
        Me.WeightLabel.TabIndex = 17
        Me.WeightLabel.Tag = StringTable.erp(40644)
        Me.WeightLabel.Text = StringTable.erp(40688)
        '
        'UnitLabel
        '
        Me.UnitLabel.AutoSize = True
        Me.UnitLabel.BackColor = System.Drawing.SystemColors.Control
        Me.UnitLabel.Font = New System.Drawing.Font(StringTable.erp(26575), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UnitLabel.Location = New System.Drawing.Point(278, 42)
        Me.UnitLabel.Name = StringTable.erp(40594)
        Me.UnitLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.UnitLabel.Size = New System.Drawing.Size(18, 13)
        Me.UnitLabel.TabIndex = 16
        Me.UnitLabel.Text = StringTable.erp(40633)
        '
        'SeparatorLabel
        '
        Me.SeparatorLabel.AutoSize = True
        Me.SeparatorLabel.BackColor = System.Drawing.SystemColors.Control
        Me.SeparatorLabel.Font = New System.Drawing.Font(StringTable.erp(26575), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SeparatorLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SeparatorLabel.Location = New System.Drawing.Point(556, 19)
        Me.SeparatorLabel.Name = StringTable.erp(40615)
        Me.SeparatorLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SeparatorLabel.Size = New System.Drawing.Size(12, 13)
        Me.SeparatorLabel.TabIndex = 15
        Me.SeparatorLabel.Text = StringTable.erp(39505)
        '
        'Grid
        '
        Me.Grid.BackColor = System.Drawing.Color.White
        Me.Grid.BorderStyle = C1.Win.FlexGrid.Util.BaseControls.BorderStyleEnum.Light3D
        Me.Grid.ColumnInfo = StringTable.erp(39516)
        Me.Grid.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.Grid.Location = New System.Drawing.Point(12, 27)
        Me.Grid.Name = StringTable.erp(39544)
        Me.Grid.Rows.DefaultSize = 20
        Me.Grid.Size = New System.Drawing.Size(642, 280)
        Me.Grid.StyleInfo = resources.GetString(StringTable.erp(39528))
        Me.Grid.TabIndex = 14
        Me.ThemeController.SetTheme(Me.Grid, StringTable.erp(39424))
        Me.Grid.Tree.LineColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        '
        'PreviewList
        '
        Me.PreviewList.BackColor = System.Drawing.SystemColors.Window
        Me.PreviewList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PreviewList.Font = New System.Drawing.Font(StringTable.erp(26575), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PreviewList.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PreviewList.Location = New System.Drawing.Point(667, 63)
        Me.PreviewList.Name = StringTable.erp(39468)
        Me.PreviewList.Size = New System.Drawing.Size(108, 295)
        Me.PreviewList.TabIndex = 71
        Me.PreviewList.UseCompatibleStateImageBehavior = False
        '
        'SectionTabs
        '
        Me.SectionTabs.Controls.Add(Me.FirstTab)
        Me.SectionTabs.Controls.Add(Me.SecondTab)
        Me.SectionTabs.Controls.Add(Me.ThirdTab)
        Me.SectionTabs.Controls.Add(Me.FourthTab)
        Me.SectionTabs.Font = New System.Drawing.Font(StringTable.erp(26575), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SectionTabs.HotTrack = True
        Me.SectionTabs.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.SectionTabs.Location = New System.Drawing.Point(663, 27)
        Me.SectionTabs.Name = StringTable.erp(39631)
        Me.SectionTabs.SelectedIndex = 0
        Me.SectionTabs.Size = New System.Drawing.Size(112, 30)
        Me.SectionTabs.TabIndex = 72
        '
        'FirstTab
        '
        Me.FirstTab.Font = New System.Drawing.Font(StringTable.erp(26575), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FirstTab.Location = New System.Drawing.Point(4, 22)
        Me.FirstTab.Name = StringTable.erp(38978)
        Me.FirstTab.Padding = New System.Windows.Forms.Padding(3)
        Me.FirstTab.Size = New System.Drawing.Size(104, 4)
        Me.FirstTab.TabIndex = 0
        Me.FirstTab.Tag = StringTable.erp(39033)
        Me.FirstTab.Text = StringTable.erp(38978)
        Me.FirstTab.UseVisualStyleBackColor = True
        '
        'SecondTab
        '
        Me.SecondTab.Font = New System.Drawing.Font(StringTable.erp(26575), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondTab.Location = New System.Drawing.Point(4, 22)
        Me.SecondTab.Name = StringTable.erp(38931)
        Me.SecondTab.Padding = New System.Windows.Forms.Padding(3)
        Me.SecondTab.Size = New System.Drawing.Size(104, 4)
        Me.SecondTab.TabIndex = 1
        Me.SecondTab.Tag = StringTable.erp(38943)
        Me.SecondTab.Text = StringTable.erp(38931)
        Me.SecondTab.UseVisualStyleBackColor = True
        '
        'ThirdTab
        '
        Me.ThirdTab.Font = New System.Drawing.Font(StringTable.erp(26575), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ThirdTab.Location = New System.Drawing.Point(4, 22)
        Me.ThirdTab.Name = StringTable.erp(38947)
        Me.ThirdTab.Padding = New System.Windows.Forms.Padding(3)
        Me.ThirdTab.Size = New System.Drawing.Size(104, 4)
        Me.ThirdTab.TabIndex = 2
        Me.ThirdTab.Tag = StringTable.erp(38953)
        Me.ThirdTab.Text = StringTable.erp(38947)
        Me.ThirdTab.UseVisualStyleBackColor = True
        '
        'FourthTab
        '
        Me.FourthTab.Font = New System.Drawing.Font(StringTable.erp(26575), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FourthTab.Location = New System.Drawing.Point(4, 22)
        Me.FourthTab.Name = StringTable.erp(34770)
        Me.FourthTab.Padding = New System.Windows.Forms.Padding(3)
        Me.FourthTab.Size = New System.Drawing.Size(104, 4)
        Me.FourthTab.TabIndex = 3
        Me.FourthTab.Tag = StringTable.erp(34807)
        Me.FourthTab.Text = StringTable.erp(34770)
        Me.FourthTab.UseVisualStyleBackColor = True
        '
        'ToolStripHost
        '
        Me.ToolStripHost.ContentPanel.Size = New System.Drawing.Size(272, 130)
        Me.ToolStripHost.Location = New System.Drawing.Point(876, 50)
        Me.ToolStripHost.Name = StringTable.erp(34812)
        Me.ToolStripHost.Size = New System.Drawing.Size(272, 155)
        Me.ToolStripHost.TabIndex = 73
        Me.ToolStripHost.Text = StringTable.erp(34812)
        '
        'StratumForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(788, 431)
        Me.Controls.Add(Me.MenuStripControl)
        Me.Controls.Add(Me.ToolStripHost)
        Me.Controls.Add(Me.PreviewList)
        Me.Controls.Add(Me.SectionTabs)
        Me.Controls.Add(Me.Grid)
        Me.Controls.Add(Me.HelpButton)
        Me.Controls.Add(Me.OptionsGroup)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.OkButton)
        Me.Controls.Add(Me.StratumGroup)
        Me.Font = New System.Drawing.Font(StringTable.erp(26575), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(117, 183)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = StringTable.erp(34691)
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = StringTable.erp(33596)
        Me.Text = StringTable.erp(33568)
        Me.MenuStripControl.ResumeLayout(False)
        Me.MenuStripControl.PerformLayout()
        Me.OptionsGroup.ResumeLayout(False)
        Me.OptionsGroup.PerformLayout()
        Me.StratumGroup.ResumeLayout(False)
        Me.StratumGroup.PerformLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SectionTabs.ResumeLayout(False)
        Me.ToolStripHost.ResumeLayout(False)
        Me.ToolStripHost.PerformLayout()
        CType(Me.ThemeController, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents ColorMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents CopyMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents PrintMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents CopyStratumMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents PasteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ImportMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents EditMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuStripControl As System.Windows.Forms.MenuStrip
    Public Shadows WithEvents HelpButton As System.Windows.Forms.Button
    Public WithEvents EnableCheckBox As System.Windows.Forms.CheckBox
    Public WithEvents ValueTextBox As System.Windows.Forms.TextBox
    Public WithEvents ValueLabel As System.Windows.Forms.Label
    Public WithEvents OptionsGroup As System.Windows.Forms.GroupBox
    Public Shadows WithEvents CancelButton As System.Windows.Forms.Button
    Public WithEvents OkButton As System.Windows.Forms.Button
    Public WithEvents DensityTextBox As System.Windows.Forms.TextBox
    Public WithEvents WeightTextBox As System.Windows.Forms.TextBox
    Public WithEvents DepthTextBox As System.Windows.Forms.TextBox
    Public WithEvents ThicknessLabel As System.Windows.Forms.Label
    Public WithEvents DepthLabel As System.Windows.Forms.Label
    Public WithEvents WeightLabel As System.Windows.Forms.Label
    Public WithEvents UnitLabel As System.Windows.Forms.Label
    Public WithEvents SeparatorLabel As System.Windows.Forms.Label
    Public WithEvents StratumGroup As System.Windows.Forms.GroupBox
    Friend WithEvents Grid As C1.Win.FlexGrid.C1FlexGrid
    Public WithEvents PreviewList As System.Windows.Forms.ListView
    Friend WithEvents SectionTabs As System.Windows.Forms.TabControl
    Friend WithEvents FirstTab As System.Windows.Forms.TabPage
    Friend WithEvents SecondTab As System.Windows.Forms.TabPage
    Friend WithEvents ThirdTab As System.Windows.Forms.TabPage
    Friend WithEvents FourthTab As System.Windows.Forms.TabPage
    Friend WithEvents ToolStripHost As System.Windows.Forms.ToolStripContainer
    Friend WithEvents ThemeController As C1.Win.Themes.C1ThemeController
End Class
