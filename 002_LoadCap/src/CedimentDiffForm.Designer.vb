Partial Friend Class CedimentDiffForm
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CedimentDiffForm))
        Me.Command14Button = New System.Windows.Forms.Button()
        Me.Command15Button = New System.Windows.Forms.Button()
        Me.MainTabControl = New System.Windows.Forms.TabControl()
        Me.AreeTabPage = New System.Windows.Forms.TabPage()
        Me.MeshIconPictureBox2 = New System.Windows.Forms.PictureBox()
        Me.MeshCaptionLabel2 = New System.Windows.Forms.Label()
        Me.ImportStratigraficheLabel = New System.Windows.Forms.Label()
        Me.SectionPictureBox = New System.Windows.Forms.PictureBox()
        Me.ImpronteLabel = New System.Windows.Forms.Label()
        Me.AreeGrid = New C1.Win.FlexGrid.C1FlexGrid()
        Me.GridContextMenu2 = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.CopyMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AreeGroupBox = New System.Windows.Forms.GroupBox()
        Me.ConfirmButton = New System.Windows.Forms.Button()
        Me.AreeNameTextBox = New System.Windows.Forms.TextBox()
        Me.AreeValueTextBox = New System.Windows.Forms.TextBox()
        Me.AreeExtraTextBox = New System.Windows.Forms.TextBox()
        Me.AreeNameLabel = New System.Windows.Forms.Label()
        Me.AreeValueLabel = New System.Windows.Forms.Label()
        Me.AreeExtraLabel = New System.Windows.Forms.Label()
        Me.ImpronteTabPage = New System.Windows.Forms.TabPage()
        Me.CurveIconPictureBox2 = New System.Windows.Forms.PictureBox()
        Me.CurveCaptionLabel2 = New System.Windows.Forms.Label()
        Me.PreviewLabel = New System.Windows.Forms.Label()
        Me.ImpronteGrid = New C1.Win.FlexGrid.C1FlexGrid()
        Me.ImpronteGroupBox = New System.Windows.Forms.GroupBox()
        Me.ImpronteButton = New System.Windows.Forms.Button()
        Me.ImpronteNameTextBox = New System.Windows.Forms.TextBox()
        Me.ImpronteValueTextBox = New System.Windows.Forms.TextBox()
        Me.ImpronteDepthTextBox = New System.Windows.Forms.TextBox()
        Me.ImpronteComboBox = New System.Windows.Forms.ComboBox()
        Me.ImpronteNameLabel = New System.Windows.Forms.Label()
        Me.ImpronteValueLabel = New System.Windows.Forms.Label()
        Me.ImpronteDepthLabel = New System.Windows.Forms.Label()
        Me.ImpronteComboLabel = New System.Windows.Forms.Label()
        Me.LegendPictureBox = New System.Windows.Forms.PictureBox()
        Me.DeformataTabPage = New System.Windows.Forms.TabPage()
        Me.MeshGroupBox = New System.Windows.Forms.GroupBox()
        Me.MeshPictureBox2 = New System.Windows.Forms.PictureBox()
        Me.NoteTextBox2 = New System.Windows.Forms.TextBox()
        Me.UnitLabel2 = New System.Windows.Forms.Label()
        Me.CurvePictureBox2 = New System.Windows.Forms.PictureBox()
        Me.ShowMeshCheckBox = New System.Windows.Forms.CheckBox()
        Me.UnitComboBox2 = New System.Windows.Forms.ComboBox()
        Me.ShowIsoCedimentoCheckBox = New System.Windows.Forms.CheckBox()
        Me.NoteLabel2 = New System.Windows.Forms.Label()
        Me.IsoComboBox = New System.Windows.Forms.ComboBox()
        Me.HeaderLabel2 = New System.Windows.Forms.Label()
        Me.AreeCodeTextBox = New System.Windows.Forms.TextBox()
        Me.AreeCodeLabel = New System.Windows.Forms.Label()
        Me.SectionGroupBox2 = New System.Windows.Forms.GroupBox()
        Me.DepthTextBox2 = New System.Windows.Forms.TextBox()
        Me.WidthTextBox2 = New System.Windows.Forms.TextBox()
        Me.DepthLabel2 = New System.Windows.Forms.Label()
        Me.WidthLabel2 = New System.Windows.Forms.Label()
        Me.TableGroupBox = New System.Windows.Forms.GroupBox()
        Me.CancelSectionLabel2 = New System.Windows.Forms.Label()
        Me.ShowSectionTableCheckBox = New System.Windows.Forms.CheckBox()
        Me.SectionNameTextBox = New System.Windows.Forms.TextBox()
        Me.SectionValueTextBox = New System.Windows.Forms.TextBox()
        Me.SectionWidthTextBox = New System.Windows.Forms.TextBox()
        Me.SectionHeightTextBox = New System.Windows.Forms.TextBox()
        Me.SectionDepthTextBox = New System.Windows.Forms.TextBox()
        Me.SectionOffsetTextBox = New System.Windows.Forms.TextBox()
        Me.SectionNameLabel = New System.Windows.Forms.Label()
        Me.CreateSectionLabel = New System.Windows.Forms.Label()
        Me.SectionWidthLabel = New System.Windows.Forms.Label()
        Me.SectionHeightLabel = New System.Windows.Forms.Label()
        Me.SectionDepthLabel = New System.Windows.Forms.Label()
        Me.SectionOffsetLabel = New System.Windows.Forms.Label()
        Me.SectionLabel = New System.Windows.Forms.Label()
        Me.SoloDeformataCheckBox = New System.Windows.Forms.CheckBox()
        Me.DeformataGroupBox = New System.Windows.Forms.GroupBox()
        Me.ComputeProgressBar2 = New System.Windows.Forms.ProgressBar()
        Me.AnalysisButton = New System.Windows.Forms.Button()
        Me.DeformataLabel = New System.Windows.Forms.Label()
        Me.SectionButton = New System.Windows.Forms.Button()
        Me.Command16Button = New System.Windows.Forms.Button()
        Me.SecondaryButton = New System.Windows.Forms.Button()
        Me.MainSplitContainer = New System.Windows.Forms.SplitContainer()
        Me.DrawingControl = New VectorDraw.Professional.Control.VectorDrawBaseControl()
        Me.ThemeController2 = New C1.Win.Themes.C1ThemeController()
        Me.MainTabControl.SuspendLayout()
        Me.AreeTabPage.SuspendLayout()
        CType(Me.MeshIconPictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SectionPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AreeGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GridContextMenu2.SuspendLayout()
        Me.AreeGroupBox.SuspendLayout()
        Me.ImpronteTabPage.SuspendLayout()
        CType(Me.CurveIconPictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImpronteGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ImpronteGroupBox.SuspendLayout()
        CType(Me.LegendPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DeformataTabPage.SuspendLayout()
        Me.MeshGroupBox.SuspendLayout()
        CType(Me.MeshPictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CurvePictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SectionGroupBox2.SuspendLayout()
        Me.TableGroupBox.SuspendLayout()
        Me.DeformataGroupBox.SuspendLayout()
        CType(Me.MainSplitContainer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainSplitContainer.Panel1.SuspendLayout()
        Me.MainSplitContainer.Panel2.SuspendLayout()
        Me.MainSplitContainer.SuspendLayout()
        CType(Me.ThemeController2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Command14Button
        '
        Me.Command14Button.BackColor = System.Drawing.SystemColors.Control
        Me.Command14Button.Font = New System.Drawing.Font(StringTable.GetString(5176), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command14Button.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command14Button.Location = New System.Drawing.Point(1167, 209)
        Me.Command14Button.Name = StringTable.GetString(12525)
        Me.Command14Button.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command14Button.Size = New System.Drawing.Size(36, 19)
        Me.Command14Button.TabIndex = 52
        Me.Command14Button.Text = StringTable.GetString(12446)
        Me.Command14Button.UseVisualStyleBackColor = False
        Me.Command14Button.Visible = False
        '
        'Command15Button
        '
        Me.Command15Button.BackColor = System.Drawing.SystemColors.Control
        Me.Command15Button.Font = New System.Drawing.Font(StringTable.GetString(5176), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command15Button.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command15Button.Location = New System.Drawing.Point(1132, 209)
        Me.Command15Button.Name = StringTable.GetString(12417)
        Me.Command15Button.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command15Button.Size = New System.Drawing.Size(36, 19)
        Me.Command15Button.TabIndex = 51
        Me.Command15Button.Text = StringTable.GetString(12431)
        Me.Command15Button.UseVisualStyleBackColor = False
        Me.Command15Button.Visible = False
        '
        'MainTabControl
        '
        Me.MainTabControl.Controls.Add(Me.AreeTabPage)
        Me.MainTabControl.Controls.Add(Me.ImpronteTabPage)
        Me.MainTabControl.Controls.Add(Me.DeformataTabPage)
        Me.MainTabControl.Location = New System.Drawing.Point(3, 3)
        Me.MainTabControl.Name = StringTable.GetString(12786)
        Me.MainTabControl.SelectedIndex = 0
        Me.MainTabControl.Size = New System.Drawing.Size(459, 617)
        Me.MainTabControl.TabIndex = 55
        '
        'AreeTabPage
        '
        Me.AreeTabPage.BackColor = System.Drawing.Color.White
        Me.AreeTabPage.Controls.Add(Me.MeshIconPictureBox2)
        Me.AreeTabPage.Controls.Add(Me.MeshCaptionLabel2)
        Me.AreeTabPage.Controls.Add(Me.ImportStratigraficheLabel)
        Me.AreeTabPage.Controls.Add(Me.SectionPictureBox)
        Me.AreeTabPage.Controls.Add(Me.ImpronteLabel)
        Me.AreeTabPage.Controls.Add(Me.AreeGrid)
        Me.AreeTabPage.Controls.Add(Me.AreeGroupBox)
        Me.AreeTabPage.Location = New System.Drawing.Point(4, 22)
        Me.AreeTabPage.Name = StringTable.GetString(12776)
        Me.AreeTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.AreeTabPage.Size = New System.Drawing.Size(451, 591)
        Me.AreeTabPage.TabIndex = 0
        Me.AreeTabPage.Tag = StringTable.GetString(12685)
        Me.AreeTabPage.Text = StringTable.GetString(12721)
        '
        'MeshIconPictureBox2
        '
        Me.MeshIconPictureBox2.Location = New System.Drawing.Point(303, 521)
        Me.MeshIconPictureBox2.Name = StringTable.GetString(12715)
        Me.MeshIconPictureBox2.Size = New System.Drawing.Size(39, 37)
        Me.MeshIconPictureBox2.TabIndex = 84
        Me.MeshIconPictureBox2.TabStop = False
        '
        'MeshCaptionLabel2
        '
        Me.MeshCaptionLabel2.AutoSize = True
        Me.MeshCaptionLabel2.Font = New System.Drawing.Font(StringTable.GetString(5176), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MeshCaptionLabel2.Location = New System.Drawing.Point(348, 533)
        Me.MeshCaptionLabel2.Name = StringTable.GetString(15942)
        Me.MeshCaptionLabel2.Size = New System.Drawing.Size(62, 13)
        Me.MeshCaptionLabel2.TabIndex = 83
        Me.MeshCaptionLabel2.Tag = StringTable.GetString(15989)
        Me.MeshCaptionLabel2.Text = StringTable.GetString(15975)
        '
        'ImportStratigraficheLabel
        '
        Me.ImportStratigraficheLabel.AutoSize = True
        Me.ImportStratigraficheLabel.Location = New System.Drawing.Point(69, 533)
        Me.ImportStratigraficheLabel.Name = StringTable.GetString(16003)
        Me.ImportStratigraficheLabel.Size = New System.Drawing.Size(89, 13)
        Me.ImportStratigraficheLabel.TabIndex = 82
        Me.ImportStratigraficheLabel.Tag = StringTable.GetString(16035)
        Me.ImportStratigraficheLabel.Text = StringTable.GetString(16215)
        '
        'SectionPictureBox
        '
        Me.SectionPictureBox.Location = New System.Drawing.Point(24, 521)
        Me.SectionPictureBox.Name = StringTable.GetString(16196)
        Me.SectionPictureBox.Size = New System.Drawing.Size(39, 37)
        Me.SectionPictureBox.TabIndex = 81
        Me.SectionPictureBox.TabStop = False
        '
        'ImpronteLabel
        '
        Me.ImpronteLabel.AutoSize = True
        Me.ImpronteLabel.BackColor = System.Drawing.Color.Transparent
        Me.ImpronteLabel.Font = New System.Drawing.Font(StringTable.GetString(5176), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ImpronteLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ImpronteLabel.Location = New System.Drawing.Point(21, 563)
        Me.ImpronteLabel.Name = StringTable.GetString(16231)
        Me.ImpronteLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ImpronteLabel.Size = New System.Drawing.Size(350, 13)
        Me.ImpronteLabel.TabIndex = 80
        Me.ImpronteLabel.Tag = StringTable.GetString(16147)
        Me.ImpronteLabel.Text = StringTable.GetString(16184)
        '
        'AreeGrid
        '
        Me.AreeGrid.BackColor = System.Drawing.Color.White
        Me.AreeGrid.BorderStyle = C1.Win.FlexGrid.Util.BaseControls.BorderStyleEnum.Light3D
        Me.AreeGrid.ColumnInfo = StringTable.GetString(16363)
        Me.AreeGrid.ContextMenuStrip = Me.GridContextMenu2
        Me.AreeGrid.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.AreeGrid.Location = New System.Drawing.Point(6, 55)
        Me.AreeGrid.Name = StringTable.GetString(15478)
        Me.AreeGrid.Rows.DefaultSize = 20
        Me.AreeGrid.Size = New System.Drawing.Size(412, 450)
        Me.AreeGrid.StyleInfo = resources.GetString(StringTable.GetString(11798))
        Me.AreeGrid.TabIndex = 75
        Me.ThemeController2.SetTheme(Me.AreeGrid, StringTable.GetString(11788))
        Me.AreeGrid.Tree.LineColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        '
        'GridContextMenu2
        '
        Me.GridContextMenu2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyMenuItem2, Me.PasteMenuItem2})
        Me.GridContextMenu2.Name = StringTable.GetString(11987)
        Me.GridContextMenu2.Size = New System.Drawing.Size(151, 48)
        '
        'CopyMenuItem2
        '
        Me.CopyMenuItem2.Name = StringTable.GetString(11982)
        Me.CopyMenuItem2.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.CopyMenuItem2.Size = New System.Drawing.Size(150, 22)
        Me.CopyMenuItem2.Text = StringTable.GetString(10987)
        '
        'PasteMenuItem2
        '
        Me.PasteMenuItem2.Name = StringTable.GetString(10989)
        Me.PasteMenuItem2.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.PasteMenuItem2.Size = New System.Drawing.Size(150, 22)
        Me.PasteMenuItem2.Tag = StringTable.GetString(10887)
        Me.PasteMenuItem2.Text = StringTable.GetString(10933)
        '
        'AreeGroupBox
        '
        Me.AreeGroupBox.BackColor = System.Drawing.Color.Transparent
        Me.AreeGroupBox.Controls.Add(Me.ConfirmButton)
        Me.AreeGroupBox.Controls.Add(Me.AreeNameTextBox)
        Me.AreeGroupBox.Controls.Add(Me.AreeValueTextBox)
        Me.AreeGroupBox.Controls.Add(Me.AreeExtraTextBox)
        Me.AreeGroupBox.Controls.Add(Me.AreeNameLabel)
        Me.AreeGroupBox.Controls.Add(Me.AreeValueLabel)
        Me.AreeGroupBox.Controls.Add(Me.AreeExtraLabel)
        Me.AreeGroupBox.Font = New System.Drawing.Font(StringTable.GetString(5176), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AreeGroupBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AreeGroupBox.Location = New System.Drawing.Point(3, 6)
        Me.AreeGroupBox.Name = StringTable.GetString(10919)
        Me.AreeGroupBox.Padding = New System.Windows.Forms.Padding(0)
        Me.AreeGroupBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AreeGroupBox.Size = New System.Drawing.Size(415, 43)
        Me.AreeGroupBox.TabIndex = 60
        Me.AreeGroupBox.TabStop = False
        '
        'ConfirmButton
        '
        Me.ConfirmButton.BackColor = System.Drawing.SystemColors.Control
        Me.ConfirmButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ConfirmButton.Font = New System.Drawing.Font(StringTable.GetString(5176), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConfirmButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ConfirmButton.Location = New System.Drawing.Point(345, 15)
        Me.ConfirmButton.Name = StringTable.GetString(11086)
        Me.ConfirmButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ConfirmButton.Size = New System.Drawing.Size(25, 21)
        Me.ConfirmButton.TabIndex = 67
        Me.ConfirmButton.Text = StringTable.GetString(11038)
        Me.ConfirmButton.UseVisualStyleBackColor = False
        '
        'AreeNameTextBox
        '
        Me.AreeNameTextBox.AcceptsReturn = True
        Me.AreeNameTextBox.BackColor = System.Drawing.Color.White
        Me.AreeNameTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.AreeNameTextBox.Font = New System.Drawing.Font(StringTable.GetString(5176), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AreeNameTextBox.ForeColor = System.Drawing.Color.Black
        Me.AreeNameTextBox.Location = New System.Drawing.Point(43, 15)
        Me.AreeNameTextBox.MaxLength = 0
        Me.AreeNameTextBox.Name = StringTable.GetString(11010)
        Me.AreeNameTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AreeNameTextBox.Size = New System.Drawing.Size(44, 21)
        Me.AreeNameTextBox.TabIndex = 61
        '
        'AreeValueTextBox
        '
        Me.AreeValueTextBox.AcceptsReturn = True
        Me.AreeValueTextBox.BackColor = System.Drawing.Color.White
        Me.AreeValueTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.AreeValueTextBox.Font = New System.Drawing.Font(StringTable.GetString(5176), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AreeValueTextBox.ForeColor = System.Drawing.Color.Black
        Me.AreeValueTextBox.Location = New System.Drawing.Point(124, 15)
        Me.AreeValueTextBox.MaxLength = 0
        Me.AreeValueTextBox.Name = StringTable.GetString(10666)
        Me.AreeValueTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AreeValueTextBox.Size = New System.Drawing.Size(44, 21)
        Me.AreeValueTextBox.TabIndex = 62
        '
        'AreeExtraTextBox
        '
        Me.AreeExtraTextBox.AcceptsReturn = True
        Me.AreeExtraTextBox.BackColor = System.Drawing.Color.White
        Me.AreeExtraTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.AreeExtraTextBox.Font = New System.Drawing.Font(StringTable.GetString(5176), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AreeExtraTextBox.ForeColor = System.Drawing.Color.Black
        Me.AreeExtraTextBox.Location = New System.Drawing.Point(199, 15)
        Me.AreeExtraTextBox.MaxLength = 0
        Me.AreeExtraTextBox.Name = StringTable.GetString(10668)
        Me.AreeExtraTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AreeExtraTextBox.Size = New System.Drawing.Size(44, 21)
        Me.AreeExtraTextBox.TabIndex = 65
        '
        'AreeNameLabel
        '
        Me.AreeNameLabel.AutoSize = True
        Me.AreeNameLabel.BackColor = System.Drawing.Color.Transparent
        Me.AreeNameLabel.Font = New System.Drawing.Font(StringTable.GetString(5176), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AreeNameLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AreeNameLabel.Location = New System.Drawing.Point(174, 18)
        Me.AreeNameLabel.Name = StringTable.GetString(22102)
        Me.AreeNameLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AreeNameLabel.Size = New System.Drawing.Size(19, 13)
        Me.AreeNameLabel.TabIndex = 66
        Me.AreeNameLabel.Text = StringTable.GetString(22087)
        '
        'AreeValueLabel
        '
        Me.AreeValueLabel.AutoSize = True
        Me.AreeValueLabel.BackColor = System.Drawing.Color.Transparent
        Me.AreeValueLabel.Font = New System.Drawing.Font(StringTable.GetString(5176), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AreeValueLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AreeValueLabel.Location = New System.Drawing.Point(18, 19)
        Me.AreeValueLabel.Name = StringTable.GetString(22164)
        Me.AreeValueLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AreeValueLabel.Size = New System.Drawing.Size(19, 13)
        Me.AreeValueLabel.TabIndex = 64
        Me.AreeValueLabel.Text = StringTable.GetString(21347)
        '
        'AreeExtraLabel
        '
        Me.AreeExtraLabel.AutoSize = True
        Me.AreeExtraLabel.BackColor = System.Drawing.Color.Transparent
        Me.AreeExtraLabel.Font = New System.Drawing.Font(StringTable.GetString(5176), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AreeExtraLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AreeExtraLabel.Location = New System.Drawing.Point(99, 19)
        Me.AreeExtraLabel.Name = StringTable.GetString(21262)
        Me.AreeExtraLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AreeExtraLabel.Size = New System.Drawing.Size(19, 13)
        Me.AreeExtraLabel.TabIndex = 63
        Me.AreeExtraLabel.Text = StringTable.GetString(21457)
        '
        'ImpronteTabPage
        '
        Me.ImpronteTabPage.Controls.Add(Me.CurveIconPictureBox2)
        Me.ImpronteTabPage.Controls.Add(Me.CurveCaptionLabel2)
        Me.ImpronteTabPage.Controls.Add(Me.PreviewLabel)
        Me.ImpronteTabPage.Controls.Add(Me.ImpronteGrid)
        Me.ImpronteTabPage.Controls.Add(Me.ImpronteGroupBox)
        Me.ImpronteTabPage.Controls.Add(Me.ImpronteComboLabel)
        Me.ImpronteTabPage.Controls.Add(Me.LegendPictureBox)
        Me.ImpronteTabPage.Location = New System.Drawing.Point(4, 24)
        Me.ImpronteTabPage.Name = StringTable.GetString(21453)
        Me.ImpronteTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.ImpronteTabPage.Size = New System.Drawing.Size(451, 589)
        Me.ImpronteTabPage.TabIndex = 3
        Me.ImpronteTabPage.Tag = StringTable.GetString(21478)
        Me.ImpronteTabPage.Text = StringTable.GetString(24100)
        Me.ImpronteTabPage.UseVisualStyleBackColor = True
        '
        'CurveIconPictureBox2
        '
        Me.CurveIconPictureBox2.Location = New System.Drawing.Point(303, 513)
        Me.CurveIconPictureBox2.Name = StringTable.GetString(24241)
        Me.CurveIconPictureBox2.Size = New System.Drawing.Size(39, 37)
        Me.CurveIconPictureBox2.TabIndex = 86
        Me.CurveIconPictureBox2.TabStop = False
        '
        'CurveCaptionLabel2
        '
        Me.CurveCaptionLabel2.AutoSize = True
        Me.CurveCaptionLabel2.Font = New System.Drawing.Font(StringTable.GetString(5176), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CurveCaptionLabel2.Location = New System.Drawing.Point(348, 525)
        Me.CurveCaptionLabel2.Name = StringTable.GetString(24401)
        Me.CurveCaptionLabel2.Size = New System.Drawing.Size(62, 13)
        Me.CurveCaptionLabel2.TabIndex = 85
        Me.CurveCaptionLabel2.Tag = StringTable.GetString(15989)
        Me.CurveCaptionLabel2.Text = StringTable.GetString(15975)
        '
        'PreviewLabel
        '
        Me.PreviewLabel.AutoSize = True
        Me.PreviewLabel.Location = New System.Drawing.Point(68, 525)
        Me.PreviewLabel.Name = StringTable.GetString(24438)
        Me.PreviewLabel.Size = New System.Drawing.Size(89, 13)
        Me.PreviewLabel.TabIndex = 84
        Me.PreviewLabel.Tag = StringTable.GetString(16035)
        Me.PreviewLabel.Text = StringTable.GetString(16215)
        '
        'ImpronteGrid
        '
        Me.ImpronteGrid.BackColor = System.Drawing.Color.White
        Me.ImpronteGrid.BorderStyle = C1.Win.FlexGrid.Util.BaseControls.BorderStyleEnum.Light3D
        Me.ImpronteGrid.ColumnInfo = StringTable.GetString(24340)
        Me.ImpronteGrid.ContextMenuStrip = Me.GridContextMenu2
        Me.ImpronteGrid.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.ImpronteGrid.Location = New System.Drawing.Point(3, 64)
        Me.ImpronteGrid.Name = StringTable.GetString(24573)
        Me.ImpronteGrid.Rows.DefaultSize = 20
        Me.ImpronteGrid.Size = New System.Drawing.Size(412, 430)
        Me.ImpronteGrid.StyleInfo = resources.GetString(StringTable.GetString(24464))
        Me.ImpronteGrid.TabIndex = 80
        Me.ThemeController2.SetTheme(Me.ImpronteGrid, StringTable.GetString(11788))
        Me.ImpronteGrid.Tree.LineColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        '
        'ImpronteGroupBox
        '
        Me.ImpronteGroupBox.BackColor = System.Drawing.Color.Transparent
        Me.ImpronteGroupBox.Controls.Add(Me.ImpronteButton)
        Me.ImpronteGroupBox.Controls.Add(Me.ImpronteNameTextBox)
        Me.ImpronteGroupBox.Controls.Add(Me.ImpronteValueTextBox)
        Me.ImpronteGroupBox.Controls.Add(Me.ImpronteDepthTextBox)
        Me.ImpronteGroupBox.Controls.Add(Me.ImpronteComboBox)
        Me.ImpronteGroupBox.Controls.Add(Me.ImpronteNameLabel)
        Me.ImpronteGroupBox.Controls.Add(Me.ImpronteValueLabel)
        Me.ImpronteGroupBox.Controls.Add(Me.ImpronteDepthLabel)
        Me.ImpronteGroupBox.Font = New System.Drawing.Font(StringTable.GetString(5176), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ImpronteGroupBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ImpronteGroupBox.Location = New System.Drawing.Point(3, 15)
        Me.ImpronteGroupBox.Name = StringTable.GetString(24459)
        Me.ImpronteGroupBox.Padding = New System.Windows.Forms.Padding(0)
        Me.ImpronteGroupBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ImpronteGroupBox.Size = New System.Drawing.Size(412, 43)
        Me.ImpronteGroupBox.TabIndex = 78
        Me.ImpronteGroupBox.TabStop = False
        '
        'ImpronteButton
        '
        Me.ImpronteButton.BackColor = System.Drawing.SystemColors.Control
        Me.ImpronteButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ImpronteButton.Font = New System.Drawing.Font(StringTable.GetString(5176), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ImpronteButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ImpronteButton.Location = New System.Drawing.Point(361, 15)
        Me.ImpronteButton.Name = StringTable.GetString(24506)
        Me.ImpronteButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ImpronteButton.Size = New System.Drawing.Size(25, 21)
        Me.ImpronteButton.TabIndex = 72
        Me.ImpronteButton.Text = StringTable.GetString(11038)
        Me.ImpronteButton.UseVisualStyleBackColor = False
        '
        'ImpronteNameTextBox
        '
        Me.ImpronteNameTextBox.AcceptsReturn = True
        Me.ImpronteNameTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.ImpronteNameTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ImpronteNameTextBox.Font = New System.Drawing.Font(StringTable.GetString(5176), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ImpronteNameTextBox.ForeColor = System.Drawing.Color.Black
        Me.ImpronteNameTextBox.Location = New System.Drawing.Point(42, 15)
        Me.ImpronteNameTextBox.MaxLength = 0
        Me.ImpronteNameTextBox.Name = StringTable.GetString(23558)
        Me.ImpronteNameTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ImpronteNameTextBox.Size = New System.Drawing.Size(44, 21)
        Me.ImpronteNameTextBox.TabIndex = 68
        '
        'ImpronteValueTextBox
        '
        Me.ImpronteValueTextBox.AcceptsReturn = True
        Me.ImpronteValueTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.ImpronteValueTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ImpronteValueTextBox.Font = New System.Drawing.Font(StringTable.GetString(5176), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ImpronteValueTextBox.ForeColor = System.Drawing.Color.Black
        Me.ImpronteValueTextBox.Location = New System.Drawing.Point(117, 15)
        Me.ImpronteValueTextBox.MaxLength = 0
        Me.ImpronteValueTextBox.Name = StringTable.GetString(23769)
        Me.ImpronteValueTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ImpronteValueTextBox.Size = New System.Drawing.Size(44, 21)
        Me.ImpronteValueTextBox.TabIndex = 69
        '
        'ImpronteDepthTextBox
        '
        Me.ImpronteDepthTextBox.AcceptsReturn = True
        Me.ImpronteDepthTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.ImpronteDepthTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ImpronteDepthTextBox.Font = New System.Drawing.Font(StringTable.GetString(5176), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ImpronteDepthTextBox.ForeColor = System.Drawing.Color.Black
        Me.ImpronteDepthTextBox.Location = New System.Drawing.Point(195, 15)
        Me.ImpronteDepthTextBox.MaxLength = 0
        Me.ImpronteDepthTextBox.Name = StringTable.GetString(23772)
        Me.ImpronteDepthTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ImpronteDepthTextBox.Size = New System.Drawing.Size(44, 21)
        Me.ImpronteDepthTextBox.TabIndex = 70
        '
        'ImpronteComboBox
        '
        Me.ImpronteComboBox.BackColor = System.Drawing.SystemColors.Window
        Me.ImpronteComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ImpronteComboBox.Font = New System.Drawing.Font(StringTable.GetString(5176), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ImpronteComboBox.ForeColor = System.Drawing.Color.Black
        Me.ImpronteComboBox.Location = New System.Drawing.Point(265, 15)
        Me.ImpronteComboBox.Name = StringTable.GetString(23685)
        Me.ImpronteComboBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ImpronteComboBox.Size = New System.Drawing.Size(89, 21)
        Me.ImpronteComboBox.TabIndex = 71
        '
        'ImpronteNameLabel
        '
        Me.ImpronteNameLabel.AutoSize = True
        Me.ImpronteNameLabel.BackColor = System.Drawing.Color.Transparent
        Me.ImpronteNameLabel.Font = New System.Drawing.Font(StringTable.GetString(5176), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ImpronteNameLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ImpronteNameLabel.Location = New System.Drawing.Point(170, 18)
        Me.ImpronteNameLabel.Name = StringTable.GetString(22736)
        Me.ImpronteNameLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ImpronteNameLabel.Size = New System.Drawing.Size(19, 13)
        Me.ImpronteNameLabel.TabIndex = 59
        Me.ImpronteNameLabel.Text = StringTable.GetString(22087)
        '
        'ImpronteValueLabel
        '
        Me.ImpronteValueLabel.AutoSize = True
        Me.ImpronteValueLabel.BackColor = System.Drawing.Color.Transparent
        Me.ImpronteValueLabel.Font = New System.Drawing.Font(StringTable.GetString(5176), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ImpronteValueLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ImpronteValueLabel.Location = New System.Drawing.Point(92, 19)
        Me.ImpronteValueLabel.Name = StringTable.GetString(22720)
        Me.ImpronteValueLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ImpronteValueLabel.Size = New System.Drawing.Size(19, 13)
        Me.ImpronteValueLabel.TabIndex = 58
        Me.ImpronteValueLabel.Text = StringTable.GetString(21457)
        '
        'ImpronteDepthLabel
        '
        Me.ImpronteDepthLabel.AutoSize = True
        Me.ImpronteDepthLabel.BackColor = System.Drawing.Color.Transparent
        Me.ImpronteDepthLabel.Font = New System.Drawing.Font(StringTable.GetString(5176), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ImpronteDepthLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ImpronteDepthLabel.Location = New System.Drawing.Point(17, 19)
        Me.ImpronteDepthLabel.Name = StringTable.GetString(22731)
        Me.ImpronteDepthLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ImpronteDepthLabel.Size = New System.Drawing.Size(19, 13)
        Me.ImpronteDepthLabel.TabIndex = 57
        Me.ImpronteDepthLabel.Text = StringTable.GetString(21347)
        '
        'ImpronteComboLabel
        '
        Me.ImpronteComboLabel.AutoSize = True
        Me.ImpronteComboLabel.BackColor = System.Drawing.Color.Transparent
        Me.ImpronteComboLabel.Font = New System.Drawing.Font(StringTable.GetString(5176), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ImpronteComboLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ImpronteComboLabel.Location = New System.Drawing.Point(20, 562)
        Me.ImpronteComboLabel.Name = StringTable.GetString(22752)
        Me.ImpronteComboLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ImpronteComboLabel.Size = New System.Drawing.Size(350, 13)
        Me.ImpronteComboLabel.TabIndex = 79
        Me.ImpronteComboLabel.Tag = StringTable.GetString(16147)
        Me.ImpronteComboLabel.Text = StringTable.GetString(16184)
        '
        'LegendPictureBox
        '
        Me.LegendPictureBox.Location = New System.Drawing.Point(23, 513)
        Me.LegendPictureBox.Name = StringTable.GetString(22686)
        Me.LegendPictureBox.Size = New System.Drawing.Size(39, 37)
        Me.LegendPictureBox.TabIndex = 83
        Me.LegendPictureBox.TabStop = False
        '
        'DeformataTabPage
        '
        Me.DeformataTabPage.BackColor = System.Drawing.SystemColors.Control
        Me.DeformataTabPage.Controls.Add(Me.MeshGroupBox)
        Me.DeformataTabPage.Controls.Add(Me.AreeCodeTextBox)
        Me.DeformataTabPage.Controls.Add(Me.AreeCodeLabel)
        Me.DeformataTabPage.Controls.Add(Me.SectionGroupBox2)
        Me.DeformataTabPage.Controls.Add(Me.TableGroupBox)
        Me.DeformataTabPage.Controls.Add(Me.SoloDeformataCheckBox)
        Me.DeformataTabPage.Controls.Add(Me.DeformataGroupBox)
        Me.DeformataTabPage.Location = New System.Drawing.Point(4, 24)
        Me.DeformataTabPage.Name = StringTable.GetString(22709)
        Me.DeformataTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.DeformataTabPage.Size = New System.Drawing.Size(451, 589)
        Me.DeformataTabPage.TabIndex = 2
        Me.DeformataTabPage.Tag = StringTable.GetString(18408)
        Me.DeformataTabPage.Text = StringTable.GetString(18320)
        '
        'MeshGroupBox
        '
        Me.MeshGroupBox.BackColor = System.Drawing.SystemColors.Control
        Me.MeshGroupBox.Controls.Add(Me.MeshPictureBox2)
        Me.MeshGroupBox.Controls.Add(Me.NoteTextBox2)
        Me.MeshGroupBox.Controls.Add(Me.UnitLabel2)
        Me.MeshGroupBox.Controls.Add(Me.CurvePictureBox2)
        Me.MeshGroupBox.Controls.Add(Me.ShowMeshCheckBox)
        Me.MeshGroupBox.Controls.Add(Me.UnitComboBox2)
        Me.MeshGroupBox.Controls.Add(Me.ShowIsoCedimentoCheckBox)
        Me.MeshGroupBox.Controls.Add(Me.NoteLabel2)
        Me.MeshGroupBox.Controls.Add(Me.IsoComboBox)
        Me.MeshGroupBox.Controls.Add(Me.HeaderLabel2)
        Me.MeshGroupBox.Font = New System.Drawing.Font(StringTable.GetString(5176), 8.25!)
        Me.MeshGroupBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MeshGroupBox.Location = New System.Drawing.Point(18, 95)
        Me.MeshGroupBox.Name = StringTable.GetString(18363)
        Me.MeshGroupBox.Padding = New System.Windows.Forms.Padding(0)
        Me.MeshGroupBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MeshGroupBox.Size = New System.Drawing.Size(415, 166)
        Me.MeshGroupBox.TabIndex = 29
        Me.MeshGroupBox.TabStop = False
        Me.MeshGroupBox.Tag = StringTable.GetString(17520)
        Me.MeshGroupBox.Text = StringTable.GetString(17720)
        '
        'MeshPictureBox2
        '
        Me.MeshPictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MeshPictureBox2.Location = New System.Drawing.Point(372, 78)
        Me.MeshPictureBox2.Name = StringTable.GetString(17862)
        Me.MeshPictureBox2.Size = New System.Drawing.Size(21, 21)
        Me.MeshPictureBox2.TabIndex = 57
        Me.MeshPictureBox2.TabStop = False
        '
        'NoteTextBox2
        '
        Me.NoteTextBox2.AcceptsReturn = True
        Me.NoteTextBox2.BackColor = System.Drawing.Color.White
        Me.NoteTextBox2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.NoteTextBox2.Font = New System.Drawing.Font(StringTable.GetString(5176), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoteTextBox2.ForeColor = System.Drawing.Color.Black
        Me.NoteTextBox2.Location = New System.Drawing.Point(345, 135)
        Me.NoteTextBox2.MaxLength = 0
        Me.NoteTextBox2.Name = StringTable.GetString(17851)
        Me.NoteTextBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NoteTextBox2.Size = New System.Drawing.Size(49, 21)
        Me.NoteTextBox2.TabIndex = 41
        Me.NoteTextBox2.Text = StringTable.GetString(17833)
        '
        'UnitLabel2
        '
        Me.UnitLabel2.AutoSize = True
        Me.UnitLabel2.BackColor = System.Drawing.SystemColors.Control
        Me.UnitLabel2.Font = New System.Drawing.Font(StringTable.GetString(5176), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitLabel2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UnitLabel2.Location = New System.Drawing.Point(9, 140)
        Me.UnitLabel2.Name = StringTable.GetString(17837)
        Me.UnitLabel2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.UnitLabel2.Size = New System.Drawing.Size(85, 13)
        Me.UnitLabel2.TabIndex = 8
        Me.UnitLabel2.Tag = StringTable.GetString(16982)
        Me.UnitLabel2.Text = StringTable.GetString(16986)
        '
        'CurvePictureBox2
        '
        Me.CurvePictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CurvePictureBox2.Location = New System.Drawing.Point(372, 51)
        Me.CurvePictureBox2.Name = StringTable.GetString(17152)
        Me.CurvePictureBox2.Size = New System.Drawing.Size(21, 21)
        Me.CurvePictureBox2.TabIndex = 46
        Me.CurvePictureBox2.TabStop = False
        '
        'ShowMeshCheckBox
        '
        Me.ShowMeshCheckBox.AutoSize = True
        Me.ShowMeshCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me.ShowMeshCheckBox.Font = New System.Drawing.Font(StringTable.GetString(5176), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShowMeshCheckBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ShowMeshCheckBox.Location = New System.Drawing.Point(12, 79)
        Me.ShowMeshCheckBox.Name = StringTable.GetString(17195)
        Me.ShowMeshCheckBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowMeshCheckBox.Size = New System.Drawing.Size(99, 17)
        Me.ShowMeshCheckBox.TabIndex = 39
        Me.ShowMeshCheckBox.Tag = StringTable.GetString(17346)
        Me.ShowMeshCheckBox.Text = StringTable.GetString(17389)
        Me.ShowMeshCheckBox.UseVisualStyleBackColor = False
        '
        'UnitComboBox2
        '
        Me.UnitComboBox2.BackColor = System.Drawing.Color.White
        Me.UnitComboBox2.Font = New System.Drawing.Font(StringTable.GetString(5176), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitComboBox2.ForeColor = System.Drawing.Color.Black
        Me.UnitComboBox2.Location = New System.Drawing.Point(345, 105)
        Me.UnitComboBox2.Name = StringTable.GetString(17343)
        Me.UnitComboBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.UnitComboBox2.Size = New System.Drawing.Size(49, 21)
        Me.UnitComboBox2.TabIndex = 45
        Me.UnitComboBox2.Text = StringTable.GetString(16468)
        '
        'ShowIsoCedimentoCheckBox
        '
        Me.ShowIsoCedimentoCheckBox.AutoSize = True
        Me.ShowIsoCedimentoCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me.ShowIsoCedimentoCheckBox.Font = New System.Drawing.Font(StringTable.GetString(5176), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShowIsoCedimentoCheckBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ShowIsoCedimentoCheckBox.Location = New System.Drawing.Point(12, 52)
        Me.ShowIsoCedimentoCheckBox.Name = StringTable.GetString(16478)
        Me.ShowIsoCedimentoCheckBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIsoCedimentoCheckBox.Size = New System.Drawing.Size(166, 17)
        Me.ShowIsoCedimentoCheckBox.TabIndex = 37
        Me.ShowIsoCedimentoCheckBox.Tag = StringTable.GetString(16483)
        Me.ShowIsoCedimentoCheckBox.Text = StringTable.GetString(16490)
        Me.ShowIsoCedimentoCheckBox.UseVisualStyleBackColor = False
        '
        'NoteLabel2
        '
        Me.NoteLabel2.AutoSize = True
        Me.NoteLabel2.BackColor = System.Drawing.SystemColors.Control
        Me.NoteLabel2.Font = New System.Drawing.Font(StringTable.GetString(5176), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoteLabel2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.NoteLabel2.Location = New System.Drawing.Point(12, 110)
        Me.NoteLabel2.Name = StringTable.GetString(16433)
        Me.NoteLabel2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NoteLabel2.Size = New System.Drawing.Size(122, 13)
        Me.NoteLabel2.TabIndex = 13
        Me.NoteLabel2.Tag = StringTable.GetString(16423)
        Me.NoteLabel2.Text = StringTable.GetString(19638)
        '
        'IsoComboBox
        '
        Me.IsoComboBox.BackColor = System.Drawing.Color.White
        Me.IsoComboBox.Font = New System.Drawing.Font(StringTable.GetString(5176), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IsoComboBox.ForeColor = System.Drawing.Color.Black
        Me.IsoComboBox.Location = New System.Drawing.Point(345, 23)
        Me.IsoComboBox.Name = StringTable.GetString(19834)
        Me.IsoComboBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.IsoComboBox.Size = New System.Drawing.Size(49, 21)
        Me.IsoComboBox.TabIndex = 35
        Me.IsoComboBox.Text = StringTable.GetString(17833)
        '
        'HeaderLabel2
        '
        Me.HeaderLabel2.BackColor = System.Drawing.SystemColors.Control
        Me.HeaderLabel2.Font = New System.Drawing.Font(StringTable.GetString(5176), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderLabel2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.HeaderLabel2.Location = New System.Drawing.Point(12, 23)
        Me.HeaderLabel2.Name = StringTable.GetString(19922)
        Me.HeaderLabel2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HeaderLabel2.Size = New System.Drawing.Size(157, 13)
        Me.HeaderLabel2.TabIndex = 5
        Me.HeaderLabel2.Tag = StringTable.GetString(19933)
        Me.HeaderLabel2.Text = StringTable.GetString(19937)
        '
        'AreeCodeTextBox
        '
        Me.AreeCodeTextBox.AcceptsReturn = True
        Me.AreeCodeTextBox.BackColor = System.Drawing.Color.White
        Me.AreeCodeTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.AreeCodeTextBox.Font = New System.Drawing.Font(StringTable.GetString(5176), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AreeCodeTextBox.ForeColor = System.Drawing.Color.Black
        Me.AreeCodeTextBox.Location = New System.Drawing.Point(363, 554)
        Me.AreeCodeTextBox.MaxLength = 0
        Me.AreeCodeTextBox.Name = StringTable.GetString(18651)
        Me.AreeCodeTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AreeCodeTextBox.Size = New System.Drawing.Size(49, 21)
        Me.AreeCodeTextBox.TabIndex = 43
        Me.AreeCodeTextBox.Text = StringTable.GetString(16468)
        Me.AreeCodeTextBox.Visible = False
        '
        'AreeCodeLabel
        '
        Me.AreeCodeLabel.BackColor = System.Drawing.SystemColors.Control
        Me.AreeCodeLabel.Font = New System.Drawing.Font(StringTable.GetString(5176), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AreeCodeLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AreeCodeLabel.Location = New System.Drawing.Point(62, 557)
        Me.AreeCodeLabel.Name = StringTable.GetString(18610)
        Me.AreeCodeLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AreeCodeLabel.Size = New System.Drawing.Size(109, 13)
        Me.AreeCodeLabel.TabIndex = 9
        Me.AreeCodeLabel.Tag = StringTable.GetString(18758)
        Me.AreeCodeLabel.Text = StringTable.GetString(18766)
        Me.AreeCodeLabel.Visible = False
        '
        'SectionGroupBox2
        '
        Me.SectionGroupBox2.BackColor = System.Drawing.SystemColors.Control
        Me.SectionGroupBox2.Controls.Add(Me.DepthTextBox2)
        Me.SectionGroupBox2.Controls.Add(Me.WidthTextBox2)
        Me.SectionGroupBox2.Controls.Add(Me.DepthLabel2)
        Me.SectionGroupBox2.Controls.Add(Me.WidthLabel2)
        Me.SectionGroupBox2.Font = New System.Drawing.Font(StringTable.GetString(5176), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SectionGroupBox2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SectionGroupBox2.Location = New System.Drawing.Point(18, 16)
        Me.SectionGroupBox2.Name = StringTable.GetString(18709)
        Me.SectionGroupBox2.Padding = New System.Windows.Forms.Padding(0)
        Me.SectionGroupBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SectionGroupBox2.Size = New System.Drawing.Size(415, 71)
        Me.SectionGroupBox2.TabIndex = 13
        Me.SectionGroupBox2.TabStop = False
        Me.SectionGroupBox2.Text = StringTable.GetString(18881)
        '
        'DepthTextBox2
        '
        Me.DepthTextBox2.AcceptsReturn = True
        Me.DepthTextBox2.BackColor = System.Drawing.Color.White
        Me.DepthTextBox2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.DepthTextBox2.Font = New System.Drawing.Font(StringTable.GetString(5176), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DepthTextBox2.ForeColor = System.Drawing.Color.Black
        Me.DepthTextBox2.Location = New System.Drawing.Point(344, 39)
        Me.DepthTextBox2.MaxLength = 0
        Me.DepthTextBox2.Name = StringTable.GetString(18884)
        Me.DepthTextBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DepthTextBox2.Size = New System.Drawing.Size(49, 21)
        Me.DepthTextBox2.TabIndex = 26
        Me.DepthTextBox2.Text = StringTable.GetString(16468)
        '
        'WidthTextBox2
        '
        Me.WidthTextBox2.AcceptsReturn = True
        Me.WidthTextBox2.BackColor = System.Drawing.Color.White
        Me.WidthTextBox2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.WidthTextBox2.Font = New System.Drawing.Font(StringTable.GetString(5176), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WidthTextBox2.ForeColor = System.Drawing.Color.Black
        Me.WidthTextBox2.Location = New System.Drawing.Point(344, 15)
        Me.WidthTextBox2.MaxLength = 0
        Me.WidthTextBox2.Name = StringTable.GetString(18921)
        Me.WidthTextBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.WidthTextBox2.Size = New System.Drawing.Size(49, 21)
        Me.WidthTextBox2.TabIndex = 24
        Me.WidthTextBox2.Text = StringTable.GetString(16468)
        '
        'DepthLabel2
        '
        Me.DepthLabel2.BackColor = System.Drawing.SystemColors.Control
        Me.DepthLabel2.Font = New System.Drawing.Font(StringTable.GetString(5176), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DepthLabel2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DepthLabel2.Location = New System.Drawing.Point(12, 42)
        Me.DepthLabel2.Name = StringTable.GetString(18823)
        Me.DepthLabel2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DepthLabel2.Size = New System.Drawing.Size(184, 13)
        Me.DepthLabel2.TabIndex = 3
        Me.DepthLabel2.Tag = StringTable.GetString(30710)
        Me.DepthLabel2.Text = StringTable.GetString(30703)
        '
        'WidthLabel2
        '
        Me.WidthLabel2.BackColor = System.Drawing.SystemColors.Control
        Me.WidthLabel2.Font = New System.Drawing.Font(StringTable.GetString(5176), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WidthLabel2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.WidthLabel2.Location = New System.Drawing.Point(12, 18)
        Me.WidthLabel2.Name = StringTable.GetString(29522)
        Me.WidthLabel2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.WidthLabel2.Size = New System.Drawing.Size(179, 13)
        Me.WidthLabel2.TabIndex = 2
        Me.WidthLabel2.Tag = StringTable.GetString(29555)
        Me.WidthLabel2.Text = StringTable.GetString(29559)
        '
        'TableGroupBox
        '
        Me.TableGroupBox.BackColor = System.Drawing.SystemColors.Control
        Me.TableGroupBox.Controls.Add(Me.CancelSectionLabel2)
        Me.TableGroupBox.Controls.Add(Me.ShowSectionTableCheckBox)
        Me.TableGroupBox.Controls.Add(Me.SectionNameTextBox)
        Me.TableGroupBox.Controls.Add(Me.SectionValueTextBox)
        Me.TableGroupBox.Controls.Add(Me.SectionWidthTextBox)
        Me.TableGroupBox.Controls.Add(Me.SectionHeightTextBox)
        Me.TableGroupBox.Controls.Add(Me.SectionDepthTextBox)
        Me.TableGroupBox.Controls.Add(Me.SectionOffsetTextBox)
        Me.TableGroupBox.Controls.Add(Me.SectionNameLabel)
        Me.TableGroupBox.Controls.Add(Me.CreateSectionLabel)
        Me.TableGroupBox.Controls.Add(Me.SectionWidthLabel)
        Me.TableGroupBox.Controls.Add(Me.SectionHeightLabel)
        Me.TableGroupBox.Controls.Add(Me.SectionDepthLabel)
        Me.TableGroupBox.Controls.Add(Me.SectionOffsetLabel)
        Me.TableGroupBox.Controls.Add(Me.SectionLabel)
        Me.TableGroupBox.Font = New System.Drawing.Font(StringTable.GetString(5176), 8.25!)
        Me.TableGroupBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TableGroupBox.Location = New System.Drawing.Point(18, 364)
        Me.TableGroupBox.Name = StringTable.GetString(29465)
        Me.TableGroupBox.Padding = New System.Windows.Forms.Padding(0)
        Me.TableGroupBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TableGroupBox.Size = New System.Drawing.Size(415, 184)
        Me.TableGroupBox.TabIndex = 14
        Me.TableGroupBox.TabStop = False
        Me.TableGroupBox.Tag = StringTable.GetString(29488)
        Me.TableGroupBox.Text = StringTable.GetString(29483)
        '
        'CancelSectionLabel2
        '
        Me.CancelSectionLabel2.AutoSize = True
        Me.CancelSectionLabel2.BackColor = System.Drawing.SystemColors.Control
        Me.CancelSectionLabel2.Font = New System.Drawing.Font(StringTable.GetString(5176), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelSectionLabel2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancelSectionLabel2.Location = New System.Drawing.Point(292, 159)
        Me.CancelSectionLabel2.Name = StringTable.GetString(28799)
        Me.CancelSectionLabel2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CancelSectionLabel2.Size = New System.Drawing.Size(47, 13)
        Me.CancelSectionLabel2.TabIndex = 50
        Me.CancelSectionLabel2.Tag = StringTable.GetString(28698)
        Me.CancelSectionLabel2.Text = StringTable.GetString(28675)
        Me.CancelSectionLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ShowSectionTableCheckBox
        '
        Me.ShowSectionTableCheckBox.AutoSize = True
        Me.ShowSectionTableCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me.ShowSectionTableCheckBox.Font = New System.Drawing.Font(StringTable.GetString(5176), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShowSectionTableCheckBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ShowSectionTableCheckBox.Location = New System.Drawing.Point(15, 25)
        Me.ShowSectionTableCheckBox.Name = StringTable.GetString(28863)
        Me.ShowSectionTableCheckBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowSectionTableCheckBox.Size = New System.Drawing.Size(106, 17)
        Me.ShowSectionTableCheckBox.TabIndex = 12
        Me.ShowSectionTableCheckBox.Tag = StringTable.GetString(32193)
        Me.ShowSectionTableCheckBox.Text = StringTable.GetString(32235)
        Me.ShowSectionTableCheckBox.UseVisualStyleBackColor = False
        '
        'SectionNameTextBox
        '
        Me.SectionNameTextBox.AcceptsReturn = True
        Me.SectionNameTextBox.BackColor = System.Drawing.Color.White
        Me.SectionNameTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.SectionNameTextBox.Font = New System.Drawing.Font(StringTable.GetString(5176), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SectionNameTextBox.ForeColor = System.Drawing.Color.Black
        Me.SectionNameTextBox.Location = New System.Drawing.Point(183, 71)
        Me.SectionNameTextBox.MaxLength = 0
        Me.SectionNameTextBox.Name = StringTable.GetString(32170)
        Me.SectionNameTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SectionNameTextBox.Size = New System.Drawing.Size(49, 21)
        Me.SectionNameTextBox.TabIndex = 16
        Me.SectionNameTextBox.Text = StringTable.GetString(17833)
        '
        'SectionValueTextBox
        '
        Me.SectionValueTextBox.AcceptsReturn = True
        Me.SectionValueTextBox.BackColor = System.Drawing.Color.White
        Me.SectionValueTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.SectionValueTextBox.Font = New System.Drawing.Font(StringTable.GetString(5176), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SectionValueTextBox.ForeColor = System.Drawing.Color.Black
        Me.SectionValueTextBox.Location = New System.Drawing.Point(45, 125)
        Me.SectionValueTextBox.MaxLength = 0
        Me.SectionValueTextBox.Name = StringTable.GetString(31324)
        Me.SectionValueTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SectionValueTextBox.Size = New System.Drawing.Size(49, 21)
        Me.SectionValueTextBox.TabIndex = 21
        Me.SectionValueTextBox.Text = StringTable.GetString(31358)
        '
        'SectionWidthTextBox
        '
        Me.SectionWidthTextBox.AcceptsReturn = True
        Me.SectionWidthTextBox.BackColor = System.Drawing.Color.White
        Me.SectionWidthTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.SectionWidthTextBox.Font = New System.Drawing.Font(StringTable.GetString(5176), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SectionWidthTextBox.ForeColor = System.Drawing.Color.Black
        Me.SectionWidthTextBox.Location = New System.Drawing.Point(183, 125)
        Me.SectionWidthTextBox.MaxLength = 0
        Me.SectionWidthTextBox.Name = StringTable.GetString(31214)
        Me.SectionWidthTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SectionWidthTextBox.Size = New System.Drawing.Size(49, 21)
        Me.SectionWidthTextBox.TabIndex = 22
        Me.SectionWidthTextBox.Text = StringTable.GetString(31358)
        '
        'SectionHeightTextBox
        '
        Me.SectionHeightTextBox.AcceptsReturn = True
        Me.SectionHeightTextBox.BackColor = System.Drawing.Color.White
        Me.SectionHeightTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.SectionHeightTextBox.Font = New System.Drawing.Font(StringTable.GetString(5176), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SectionHeightTextBox.ForeColor = System.Drawing.Color.Black
        Me.SectionHeightTextBox.Location = New System.Drawing.Point(185, 40)
        Me.SectionHeightTextBox.MaxLength = 0
        Me.SectionHeightTextBox.Name = StringTable.GetString(26191)
        Me.SectionHeightTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SectionHeightTextBox.Size = New System.Drawing.Size(209, 21)
        Me.SectionHeightTextBox.TabIndex = 15
        Me.SectionHeightTextBox.Text = StringTable.GetString(26239)
        '
        'SectionDepthTextBox
        '
        Me.SectionDepthTextBox.AcceptsReturn = True
        Me.SectionDepthTextBox.BackColor = System.Drawing.Color.White
        Me.SectionDepthTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.SectionDepthTextBox.Font = New System.Drawing.Font(StringTable.GetString(5176), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SectionDepthTextBox.ForeColor = System.Drawing.Color.Black
        Me.SectionDepthTextBox.Location = New System.Drawing.Point(45, 98)
        Me.SectionDepthTextBox.MaxLength = 0
        Me.SectionDepthTextBox.Name = StringTable.GetString(26350)
        Me.SectionDepthTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SectionDepthTextBox.Size = New System.Drawing.Size(49, 21)
        Me.SectionDepthTextBox.TabIndex = 18
        Me.SectionDepthTextBox.Text = StringTable.GetString(26262)
        '
        'SectionOffsetTextBox
        '
        Me.SectionOffsetTextBox.AcceptsReturn = True
        Me.SectionOffsetTextBox.BackColor = System.Drawing.Color.White
        Me.SectionOffsetTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.SectionOffsetTextBox.Font = New System.Drawing.Font(StringTable.GetString(5176), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SectionOffsetTextBox.ForeColor = System.Drawing.Color.Black
        Me.SectionOffsetTextBox.Location = New System.Drawing.Point(183, 98)
        Me.SectionOffsetTextBox.MaxLength = 0
        Me.SectionOffsetTextBox.Name = StringTable.GetString(26495)
        Me.SectionOffsetTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SectionOffsetTextBox.Size = New System.Drawing.Size(49, 21)
        Me.SectionOffsetTextBox.TabIndex = 19
        Me.SectionOffsetTextBox.Text = StringTable.GetString(26563)
        '
        'SectionNameLabel
        '
        Me.SectionNameLabel.AutoSize = True
        Me.SectionNameLabel.BackColor = System.Drawing.SystemColors.Control
        Me.SectionNameLabel.Font = New System.Drawing.Font(StringTable.GetString(5176), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SectionNameLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SectionNameLabel.Location = New System.Drawing.Point(15, 75)
        Me.SectionNameLabel.Name = StringTable.GetString(25741)
        Me.SectionNameLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SectionNameLabel.Size = New System.Drawing.Size(85, 13)
        Me.SectionNameLabel.TabIndex = 49
        Me.SectionNameLabel.Tag = StringTable.GetString(16982)
        Me.SectionNameLabel.Text = StringTable.GetString(16986)
        '
        'CreateSectionLabel
        '
        Me.CreateSectionLabel.AutoSize = True
        Me.CreateSectionLabel.BackColor = System.Drawing.SystemColors.Control
        Me.CreateSectionLabel.Font = New System.Drawing.Font(StringTable.GetString(5176), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CreateSectionLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CreateSectionLabel.Location = New System.Drawing.Point(180, 159)
        Me.CreateSectionLabel.Name = StringTable.GetString(25900)
        Me.CreateSectionLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CreateSectionLabel.Size = New System.Drawing.Size(81, 13)
        Me.CreateSectionLabel.TabIndex = 30
        Me.CreateSectionLabel.Tag = StringTable.GetString(24675)
        Me.CreateSectionLabel.Text = StringTable.GetString(24592)
        Me.CreateSectionLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SectionWidthLabel
        '
        Me.SectionWidthLabel.AutoSize = True
        Me.SectionWidthLabel.BackColor = System.Drawing.SystemColors.Control
        Me.SectionWidthLabel.Font = New System.Drawing.Font(StringTable.GetString(5176), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SectionWidthLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SectionWidthLabel.Location = New System.Drawing.Point(153, 133)
        Me.SectionWidthLabel.Name = StringTable.GetString(24610)
        Me.SectionWidthLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SectionWidthLabel.Size = New System.Drawing.Size(19, 13)
        Me.SectionWidthLabel.TabIndex = 27
        Me.SectionWidthLabel.Text = StringTable.GetString(24831)
        '
        'SectionHeightLabel
        '
        Me.SectionHeightLabel.AutoSize = True
        Me.SectionHeightLabel.BackColor = System.Drawing.SystemColors.Control
        Me.SectionHeightLabel.Font = New System.Drawing.Font(StringTable.GetString(5176), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SectionHeightLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SectionHeightLabel.Location = New System.Drawing.Point(15, 133)
        Me.SectionHeightLabel.Name = StringTable.GetString(24731)
        Me.SectionHeightLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SectionHeightLabel.Size = New System.Drawing.Size(19, 13)
        Me.SectionHeightLabel.TabIndex = 25
        Me.SectionHeightLabel.Text = StringTable.GetString(21457)
        '
        'SectionDepthLabel
        '
        Me.SectionDepthLabel.AutoSize = True
        Me.SectionDepthLabel.BackColor = System.Drawing.SystemColors.Control
        Me.SectionDepthLabel.Font = New System.Drawing.Font(StringTable.GetString(5176), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SectionDepthLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SectionDepthLabel.Location = New System.Drawing.Point(153, 106)
        Me.SectionDepthLabel.Name = StringTable.GetString(24740)
        Me.SectionDepthLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SectionDepthLabel.Size = New System.Drawing.Size(19, 13)
        Me.SectionDepthLabel.TabIndex = 23
        Me.SectionDepthLabel.Text = StringTable.GetString(24912)
        '
        'SectionOffsetLabel
        '
        Me.SectionOffsetLabel.AutoSize = True
        Me.SectionOffsetLabel.BackColor = System.Drawing.SystemColors.Control
        Me.SectionOffsetLabel.Font = New System.Drawing.Font(StringTable.GetString(5176), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SectionOffsetLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SectionOffsetLabel.Location = New System.Drawing.Point(15, 106)
        Me.SectionOffsetLabel.Name = StringTable.GetString(28220)
        Me.SectionOffsetLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SectionOffsetLabel.Size = New System.Drawing.Size(19, 13)
        Me.SectionOffsetLabel.TabIndex = 20
        Me.SectionOffsetLabel.Text = StringTable.GetString(21347)
        '
        'SectionLabel
        '
        Me.SectionLabel.BackColor = System.Drawing.SystemColors.Control
        Me.SectionLabel.Font = New System.Drawing.Font(StringTable.GetString(5176), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SectionLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SectionLabel.Location = New System.Drawing.Point(15, 48)
        Me.SectionLabel.Name = StringTable.GetString(28366)
        Me.SectionLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SectionLabel.Size = New System.Drawing.Size(79, 13)
        Me.SectionLabel.TabIndex = 17
        Me.SectionLabel.Tag = StringTable.GetString(28389)
        Me.SectionLabel.Text = StringTable.GetString(28305)
        '
        'SoloDeformataCheckBox
        '
        Me.SoloDeformataCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me.SoloDeformataCheckBox.Font = New System.Drawing.Font(StringTable.GetString(5176), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SoloDeformataCheckBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SoloDeformataCheckBox.Location = New System.Drawing.Point(18, 333)
        Me.SoloDeformataCheckBox.Name = StringTable.GetString(28293)
        Me.SoloDeformataCheckBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SoloDeformataCheckBox.Size = New System.Drawing.Size(415, 16)
        Me.SoloDeformataCheckBox.TabIndex = 55
        Me.SoloDeformataCheckBox.Tag = StringTable.GetString(28344)
        Me.SoloDeformataCheckBox.Text = StringTable.GetString(28329)
        Me.SoloDeformataCheckBox.UseVisualStyleBackColor = False
        '
        'DeformataGroupBox
        '
        Me.DeformataGroupBox.BackColor = System.Drawing.SystemColors.Control
        Me.DeformataGroupBox.Controls.Add(Me.ComputeProgressBar2)
        Me.DeformataGroupBox.Controls.Add(Me.AnalysisButton)
        Me.DeformataGroupBox.Controls.Add(Me.DeformataLabel)
        Me.DeformataGroupBox.Font = New System.Drawing.Font(StringTable.GetString(5176), 8.25!)
        Me.DeformataGroupBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DeformataGroupBox.Location = New System.Drawing.Point(18, 267)
        Me.DeformataGroupBox.Name = StringTable.GetString(28531)
        Me.DeformataGroupBox.Padding = New System.Windows.Forms.Padding(0)
        Me.DeformataGroupBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DeformataGroupBox.Size = New System.Drawing.Size(415, 48)
        Me.DeformataGroupBox.TabIndex = 28
        Me.DeformataGroupBox.TabStop = False
        Me.DeformataGroupBox.Tag = StringTable.GetString(28434)
        Me.DeformataGroupBox.Text = StringTable.GetString(28445)
        '
        'ComputeProgressBar2
        '
        Me.ComputeProgressBar2.Location = New System.Drawing.Point(244, 17)
        Me.ComputeProgressBar2.Name = StringTable.GetString(27090)
        Me.ComputeProgressBar2.Size = New System.Drawing.Size(150, 23)
        Me.ComputeProgressBar2.TabIndex = 51
        Me.ComputeProgressBar2.Value = 20
        Me.ComputeProgressBar2.Visible = False
        '
        'AnalysisButton
        '
        Me.AnalysisButton.BackColor = System.Drawing.SystemColors.Control
        Me.AnalysisButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.AnalysisButton.Font = New System.Drawing.Font(StringTable.GetString(5176), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnalysisButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AnalysisButton.Location = New System.Drawing.Point(18, 17)
        Me.AnalysisButton.Name = StringTable.GetString(27015)
        Me.AnalysisButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AnalysisButton.Size = New System.Drawing.Size(79, 25)
        Me.AnalysisButton.TabIndex = 10
        Me.AnalysisButton.Tag = StringTable.GetString(18408)
        Me.AnalysisButton.Text = StringTable.GetString(18320)
        Me.AnalysisButton.UseVisualStyleBackColor = False
        '
        'DeformataLabel
        '
        Me.DeformataLabel.AutoSize = True
        Me.DeformataLabel.BackColor = System.Drawing.SystemColors.Control
        Me.DeformataLabel.Font = New System.Drawing.Font(StringTable.GetString(5176), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DeformataLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DeformataLabel.Location = New System.Drawing.Point(121, 23)
        Me.DeformataLabel.Name = StringTable.GetString(38413)
        Me.DeformataLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DeformataLabel.Size = New System.Drawing.Size(58, 13)
        Me.DeformataLabel.TabIndex = 50
        Me.DeformataLabel.Tag = StringTable.GetString(38461)
        Me.DeformataLabel.Text = StringTable.GetString(38442)
        '
        'SectionButton
        '
        Me.SectionButton.BackColor = System.Drawing.SystemColors.Control
        Me.SectionButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.SectionButton.Font = New System.Drawing.Font(StringTable.GetString(5176), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SectionButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SectionButton.Location = New System.Drawing.Point(1152, 738)
        Me.SectionButton.Name = StringTable.GetString(38617)
        Me.SectionButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SectionButton.Size = New System.Drawing.Size(60, 24)
        Me.SectionButton.TabIndex = 77
        Me.SectionButton.Tag = StringTable.GetString(38557)
        Me.SectionButton.Text = StringTable.GetString(37614)
        Me.SectionButton.UseVisualStyleBackColor = False
        Me.SectionButton.Visible = False
        '
        'Command16Button
        '
        Me.Command16Button.BackColor = System.Drawing.SystemColors.Control
        Me.Command16Button.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Command16Button.Font = New System.Drawing.Font(StringTable.GetString(5176), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command16Button.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command16Button.Location = New System.Drawing.Point(1218, 738)
        Me.Command16Button.Name = StringTable.GetString(37566)
        Me.Command16Button.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command16Button.Size = New System.Drawing.Size(45, 24)
        Me.Command16Button.TabIndex = 53
        Me.Command16Button.Tag = StringTable.GetString(37749)
        Me.Command16Button.Text = StringTable.GetString(37632)
        Me.Command16Button.UseVisualStyleBackColor = False
        Me.Command16Button.Visible = False
        '
        'SecondaryButton
        '
        Me.SecondaryButton.BackColor = System.Drawing.SystemColors.Control
        Me.SecondaryButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.SecondaryButton.Font = New System.Drawing.Font(StringTable.GetString(5176), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondaryButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SecondaryButton.Location = New System.Drawing.Point(1086, 738)
        Me.SecondaryButton.Name = StringTable.GetString(37666)
        Me.SecondaryButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SecondaryButton.Size = New System.Drawing.Size(60, 24)
        Me.SecondaryButton.TabIndex = 38
        Me.SecondaryButton.Tag = StringTable.GetString(33300)
        Me.SecondaryButton.Text = StringTable.GetString(33227)
        Me.SecondaryButton.UseVisualStyleBackColor = False
        Me.SecondaryButton.Visible = False
        '
        'MainSplitContainer
        '
        Me.MainSplitContainer.Location = New System.Drawing.Point(90, 62)
        Me.MainSplitContainer.Name = StringTable.GetString(36464)
        '
        'MainSplitContainer.Panel1
        '
        Me.MainSplitContainer.Panel1.Controls.Add(Me.DrawingControl)
        '
        'MainSplitContainer.Panel2
        '
        Me.MainSplitContainer.Panel2.Controls.Add(Me.MainTabControl)
        Me.MainSplitContainer.Size = New System.Drawing.Size(1246, 648)
        Me.MainSplitContainer.SplitterDistance = 769
        Me.MainSplitContainer.TabIndex = 56
        '
        'DrawingControl
        '
        Me.DrawingControl.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.DrawingControl.AllowDrop = True
        Me.DrawingControl.Location = New System.Drawing.Point(16, 25)
        Me.DrawingControl.Name = StringTable.GetString(36448)
        Me.DrawingControl.Size = New System.Drawing.Size(258, 230)
        Me.DrawingControl.TabIndex = 0
        '
        'CedimentDiffForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1417, 783)
        Me.Controls.Add(Me.SectionButton)
        Me.Controls.Add(Me.MainSplitContainer)
        Me.Controls.Add(Me.Command14Button)
        Me.Controls.Add(Me.Command16Button)
        Me.Controls.Add(Me.SecondaryButton)
        Me.Controls.Add(Me.Command15Button)
        Me.Font = New System.Drawing.Font(StringTable.GetString(5176), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject(StringTable.GetString(36285)), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(11, 37)
        Me.Name = StringTable.GetString(35413)
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.MainTabControl.ResumeLayout(False)
        Me.AreeTabPage.ResumeLayout(False)
        Me.AreeTabPage.PerformLayout()
        CType(Me.MeshIconPictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SectionPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AreeGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GridContextMenu2.ResumeLayout(False)
        Me.AreeGroupBox.ResumeLayout(False)
        Me.AreeGroupBox.PerformLayout()
        Me.ImpronteTabPage.ResumeLayout(False)
        Me.ImpronteTabPage.PerformLayout()
        CType(Me.CurveIconPictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImpronteGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ImpronteGroupBox.ResumeLayout(False)
        Me.ImpronteGroupBox.PerformLayout()
        CType(Me.LegendPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DeformataTabPage.ResumeLayout(False)
        Me.DeformataTabPage.PerformLayout()
        Me.MeshGroupBox.ResumeLayout(False)
        Me.MeshGroupBox.PerformLayout()
        CType(Me.MeshPictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CurvePictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SectionGroupBox2.ResumeLayout(False)
        Me.SectionGroupBox2.PerformLayout()
        Me.TableGroupBox.ResumeLayout(False)
        Me.TableGroupBox.PerformLayout()
        Me.DeformataGroupBox.ResumeLayout(False)
        Me.DeformataGroupBox.PerformLayout()
        Me.MainSplitContainer.Panel1.ResumeLayout(False)
        Me.MainSplitContainer.Panel2.ResumeLayout(False)
        CType(Me.MainSplitContainer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainSplitContainer.ResumeLayout(False)
        CType(Me.ThemeController2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
