<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SettlementForm2
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		Me.MdiParent = MDIForm1
		MDIForm1.Show()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public WithEvents SchmertmannCombo As System.Windows.Forms.ComboBox
	Public WithEvents SchmertmannGroup As System.Windows.Forms.GroupBox
	Public WithEvents PointLoadRadio As System.Windows.Forms.RadioButton
	Public WithEvents StripLoadRadio As System.Windows.Forms.RadioButton
	Public WithEvents LoadValueCombo As System.Windows.Forms.ComboBox
	Public WithEvents OkButton As System.Windows.Forms.Button
	Public Shadows WithEvents HelpButton As System.Windows.Forms.Button
	Public WithEvents Pressure2Radio As System.Windows.Forms.RadioButton
	Public WithEvents Pressure1Radio As System.Windows.Forms.RadioButton
	Public WithEvents PressureGroup As System.Windows.Forms.GroupBox
	Public WithEvents SummaryLabel As System.Windows.Forms.Label
	Public WithEvents CaptionLabel As System.Windows.Forms.Label
	Public WithEvents FirstBandLabel As System.Windows.Forms.Label
	Public WithEvents SecondBandLabel As System.Windows.Forms.Label
	Public WithEvents ThirdBandLabel As System.Windows.Forms.Label
	Public WithEvents LeftPanel As System.Windows.Forms.Panel
	Public WithEvents HintLabelOne As System.Windows.Forms.Label
	Public WithEvents HintLabelTwo As System.Windows.Forms.Label
	Public WithEvents HintLabelThree As System.Windows.Forms.Label
	Friend WithEvents DecorsoGrid As C1.Win.FlexGrid.C1FlexGrid
	Friend WithEvents StrataGrid As C1.Win.FlexGrid.C1FlexGrid
	Friend WithEvents MainSplitter As System.Windows.Forms.SplitContainer
	Friend WithEvents DrawingControl As VectorDraw.Professional.Control.VectorDrawBaseControl
	Friend WithEvents MainMenu As System.Windows.Forms.MenuStrip
	Friend WithEvents CombinationCombo As System.Windows.Forms.ToolStripComboBox
	Friend WithEvents PressureTextBox As System.Windows.Forms.ToolStripTextBox
	Friend WithEvents AngleTextBox As System.Windows.Forms.ToolStripTextBox
	Friend WithEvents DistanceTextBox As System.Windows.Forms.ToolStripTextBox
	Friend WithEvents ExitMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents StatusLabel As System.Windows.Forms.Label
	Friend WithEvents InsertMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents TitleMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents UnitsMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents RecalculateMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents CopyMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents HelpMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ThemeController As C1.Win.Themes.C1ThemeController
#End Region
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SettlementForm2))
        Me.Pressure2Radio = New System.Windows.Forms.RadioButton()
        Me.Pressure1Radio = New System.Windows.Forms.RadioButton()
        Me.LeftPanel = New System.Windows.Forms.Panel()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.DecorsoGrid = New C1.Win.FlexGrid.C1FlexGrid()
        Me.StrataGrid = New C1.Win.FlexGrid.C1FlexGrid()
        Me.SchmertmannGroup = New System.Windows.Forms.GroupBox()
        Me.SchmertmannCombo = New System.Windows.Forms.ComboBox()
        Me.PointLoadRadio = New System.Windows.Forms.RadioButton()
        Me.StripLoadRadio = New System.Windows.Forms.RadioButton()
        Me.LoadValueCombo = New System.Windows.Forms.ComboBox()
        Me.OkButton = New System.Windows.Forms.Button()
        Me.HelpButton = New System.Windows.Forms.Button()
        Me.PressureGroup = New System.Windows.Forms.GroupBox()
        Me.SummaryLabel = New System.Windows.Forms.Label()
        Me.CaptionLabel = New System.Windows.Forms.Label()
        Me.FirstBandLabel = New System.Windows.Forms.Label()
        Me.SecondBandLabel = New System.Windows.Forms.Label()
        Me.ThirdBandLabel = New System.Windows.Forms.Label()
        Me.HintLabelOne = New System.Windows.Forms.Label()
        Me.HintLabelTwo = New System.Windows.Forms.Label()
        Me.HintLabelThree = New System.Windows.Forms.Label()
        Me.MainSplitter = New System.Windows.Forms.SplitContainer()
        Me.DrawingControl = New VectorDraw.Professional.Control.VectorDrawBaseControl()
        Me.MainMenu = New System.Windows.Forms.MenuStrip()
        Me.CombinationCombo = New System.Windows.Forms.ToolStripComboBox()
        Me.InsertMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DistanceTextBox = New System.Windows.Forms.ToolStripTextBox()
        Me.CopyMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TitleMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AngleTextBox = New System.Windows.Forms.ToolStripTextBox()
        Me.UnitsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PressureTextBox = New System.Windows.Forms.ToolStripTextBox()
        Me.HelpMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RecalculateMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ThemeController = New C1.Win.Themes.C1ThemeController()
        Me.LeftPanel.SuspendLayout()
        CType(Me.DecorsoGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StrataGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SchmertmannGroup.SuspendLayout()
        Me.PressureGroup.SuspendLayout()
        CType(Me.MainSplitter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainSplitter.Panel1.SuspendLayout()
        Me.MainSplitter.Panel2.SuspendLayout()
        Me.MainSplitter.SuspendLayout()
        Me.MainMenu.SuspendLayout()
        CType(Me.ThemeController, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Pressure2Radio
        '
        Me.Pressure2Radio.AutoSize = True
        Me.Pressure2Radio.BackColor = System.Drawing.SystemColors.Control
        Me.Pressure2Radio.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pressure2Radio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Pressure2Radio.Location = New System.Drawing.Point(95, 20)
        Me.Pressure2Radio.Name = "Pressure2Radio"
        Me.Pressure2Radio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Pressure2Radio.Size = New System.Drawing.Size(88, 17)
        Me.Pressure2Radio.TabIndex = 14
        Me.Pressure2Radio.TabStop = True
        Me.Pressure2Radio.Tag = ""
        Me.Pressure2Radio.Text = "d/σcr>1"
        Me.Pressure2Radio.UseVisualStyleBackColor = False
        '
        'Pressure1Radio
        '
        Me.Pressure1Radio.AutoSize = True
        Me.Pressure1Radio.BackColor = System.Drawing.SystemColors.Control
        Me.Pressure1Radio.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pressure1Radio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Pressure1Radio.Location = New System.Drawing.Point(8, 20)
        Me.Pressure1Radio.Name = "Pressure1Radio"
        Me.Pressure1Radio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Pressure1Radio.Size = New System.Drawing.Size(78, 17)
        Me.Pressure1Radio.TabIndex = 13
        Me.Pressure1Radio.TabStop = True
        Me.Pressure1Radio.Tag = ""
        Me.Pressure1Radio.Text = "d/σcr<1"
        Me.Pressure1Radio.UseVisualStyleBackColor = False
        '
        'LeftPanel
        '
        Me.LeftPanel.BackColor = System.Drawing.SystemColors.Control
        Me.LeftPanel.Controls.Add(Me.StatusLabel)
        Me.LeftPanel.Controls.Add(Me.DecorsoGrid)
        Me.LeftPanel.Controls.Add(Me.StrataGrid)
        Me.LeftPanel.Controls.Add(Me.SchmertmannGroup)
        Me.LeftPanel.Controls.Add(Me.PointLoadRadio)
        Me.LeftPanel.Controls.Add(Me.StripLoadRadio)
        Me.LeftPanel.Controls.Add(Me.LoadValueCombo)
        Me.LeftPanel.Controls.Add(Me.OkButton)
        Me.LeftPanel.Controls.Add(Me.HelpButton)
        Me.LeftPanel.Controls.Add(Me.PressureGroup)
        Me.LeftPanel.Controls.Add(Me.SummaryLabel)
        Me.LeftPanel.Controls.Add(Me.CaptionLabel)
        Me.LeftPanel.Controls.Add(Me.FirstBandLabel)
        Me.LeftPanel.Controls.Add(Me.SecondBandLabel)
        Me.LeftPanel.Controls.Add(Me.ThirdBandLabel)
        Me.LeftPanel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeftPanel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LeftPanel.Location = New System.Drawing.Point(3, 3)
        Me.LeftPanel.Name = "LeftPanel"
        Me.LeftPanel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LeftPanel.Size = New System.Drawing.Size(454, 647)
        Me.LeftPanel.TabIndex = 0
        Me.LeftPanel.TabStop = True
        '
        'StatusLabel
        '
        Me.StatusLabel.Location = New System.Drawing.Point(18, 598)
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(303, 40)
        Me.StatusLabel.TabIndex = 19
        Me.StatusLabel.Text = "Label16"
        '
        'DecorsoGrid
        '
        Me.DecorsoGrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DecorsoGrid.BackColor = System.Drawing.Color.White
        Me.DecorsoGrid.BorderStyle = C1.Win.FlexGrid.Util.BaseControls.BorderStyleEnum.Light3D
        Me.DecorsoGrid.ColumnInfo = "7,0,0,10000,X;"
        Me.DecorsoGrid.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.DecorsoGrid.Location = New System.Drawing.Point(18, 396)
        Me.DecorsoGrid.Name = "DecorsoGrid"
        Me.DecorsoGrid.Rows.Count = 1000
        Me.DecorsoGrid.Rows.DefaultSize = 20
        Me.DecorsoGrid.Size = New System.Drawing.Size(415, 183)
        Me.DecorsoGrid.StyleInfo = resources.GetString("SpreadSheetInfo.StyleInfo")
        Me.DecorsoGrid.TabIndex = 18
        Me.ThemeController.SetTheme(Me.DecorsoGrid, "Office2010Blue")
        Me.DecorsoGrid.Tree.LineColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        '
        'StrataGrid
        '
        Me.StrataGrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StrataGrid.BackColor = System.Drawing.Color.White
        Me.StrataGrid.BorderStyle = C1.Win.FlexGrid.Util.BaseControls.BorderStyleEnum.Light3D
        Me.StrataGrid.ColumnInfo = "9,1,0,0,X;"
        Me.StrataGrid.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.StrataGrid.Location = New System.Drawing.Point(18, 178)
        Me.StrataGrid.Name = "StrataGrid"
        Me.StrataGrid.Rows.Count = 200
        Me.StrataGrid.Rows.DefaultSize = 20
        Me.StrataGrid.Size = New System.Drawing.Size(415, 155)
        Me.StrataGrid.StyleInfo = resources.GetString("GrigliaCedim.StyleInfo")
        Me.StrataGrid.TabIndex = 17
        Me.ThemeController.SetTheme(Me.StrataGrid, "Office2010Blue")
        Me.StrataGrid.Tree.LineColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        '
        'SchmertmannGroup
        '
        Me.SchmertmannGroup.BackColor = System.Drawing.SystemColors.Control
        Me.SchmertmannGroup.Controls.Add(Me.SchmertmannCombo)
        Me.SchmertmannGroup.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SchmertmannGroup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SchmertmannGroup.Location = New System.Drawing.Point(230, 100)
        Me.SchmertmannGroup.Name = "SchmertmannGroup"
        Me.SchmertmannGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.SchmertmannGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SchmertmannGroup.Size = New System.Drawing.Size(194, 46)
        Me.SchmertmannGroup.TabIndex = 16
        Me.SchmertmannGroup.TabStop = False
        Me.SchmertmannGroup.Text = "Modulo edometrico"
        '
        'SchmertmannCombo
        '
        Me.SchmertmannCombo.BackColor = System.Drawing.Color.White
        Me.SchmertmannCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SchmertmannCombo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SchmertmannCombo.ForeColor = System.Drawing.Color.Black
        Me.SchmertmannCombo.Location = New System.Drawing.Point(3, 20)
        Me.SchmertmannCombo.Name = "SchmertmannCombo"
        Me.SchmertmannCombo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SchmertmannCombo.Size = New System.Drawing.Size(180, 21)
        Me.SchmertmannCombo.TabIndex = 17
        '
        'PointLoadRadio
        '
        Me.PointLoadRadio.AutoSize = True
        Me.PointLoadRadio.BackColor = System.Drawing.SystemColors.Control
        Me.PointLoadRadio.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PointLoadRadio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PointLoadRadio.Location = New System.Drawing.Point(24, 32)
        Me.PointLoadRadio.Name = "PointLoadRadio"
        Me.PointLoadRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PointLoadRadio.Size = New System.Drawing.Size(170, 17)
        Me.PointLoadRadio.TabIndex = 10
        Me.PointLoadRadio.TabStop = True
        Me.PointLoadRadio.Tag = "1"
        Me.PointLoadRadio.Text = "Schmertmann et altri (1978)"
        Me.PointLoadRadio.UseVisualStyleBackColor = False
        '
        'StripLoadRadio
        '
        Me.StripLoadRadio.AutoSize = True
        Me.StripLoadRadio.BackColor = System.Drawing.SystemColors.Control
        Me.StripLoadRadio.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StripLoadRadio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.StripLoadRadio.Location = New System.Drawing.Point(24, 48)
        Me.StripLoadRadio.Name = "StripLoadRadio"
        Me.StripLoadRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StripLoadRadio.Size = New System.Drawing.Size(278, 17)
        Me.StripLoadRadio.TabIndex = 9
        Me.StripLoadRadio.TabStop = True
        Me.StripLoadRadio.Tag = "2"
        Me.StripLoadRadio.Text = "Modulo edometrico (da prove edometriche)"
        Me.StripLoadRadio.UseVisualStyleBackColor = False
        '
        'LoadValueCombo
        '
        Me.LoadValueCombo.BackColor = System.Drawing.Color.White
        Me.LoadValueCombo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LoadValueCombo.ForeColor = System.Drawing.Color.Black
        Me.LoadValueCombo.Location = New System.Drawing.Point(230, 68)
        Me.LoadValueCombo.Name = "LoadValueCombo"
        Me.LoadValueCombo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LoadValueCombo.Size = New System.Drawing.Size(186, 21)
        Me.LoadValueCombo.TabIndex = 8
        Me.LoadValueCombo.Text = "LoadValueCombo"
        '
        'OkButton
        '
        Me.OkButton.BackColor = System.Drawing.SystemColors.Control
        Me.OkButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.OkButton.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OkButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OkButton.Location = New System.Drawing.Point(373, 598)
        Me.OkButton.Name = "OkButton"
        Me.OkButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OkButton.Size = New System.Drawing.Size(61, 24)
        Me.OkButton.TabIndex = 5
        Me.OkButton.Text = "&OK"
        Me.OkButton.UseVisualStyleBackColor = False
        '
        'HelpButton
        '
        Me.HelpButton.BackColor = System.Drawing.SystemColors.Control
        Me.HelpButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.HelpButton.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.HelpButton.Location = New System.Drawing.Point(327, 598)
        Me.HelpButton.Name = "HelpButton"
        Me.HelpButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HelpButton.Size = New System.Drawing.Size(40, 24)
        Me.HelpButton.TabIndex = 6
        Me.HelpButton.Text = "&?"
        Me.HelpButton.UseVisualStyleBackColor = False
        Me.HelpButton.Visible = False
        '
        'PressureGroup
        '
        Me.PressureGroup.BackColor = System.Drawing.SystemColors.Control
        Me.PressureGroup.Controls.Add(Me.Pressure2Radio)
        Me.PressureGroup.Controls.Add(Me.Pressure1Radio)
        Me.PressureGroup.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PressureGroup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PressureGroup.Location = New System.Drawing.Point(24, 100)
        Me.PressureGroup.Name = "PressureGroup"
        Me.PressureGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.PressureGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PressureGroup.Size = New System.Drawing.Size(196, 46)
        Me.PressureGroup.TabIndex = 12
        Me.PressureGroup.TabStop = False
        Me.PressureGroup.Tag = "Stato Limite"
        Me.PressureGroup.Text = "Stato limite di esercizio"
        '
        'SummaryLabel
        '
        Me.SummaryLabel.BackColor = System.Drawing.Color.Transparent
        Me.SummaryLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SummaryLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SummaryLabel.Location = New System.Drawing.Point(105, 340)
        Me.SummaryLabel.Name = "SummaryLabel"
        Me.SummaryLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SummaryLabel.Size = New System.Drawing.Size(284, 13)
        Me.SummaryLabel.TabIndex = 15
        Me.SummaryLabel.Text = "Cedimento"
        Me.SummaryLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CaptionLabel
        '
        Me.CaptionLabel.AutoSize = True
        Me.CaptionLabel.BackColor = System.Drawing.SystemColors.Control
        Me.CaptionLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CaptionLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CaptionLabel.Location = New System.Drawing.Point(24, 76)
        Me.CaptionLabel.Name = "CaptionLabel"
        Me.CaptionLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CaptionLabel.Size = New System.Drawing.Size(156, 13)
        Me.CaptionLabel.TabIndex = 11
        Me.CaptionLabel.Tag = "Metodo Cedim"
        Me.CaptionLabel.Text = "Modulo edometrico critico"
        '
        'FirstBandLabel
        '
        Me.FirstBandLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FirstBandLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(156, Byte), Integer), CType(CType(189, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.FirstBandLabel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FirstBandLabel.ForeColor = System.Drawing.Color.White
        Me.FirstBandLabel.Location = New System.Drawing.Point(18, 8)
        Me.FirstBandLabel.Name = "FirstBandLabel"
        Me.FirstBandLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FirstBandLabel.Size = New System.Drawing.Size(425, 17)
        Me.FirstBandLabel.TabIndex = 7
        Me.FirstBandLabel.Tag = "Forze rispetto all' asse"
        Me.FirstBandLabel.Text = "Stratigrafia"
        '
        'SecondBandLabel
        '
        Me.SecondBandLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SecondBandLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(156, Byte), Integer), CType(CType(189, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.SecondBandLabel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondBandLabel.ForeColor = System.Drawing.Color.White
        Me.SecondBandLabel.Location = New System.Drawing.Point(18, 366)
        Me.SecondBandLabel.Name = "SecondBandLabel"
        Me.SecondBandLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SecondBandLabel.Size = New System.Drawing.Size(425, 17)
        Me.SecondBandLabel.TabIndex = 4
        Me.SecondBandLabel.Tag = "Tensione"
        Me.SecondBandLabel.Text = "Combinazione"
        '
        'ThirdBandLabel
        '
        Me.ThirdBandLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ThirdBandLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(156, Byte), Integer), CType(CType(189, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.ThirdBandLabel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ThirdBandLabel.ForeColor = System.Drawing.Color.White
        Me.ThirdBandLabel.Location = New System.Drawing.Point(18, 149)
        Me.ThirdBandLabel.Name = "ThirdBandLabel"
        Me.ThirdBandLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ThirdBandLabel.Size = New System.Drawing.Size(425, 17)
        Me.ThirdBandLabel.TabIndex = 3
        Me.ThirdBandLabel.Tag = "Forze rispetto all' asse"
        Me.ThirdBandLabel.Text = "Stratigrafia"
        '
        'HintLabelOne
        '
        Me.HintLabelOne.AutoSize = True
        Me.HintLabelOne.BackColor = System.Drawing.SystemColors.Info
        Me.HintLabelOne.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HintLabelOne.ForeColor = System.Drawing.SystemColors.WindowText
        Me.HintLabelOne.Location = New System.Drawing.Point(294, 298)
        Me.HintLabelOne.Name = "HintLabelOne"
        Me.HintLabelOne.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HintLabelOne.Size = New System.Drawing.Size(11, 13)
        Me.HintLabelOne.TabIndex = 21
        '
        'HintLabelTwo
        '
        Me.HintLabelTwo.AutoSize = True
        Me.HintLabelTwo.BackColor = System.Drawing.SystemColors.Info
        Me.HintLabelTwo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HintLabelTwo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.HintLabelTwo.Location = New System.Drawing.Point(250, 314)
        Me.HintLabelTwo.Name = "HintLabelTwo"
        Me.HintLabelTwo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HintLabelTwo.Size = New System.Drawing.Size(11, 13)
        Me.HintLabelTwo.TabIndex = 20
        '
        'HintLabelThree
        '
        Me.HintLabelThree.AutoSize = True
        Me.HintLabelThree.BackColor = System.Drawing.SystemColors.Info
        Me.HintLabelThree.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HintLabelThree.ForeColor = System.Drawing.SystemColors.WindowText
        Me.HintLabelThree.Location = New System.Drawing.Point(380, 124)
        Me.HintLabelThree.Name = "HintLabelThree"
        Me.HintLabelThree.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HintLabelThree.Size = New System.Drawing.Size(0, 13)
        Me.HintLabelThree.TabIndex = 19
        Me.HintLabelThree.Visible = False
        '
        'MainSplitter
        '
        Me.MainSplitter.Location = New System.Drawing.Point(165, 64)
        Me.MainSplitter.Name = "MainSplitter"
        '
        'MainSplitter.Panel1
        '
        Me.MainSplitter.Panel1.Controls.Add(Me.DrawingControl)
        '
        'MainSplitter.Panel2
        '
        Me.MainSplitter.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.MainSplitter.Panel2.Controls.Add(Me.LeftPanel)
        Me.MainSplitter.Panel2MinSize = 465
        Me.MainSplitter.Size = New System.Drawing.Size(1046, 664)
        Me.MainSplitter.SplitterDistance = 507
        Me.MainSplitter.TabIndex = 26
        '
        'DrawingControl
        '
        Me.DrawingControl.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.DrawingControl.AllowDrop = True
        Me.DrawingControl.Location = New System.Drawing.Point(162, 140)
        Me.DrawingControl.Name = "DrawingControl"
        Me.DrawingControl.Size = New System.Drawing.Size(267, 246)
        Me.DrawingControl.TabIndex = 0
        '
        'MainMenu
        '
        Me.MainMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.MainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CombinationCombo, Me.InsertMenuItem, Me.DistanceTextBox, Me.CopyMenuItem, Me.TitleMenuItem, Me.AngleTextBox, Me.UnitsMenuItem, Me.PressureTextBox, Me.HelpMenuItem, Me.RecalculateMenuItem, Me.ExitMenuItem})
        Me.MainMenu.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu.Name = "MainMenu"
        Me.MainMenu.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.MainMenu.Size = New System.Drawing.Size(1239, 26)
        Me.MainMenu.TabIndex = 27
        Me.MainMenu.Text = "MainMenu"
        '
        'CombinationCombo
        '
        Me.CombinationCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CombinationCombo.DropDownWidth = 150
        Me.CombinationCombo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CombinationCombo.Name = "CombinationCombo"
        Me.CombinationCombo.Size = New System.Drawing.Size(350, 22)
        Me.CombinationCombo.Tag = ""
        '
        'InsertMenuItem
        '
        Me.InsertMenuItem.Name = "InsertMenuItem"
        Me.InsertMenuItem.Size = New System.Drawing.Size(27, 22)
        Me.InsertMenuItem.Text = "Calcola"
        '
        'DistanceTextBox
        '
        Me.DistanceTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DistanceTextBox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DistanceTextBox.Name = "DistanceTextBox"
        Me.DistanceTextBox.Size = New System.Drawing.Size(100, 22)
        Me.DistanceTextBox.Tag = "d (Modulo misure)"
        '
        'CopyMenuItem
        '
        Me.CopyMenuItem.Name = "CopyMenuItem"
        Me.CopyMenuItem.Size = New System.Drawing.Size(30, 22)
        Me.CopyMenuItem.Text = "Copy"
        '
        'TitleMenuItem
        '
        Me.TitleMenuItem.Font = New System.Drawing.Font("Symbol", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.TitleMenuItem.Name = "TitleMenuItem"
        Me.TitleMenuItem.Size = New System.Drawing.Size(27, 22)
        '
        'AngleTextBox
        '
        Me.AngleTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AngleTextBox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AngleTextBox.Name = "AngleTextBox"
        Me.AngleTextBox.Size = New System.Drawing.Size(100, 22)
        Me.AngleTextBox.Tag = "α Gradi"
        '
        'UnitsMenuItem
        '
        Me.UnitsMenuItem.Name = "UnitsMenuItem"
        Me.UnitsMenuItem.Size = New System.Drawing.Size(28, 22)
        Me.UnitsMenuItem.Text = "Esc"
        '
        'PressureTextBox
        '
        Me.PressureTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PressureTextBox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PressureTextBox.Name = "PressureTextBox"
        Me.PressureTextBox.Size = New System.Drawing.Size(80, 22)
        Me.PressureTextBox.Tag = "Q [kN/m]"
        '
        'HelpMenuItem
        '
        Me.HelpMenuItem.Name = "HelpMenuItem"
        Me.HelpMenuItem.Size = New System.Drawing.Size(38, 22)
        Me.HelpMenuItem.Text = "Scegli"
        '
        'RecalculateMenuItem
        '
        Me.RecalculateMenuItem.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RecalculateMenuItem.Name = "RecalculateMenuItem"
        Me.RecalculateMenuItem.Size = New System.Drawing.Size(67, 22)
        Me.RecalculateMenuItem.Tag = "Annulla Scelta (Esc)"
        Me.RecalculateMenuItem.Text = "Annulla"
        '
        'ExitMenuItem
        '
        Me.ExitMenuItem.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExitMenuItem.Name = "ExitMenuItem"
        Me.ExitMenuItem.Size = New System.Drawing.Size(37, 22)
        Me.ExitMenuItem.Tag = "Coordinate Punto"
        Me.ExitMenuItem.Text = "Istr.."
        '
        'SettlementForm2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(1239, 784)
        Me.Controls.Add(Me.MainSplitter)
        Me.Controls.Add(Me.HintLabelOne)
        Me.Controls.Add(Me.HintLabelTwo)
        Me.Controls.Add(Me.HintLabelThree)
        Me.Controls.Add(Me.MainMenu)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Location = New System.Drawing.Point(191, 150)
        Me.MainMenuStrip = Me.MainMenu
        Me.Name = "SettlementForm2"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.LeftPanel.ResumeLayout(False)
        Me.LeftPanel.PerformLayout()
        CType(Me.DecorsoGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StrataGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SchmertmannGroup.ResumeLayout(False)
        Me.PressureGroup.ResumeLayout(False)
        Me.PressureGroup.PerformLayout()
        Me.MainSplitter.Panel1.ResumeLayout(False)
        Me.MainSplitter.Panel2.ResumeLayout(False)
        CType(Me.MainSplitter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainSplitter.ResumeLayout(False)
        Me.MainMenu.ResumeLayout(False)
        Me.MainMenu.PerformLayout()
        CType(Me.ThemeController, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
