Partial Friend Class StratigraphyForm
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StratigraphyForm))
        Me.MainMenuStrip = New System.Windows.Forms.MenuStrip()
        Me.TemplateMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelectAllMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelectAllSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.ColorMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ColorSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.CopyMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteAllMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteAllSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.PrintMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyStratumMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.CopyColumnMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyColumnSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.SaveTemplateMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenTemplateMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SettingsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ColorSchemeMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextureMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ColorMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConfigureTexturesButton = New System.Windows.Forms.Button()
        Me.DownloadTexturesButton = New System.Windows.Forms.Button()
        Me.HelpButton = New System.Windows.Forms.Button()
        Me.SelectionGroupBox = New System.Windows.Forms.GroupBox()
        Me.InputTextBox = New System.Windows.Forms.TextBox()
        Me.StratigraphyNumberButton = New System.Windows.Forms.Button()
        Me.StratigraphyComboBox = New System.Windows.Forms.ComboBox()
        Me.HeaderLabel = New System.Windows.Forms.Label()
        Me.DetailsGroupBox = New System.Windows.Forms.GroupBox()
        Me.SelectionLabel = New System.Windows.Forms.Label()
        Me.ImportGroupBox = New System.Windows.Forms.GroupBox()
        Me.NameTextBox = New System.Windows.Forms.TextBox()
        Me.DescriptionTextBox = New System.Windows.Forms.TextBox()
        Me.ValueTextBox = New System.Windows.Forms.TextBox()
        Me.DepthLabel = New System.Windows.Forms.Label()
        Me.ThicknessLabel = New System.Windows.Forms.Label()
        Me.ColorLabel = New System.Windows.Forms.Label()
        Me.SourceLabel = New System.Windows.Forms.Label()
        Me.NoteLabel = New System.Windows.Forms.Label()
        Me.ListGroupBox = New System.Windows.Forms.GroupBox()
        Me.DepthSlider = New System.Windows.Forms.TrackBar()
        Me.Grid3 = New C1.Win.FlexGrid.C1FlexGrid()
        Me.FilterTextBox = New System.Windows.Forms.TextBox()
        Me.StratigraphyListView = New System.Windows.Forms.ListView()
        Me.FirstColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me.SecondColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me.SaveStratigraphyButton = New System.Windows.Forms.Button()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.OkButton = New System.Windows.Forms.Button()
        Me.ImportParametersButton = New System.Windows.Forms.Button()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.UnitLabel = New System.Windows.Forms.Label()
        Me.PreviewPictureBox = New System.Windows.Forms.PictureBox()
        Me.PreviewLabel = New System.Windows.Forms.Label()
        Me.Grid2 = New C1.Win.FlexGrid.C1FlexGrid()
        Me.StratigraphyTabs = New System.Windows.Forms.TabControl()
        Me.PageOne = New System.Windows.Forms.TabPage()
        Me.PageTwo = New System.Windows.Forms.TabPage()
        Me.PageThree = New System.Windows.Forms.TabPage()
        Me.PageFour = New System.Windows.Forms.TabPage()
        Me.PageFive = New System.Windows.Forms.TabPage()
        Me.ValueBox = New System.Windows.Forms.TextBox()
        Me.NotesBox = New System.Windows.Forms.TextBox()
        Me.InfoLabel = New System.Windows.Forms.Label()
        Me.HelpLink = New System.Windows.Forms.LinkLabel()
        Me.SettingsGroup = New System.Windows.Forms.GroupBox()
        Me.NameBox = New System.Windows.Forms.TextBox()
        Me.CodeBox = New System.Windows.Forms.TextBox()
        Me.DescriptionBox = New System.Windows.Forms.TextBox()
        Me.UnitLabel2 = New System.Windows.Forms.Label()
        Me.DepthLabel2 = New System.Windows.Forms.Label()
        Me.ThicknessLabel2 = New System.Windows.Forms.Label()
        Me.ColorLabel2 = New System.Windows.Forms.Label()
        Me.SampleLabel = New System.Windows.Forms.Label()
        Me.CommentLabel = New System.Windows.Forms.Label()
        Me.SourceLabel2 = New System.Windows.Forms.Label()
        Me.DateLabel = New System.Windows.Forms.Label()
        Me.StatusLabel2 = New System.Windows.Forms.Label()
        Me.ThemeController = New C1.Win.Themes.C1ThemeController()
        Me.MainMenuStrip.SuspendLayout()
        Me.SelectionGroupBox.SuspendLayout()
        Me.DetailsGroupBox.SuspendLayout()
        Me.ImportGroupBox.SuspendLayout()
        Me.ListGroupBox.SuspendLayout()
        CType(Me.DepthSlider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Grid3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PreviewPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Grid2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StratigraphyTabs.SuspendLayout()
        Me.SettingsGroup.SuspendLayout()
        CType(Me.ThemeController, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainMenuStrip
        '
        Me.MainMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TemplateMenuItem, Me.SettingsMenuItem})
        Me.MainMenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MainMenuStrip.Name = StringTable.GetString(28467)
        Me.MainMenuStrip.Size = New System.Drawing.Size(1011, 24)
        Me.MainMenuStrip.TabIndex = 38
        '
        'TemplateMenuItem
        '
        Me.TemplateMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SelectAllMenuItem, Me.SelectAllSeparator, Me.ColorMenuItem, Me.ColorSeparator, Me.CopyMenuItem, Me.PasteAllMenuItem, Me.PasteAllSeparator, Me.PrintMenuItem, Me.CopyStratumMenuItem, Me.PasteMenuItem, Me.ImportMenuItem, Me.ImportSeparator, Me.CopyColumnMenuItem, Me.CopyColumnSeparator, Me.SaveTemplateMenuItem, Me.OpenTemplateMenuItem})
        Me.TemplateMenuItem.Name = StringTable.GetString(28632)
        Me.TemplateMenuItem.Size = New System.Drawing.Size(108, 20)
        Me.TemplateMenuItem.Text = StringTable.GetString(28617)
        '
        'SelectAllMenuItem
        '
        Me.SelectAllMenuItem.Name = StringTable.GetString(28671)
        Me.SelectAllMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.SelectAllMenuItem.Text = StringTable.GetString(28565)
        '
        'SelectAllSeparator
        '
        Me.SelectAllSeparator.Name = StringTable.GetString(27787)
        Me.SelectAllSeparator.Size = New System.Drawing.Size(237, 6)
        '
        'ColorMenuItem
        '
        Me.ColorMenuItem.Name = StringTable.GetString(27959)
        Me.ColorMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.ColorMenuItem.Text = StringTable.GetString(28046)
        '
        'ColorSeparator
        '
        Me.ColorSeparator.Name = StringTable.GetString(28091)
        Me.ColorSeparator.Size = New System.Drawing.Size(237, 6)
        '
        'CopyMenuItem
        '
        Me.CopyMenuItem.Name = StringTable.GetString(28070)
        Me.CopyMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.CopyMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.CopyMenuItem.Text = StringTable.GetString(28077)
        '
        'PasteAllMenuItem
        '
        Me.PasteAllMenuItem.Name = StringTable.GetString(27252)
        Me.PasteAllMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.PasteAllMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.PasteAllMenuItem.Text = StringTable.GetString(27244)
        '
        'PasteAllSeparator
        '
        Me.PasteAllSeparator.Name = StringTable.GetString(27166)
        Me.PasteAllSeparator.Size = New System.Drawing.Size(237, 6)
        '
        'PrintMenuItem
        '
        Me.PrintMenuItem.Name = StringTable.GetString(27265)
        Me.PrintMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.PrintMenuItem.Text = StringTable.GetString(27601)
        '
        'CopyStratumMenuItem
        '
        Me.CopyStratumMenuItem.Name = StringTable.GetString(27597)
        Me.CopyStratumMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.CopyStratumMenuItem.Text = StringTable.GetString(26709)
        '
        'PasteMenuItem
        '
        Me.PasteMenuItem.Name = StringTable.GetString(26696)
        Me.PasteMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.PasteMenuItem.Text = StringTable.GetString(38538)
        '
        'ImportMenuItem
        '
        Me.ImportMenuItem.Name = StringTable.GetString(38739)
        Me.ImportMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.ImportMenuItem.Text = StringTable.GetString(38732)
        Me.ImportMenuItem.Visible = False
        '
        'ImportSeparator
        '
        Me.ImportSeparator.Name = StringTable.GetString(38679)
        Me.ImportSeparator.Size = New System.Drawing.Size(237, 6)
        '
        'CopyColumnMenuItem
        '
        Me.CopyColumnMenuItem.Name = StringTable.GetString(38681)
        Me.CopyColumnMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.CopyColumnMenuItem.Text = StringTable.GetString(38708)
        '
        'CopyColumnSeparator
        '
        Me.CopyColumnSeparator.Name = StringTable.GetString(38862)
        Me.CopyColumnSeparator.Size = New System.Drawing.Size(237, 6)
        '
        'SaveTemplateMenuItem
        '
        Me.SaveTemplateMenuItem.Name = StringTable.GetString(38900)
        Me.SaveTemplateMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.SaveTemplateMenuItem.Text = StringTable.GetString(37846)
        '
        'OpenTemplateMenuItem
        '
        Me.OpenTemplateMenuItem.Name = StringTable.GetString(36994)
        Me.OpenTemplateMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.OpenTemplateMenuItem.Text = StringTable.GetString(37046)
        '
        'SettingsMenuItem
        '
        Me.SettingsMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ColorSchemeMenuItem, Me.TextureMenuItem, Me.ColorMenuItem2})
        Me.SettingsMenuItem.Name = StringTable.GetString(37205)
        Me.SettingsMenuItem.Size = New System.Drawing.Size(57, 20)
        Me.SettingsMenuItem.Text = StringTable.GetString(37188)
        '
        'ColorSchemeMenuItem
        '
        Me.ColorSchemeMenuItem.Name = StringTable.GetString(37236)
        Me.ColorSchemeMenuItem.Size = New System.Drawing.Size(121, 22)
        Me.ColorSchemeMenuItem.Text = StringTable.GetString(37222)
        '
        'TextureMenuItem
        '
        Me.TextureMenuItem.Name = StringTable.GetString(37176)
        Me.TextureMenuItem.Size = New System.Drawing.Size(121, 22)
        Me.TextureMenuItem.Text = StringTable.GetString(37165)
        '
        'ColorMenuItem2
        '
        Me.ColorMenuItem2.Name = StringTable.GetString(37343)
        Me.ColorMenuItem2.Size = New System.Drawing.Size(121, 22)
        Me.ColorMenuItem2.Text = StringTable.GetString(37363)
        '
        'ConfigureTexturesButton
        '
        Me.ConfigureTexturesButton.BackColor = System.Drawing.SystemColors.Control
        Me.ConfigureTexturesButton.Font = New System.Drawing.Font(StringTable.GetString(37365), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConfigureTexturesButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ConfigureTexturesButton.Location = New System.Drawing.Point(1160, 340)
        Me.ConfigureTexturesButton.Name = StringTable.GetString(40388)
        Me.ConfigureTexturesButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ConfigureTexturesButton.Size = New System.Drawing.Size(76, 60)
        Me.ConfigureTexturesButton.TabIndex = 35
        Me.ConfigureTexturesButton.Text = StringTable.GetString(40416)
        Me.ConfigureTexturesButton.UseVisualStyleBackColor = False
        '
        'DownloadTexturesButton
        '
        Me.DownloadTexturesButton.BackColor = System.Drawing.SystemColors.Control
        Me.DownloadTexturesButton.Font = New System.Drawing.Font(StringTable.GetString(37365), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DownloadTexturesButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DownloadTexturesButton.Location = New System.Drawing.Point(1160, 406)
        Me.DownloadTexturesButton.Name = StringTable.GetString(40341)
        Me.DownloadTexturesButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DownloadTexturesButton.Size = New System.Drawing.Size(76, 60)
        Me.DownloadTexturesButton.TabIndex = 34
        Me.DownloadTexturesButton.Text = StringTable.GetString(40368)
        Me.DownloadTexturesButton.UseVisualStyleBackColor = False
        '
        'HelpButton
        '
        Me.HelpButton.BackColor = System.Drawing.SystemColors.Control
        Me.HelpButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.HelpButton.Font = New System.Drawing.Font(StringTable.GetString(37365), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.HelpButton.Location = New System.Drawing.Point(780, 551)
        Me.HelpButton.Name = StringTable.GetString(40363)
        Me.HelpButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HelpButton.Size = New System.Drawing.Size(40, 24)
        Me.HelpButton.TabIndex = 32
        Me.HelpButton.Text = StringTable.GetString(39507)
        Me.HelpButton.UseVisualStyleBackColor = False
        '
        'SelectionGroupBox
        '
        Me.SelectionGroupBox.BackColor = System.Drawing.SystemColors.Control
        Me.SelectionGroupBox.Controls.Add(Me.InputTextBox)
        Me.SelectionGroupBox.Controls.Add(Me.StratigraphyNumberButton)
        Me.SelectionGroupBox.Controls.Add(Me.StratigraphyComboBox)
        Me.SelectionGroupBox.Controls.Add(Me.HeaderLabel)
        Me.SelectionGroupBox.Font = New System.Drawing.Font(StringTable.GetString(37365), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SelectionGroupBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SelectionGroupBox.Location = New System.Drawing.Point(12, 27)
        Me.SelectionGroupBox.Name = StringTable.GetString(39510)
        Me.SelectionGroupBox.Padding = New System.Windows.Forms.Padding(0)
        Me.SelectionGroupBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SelectionGroupBox.Size = New System.Drawing.Size(845, 49)
        Me.SelectionGroupBox.TabIndex = 21
        Me.SelectionGroupBox.TabStop = False
        Me.SelectionGroupBox.Tag = StringTable.GetString(39627)
        Me.SelectionGroupBox.Text = StringTable.GetString(39572)
        '
        'InputTextBox
        '
        Me.InputTextBox.AcceptsReturn = True
        Me.InputTextBox.BackColor = System.Drawing.Color.White
        Me.InputTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.InputTextBox.Font = New System.Drawing.Font(StringTable.GetString(37365), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputTextBox.ForeColor = System.Drawing.Color.Black
        Me.InputTextBox.Location = New System.Drawing.Point(446, 18)
        Me.InputTextBox.MaxLength = 0
        Me.InputTextBox.Name = StringTable.GetString(39601)
        Me.InputTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.InputTextBox.Size = New System.Drawing.Size(266, 21)
        Me.InputTextBox.TabIndex = 25
        '
        'StratigraphyNumberButton
        '
        Me.StratigraphyNumberButton.BackColor = System.Drawing.SystemColors.Control
        Me.StratigraphyNumberButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.StratigraphyNumberButton.Font = New System.Drawing.Font(StringTable.GetString(37365), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StratigraphyNumberButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.StratigraphyNumberButton.Location = New System.Drawing.Point(8, 16)
        Me.StratigraphyNumberButton.Name = StringTable.GetString(34674)
        Me.StratigraphyNumberButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StratigraphyNumberButton.Size = New System.Drawing.Size(130, 22)
        Me.StratigraphyNumberButton.TabIndex = 22
        Me.StratigraphyNumberButton.Tag = StringTable.GetString(34656)
        Me.StratigraphyNumberButton.Text = StringTable.GetString(34669)
        Me.StratigraphyNumberButton.UseVisualStyleBackColor = False
        '
        'StratigraphyComboBox
        '
        Me.StratigraphyComboBox.BackColor = System.Drawing.SystemColors.Window
        Me.StratigraphyComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.StratigraphyComboBox.Font = New System.Drawing.Font(StringTable.GetString(37365), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StratigraphyComboBox.ForeColor = System.Drawing.Color.Black
        Me.StratigraphyComboBox.Location = New System.Drawing.Point(144, 17)
        Me.StratigraphyComboBox.Name = StringTable.GetString(34567)
        Me.StratigraphyComboBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StratigraphyComboBox.Size = New System.Drawing.Size(213, 21)
        Me.StratigraphyComboBox.TabIndex = 23
        '
        'HeaderLabel
        '
        Me.HeaderLabel.BackColor = System.Drawing.SystemColors.Control
        Me.HeaderLabel.Font = New System.Drawing.Font(StringTable.GetString(37365), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.HeaderLabel.Location = New System.Drawing.Point(350, 24)
        Me.HeaderLabel.Name = StringTable.GetString(34616)
        Me.HeaderLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HeaderLabel.Size = New System.Drawing.Size(87, 15)
        Me.HeaderLabel.TabIndex = 24
        Me.HeaderLabel.Tag = StringTable.GetString(34606)
        Me.HeaderLabel.Text = StringTable.GetString(34763)
        Me.HeaderLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'DetailsGroupBox
        '
        Me.DetailsGroupBox.BackColor = System.Drawing.SystemColors.Control
        Me.DetailsGroupBox.Controls.Add(Me.SelectionLabel)
        Me.DetailsGroupBox.Font = New System.Drawing.Font(StringTable.GetString(37365), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailsGroupBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DetailsGroupBox.Location = New System.Drawing.Point(1093, 572)
        Me.DetailsGroupBox.Name = StringTable.GetString(34811)
        Me.DetailsGroupBox.Padding = New System.Windows.Forms.Padding(0)
        Me.DetailsGroupBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DetailsGroupBox.Size = New System.Drawing.Size(372, 41)
        Me.DetailsGroupBox.TabIndex = 17
        Me.DetailsGroupBox.TabStop = False
        Me.DetailsGroupBox.Text = StringTable.GetString(34704)
        '
        'SelectionLabel
        '
        Me.SelectionLabel.BackColor = System.Drawing.SystemColors.Control
        Me.SelectionLabel.Font = New System.Drawing.Font(StringTable.GetString(37365), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SelectionLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SelectionLabel.Location = New System.Drawing.Point(10, 18)
        Me.SelectionLabel.Name = StringTable.GetString(34136)
        Me.SelectionLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SelectionLabel.Size = New System.Drawing.Size(37, 13)
        Me.SelectionLabel.TabIndex = 20
        Me.SelectionLabel.Text = StringTable.GetString(34120)
        '
        'ImportGroupBox
        '
        Me.ImportGroupBox.BackColor = System.Drawing.SystemColors.Control
        Me.ImportGroupBox.Controls.Add(Me.NameTextBox)
        Me.ImportGroupBox.Controls.Add(Me.DescriptionTextBox)
        Me.ImportGroupBox.Controls.Add(Me.ValueTextBox)
        Me.ImportGroupBox.Controls.Add(Me.DepthLabel)
        Me.ImportGroupBox.Controls.Add(Me.ThicknessLabel)
        Me.ImportGroupBox.Controls.Add(Me.ColorLabel)
        Me.ImportGroupBox.Controls.Add(Me.SourceLabel)
        Me.ImportGroupBox.Controls.Add(Me.NoteLabel)
        Me.ImportGroupBox.Font = New System.Drawing.Font(StringTable.GetString(37365), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ImportGroupBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ImportGroupBox.Location = New System.Drawing.Point(436, 332)
        Me.ImportGroupBox.Name = StringTable.GetString(34167)
        Me.ImportGroupBox.Padding = New System.Windows.Forms.Padding(0)
        Me.ImportGroupBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ImportGroupBox.Size = New System.Drawing.Size(384, 96)
        Me.ImportGroupBox.TabIndex = 10
        Me.ImportGroupBox.TabStop = False
        Me.ImportGroupBox.Tag = StringTable.GetString(34173)
        Me.ImportGroupBox.Text = StringTable.GetString(34152)
        '
        'NameTextBox
        '
        Me.NameTextBox.AcceptsReturn = True
        Me.NameTextBox.BackColor = System.Drawing.Color.White
        Me.NameTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.NameTextBox.Font = New System.Drawing.Font(StringTable.GetString(37365), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameTextBox.ForeColor = System.Drawing.Color.Black
        Me.NameTextBox.Location = New System.Drawing.Point(275, 65)
        Me.NameTextBox.MaxLength = 0
        Me.NameTextBox.Name = StringTable.GetString(34096)
        Me.NameTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NameTextBox.Size = New System.Drawing.Size(52, 21)
        Me.NameTextBox.TabIndex = 28
        Me.NameTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'DescriptionTextBox
        '
        Me.DescriptionTextBox.AcceptsReturn = True
        Me.DescriptionTextBox.BackColor = System.Drawing.Color.White
        Me.DescriptionTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.DescriptionTextBox.Font = New System.Drawing.Font(StringTable.GetString(37365), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DescriptionTextBox.ForeColor = System.Drawing.Color.Black
        Me.DescriptionTextBox.Location = New System.Drawing.Point(275, 41)
        Me.DescriptionTextBox.MaxLength = 0
        Me.DescriptionTextBox.Name = StringTable.GetString(34243)
        Me.DescriptionTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DescriptionTextBox.Size = New System.Drawing.Size(52, 21)
        Me.DescriptionTextBox.TabIndex = 27
        Me.DescriptionTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ValueTextBox
        '
        Me.ValueTextBox.AcceptsReturn = True
        Me.ValueTextBox.BackColor = System.Drawing.Color.White
        Me.ValueTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ValueTextBox.Font = New System.Drawing.Font(StringTable.GetString(37365), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueTextBox.ForeColor = System.Drawing.Color.Black
        Me.ValueTextBox.Location = New System.Drawing.Point(275, 17)
        Me.ValueTextBox.MaxLength = 0
        Me.ValueTextBox.Name = StringTable.GetString(32809)
        Me.ValueTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ValueTextBox.Size = New System.Drawing.Size(52, 21)
        Me.ValueTextBox.TabIndex = 26
        Me.ValueTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'DepthLabel
        '
        Me.DepthLabel.AutoSize = True
        Me.DepthLabel.BackColor = System.Drawing.SystemColors.Control
        Me.DepthLabel.Font = New System.Drawing.Font(StringTable.GetString(37365), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DepthLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DepthLabel.Location = New System.Drawing.Point(331, 45)
        Me.DepthLabel.Name = StringTable.GetString(32927)
        Me.DepthLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DepthLabel.Size = New System.Drawing.Size(12, 13)
        Me.DepthLabel.TabIndex = 15
        Me.DepthLabel.Text = StringTable.GetString(32910)
        '
        'ThicknessLabel
        '
        Me.ThicknessLabel.AutoSize = True
        Me.ThicknessLabel.BackColor = System.Drawing.SystemColors.Control
        Me.ThicknessLabel.Font = New System.Drawing.Font(StringTable.GetString(37365), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ThicknessLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ThicknessLabel.Location = New System.Drawing.Point(331, 68)
        Me.ThicknessLabel.Name = StringTable.GetString(33106)
        Me.ThicknessLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ThicknessLabel.Size = New System.Drawing.Size(18, 13)
        Me.ThicknessLabel.TabIndex = 14
        Me.ThicknessLabel.Text = StringTable.GetString(33117)
        '
        'ColorLabel
        '
        Me.ColorLabel.AutoSize = True
        Me.ColorLabel.BackColor = System.Drawing.SystemColors.Control
        Me.ColorLabel.Font = New System.Drawing.Font(StringTable.GetString(37365), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColorLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ColorLabel.Location = New System.Drawing.Point(5, 70)
        Me.ColorLabel.Name = StringTable.GetString(33098)
        Me.ColorLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ColorLabel.Size = New System.Drawing.Size(122, 13)
        Me.ColorLabel.TabIndex = 13
        Me.ColorLabel.Tag = StringTable.GetString(33145)
        Me.ColorLabel.Text = StringTable.GetString(33123)
        '
        'SourceLabel
        '
        Me.SourceLabel.AutoSize = True
        Me.SourceLabel.BackColor = System.Drawing.SystemColors.Control
        Me.SourceLabel.Font = New System.Drawing.Font(StringTable.GetString(37365), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SourceLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SourceLabel.Location = New System.Drawing.Point(5, 46)
        Me.SourceLabel.Name = StringTable.GetString(33024)
        Me.SourceLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SourceLabel.Size = New System.Drawing.Size(171, 13)
        Me.SourceLabel.TabIndex = 12
        Me.SourceLabel.Tag = StringTable.GetString(36007)
        Me.SourceLabel.Text = StringTable.GetString(36011)
        '
        'NoteLabel
        '
        Me.NoteLabel.AutoSize = True
        Me.NoteLabel.BackColor = System.Drawing.SystemColors.Control
        Me.NoteLabel.Font = New System.Drawing.Font(StringTable.GetString(37365), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoteLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.NoteLabel.Location = New System.Drawing.Point(5, 22)
        Me.NoteLabel.Name = StringTable.GetString(35433)
        Me.NoteLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NoteLabel.Size = New System.Drawing.Size(149, 13)
        Me.NoteLabel.TabIndex = 11
        Me.NoteLabel.Tag = StringTable.GetString(35382)
        Me.NoteLabel.Text = StringTable.GetString(35384)
        '
        'ListGroupBox
        '
        Me.ListGroupBox.BackColor = System.Drawing.SystemColors.Control
        Me.ListGroupBox.Controls.Add(Me.DepthSlider)
        Me.ListGroupBox.Controls.Add(Me.Grid3)
        Me.ListGroupBox.Controls.Add(Me.FilterTextBox)
        Me.ListGroupBox.Font = New System.Drawing.Font(StringTable.GetString(37365), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListGroupBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ListGroupBox.Location = New System.Drawing.Point(16, 317)
        Me.ListGroupBox.Name = StringTable.GetString(35522)
        Me.ListGroupBox.Padding = New System.Windows.Forms.Padding(0)
        Me.ListGroupBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ListGroupBox.Size = New System.Drawing.Size(411, 233)
        Me.ListGroupBox.TabIndex = 7
        Me.ListGroupBox.TabStop = False
        Me.ListGroupBox.Tag = StringTable.GetString(35576)
        Me.ListGroupBox.Text = StringTable.GetString(35557)
        '
        'DepthSlider
        '
        Me.DepthSlider.Location = New System.Drawing.Point(352, 16)
        Me.DepthSlider.Maximum = 60
        Me.DepthSlider.Minimum = 1
        Me.DepthSlider.Name = StringTable.GetString(35456)
        Me.DepthSlider.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.DepthSlider.Size = New System.Drawing.Size(45, 203)
        Me.DepthSlider.TabIndex = 71
        Me.DepthSlider.TickFrequency = 3
        Me.DepthSlider.Value = 1
        '
        'Grid3
        '
        Me.Grid3.BackColor = System.Drawing.Color.White
        Me.Grid3.BorderStyle = C1.Win.FlexGrid.Util.BaseControls.BorderStyleEnum.Light3D
        Me.Grid3.ColumnInfo = StringTable.GetString(35510)
        Me.Grid3.ForeColor = System.Drawing.Color.FromArgb(68, 68, 68)
        Me.Grid3.Location = New System.Drawing.Point(8, 84)
        Me.Grid3.Name = StringTable.GetString(35588)
        Me.Grid3.Rows.Count = 200
        Me.Grid3.Rows.DefaultSize = 20
        Me.Grid3.Size = New System.Drawing.Size(338, 135)
        Me.Grid3.StyleInfo = resources.GetString(StringTable.GetString(34966))
        Me.Grid3.TabIndex = 40
        Me.ThemeController.SetTheme(Me.Grid3, StringTable.GetString(34995))
        Me.Grid3.Tree.LineColor = System.Drawing.Color.FromArgb(153, 153, 153)
        '
        'FilterTextBox
        '
        Me.FilterTextBox.AcceptsReturn = True
        Me.FilterTextBox.BackColor = System.Drawing.Color.White
        Me.FilterTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.FilterTextBox.Font = New System.Drawing.Font(StringTable.GetString(37365), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FilterTextBox.ForeColor = System.Drawing.Color.Black
        Me.FilterTextBox.Location = New System.Drawing.Point(8, 22)
        Me.FilterTextBox.MaxLength = 0
        Me.FilterTextBox.Multiline = True
        Me.FilterTextBox.Name = StringTable.GetString(35161)
        Me.FilterTextBox.ReadOnly = True
        Me.FilterTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FilterTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.FilterTextBox.Size = New System.Drawing.Size(338, 51)
        Me.FilterTextBox.TabIndex = 8
        '
        'StratigraphyListView
        '
        Me.StratigraphyListView.AllowDrop = True
        Me.StratigraphyListView.BackColor = System.Drawing.SystemColors.Window
        Me.StratigraphyListView.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.StratigraphyListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.FirstColumnHeader, Me.SecondColumnHeader})
        Me.StratigraphyListView.Font = New System.Drawing.Font(StringTable.GetString(37365), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StratigraphyListView.ForeColor = System.Drawing.SystemColors.WindowText
        Me.StratigraphyListView.Location = New System.Drawing.Point(869, 63)
        Me.StratigraphyListView.Name = StringTable.GetString(46610)
        Me.StratigraphyListView.Size = New System.Drawing.Size(130, 465)
        Me.StratigraphyListView.TabIndex = 1
        Me.StratigraphyListView.UseCompatibleStateImageBehavior = False
        '
        'SaveStratigraphyButton
        '
        Me.SaveStratigraphyButton.BackColor = System.Drawing.SystemColors.Control
        Me.SaveStratigraphyButton.Font = New System.Drawing.Font(StringTable.GetString(37365), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SaveStratigraphyButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SaveStratigraphyButton.Location = New System.Drawing.Point(585, 590)
        Me.SaveStratigraphyButton.Name = StringTable.GetString(46747)
        Me.SaveStratigraphyButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SaveStratigraphyButton.Size = New System.Drawing.Size(61, 21)
        Me.SaveStratigraphyButton.TabIndex = 3
        Me.SaveStratigraphyButton.Text = StringTable.GetString(46770)
        Me.SaveStratigraphyButton.UseVisualStyleBackColor = False
        Me.SaveStratigraphyButton.Visible = False
        '
        'CancelButton
        '
        Me.CancelButton.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CancelButton.Font = New System.Drawing.Font(StringTable.GetString(37365), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancelButton.Location = New System.Drawing.Point(716, 551)
        Me.CancelButton.Name = StringTable.GetString(47063)
        Me.CancelButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CancelButton.Size = New System.Drawing.Size(61, 24)
        Me.CancelButton.TabIndex = 31
        Me.CancelButton.Tag = StringTable.GetString(45610)
        Me.CancelButton.Text = StringTable.GetString(42161)
        Me.CancelButton.UseVisualStyleBackColor = False
        '
        'OkButton
        '
        Me.OkButton.BackColor = System.Drawing.SystemColors.Control
        Me.OkButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.OkButton.Font = New System.Drawing.Font(StringTable.GetString(37365), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OkButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OkButton.Location = New System.Drawing.Point(651, 551)
        Me.OkButton.Name = StringTable.GetString(42157)
        Me.OkButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OkButton.Size = New System.Drawing.Size(61, 24)
        Me.OkButton.TabIndex = 30
        Me.OkButton.Tag = StringTable.GetString(42327)
        Me.OkButton.Text = StringTable.GetString(42332)
        Me.OkButton.UseVisualStyleBackColor = False
        '
        'ImportParametersButton
        '
        Me.ImportParametersButton.BackColor = System.Drawing.SystemColors.Control
        Me.ImportParametersButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ImportParametersButton.Font = New System.Drawing.Font(StringTable.GetString(37365), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ImportParametersButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ImportParametersButton.Location = New System.Drawing.Point(20, 569)
        Me.ImportParametersButton.Name = StringTable.GetString(42468)
        Me.ImportParametersButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ImportParametersButton.Size = New System.Drawing.Size(197, 24)
        Me.ImportParametersButton.TabIndex = 29
        Me.ImportParametersButton.Tag = StringTable.GetString(42416)
        Me.ImportParametersButton.Text = StringTable.GetString(42411)
        Me.ImportParametersButton.UseVisualStyleBackColor = False
        '
        'StatusLabel
        '
        Me.StatusLabel.BackColor = System.Drawing.SystemColors.Control
        Me.StatusLabel.Font = New System.Drawing.Font(StringTable.GetString(37365), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.StatusLabel.Location = New System.Drawing.Point(1133, 82)
        Me.StatusLabel.Name = StringTable.GetString(41591)
        Me.StatusLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StatusLabel.Size = New System.Drawing.Size(119, 43)
        Me.StatusLabel.TabIndex = 33
        Me.StatusLabel.Tag = StringTable.GetString(41576)
        Me.StatusLabel.Text = StringTable.GetString(41499)
        Me.StatusLabel.Visible = False
        '
        'UnitLabel
        '
        Me.UnitLabel.BackColor = System.Drawing.Color.FromArgb(156, 189, 232)
        Me.UnitLabel.Font = New System.Drawing.Font(StringTable.GetString(37365), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitLabel.ForeColor = System.Drawing.Color.White
        Me.UnitLabel.Location = New System.Drawing.Point(184, 764)
        Me.UnitLabel.Name = StringTable.GetString(41805)
        Me.UnitLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.UnitLabel.Size = New System.Drawing.Size(229, 17)
        Me.UnitLabel.TabIndex = 6
        Me.UnitLabel.Tag = StringTable.GetString(35576)
        Me.UnitLabel.Text = StringTable.GetString(34152)
        '
        'PreviewPictureBox
        '
        Me.PreviewPictureBox.Location = New System.Drawing.Point(473, 542)
        Me.PreviewPictureBox.Name = StringTable.GetString(41837)
        Me.PreviewPictureBox.Size = New System.Drawing.Size(33, 33)
        Me.PreviewPictureBox.TabIndex = 37
        Me.PreviewPictureBox.TabStop = False
        Me.PreviewPictureBox.Visible = False
        '
        'PreviewLabel
        '
        Me.PreviewLabel.BackColor = System.Drawing.Color.FromArgb(156, 189, 232)
        Me.PreviewLabel.Font = New System.Drawing.Font(StringTable.GetString(37365), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PreviewLabel.ForeColor = System.Drawing.Color.White
        Me.PreviewLabel.Location = New System.Drawing.Point(416, 764)
        Me.PreviewLabel.Name = StringTable.GetString(41754)
        Me.PreviewLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PreviewLabel.Size = New System.Drawing.Size(417, 17)
        Me.PreviewLabel.TabIndex = 5
        Me.PreviewLabel.Tag = StringTable.GetString(35576)
        Me.PreviewLabel.Text = StringTable.GetString(35557)
        '
        'Grid2
        '
        Me.Grid2.AllowDragging = C1.Win.FlexGrid.AllowDraggingEnum.Both
        Me.Grid2.AllowResizing = C1.Win.FlexGrid.AllowResizingEnum.Both
        Me.Grid2.AllowSorting = C1.Win.FlexGrid.AllowSortingEnum.None
        Me.Grid2.BackColor = System.Drawing.Color.White
        Me.Grid2.BorderStyle = C1.Win.FlexGrid.Util.BaseControls.BorderStyleEnum.Light3D
        Me.Grid2.ColumnInfo = StringTable.GetString(41732)
        Me.Grid2.DropMode = C1.Win.FlexGrid.DropModeEnum.Manual
        Me.Grid2.ForeColor = System.Drawing.Color.FromArgb(68, 68, 68)
        Me.Grid2.Location = New System.Drawing.Point(12, 93)
        Me.Grid2.Name = StringTable.GetString(41048)
        Me.Grid2.Rows.Count = 200
        Me.Grid2.Rows.DefaultSize = 20
        Me.Grid2.Size = New System.Drawing.Size(845, 218)
        Me.Grid2.StyleInfo = resources.GetString(StringTable.GetString(41025))
        Me.Grid2.TabIndex = 39
        Me.ThemeController.SetTheme(Me.Grid2, StringTable.GetString(34995))
        Me.Grid2.Tree.LineColor = System.Drawing.Color.FromArgb(153, 153, 153)
        '
        'StratigraphyTabs
        '
        Me.StratigraphyTabs.Controls.Add(Me.PageOne)
        Me.StratigraphyTabs.Controls.Add(Me.PageTwo)
        Me.StratigraphyTabs.Controls.Add(Me.PageThree)
        Me.StratigraphyTabs.Controls.Add(Me.PageFour)
        Me.StratigraphyTabs.Controls.Add(Me.PageFive)
        Me.StratigraphyTabs.HotTrack = True
        Me.StratigraphyTabs.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.StratigraphyTabs.Location = New System.Drawing.Point(865, 27)
        Me.StratigraphyTabs.Name = StringTable.GetString(41085)
        Me.StratigraphyTabs.SelectedIndex = 0
        Me.StratigraphyTabs.Size = New System.Drawing.Size(134, 30)
        Me.StratigraphyTabs.TabIndex = 70
        '
        'PageOne
        '
        Me.PageOne.Location = New System.Drawing.Point(4, 22)
        Me.PageOne.Name = StringTable.GetString(41008)
        Me.PageOne.Padding = New System.Windows.Forms.Padding(3)
        Me.PageOne.Size = New System.Drawing.Size(126, 4)
        Me.PageOne.TabIndex = 0
        Me.PageOne.Tag = StringTable.GetString(41174)
        Me.PageOne.Text = StringTable.GetString(41008)
        Me.PageOne.UseVisualStyleBackColor = True
        '
        'PageTwo
        '
        Me.PageTwo.Location = New System.Drawing.Point(4, 24)
        Me.PageTwo.Name = StringTable.GetString(41198)
        Me.PageTwo.Padding = New System.Windows.Forms.Padding(3)
        Me.PageTwo.Size = New System.Drawing.Size(126, 2)
        Me.PageTwo.TabIndex = 1
        Me.PageTwo.Tag = StringTable.GetString(41334)
        Me.PageTwo.Text = StringTable.GetString(41198)
        Me.PageTwo.UseVisualStyleBackColor = True
        '
        'PageThree
        '
        Me.PageThree.Location = New System.Drawing.Point(4, 24)
        Me.PageThree.Name = StringTable.GetString(41312)
        Me.PageThree.Padding = New System.Windows.Forms.Padding(3)
        Me.PageThree.Size = New System.Drawing.Size(126, 2)
        Me.PageThree.TabIndex = 2
        Me.PageThree.Tag = StringTable.GetString(41232)
        Me.PageThree.Text = StringTable.GetString(41312)
        Me.PageThree.UseVisualStyleBackColor = True
        '
        'PageFour
        '
        Me.PageFour.Location = New System.Drawing.Point(4, 24)
        Me.PageFour.Name = StringTable.GetString(41259)
        Me.PageFour.Padding = New System.Windows.Forms.Padding(3)
        Me.PageFour.Size = New System.Drawing.Size(126, 2)
        Me.PageFour.TabIndex = 3
        Me.PageFour.Tag = StringTable.GetString(44052)
        Me.PageFour.Text = StringTable.GetString(41259)
        Me.PageFour.UseVisualStyleBackColor = True
        '
        'PageFive
        '
        Me.PageFive.Location = New System.Drawing.Point(4, 24)
        Me.PageFive.Name = StringTable.GetString(44044)
        Me.PageFive.Padding = New System.Windows.Forms.Padding(3)
        Me.PageFive.Size = New System.Drawing.Size(126, 2)
        Me.PageFive.TabIndex = 4
        Me.PageFive.Text = StringTable.GetString(44091)
        Me.PageFive.UseVisualStyleBackColor = True
        '
        'ValueBox
        '
        Me.ValueBox.Location = New System.Drawing.Point(456, 590)
        Me.ValueBox.Name = StringTable.GetString(44252)
        Me.ValueBox.Size = New System.Drawing.Size(100, 21)
        Me.ValueBox.TabIndex = 71
        Me.ValueBox.Visible = False
        '
        'NotesBox
        '
        Me.NotesBox.Location = New System.Drawing.Point(974, 551)
        Me.NotesBox.Name = StringTable.GetString(55263)
        Me.NotesBox.Size = New System.Drawing.Size(25, 21)
        Me.NotesBox.TabIndex = 73
        '
        'InfoLabel
        '
        Me.InfoLabel.AutoSize = True
        Me.InfoLabel.Location = New System.Drawing.Point(866, 559)
        Me.InfoLabel.Name = StringTable.GetString(53981)
        Me.InfoLabel.Size = New System.Drawing.Size(19, 13)
        Me.InfoLabel.TabIndex = 72
        Me.InfoLabel.Tag = StringTable.GetString(53556)
        Me.InfoLabel.Text = StringTable.GetString(53538)
        '
        'HelpLink
        '
        Me.HelpLink.AutoSize = True
        Me.HelpLink.Location = New System.Drawing.Point(866, 537)
        Me.HelpLink.Name = StringTable.GetString(53548)
        Me.HelpLink.Size = New System.Drawing.Size(35, 13)
        Me.HelpLink.TabIndex = 74
        Me.HelpLink.TabStop = True
        Me.HelpLink.Tag = StringTable.GetString(53697)
        Me.HelpLink.Text = StringTable.GetString(53759)
        '
        'SettingsGroup
        '
        Me.SettingsGroup.BackColor = System.Drawing.SystemColors.Control
        Me.SettingsGroup.Controls.Add(Me.NameBox)
        Me.SettingsGroup.Controls.Add(Me.CodeBox)
        Me.SettingsGroup.Controls.Add(Me.DescriptionBox)
        Me.SettingsGroup.Controls.Add(Me.UnitLabel2)
        Me.SettingsGroup.Controls.Add(Me.DepthLabel2)
        Me.SettingsGroup.Controls.Add(Me.ThicknessLabel2)
        Me.SettingsGroup.Controls.Add(Me.ColorLabel2)
        Me.SettingsGroup.Controls.Add(Me.SampleLabel)
        Me.SettingsGroup.Controls.Add(Me.CommentLabel)
        Me.SettingsGroup.Controls.Add(Me.SourceLabel2)
        Me.SettingsGroup.Controls.Add(Me.DateLabel)
        Me.SettingsGroup.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.SettingsGroup.Font = New System.Drawing.Font(StringTable.GetString(37365), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SettingsGroup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SettingsGroup.Location = New System.Drawing.Point(436, 434)
        Me.SettingsGroup.Name = StringTable.GetString(53738)
        Me.SettingsGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.SettingsGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SettingsGroup.Size = New System.Drawing.Size(384, 102)
        Me.SettingsGroup.TabIndex = 75
        Me.SettingsGroup.TabStop = False
        Me.SettingsGroup.Tag = StringTable.GetString(53654)
        Me.SettingsGroup.Text = StringTable.GetString(53692)
        '
        'NameBox
        '
        Me.NameBox.AcceptsReturn = True
        Me.NameBox.BackColor = System.Drawing.Color.White
        Me.NameBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.NameBox.Font = New System.Drawing.Font(StringTable.GetString(37365), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameBox.ForeColor = System.Drawing.Color.Black
        Me.NameBox.Location = New System.Drawing.Point(275, 74)
        Me.NameBox.MaxLength = 0
        Me.NameBox.Name = StringTable.GetString(56897)
        Me.NameBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NameBox.Size = New System.Drawing.Size(49, 21)
        Me.NameBox.TabIndex = 83
        Me.NameBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CodeBox
        '
        Me.CodeBox.AcceptsReturn = True
        Me.CodeBox.BackColor = System.Drawing.Color.White
        Me.CodeBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.CodeBox.Font = New System.Drawing.Font(StringTable.GetString(37365), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodeBox.ForeColor = System.Drawing.Color.Black
        Me.CodeBox.Location = New System.Drawing.Point(275, 49)
        Me.CodeBox.MaxLength = 0
        Me.CodeBox.Name = StringTable.GetString(57195)
        Me.CodeBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CodeBox.Size = New System.Drawing.Size(49, 21)
        Me.CodeBox.TabIndex = 78
        Me.CodeBox.Tag = StringTable.GetString(57106)
        Me.CodeBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'DescriptionBox
        '
        Me.DescriptionBox.AcceptsReturn = True
        Me.DescriptionBox.BackColor = System.Drawing.Color.White
        Me.DescriptionBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.DescriptionBox.Font = New System.Drawing.Font(StringTable.GetString(37365), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DescriptionBox.ForeColor = System.Drawing.Color.Black
        Me.DescriptionBox.Location = New System.Drawing.Point(275, 25)
        Me.DescriptionBox.MaxLength = 0
        Me.DescriptionBox.Name = StringTable.GetString(57095)
        Me.DescriptionBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DescriptionBox.Size = New System.Drawing.Size(49, 21)
        Me.DescriptionBox.TabIndex = 77
        Me.DescriptionBox.Tag = StringTable.GetString(57136)
        Me.DescriptionBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'UnitLabel2
        '
        Me.UnitLabel2.AutoSize = True
        Me.UnitLabel2.BackColor = System.Drawing.SystemColors.Control
        Me.UnitLabel2.Font = New System.Drawing.Font(StringTable.GetString(37365), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitLabel2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UnitLabel2.Location = New System.Drawing.Point(331, 76)
        Me.UnitLabel2.Name = StringTable.GetString(56389)
        Me.UnitLabel2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.UnitLabel2.Size = New System.Drawing.Size(23, 13)
        Me.UnitLabel2.TabIndex = 98
        Me.UnitLabel2.Text = StringTable.GetString(56322)
        '
        'DepthLabel2
        '
        Me.DepthLabel2.AutoSize = True
        Me.DepthLabel2.BackColor = System.Drawing.SystemColors.Control
        Me.DepthLabel2.Font = New System.Drawing.Font(StringTable.GetString(37365), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DepthLabel2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DepthLabel2.Location = New System.Drawing.Point(17, 81)
        Me.DepthLabel2.Name = StringTable.GetString(56330)
        Me.DepthLabel2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DepthLabel2.Size = New System.Drawing.Size(120, 13)
        Me.DepthLabel2.TabIndex = 97
        Me.DepthLabel2.Tag = StringTable.GetString(56377)
        Me.DepthLabel2.Text = StringTable.GetString(55321)
        '
        'ThicknessLabel2
        '
        Me.ThicknessLabel2.AutoSize = True
        Me.ThicknessLabel2.BackColor = System.Drawing.SystemColors.Control
        Me.ThicknessLabel2.Font = New System.Drawing.Font(StringTable.GetString(37365), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ThicknessLabel2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ThicknessLabel2.Location = New System.Drawing.Point(249, 31)
        Me.ThicknessLabel2.Name = StringTable.GetString(55512)
        Me.ThicknessLabel2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ThicknessLabel2.Size = New System.Drawing.Size(26, 13)
        Me.ThicknessLabel2.TabIndex = 90
        Me.ThicknessLabel2.Text = StringTable.GetString(55715)
        '
        'ColorLabel2
        '
        Me.ColorLabel2.AutoSize = True
        Me.ColorLabel2.BackColor = System.Drawing.SystemColors.Control
        Me.ColorLabel2.Font = New System.Drawing.Font(StringTable.GetString(37365), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColorLabel2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ColorLabel2.Location = New System.Drawing.Point(249, 55)
        Me.ColorLabel2.Name = StringTable.GetString(50757)
        Me.ColorLabel2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ColorLabel2.Size = New System.Drawing.Size(28, 13)
        Me.ColorLabel2.TabIndex = 89
        Me.ColorLabel2.Text = StringTable.GetString(50784)
        '
        'SampleLabel
        '
        Me.SampleLabel.AutoSize = True
        Me.SampleLabel.BackColor = System.Drawing.SystemColors.Control
        Me.SampleLabel.Font = New System.Drawing.Font(StringTable.GetString(37365), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SampleLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SampleLabel.Location = New System.Drawing.Point(331, 51)
        Me.SampleLabel.Name = StringTable.GetString(50695)
        Me.SampleLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SampleLabel.Size = New System.Drawing.Size(23, 13)
        Me.SampleLabel.TabIndex = 88
        Me.SampleLabel.Text = StringTable.GetString(56322)
        '
        'CommentLabel
        '
        Me.CommentLabel.AutoSize = True
        Me.CommentLabel.BackColor = System.Drawing.SystemColors.Control
        Me.CommentLabel.Font = New System.Drawing.Font(StringTable.GetString(37365), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommentLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommentLabel.Location = New System.Drawing.Point(331, 27)
        Me.CommentLabel.Name = StringTable.GetString(50896)
        Me.CommentLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommentLabel.Size = New System.Drawing.Size(23, 13)
        Me.CommentLabel.TabIndex = 87
        Me.CommentLabel.Text = StringTable.GetString(56322)
        '
        'SourceLabel2
        '
        Me.SourceLabel2.AutoSize = True
        Me.SourceLabel2.BackColor = System.Drawing.SystemColors.Control
        Me.SourceLabel2.Font = New System.Drawing.Font(StringTable.GetString(37365), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SourceLabel2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SourceLabel2.Location = New System.Drawing.Point(17, 53)
        Me.SourceLabel2.Name = StringTable.GetString(50914)
        Me.SourceLabel2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SourceLabel2.Size = New System.Drawing.Size(144, 13)
        Me.SourceLabel2.TabIndex = 86
        Me.SourceLabel2.Tag = StringTable.GetString(50822)
        Me.SourceLabel2.Text = StringTable.GetString(50861)
        '
        'DateLabel
        '
        Me.DateLabel.AutoSize = True
        Me.DateLabel.BackColor = System.Drawing.SystemColors.Control
        Me.DateLabel.Font = New System.Drawing.Font(StringTable.GetString(37365), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DateLabel.Location = New System.Drawing.Point(17, 29)
        Me.DateLabel.Name = StringTable.GetString(51050)
        Me.DateLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DateLabel.Size = New System.Drawing.Size(147, 13)
        Me.DateLabel.TabIndex = 85
        Me.DateLabel.Tag = StringTable.GetString(50977)
        Me.DateLabel.Text = StringTable.GetString(50984)
        '
        'StatusLabel2
        '
        Me.StatusLabel2.Location = New System.Drawing.Point(223, 575)
        Me.StatusLabel2.Name = StringTable.GetString(51183)
        Me.StatusLabel2.Size = New System.Drawing.Size(411, 79)
        Me.StatusLabel2.TabIndex = 76
        Me.StatusLabel2.Text = StringTable.GetString(51095)
        '
        'StratigraphyForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1011, 612)
        Me.Controls.Add(Me.StatusLabel2)
        Me.Controls.Add(Me.SettingsGroup)
        Me.Controls.Add(Me.HelpLink)
        Me.Controls.Add(Me.NotesBox)
        Me.Controls.Add(Me.InfoLabel)
        Me.Controls.Add(Me.ImportParametersButton)
        Me.Controls.Add(Me.StratigraphyListView)
        Me.Controls.Add(Me.OkButton)
        Me.Controls.Add(Me.StratigraphyTabs)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.ImportGroupBox)
        Me.Controls.Add(Me.HelpButton)
        Me.Controls.Add(Me.ListGroupBox)
        Me.Controls.Add(Me.Grid2)
        Me.Controls.Add(Me.ValueBox)
        Me.Controls.Add(Me.ConfigureTexturesButton)
        Me.Controls.Add(Me.SelectionGroupBox)
        Me.Controls.Add(Me.DownloadTexturesButton)
        Me.Controls.Add(Me.DetailsGroupBox)
        Me.Controls.Add(Me.SaveStratigraphyButton)
        Me.Controls.Add(Me.StatusLabel)
        Me.Controls.Add(Me.UnitLabel)
        Me.Controls.Add(Me.PreviewPictureBox)
        Me.Controls.Add(Me.PreviewLabel)
        Me.Controls.Add(Me.MainMenuStrip)
        Me.Font = New System.Drawing.Font(StringTable.GetString(37365), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(117, 203)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = StringTable.GetString(51103)
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = StringTable.GetString(51084)
        Me.Text = StringTable.GetString(51124)
        Me.MainMenuStrip.ResumeLayout(False)
        Me.MainMenuStrip.PerformLayout()
        Me.SelectionGroupBox.ResumeLayout(False)
        Me.SelectionGroupBox.PerformLayout()
        Me.DetailsGroupBox.ResumeLayout(False)
        Me.ImportGroupBox.ResumeLayout(False)
        Me.ImportGroupBox.PerformLayout()
        Me.ListGroupBox.ResumeLayout(False)
        Me.ListGroupBox.PerformLayout()
        CType(Me.DepthSlider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Grid3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PreviewPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Grid2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StratigraphyTabs.ResumeLayout(False)
        Me.SettingsGroup.ResumeLayout(False)
        Me.SettingsGroup.PerformLayout()
        CType(Me.ThemeController, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
