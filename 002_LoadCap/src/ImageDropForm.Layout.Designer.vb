Partial Class ImageDropForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ImageDropForm))
        Me.ConsolidazCombo = New System.Windows.Forms.ComboBox()
        Me.DropPicture = New System.Windows.Forms.PictureBox()
        Me.LandTree = New System.Windows.Forms.TreeView()
        Me.DetailGroup = New System.Windows.Forms.GroupBox()
        Me.LabelField9 = New System.Windows.Forms.Label()
        Me.LabelField10 = New System.Windows.Forms.Label()
        Me.LabelField8 = New System.Windows.Forms.Label()
        Me.GTextBox = New System.Windows.Forms.TextBox()
        Me.AlfaTextBox = New System.Windows.Forms.TextBox()
        Me.CcTextBox = New System.Windows.Forms.TextBox()
        Me.IplTextBox = New System.Windows.Forms.TextBox()
        Me.E0TextBox = New System.Windows.Forms.TextBox()
        Me.DetailLabel1 = New System.Windows.Forms.Label()
        Me.DetailLabel2 = New System.Windows.Forms.Label()
        Me.DetailLabel3 = New System.Windows.Forms.Label()
        Me.DetailLabel4 = New System.Windows.Forms.Label()
        Me.DetailLabel5 = New System.Windows.Forms.Label()
        Me.DetailLabel6 = New System.Windows.Forms.Label()
        Me.DetailLabel7 = New System.Windows.Forms.Label()
        Me.DetailLabel8 = New System.Windows.Forms.Label()
        Me.DetailLabel9 = New System.Windows.Forms.Label()
        Me.DetailLabel10 = New System.Windows.Forms.Label()
        Me.DescriptionGroupBox = New System.Windows.Forms.GroupBox()
        Me.LabelField7 = New System.Windows.Forms.Label()
        Me.LabelField6 = New System.Windows.Forms.Label()
        Me.RifCombo = New System.Windows.Forms.ComboBox()
        Me.OcrTextBox = New System.Windows.Forms.TextBox()
        Me.CrTextBox = New System.Windows.Forms.TextBox()
        Me.RrTextBox = New System.Windows.Forms.TextBox()
        Me.CvTextBox = New System.Windows.Forms.TextBox()
        Me.CsTextBox = New System.Windows.Forms.TextBox()
        Me.EdTextBox = New System.Windows.Forms.TextBox()
        Me.EyTextBox = New System.Windows.Forms.TextBox()
        Me.PoissonTextBox = New System.Windows.Forms.TextBox()
        Me.CaptionLabel1 = New System.Windows.Forms.Label()
        Me.CaptionLabel2 = New System.Windows.Forms.Label()
        Me.CaptionLabel3 = New System.Windows.Forms.Label()
        Me.CaptionLabel4 = New System.Windows.Forms.Label()
        Me.CaptionLabel5 = New System.Windows.Forms.Label()
        Me.CaptionLabel6 = New System.Windows.Forms.Label()
        Me.CaptionLabel7 = New System.Windows.Forms.Label()
        Me.CaptionLabel8 = New System.Windows.Forms.Label()
        Me.CaptionLabel9 = New System.Windows.Forms.Label()
        Me.CaptionLabel10 = New System.Windows.Forms.Label()
        Me.ParametersGroupBox = New System.Windows.Forms.GroupBox()
        Me.LabelField5 = New System.Windows.Forms.Label()
        Me.LabelField4 = New System.Windows.Forms.Label()
        Me.LabelField3 = New System.Windows.Forms.Label()
        Me.LabelField2 = New System.Windows.Forms.Label()
        Me.LabelField1 = New System.Windows.Forms.Label()
        Me.DescriptionTextBox = New System.Windows.Forms.TextBox()
        Me.SoilTypeComboBox = New System.Windows.Forms.ComboBox()
        Me.CodeTextBox = New System.Windows.Forms.TextBox()
        Me.GammaTextBox = New System.Windows.Forms.TextBox()
        Me.GammaSatTextBox = New System.Windows.Forms.TextBox()
        Me.FiTextBox = New System.Windows.Forms.TextBox()
        Me.CTextBox = New System.Windows.Forms.TextBox()
        Me.CuTextBox = New System.Windows.Forms.TextBox()
        Me.UnitLabel1 = New System.Windows.Forms.Label()
        Me.UnitLabel2 = New System.Windows.Forms.Label()
        Me.UnitLabel3 = New System.Windows.Forms.Label()
        Me.UnitLabel4 = New System.Windows.Forms.Label()
        Me.UnitLabel5 = New System.Windows.Forms.Label()
        Me.UnitLabel6 = New System.Windows.Forms.Label()
        Me.UnitLabel7 = New System.Windows.Forms.Label()
        Me.UnitLabel8 = New System.Windows.Forms.Label()
        Me.RqdTextBox = New System.Windows.Forms.TextBox()
        Me.UnitLabel9 = New System.Windows.Forms.Label()
        Me.ConfirmButton = New System.Windows.Forms.Button()
        Me.ExportButton = New System.Windows.Forms.Button()
        Me.NoteLabel1 = New System.Windows.Forms.Label()
        Me.NoteLabel2 = New System.Windows.Forms.Label()
        Me.LogoPictureBox = New System.Windows.Forms.PictureBox()
        Me.TabMain = New System.Windows.Forms.TabControl()
        Me.TabPageFirst = New System.Windows.Forms.TabPage()
        Me.TabPageSecond = New System.Windows.Forms.TabPage()
        Me.TabPageThird = New System.Windows.Forms.TabPage()
        Me.TabPageFourth = New System.Windows.Forms.TabPage()
        Me.MainMenu = New System.Windows.Forms.MenuStrip()
        Me.RootMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RetiniList = New System.Windows.Forms.ListView()
        Me.TextBoxDescription = New System.Windows.Forms.TextBox()
        CType(Me.DropPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DetailGroup.SuspendLayout()
        Me.DescriptionGroupBox.SuspendLayout()
        Me.ParametersGroupBox.SuspendLayout()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabMain.SuspendLayout()
        Me.MainMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'ConsolidazCombo
        '
        Me.ConsolidazCombo.BackColor = System.Drawing.SystemColors.Window
        Me.ConsolidazCombo.Cursor = System.Windows.Forms.Cursors.Default
        Me.ConsolidazCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ConsolidazCombo.Font = New System.Drawing.Font(StringTable.erp(5962), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConsolidazCombo.ForeColor = System.Drawing.Color.Black
        Me.ConsolidazCombo.Location = New System.Drawing.Point(1105, 156)
        Me.ConsolidazCombo.Name = StringTable.erp(6003)
        Me.ConsolidazCombo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ConsolidazCombo.Size = New System.Drawing.Size(117, 22)
        Me.ConsolidazCombo.TabIndex = 8
        '
        'DropPicture
        '
        Me.DropPicture.BackColor = System.Drawing.SystemColors.Control
        Me.DropPicture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DropPicture.Font = New System.Drawing.Font(StringTable.erp(5962), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DropPicture.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DropPicture.Location = New System.Drawing.Point(837, 656)
        Me.DropPicture.Name = StringTable.erp(5947)
        Me.DropPicture.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DropPicture.Size = New System.Drawing.Size(60, 53)
        Me.DropPicture.TabIndex = 5
        Me.DropPicture.TabStop = False
        '
        'LandTree
        '
        Me.LandTree.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LandTree.Font = New System.Drawing.Font(StringTable.erp(5962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LandTree.FullRowSelect = True
        Me.LandTree.HideSelection = False
        Me.LandTree.Indent = 18
        Me.LandTree.LabelEdit = True
        Me.LandTree.Location = New System.Drawing.Point(12, 27)
        Me.LandTree.Name = StringTable.erp(5925)
        Me.LandTree.Size = New System.Drawing.Size(317, 698)
        Me.LandTree.TabIndex = 0
        '
        'DetailGroup
        '
        Me.DetailGroup.BackColor = System.Drawing.SystemColors.Control
        Me.DetailGroup.Controls.Add(Me.LabelField9)
        Me.DetailGroup.Controls.Add(Me.LabelField10)
        Me.DetailGroup.Controls.Add(Me.LabelField8)
        Me.DetailGroup.Controls.Add(Me.GTextBox)
        Me.DetailGroup.Controls.Add(Me.AlfaTextBox)
        Me.DetailGroup.Controls.Add(Me.CcTextBox)
        Me.DetailGroup.Controls.Add(Me.IplTextBox)
        Me.DetailGroup.Controls.Add(Me.E0TextBox)
        Me.DetailGroup.Controls.Add(Me.DetailLabel1)
        Me.DetailGroup.Controls.Add(Me.DetailLabel2)
        Me.DetailGroup.Controls.Add(Me.DetailLabel3)
        Me.DetailGroup.Controls.Add(Me.DetailLabel4)
        Me.DetailGroup.Controls.Add(Me.DetailLabel5)
        Me.DetailGroup.Controls.Add(Me.DetailLabel6)
        Me.DetailGroup.Controls.Add(Me.DetailLabel7)
        Me.DetailGroup.Controls.Add(Me.DetailLabel8)
        Me.DetailGroup.Controls.Add(Me.DetailLabel9)
        Me.DetailGroup.Controls.Add(Me.DetailLabel10)
        Me.DetailGroup.Font = New System.Drawing.Font(StringTable.erp(5962), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailGroup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DetailGroup.Location = New System.Drawing.Point(335, 558)
        Me.DetailGroup.Name = StringTable.erp(6095)
        Me.DetailGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.DetailGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DetailGroup.Size = New System.Drawing.Size(416, 167)
        Me.DetailGroup.TabIndex = 30
        Me.DetailGroup.TabStop = False
        Me.DetailGroup.Tag = StringTable.erp(6141)
        Me.DetailGroup.Text = StringTable.erp(6124)
        '
        'LabelField9
        '
        Me.LabelField9.AutoSize = True
        Me.LabelField9.Font = New System.Drawing.Font(StringTable.erp(5962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelField9.Location = New System.Drawing.Point(351, 63)
        Me.LabelField9.Name = StringTable.erp(6031)
        Me.LabelField9.Size = New System.Drawing.Size(18, 13)
        Me.LabelField9.TabIndex = 67
        Me.LabelField9.Text = StringTable.erp(6048)
        '
        'LabelField10
        '
        Me.LabelField10.AutoSize = True
        Me.LabelField10.Font = New System.Drawing.Font(StringTable.erp(5962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelField10.Location = New System.Drawing.Point(351, 30)
        Me.LabelField10.Name = StringTable.erp(6061)
        Me.LabelField10.Size = New System.Drawing.Size(18, 13)
        Me.LabelField10.TabIndex = 66
        Me.LabelField10.Text = StringTable.erp(6048)
        '
        'LabelField8
        '
        Me.LabelField8.AutoSize = True
        Me.LabelField8.Font = New System.Drawing.Font(StringTable.erp(5962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelField8.Location = New System.Drawing.Point(351, 86)
        Me.LabelField8.Name = StringTable.erp(5195)
        Me.LabelField8.Size = New System.Drawing.Size(38, 13)
        Me.LabelField8.TabIndex = 65
        Me.LabelField8.Text = StringTable.erp(5243)
        '
        'GTextBox
        '
        Me.GTextBox.AcceptsReturn = True
        Me.GTextBox.BackColor = System.Drawing.Color.White
        Me.GTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.GTextBox.Font = New System.Drawing.Font(StringTable.erp(5962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GTextBox.ForeColor = System.Drawing.Color.Black
        Me.GTextBox.Location = New System.Drawing.Point(290, 78)
        Me.GTextBox.MaxLength = 0
        Me.GTextBox.Name = StringTable.erp(5231)
        Me.GTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GTextBox.Size = New System.Drawing.Size(55, 21)
        Me.GTextBox.TabIndex = 16
        Me.GTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'AlfaTextBox
        '
        Me.AlfaTextBox.AcceptsReturn = True
        Me.AlfaTextBox.BackColor = System.Drawing.Color.White
        Me.AlfaTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.AlfaTextBox.Font = New System.Drawing.Font(StringTable.erp(5962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlfaTextBox.ForeColor = System.Drawing.Color.Black
        Me.AlfaTextBox.Location = New System.Drawing.Point(290, 137)
        Me.AlfaTextBox.MaxLength = 0
        Me.AlfaTextBox.Name = StringTable.erp(1844)
        Me.AlfaTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AlfaTextBox.Size = New System.Drawing.Size(55, 21)
        Me.AlfaTextBox.TabIndex = 21
        Me.AlfaTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CcTextBox
        '
        Me.CcTextBox.AcceptsReturn = True
        Me.CcTextBox.BackColor = System.Drawing.Color.White
        Me.CcTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.CcTextBox.Font = New System.Drawing.Font(StringTable.erp(5962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CcTextBox.ForeColor = System.Drawing.Color.Black
        Me.CcTextBox.Location = New System.Drawing.Point(290, 106)
        Me.CcTextBox.MaxLength = 0
        Me.CcTextBox.Name = StringTable.erp(904)
        Me.CcTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CcTextBox.Size = New System.Drawing.Size(55, 21)
        Me.CcTextBox.TabIndex = 18
        Me.CcTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'IplTextBox
        '
        Me.IplTextBox.AcceptsReturn = True
        Me.IplTextBox.BackColor = System.Drawing.Color.White
        Me.IplTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.IplTextBox.Font = New System.Drawing.Font(StringTable.erp(5962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IplTextBox.ForeColor = System.Drawing.Color.Black
        Me.IplTextBox.Location = New System.Drawing.Point(290, 50)
        Me.IplTextBox.MaxLength = 0
        Me.IplTextBox.Name = StringTable.erp(4012)
        Me.IplTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.IplTextBox.Size = New System.Drawing.Size(55, 21)
        Me.IplTextBox.TabIndex = 13
        Me.IplTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'E0TextBox
        '
        Me.E0TextBox.AcceptsReturn = True
        Me.E0TextBox.BackColor = System.Drawing.Color.White
        Me.E0TextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.E0TextBox.Font = New System.Drawing.Font(StringTable.erp(5962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.E0TextBox.ForeColor = System.Drawing.Color.Black
        Me.E0TextBox.Location = New System.Drawing.Point(290, 22)
        Me.E0TextBox.MaxLength = 0
        Me.E0TextBox.Name = StringTable.erp(3298)
        Me.E0TextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.E0TextBox.Size = New System.Drawing.Size(55, 21)
        Me.E0TextBox.TabIndex = 9
        Me.E0TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'DetailLabel1
        '
        Me.DetailLabel1.AutoSize = True
        Me.DetailLabel1.BackColor = System.Drawing.SystemColors.Control
        Me.DetailLabel1.Cursor = System.Windows.Forms.Cursors.Default
        Me.DetailLabel1.Font = New System.Drawing.Font(StringTable.erp(5962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailLabel1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DetailLabel1.Location = New System.Drawing.Point(260, 81)
        Me.DetailLabel1.Name = StringTable.erp(3255)
        Me.DetailLabel1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DetailLabel1.Size = New System.Drawing.Size(22, 13)
        Me.DetailLabel1.TabIndex = 58
        Me.DetailLabel1.Text = StringTable.erp(3420)
        '
        'DetailLabel2
        '
        Me.DetailLabel2.AutoSize = True
        Me.DetailLabel2.BackColor = System.Drawing.SystemColors.Control
        Me.DetailLabel2.Cursor = System.Windows.Forms.Cursors.Default
        Me.DetailLabel2.Font = New System.Drawing.Font(StringTable.erp(5962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailLabel2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DetailLabel2.Location = New System.Drawing.Point(12, 81)
        Me.DetailLabel2.Name = StringTable.erp(3428)
        Me.DetailLabel2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DetailLabel2.Size = New System.Drawing.Size(73, 13)
        Me.DetailLabel2.TabIndex = 57
        Me.DetailLabel2.Tag = StringTable.erp(2638)
        Me.DetailLabel2.Text = StringTable.erp(2687)
        '
        'DetailLabel3
        '
        Me.DetailLabel3.AutoSize = True
        Me.DetailLabel3.BackColor = System.Drawing.SystemColors.Control
        Me.DetailLabel3.Cursor = System.Windows.Forms.Cursors.Default
        Me.DetailLabel3.Font = New System.Drawing.Font(StringTable.erp(5962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailLabel3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DetailLabel3.Location = New System.Drawing.Point(12, 137)
        Me.DetailLabel3.Name = StringTable.erp(2581)
        Me.DetailLabel3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DetailLabel3.Size = New System.Drawing.Size(129, 13)
        Me.DetailLabel3.TabIndex = 38
        Me.DetailLabel3.Tag = StringTable.erp(2561)
        Me.DetailLabel3.Text = StringTable.erp(13897)
        '
        'DetailLabel4
        '
        Me.DetailLabel4.AutoSize = True
        Me.DetailLabel4.BackColor = System.Drawing.SystemColors.Control
        Me.DetailLabel4.Cursor = System.Windows.Forms.Cursors.Default
        Me.DetailLabel4.Font = New System.Drawing.Font(StringTable.erp(5962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailLabel4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DetailLabel4.Location = New System.Drawing.Point(235, 137)
        Me.DetailLabel4.Name = StringTable.erp(13932)
        Me.DetailLabel4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DetailLabel4.Size = New System.Drawing.Size(47, 13)
        Me.DetailLabel4.TabIndex = 37
        Me.DetailLabel4.Text = StringTable.erp(13838)
        '
        'DetailLabel5
        '
        Me.DetailLabel5.AutoSize = True
        Me.DetailLabel5.BackColor = System.Drawing.SystemColors.Control
        Me.DetailLabel5.Cursor = System.Windows.Forms.Cursors.Default
        Me.DetailLabel5.Font = New System.Drawing.Font(StringTable.erp(5962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailLabel5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DetailLabel5.Location = New System.Drawing.Point(255, 109)
        Me.DetailLabel5.Name = StringTable.erp(14043)
        Me.DetailLabel5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DetailLabel5.Size = New System.Drawing.Size(27, 13)
        Me.DetailLabel5.TabIndex = 36
        Me.DetailLabel5.Text = StringTable.erp(14027)
        '
        'DetailLabel6
        '
        Me.DetailLabel6.AutoSize = True
        Me.DetailLabel6.BackColor = System.Drawing.SystemColors.Control
        Me.DetailLabel6.Cursor = System.Windows.Forms.Cursors.Default
        Me.DetailLabel6.Font = New System.Drawing.Font(StringTable.erp(5962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailLabel6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DetailLabel6.Location = New System.Drawing.Point(12, 109)
        Me.DetailLabel6.Name = StringTable.erp(14066)
        Me.DetailLabel6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DetailLabel6.Size = New System.Drawing.Size(107, 13)
        Me.DetailLabel6.TabIndex = 35
        Me.DetailLabel6.Tag = StringTable.erp(14074)
        Me.DetailLabel6.Text = StringTable.erp(14063)
        '
        'DetailLabel7
        '
        Me.DetailLabel7.AutoSize = True
        Me.DetailLabel7.BackColor = System.Drawing.SystemColors.Control
        Me.DetailLabel7.Cursor = System.Windows.Forms.Cursors.Default
        Me.DetailLabel7.Font = New System.Drawing.Font(StringTable.erp(5962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailLabel7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DetailLabel7.Location = New System.Drawing.Point(252, 48)
        Me.DetailLabel7.Name = StringTable.erp(12923)
        Me.DetailLabel7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DetailLabel7.Size = New System.Drawing.Size(30, 13)
        Me.DetailLabel7.TabIndex = 34
        Me.DetailLabel7.Text = StringTable.erp(12813)
        '
        'DetailLabel8
        '
        Me.DetailLabel8.AutoSize = True
        Me.DetailLabel8.BackColor = System.Drawing.SystemColors.Control
        Me.DetailLabel8.Cursor = System.Windows.Forms.Cursors.Default
        Me.DetailLabel8.Font = New System.Drawing.Font(StringTable.erp(5962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailLabel8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DetailLabel8.Location = New System.Drawing.Point(12, 53)
        Me.DetailLabel8.Name = StringTable.erp(13009)
        Me.DetailLabel8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DetailLabel8.Size = New System.Drawing.Size(81, 13)
        Me.DetailLabel8.TabIndex = 33
        Me.DetailLabel8.Tag = StringTable.erp(12994)
        Me.DetailLabel8.Text = StringTable.erp(13004)
        '
        'DetailLabel9
        '
        Me.DetailLabel9.AutoSize = True
        Me.DetailLabel9.BackColor = System.Drawing.SystemColors.Control
        Me.DetailLabel9.Cursor = System.Windows.Forms.Cursors.Default
        Me.DetailLabel9.Font = New System.Drawing.Font(StringTable.erp(5962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailLabel9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DetailLabel9.Location = New System.Drawing.Point(255, 25)
        Me.DetailLabel9.Name = StringTable.erp(12950)
        Me.DetailLabel9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DetailLabel9.Size = New System.Drawing.Size(27, 13)
        Me.DetailLabel9.TabIndex = 32
        Me.DetailLabel9.Text = StringTable.erp(12936)
        '
        'DetailLabel10
        '
        Me.DetailLabel10.AutoSize = True
        Me.DetailLabel10.BackColor = System.Drawing.SystemColors.Control
        Me.DetailLabel10.Cursor = System.Windows.Forms.Cursors.Default
        Me.DetailLabel10.Font = New System.Drawing.Font(StringTable.erp(5962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailLabel10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DetailLabel10.Location = New System.Drawing.Point(12, 25)
        Me.DetailLabel10.Name = StringTable.erp(12966)
        Me.DetailLabel10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DetailLabel10.Size = New System.Drawing.Size(63, 13)
        Me.DetailLabel10.TabIndex = 31
        Me.DetailLabel10.Tag = StringTable.erp(13136)
        Me.DetailLabel10.Text = StringTable.erp(13125)
        '
        'DescriptionGroupBox
        '
        Me.DescriptionGroupBox.BackColor = System.Drawing.SystemColors.Control
        Me.DescriptionGroupBox.Controls.Add(Me.LabelField7)
        Me.DescriptionGroupBox.Controls.Add(Me.LabelField6)
        Me.DescriptionGroupBox.Controls.Add(Me.RifCombo)
        Me.DescriptionGroupBox.Controls.Add(Me.OcrTextBox)
        Me.DescriptionGroupBox.Controls.Add(Me.CrTextBox)
        Me.DescriptionGroupBox.Controls.Add(Me.RrTextBox)
        Me.DescriptionGroupBox.Controls.Add(Me.CvTextBox)
        Me.DescriptionGroupBox.Controls.Add(Me.CsTextBox)
        Me.DescriptionGroupBox.Controls.Add(Me.EdTextBox)
        Me.DescriptionGroupBox.Controls.Add(Me.EyTextBox)
        Me.DescriptionGroupBox.Controls.Add(Me.PoissonTextBox)
        Me.DescriptionGroupBox.Controls.Add(Me.CaptionLabel1)
        Me.DescriptionGroupBox.Controls.Add(Me.CaptionLabel2)
        Me.DescriptionGroupBox.Controls.Add(Me.CaptionLabel3)
        Me.DescriptionGroupBox.Controls.Add(Me.CaptionLabel4)
        Me.DescriptionGroupBox.Controls.Add(Me.CaptionLabel5)
        Me.DescriptionGroupBox.Controls.Add(Me.CaptionLabel6)
        Me.DescriptionGroupBox.Controls.Add(Me.CaptionLabel7)
        Me.DescriptionGroupBox.Controls.Add(Me.CaptionLabel8)
        Me.DescriptionGroupBox.Controls.Add(Me.CaptionLabel9)
        Me.DescriptionGroupBox.Controls.Add(Me.CaptionLabel10)
        Me.DescriptionGroupBox.Font = New System.Drawing.Font(StringTable.erp(5962), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DescriptionGroupBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DescriptionGroupBox.Location = New System.Drawing.Point(335, 274)
        Me.DescriptionGroupBox.Name = StringTable.erp(13165)
        Me.DescriptionGroupBox.Padding = New System.Windows.Forms.Padding(0)
        Me.DescriptionGroupBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DescriptionGroupBox.Size = New System.Drawing.Size(416, 276)
        Me.DescriptionGroupBox.TabIndex = 39
        Me.DescriptionGroupBox.TabStop = False
        Me.DescriptionGroupBox.Tag = StringTable.erp(13058)
        Me.DescriptionGroupBox.Text = StringTable.erp(13203)
        '
        'LabelField7
        '
        Me.LabelField7.AutoSize = True
        Me.LabelField7.Font = New System.Drawing.Font(StringTable.erp(5962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelField7.Location = New System.Drawing.Point(351, 131)
        Me.LabelField7.Name = StringTable.erp(13212)
        Me.LabelField7.Size = New System.Drawing.Size(38, 13)
        Me.LabelField7.TabIndex = 64
        Me.LabelField7.Text = StringTable.erp(5243)
        '
        'LabelField6
        '
        Me.LabelField6.AutoSize = True
        Me.LabelField6.Font = New System.Drawing.Font(StringTable.erp(5962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelField6.Location = New System.Drawing.Point(351, 26)
        Me.LabelField6.Name = StringTable.erp(13244)
        Me.LabelField6.Size = New System.Drawing.Size(38, 13)
        Me.LabelField6.TabIndex = 63
        Me.LabelField6.Text = StringTable.erp(5243)
        '
        'RifCombo
        '
        Me.RifCombo.BackColor = System.Drawing.SystemColors.Window
        Me.RifCombo.Cursor = System.Windows.Forms.Cursors.Default
        Me.RifCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.RifCombo.Font = New System.Drawing.Font(StringTable.erp(5962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RifCombo.ForeColor = System.Drawing.Color.Black
        Me.RifCombo.Location = New System.Drawing.Point(178, 102)
        Me.RifCombo.Name = StringTable.erp(12633)
        Me.RifCombo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RifCombo.Size = New System.Drawing.Size(168, 21)
        Me.RifCombo.TabIndex = 15
        '
        'OcrTextBox
        '
        Me.OcrTextBox.AcceptsReturn = True
        Me.OcrTextBox.BackColor = System.Drawing.Color.White
        Me.OcrTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.OcrTextBox.Font = New System.Drawing.Font(StringTable.erp(5962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OcrTextBox.ForeColor = System.Drawing.Color.Black
        Me.OcrTextBox.Location = New System.Drawing.Point(291, 74)
        Me.OcrTextBox.MaxLength = 0
        Me.OcrTextBox.Name = StringTable.erp(12621)
        Me.OcrTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OcrTextBox.Size = New System.Drawing.Size(55, 21)
        Me.OcrTextBox.TabIndex = 12
        Me.OcrTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CrTextBox
        '
        Me.CrTextBox.AcceptsReturn = True
        Me.CrTextBox.BackColor = System.Drawing.Color.White
        Me.CrTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.CrTextBox.Font = New System.Drawing.Font(StringTable.erp(5962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CrTextBox.ForeColor = System.Drawing.Color.Black
        Me.CrTextBox.Location = New System.Drawing.Point(291, 242)
        Me.CrTextBox.MaxLength = 0
        Me.CrTextBox.Name = StringTable.erp(12564)
        Me.CrTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CrTextBox.Size = New System.Drawing.Size(55, 21)
        Me.CrTextBox.TabIndex = 28
        Me.CrTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'RrTextBox
        '
        Me.RrTextBox.AcceptsReturn = True
        Me.RrTextBox.BackColor = System.Drawing.Color.White
        Me.RrTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.RrTextBox.Font = New System.Drawing.Font(StringTable.erp(5962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RrTextBox.ForeColor = System.Drawing.Color.Black
        Me.RrTextBox.Location = New System.Drawing.Point(291, 214)
        Me.RrTextBox.MaxLength = 0
        Me.RrTextBox.Name = StringTable.erp(15490)
        Me.RrTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RrTextBox.Size = New System.Drawing.Size(55, 21)
        Me.RrTextBox.TabIndex = 26
        Me.RrTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CvTextBox
        '
        Me.CvTextBox.AcceptsReturn = True
        Me.CvTextBox.BackColor = System.Drawing.Color.White
        Me.CvTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.CvTextBox.Font = New System.Drawing.Font(StringTable.erp(5962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CvTextBox.ForeColor = System.Drawing.Color.Black
        Me.CvTextBox.Location = New System.Drawing.Point(291, 186)
        Me.CvTextBox.MaxLength = 0
        Me.CvTextBox.Name = StringTable.erp(14845)
        Me.CvTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CvTextBox.Size = New System.Drawing.Size(55, 21)
        Me.CvTextBox.TabIndex = 24
        Me.CvTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CsTextBox
        '
        Me.CsTextBox.AcceptsReturn = True
        Me.CsTextBox.BackColor = System.Drawing.Color.White
        Me.CsTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.CsTextBox.Font = New System.Drawing.Font(StringTable.erp(5962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CsTextBox.ForeColor = System.Drawing.Color.Black
        Me.CsTextBox.Location = New System.Drawing.Point(291, 158)
        Me.CsTextBox.MaxLength = 0
        Me.CsTextBox.Name = StringTable.erp(14823)
        Me.CsTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CsTextBox.Size = New System.Drawing.Size(55, 21)
        Me.CsTextBox.TabIndex = 22
        Me.CsTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'EdTextBox
        '
        Me.EdTextBox.AcceptsReturn = True
        Me.EdTextBox.BackColor = System.Drawing.Color.White
        Me.EdTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.EdTextBox.Font = New System.Drawing.Font(StringTable.erp(5962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EdTextBox.ForeColor = System.Drawing.Color.Black
        Me.EdTextBox.Location = New System.Drawing.Point(290, 130)
        Me.EdTextBox.MaxLength = 0
        Me.EdTextBox.Name = StringTable.erp(14766)
        Me.EdTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EdTextBox.Size = New System.Drawing.Size(55, 21)
        Me.EdTextBox.TabIndex = 19
        Me.EdTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'EyTextBox
        '
        Me.EyTextBox.AcceptsReturn = True
        Me.EyTextBox.BackColor = System.Drawing.Color.White
        Me.EyTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.EyTextBox.Font = New System.Drawing.Font(StringTable.erp(5962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EyTextBox.ForeColor = System.Drawing.Color.Black
        Me.EyTextBox.Location = New System.Drawing.Point(290, 18)
        Me.EyTextBox.MaxLength = 0
        Me.EyTextBox.Name = StringTable.erp(9826)
        Me.EyTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EyTextBox.Size = New System.Drawing.Size(55, 21)
        Me.EyTextBox.TabIndex = 4
        Me.EyTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'PoissonTextBox
        '
        Me.PoissonTextBox.AcceptsReturn = True
        Me.PoissonTextBox.BackColor = System.Drawing.Color.White
        Me.PoissonTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.PoissonTextBox.Font = New System.Drawing.Font(StringTable.erp(5962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PoissonTextBox.ForeColor = System.Drawing.Color.Black
        Me.PoissonTextBox.Location = New System.Drawing.Point(291, 46)
        Me.PoissonTextBox.MaxLength = 0
        Me.PoissonTextBox.Name = StringTable.erp(9665)
        Me.PoissonTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PoissonTextBox.Size = New System.Drawing.Size(55, 21)
        Me.PoissonTextBox.TabIndex = 10
        Me.PoissonTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CaptionLabel1
        '
        Me.CaptionLabel1.AutoSize = True
        Me.CaptionLabel1.BackColor = System.Drawing.SystemColors.Control
        Me.CaptionLabel1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CaptionLabel1.Font = New System.Drawing.Font(StringTable.erp(5962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CaptionLabel1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CaptionLabel1.Location = New System.Drawing.Point(12, 110)
        Me.CaptionLabel1.Name = StringTable.erp(9714)
        Me.CaptionLabel1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CaptionLabel1.Size = New System.Drawing.Size(75, 13)
        Me.CaptionLabel1.TabIndex = 62
        Me.CaptionLabel1.Tag = StringTable.erp(9701)
        Me.CaptionLabel1.Text = StringTable.erp(9631)
        '
        'CaptionLabel2
        '
        Me.CaptionLabel2.AutoSize = True
        Me.CaptionLabel2.BackColor = System.Drawing.SystemColors.Control
        Me.CaptionLabel2.Cursor = System.Windows.Forms.Cursors.Default
        Me.CaptionLabel2.Font = New System.Drawing.Font(StringTable.erp(5962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CaptionLabel2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CaptionLabel2.Location = New System.Drawing.Point(12, 80)
        Me.CaptionLabel2.Name = StringTable.erp(8656)
        Me.CaptionLabel2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CaptionLabel2.Size = New System.Drawing.Size(135, 13)
        Me.CaptionLabel2.TabIndex = 61
        Me.CaptionLabel2.Tag = StringTable.erp(8647)
        Me.CaptionLabel2.Text = StringTable.erp(11861)
        '
        'CaptionLabel3
        '
        Me.CaptionLabel3.AutoSize = True
        Me.CaptionLabel3.BackColor = System.Drawing.SystemColors.Control
        Me.CaptionLabel3.Cursor = System.Windows.Forms.Cursors.Default
        Me.CaptionLabel3.Font = New System.Drawing.Font(StringTable.erp(5962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CaptionLabel3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CaptionLabel3.Location = New System.Drawing.Point(248, 80)
        Me.CaptionLabel3.Name = StringTable.erp(11883)
        Me.CaptionLabel3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CaptionLabel3.Size = New System.Drawing.Size(37, 13)
        Me.CaptionLabel3.TabIndex = 60
        Me.CaptionLabel3.Text = StringTable.erp(11786)
        '
        'CaptionLabel4
        '
        Me.CaptionLabel4.AutoSize = True
        Me.CaptionLabel4.BackColor = System.Drawing.SystemColors.Control
        Me.CaptionLabel4.Cursor = System.Windows.Forms.Cursors.Default
        Me.CaptionLabel4.Font = New System.Drawing.Font(StringTable.erp(5962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CaptionLabel4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CaptionLabel4.Location = New System.Drawing.Point(12, 248)
        Me.CaptionLabel4.Name = StringTable.erp(11837)
        Me.CaptionLabel4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CaptionLabel4.Size = New System.Drawing.Size(132, 13)
        Me.CaptionLabel4.TabIndex = 46
        Me.CaptionLabel4.Tag = StringTable.erp(11969)
        Me.CaptionLabel4.Text = StringTable.erp(22499)
        '
        'CaptionLabel5
        '
        Me.CaptionLabel5.AutoSize = True
        Me.CaptionLabel5.BackColor = System.Drawing.SystemColors.Control
        Me.CaptionLabel5.Cursor = System.Windows.Forms.Cursors.Default
        Me.CaptionLabel5.Font = New System.Drawing.Font(StringTable.erp(5962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CaptionLabel5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CaptionLabel5.Location = New System.Drawing.Point(12, 220)
        Me.CaptionLabel5.Name = StringTable.erp(22431)
        Me.CaptionLabel5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CaptionLabel5.Size = New System.Drawing.Size(131, 13)
        Me.CaptionLabel5.TabIndex = 45
        Me.CaptionLabel5.Tag = StringTable.erp(22401)
        Me.CaptionLabel5.Text = StringTable.erp(22414)
        '
        'CaptionLabel6
        '
        Me.CaptionLabel6.AutoSize = True
        Me.CaptionLabel6.BackColor = System.Drawing.SystemColors.Control
        Me.CaptionLabel6.Cursor = System.Windows.Forms.Cursors.Default
        Me.CaptionLabel6.Font = New System.Drawing.Font(StringTable.erp(5962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CaptionLabel6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CaptionLabel6.Location = New System.Drawing.Point(12, 192)
        Me.CaptionLabel6.Name = StringTable.erp(22439)
        Me.CaptionLabel6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CaptionLabel6.Size = New System.Drawing.Size(189, 13)
        Me.CaptionLabel6.TabIndex = 44
        Me.CaptionLabel6.Tag = StringTable.erp(22441)
        Me.CaptionLabel6.Text = StringTable.erp(21595)
        '
        'CaptionLabel7
        '
        Me.CaptionLabel7.AutoSize = True
        Me.CaptionLabel7.BackColor = System.Drawing.SystemColors.Control
        Me.CaptionLabel7.Cursor = System.Windows.Forms.Cursors.Default
        Me.CaptionLabel7.Font = New System.Drawing.Font(StringTable.erp(5962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CaptionLabel7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CaptionLabel7.Location = New System.Drawing.Point(12, 164)
        Me.CaptionLabel7.Name = StringTable.erp(21520)
        Me.CaptionLabel7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CaptionLabel7.Size = New System.Drawing.Size(180, 13)
        Me.CaptionLabel7.TabIndex = 43
        Me.CaptionLabel7.Tag = StringTable.erp(21642)
        Me.CaptionLabel7.Text = StringTable.erp(21666)
        '
        'CaptionLabel8
        '
        Me.CaptionLabel8.AutoSize = True
        Me.CaptionLabel8.BackColor = System.Drawing.SystemColors.Control
        Me.CaptionLabel8.Cursor = System.Windows.Forms.Cursors.Default
        Me.CaptionLabel8.Font = New System.Drawing.Font(StringTable.erp(5962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CaptionLabel8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CaptionLabel8.Location = New System.Drawing.Point(12, 52)
        Me.CaptionLabel8.Name = StringTable.erp(21875)
        Me.CaptionLabel8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CaptionLabel8.Size = New System.Drawing.Size(115, 13)
        Me.CaptionLabel8.TabIndex = 42
        Me.CaptionLabel8.Tag = StringTable.erp(21784)
        Me.CaptionLabel8.Text = StringTable.erp(21770)
        '
        'CaptionLabel9
        '
        Me.CaptionLabel9.AutoSize = True
        Me.CaptionLabel9.BackColor = System.Drawing.SystemColors.Control
        Me.CaptionLabel9.Cursor = System.Windows.Forms.Cursors.Default
        Me.CaptionLabel9.Font = New System.Drawing.Font(StringTable.erp(5962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CaptionLabel9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CaptionLabel9.Location = New System.Drawing.Point(12, 27)
        Me.CaptionLabel9.Name = StringTable.erp(21805)
        Me.CaptionLabel9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CaptionLabel9.Size = New System.Drawing.Size(80, 13)
        Me.CaptionLabel9.TabIndex = 41
        Me.CaptionLabel9.Tag = StringTable.erp(22001)
        Me.CaptionLabel9.Text = StringTable.erp(22734)
        '
        'CaptionLabel10
        '
        Me.CaptionLabel10.AutoSize = True
        Me.CaptionLabel10.BackColor = System.Drawing.SystemColors.Control
        Me.CaptionLabel10.Cursor = System.Windows.Forms.Cursors.Default
        Me.CaptionLabel10.Font = New System.Drawing.Font(StringTable.erp(5962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CaptionLabel10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CaptionLabel10.Location = New System.Drawing.Point(12, 136)
        Me.CaptionLabel10.Name = StringTable.erp(22761)
        Me.CaptionLabel10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CaptionLabel10.Size = New System.Drawing.Size(97, 13)
        Me.CaptionLabel10.TabIndex = 40
        Me.CaptionLabel10.Tag = StringTable.erp(22666)
        Me.CaptionLabel10.Text = StringTable.erp(22878)
        '
        'ParametersGroupBox
        '
        Me.ParametersGroupBox.BackColor = System.Drawing.SystemColors.Control
        Me.ParametersGroupBox.Controls.Add(Me.LabelField5)
        Me.ParametersGroupBox.Controls.Add(Me.LabelField4)
        Me.ParametersGroupBox.Controls.Add(Me.LabelField3)
        Me.ParametersGroupBox.Controls.Add(Me.LabelField2)
        Me.ParametersGroupBox.Controls.Add(Me.LabelField1)
        Me.ParametersGroupBox.Controls.Add(Me.DescriptionTextBox)
        Me.ParametersGroupBox.Controls.Add(Me.SoilTypeComboBox)
        Me.ParametersGroupBox.Controls.Add(Me.CodeTextBox)
        Me.ParametersGroupBox.Controls.Add(Me.GammaTextBox)
        Me.ParametersGroupBox.Controls.Add(Me.GammaSatTextBox)
        Me.ParametersGroupBox.Controls.Add(Me.FiTextBox)
        Me.ParametersGroupBox.Controls.Add(Me.CTextBox)
        Me.ParametersGroupBox.Controls.Add(Me.CuTextBox)
        Me.ParametersGroupBox.Controls.Add(Me.UnitLabel1)
        Me.ParametersGroupBox.Controls.Add(Me.UnitLabel2)
        Me.ParametersGroupBox.Controls.Add(Me.UnitLabel3)
        Me.ParametersGroupBox.Controls.Add(Me.UnitLabel4)
        Me.ParametersGroupBox.Controls.Add(Me.UnitLabel5)
        Me.ParametersGroupBox.Controls.Add(Me.UnitLabel6)
        Me.ParametersGroupBox.Controls.Add(Me.UnitLabel7)
        Me.ParametersGroupBox.Controls.Add(Me.UnitLabel8)
        Me.ParametersGroupBox.Font = New System.Drawing.Font(StringTable.erp(5962), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ParametersGroupBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ParametersGroupBox.Location = New System.Drawing.Point(335, 27)
        Me.ParametersGroupBox.Name = StringTable.erp(22893)
        Me.ParametersGroupBox.Padding = New System.Windows.Forms.Padding(0)
        Me.ParametersGroupBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ParametersGroupBox.Size = New System.Drawing.Size(416, 241)
        Me.ParametersGroupBox.TabIndex = 47
        Me.ParametersGroupBox.TabStop = False
        Me.ParametersGroupBox.Tag = StringTable.erp(17455)
        Me.ParametersGroupBox.Text = StringTable.erp(17647)
        '
        'LabelField5
        '
        Me.LabelField5.AutoSize = True
        Me.LabelField5.Font = New System.Drawing.Font(StringTable.erp(5962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelField5.Location = New System.Drawing.Point(351, 102)
        Me.LabelField5.Name = StringTable.erp(17584)
        Me.LabelField5.Size = New System.Drawing.Size(38, 13)
        Me.LabelField5.TabIndex = 61
        Me.LabelField5.Text = StringTable.erp(5243)
        '
        'LabelField4
        '
        Me.LabelField4.AutoSize = True
        Me.LabelField4.Font = New System.Drawing.Font(StringTable.erp(5962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelField4.Location = New System.Drawing.Point(351, 135)
        Me.LabelField4.Name = StringTable.erp(16951)
        Me.LabelField4.Size = New System.Drawing.Size(38, 13)
        Me.LabelField4.TabIndex = 60
        Me.LabelField4.Text = StringTable.erp(5243)
        '
        'LabelField3
        '
        Me.LabelField3.AutoSize = True
        Me.LabelField3.Font = New System.Drawing.Font(StringTable.erp(5962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelField3.Location = New System.Drawing.Point(351, 163)
        Me.LabelField3.Name = StringTable.erp(5243)
        Me.LabelField3.Size = New System.Drawing.Size(12, 13)
        Me.LabelField3.TabIndex = 59
        Me.LabelField3.Text = StringTable.erp(17076)
        '
        'LabelField2
        '
        Me.LabelField2.AutoSize = True
        Me.LabelField2.Font = New System.Drawing.Font(StringTable.erp(5962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelField2.Location = New System.Drawing.Point(351, 216)
        Me.LabelField2.Name = StringTable.erp(17057)
        Me.LabelField2.Size = New System.Drawing.Size(38, 13)
        Me.LabelField2.TabIndex = 58
        Me.LabelField2.Text = StringTable.erp(5243)
        '
        'LabelField1
        '
        Me.LabelField1.AutoSize = True
        Me.LabelField1.Font = New System.Drawing.Font(StringTable.erp(5962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelField1.Location = New System.Drawing.Point(351, 187)
        Me.LabelField1.Name = StringTable.erp(20143)
        Me.LabelField1.Size = New System.Drawing.Size(38, 13)
        Me.LabelField1.TabIndex = 57
        Me.LabelField1.Text = StringTable.erp(5243)
        '
        'DescriptionTextBox
        '
        Me.DescriptionTextBox.AcceptsReturn = True
        Me.DescriptionTextBox.BackColor = System.Drawing.Color.White
        Me.DescriptionTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.DescriptionTextBox.Font = New System.Drawing.Font(StringTable.erp(5962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DescriptionTextBox.ForeColor = System.Drawing.Color.Black
        Me.DescriptionTextBox.Location = New System.Drawing.Point(178, 71)
        Me.DescriptionTextBox.MaxLength = 0
        Me.DescriptionTextBox.Name = StringTable.erp(20231)
        Me.DescriptionTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DescriptionTextBox.Size = New System.Drawing.Size(167, 21)
        Me.DescriptionTextBox.TabIndex = 11
        Me.DescriptionTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'SoilTypeComboBox
        '
        Me.SoilTypeComboBox.BackColor = System.Drawing.SystemColors.Window
        Me.SoilTypeComboBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.SoilTypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SoilTypeComboBox.Font = New System.Drawing.Font(StringTable.erp(5962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SoilTypeComboBox.ForeColor = System.Drawing.Color.Black
        Me.SoilTypeComboBox.Location = New System.Drawing.Point(178, 15)
        Me.SoilTypeComboBox.Name = StringTable.erp(20473)
        Me.SoilTypeComboBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SoilTypeComboBox.Size = New System.Drawing.Size(167, 21)
        Me.SoilTypeComboBox.TabIndex = 3
        '
        'CodeTextBox
        '
        Me.CodeTextBox.AcceptsReturn = True
        Me.CodeTextBox.BackColor = System.Drawing.Color.White
        Me.CodeTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.CodeTextBox.Font = New System.Drawing.Font(StringTable.erp(5962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodeTextBox.ForeColor = System.Drawing.Color.Black
        Me.CodeTextBox.Location = New System.Drawing.Point(178, 43)
        Me.CodeTextBox.MaxLength = 0
        Me.CodeTextBox.Name = StringTable.erp(19124)
        Me.CodeTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CodeTextBox.Size = New System.Drawing.Size(167, 21)
        Me.CodeTextBox.TabIndex = 6
        Me.CodeTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GammaTextBox
        '
        Me.GammaTextBox.AcceptsReturn = True
        Me.GammaTextBox.BackColor = System.Drawing.Color.White
        Me.GammaTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.GammaTextBox.Font = New System.Drawing.Font(StringTable.erp(5962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GammaTextBox.ForeColor = System.Drawing.Color.Black
        Me.GammaTextBox.Location = New System.Drawing.Point(290, 99)
        Me.GammaTextBox.MaxLength = 0
        Me.GammaTextBox.Name = StringTable.erp(19265)
        Me.GammaTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GammaTextBox.Size = New System.Drawing.Size(55, 21)
        Me.GammaTextBox.TabIndex = 14
        Me.GammaTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GammaSatTextBox
        '
        Me.GammaSatTextBox.AcceptsReturn = True
        Me.GammaSatTextBox.BackColor = System.Drawing.Color.White
        Me.GammaSatTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.GammaSatTextBox.Font = New System.Drawing.Font(StringTable.erp(5962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GammaSatTextBox.ForeColor = System.Drawing.Color.Black
        Me.GammaSatTextBox.Location = New System.Drawing.Point(290, 127)
        Me.GammaSatTextBox.MaxLength = 0
        Me.GammaSatTextBox.Name = StringTable.erp(19422)
        Me.GammaSatTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GammaSatTextBox.Size = New System.Drawing.Size(55, 21)
        Me.GammaSatTextBox.TabIndex = 17
        Me.GammaSatTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'FiTextBox
        '
        Me.FiTextBox.AcceptsReturn = True
        Me.FiTextBox.BackColor = System.Drawing.Color.White
        Me.FiTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.FiTextBox.Font = New System.Drawing.Font(StringTable.erp(5962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FiTextBox.ForeColor = System.Drawing.Color.Black
        Me.FiTextBox.Location = New System.Drawing.Point(290, 155)
        Me.FiTextBox.MaxLength = 0
        Me.FiTextBox.Name = StringTable.erp(19430)
        Me.FiTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FiTextBox.Size = New System.Drawing.Size(55, 21)
        Me.FiTextBox.TabIndex = 20
        Me.FiTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CTextBox
        '
        Me.CTextBox.AcceptsReturn = True
        Me.CTextBox.BackColor = System.Drawing.Color.White
        Me.CTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.CTextBox.Font = New System.Drawing.Font(StringTable.erp(5962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CTextBox.ForeColor = System.Drawing.Color.Black
        Me.CTextBox.Location = New System.Drawing.Point(290, 184)
        Me.CTextBox.MaxLength = 0
        Me.CTextBox.Name = StringTable.erp(19340)
        Me.CTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CTextBox.Size = New System.Drawing.Size(55, 21)
        Me.CTextBox.TabIndex = 23
        Me.CTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CuTextBox
        '
        Me.CuTextBox.AcceptsReturn = True
        Me.CuTextBox.BackColor = System.Drawing.Color.White
        Me.CuTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.CuTextBox.Font = New System.Drawing.Font(StringTable.erp(5962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CuTextBox.ForeColor = System.Drawing.Color.Black
        Me.CuTextBox.Location = New System.Drawing.Point(290, 213)
        Me.CuTextBox.MaxLength = 0
        Me.CuTextBox.Name = StringTable.erp(19388)
        Me.CuTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CuTextBox.Size = New System.Drawing.Size(55, 21)
        Me.CuTextBox.TabIndex = 25
        Me.CuTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'UnitLabel1
        '
        Me.UnitLabel1.AutoSize = True
        Me.UnitLabel1.BackColor = System.Drawing.SystemColors.Control
        Me.UnitLabel1.Cursor = System.Windows.Forms.Cursors.Default
        Me.UnitLabel1.Font = New System.Drawing.Font(StringTable.erp(5962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitLabel1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UnitLabel1.Location = New System.Drawing.Point(12, 77)
        Me.UnitLabel1.Name = StringTable.erp(19372)
        Me.UnitLabel1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.UnitLabel1.Size = New System.Drawing.Size(56, 13)
        Me.UnitLabel1.TabIndex = 56
        Me.UnitLabel1.Tag = StringTable.erp(18510)
        Me.UnitLabel1.Text = StringTable.erp(18456)
        '
        'UnitLabel2
        '
        Me.UnitLabel2.BackColor = System.Drawing.SystemColors.Control
        Me.UnitLabel2.Cursor = System.Windows.Forms.Cursors.Default
        Me.UnitLabel2.Font = New System.Drawing.Font(StringTable.erp(5962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitLabel2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UnitLabel2.Location = New System.Drawing.Point(12, 23)
        Me.UnitLabel2.Name = StringTable.erp(18642)
        Me.UnitLabel2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.UnitLabel2.Size = New System.Drawing.Size(75, 14)
        Me.UnitLabel2.TabIndex = 55
        Me.UnitLabel2.Tag = StringTable.erp(18779)
        Me.UnitLabel2.Text = StringTable.erp(30451)
        '
        'UnitLabel3
        '
        Me.UnitLabel3.AutoSize = True
        Me.UnitLabel3.BackColor = System.Drawing.SystemColors.Control
        Me.UnitLabel3.Cursor = System.Windows.Forms.Cursors.Default
        Me.UnitLabel3.Font = New System.Drawing.Font(StringTable.erp(5962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitLabel3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UnitLabel3.Location = New System.Drawing.Point(12, 49)
        Me.UnitLabel3.Name = StringTable.erp(30353)
        Me.UnitLabel3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.UnitLabel3.Size = New System.Drawing.Size(39, 13)
        Me.UnitLabel3.TabIndex = 54
        Me.UnitLabel3.Tag = StringTable.erp(30339)
        Me.UnitLabel3.Text = StringTable.erp(30576)
        '
        'UnitLabel4
        '
        Me.UnitLabel4.AutoSize = True
        Me.UnitLabel4.BackColor = System.Drawing.SystemColors.Control
        Me.UnitLabel4.Cursor = System.Windows.Forms.Cursors.Default
        Me.UnitLabel4.Font = New System.Drawing.Font(StringTable.erp(5962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitLabel4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UnitLabel4.Location = New System.Drawing.Point(12, 104)
        Me.UnitLabel4.Name = StringTable.erp(30590)
        Me.UnitLabel4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.UnitLabel4.Size = New System.Drawing.Size(94, 13)
        Me.UnitLabel4.TabIndex = 53
        Me.UnitLabel4.Tag = StringTable.erp(30565)
        Me.UnitLabel4.Text = StringTable.erp(30569)
        '
        'UnitLabel5
        '
        Me.UnitLabel5.AutoSize = True
        Me.UnitLabel5.BackColor = System.Drawing.SystemColors.Control
        Me.UnitLabel5.Cursor = System.Windows.Forms.Cursors.Default
        Me.UnitLabel5.Font = New System.Drawing.Font(StringTable.erp(5962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitLabel5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UnitLabel5.Location = New System.Drawing.Point(13, 132)
        Me.UnitLabel5.Name = StringTable.erp(30464)
        Me.UnitLabel5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.UnitLabel5.Size = New System.Drawing.Size(64, 13)
        Me.UnitLabel5.TabIndex = 52
        Me.UnitLabel5.Tag = StringTable.erp(30478)
        Me.UnitLabel5.Text = StringTable.erp(30514)
        '
        'UnitLabel6
        '
        Me.UnitLabel6.AutoSize = True
        Me.UnitLabel6.BackColor = System.Drawing.SystemColors.Control
        Me.UnitLabel6.Cursor = System.Windows.Forms.Cursors.Default
        Me.UnitLabel6.Font = New System.Drawing.Font(StringTable.erp(5962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitLabel6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UnitLabel6.Location = New System.Drawing.Point(12, 160)
        Me.UnitLabel6.Name = StringTable.erp(30641)
        Me.UnitLabel6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.UnitLabel6.Size = New System.Drawing.Size(159, 13)
        Me.UnitLabel6.TabIndex = 51
        Me.UnitLabel6.Tag = StringTable.erp(29760)
        Me.UnitLabel6.Text = StringTable.erp(29870)
        '
        'UnitLabel7
        '
        Me.UnitLabel7.AutoSize = True
        Me.UnitLabel7.BackColor = System.Drawing.SystemColors.Control
        Me.UnitLabel7.Cursor = System.Windows.Forms.Cursors.Default
        Me.UnitLabel7.Font = New System.Drawing.Font(StringTable.erp(5962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitLabel7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UnitLabel7.Location = New System.Drawing.Point(12, 189)
        Me.UnitLabel7.Name = StringTable.erp(30177)
        Me.UnitLabel7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.UnitLabel7.Size = New System.Drawing.Size(51, 13)
        Me.UnitLabel7.TabIndex = 50
        Me.UnitLabel7.Tag = StringTable.erp(30184)
        Me.UnitLabel7.Text = StringTable.erp(30096)
        '
        'UnitLabel8
        '
        Me.UnitLabel8.AutoSize = True
        Me.UnitLabel8.BackColor = System.Drawing.SystemColors.Control
        Me.UnitLabel8.Cursor = System.Windows.Forms.Cursors.Default
        Me.UnitLabel8.Font = New System.Drawing.Font(StringTable.erp(5962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitLabel8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UnitLabel8.Location = New System.Drawing.Point(12, 218)
        Me.UnitLabel8.Name = StringTable.erp(30113)
        Me.UnitLabel8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.UnitLabel8.Size = New System.Drawing.Size(113, 13)
        Me.UnitLabel8.TabIndex = 49
        Me.UnitLabel8.Tag = StringTable.erp(29053)
        Me.UnitLabel8.Text = StringTable.erp(29104)
        '
        'RqdTextBox
        '
        Me.RqdTextBox.AcceptsReturn = True
        Me.RqdTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.RqdTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.RqdTextBox.Font = New System.Drawing.Font(StringTable.erp(5962), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RqdTextBox.ForeColor = System.Drawing.Color.Black
        Me.RqdTextBox.Location = New System.Drawing.Point(1104, 95)
        Me.RqdTextBox.MaxLength = 0
        Me.RqdTextBox.Name = StringTable.erp(32342)
        Me.RqdTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RqdTextBox.Size = New System.Drawing.Size(55, 22)
        Me.RqdTextBox.TabIndex = 27
        '
        'UnitLabel9
        '
        Me.UnitLabel9.AutoSize = True
        Me.UnitLabel9.BackColor = System.Drawing.SystemColors.Control
        Me.UnitLabel9.Cursor = System.Windows.Forms.Cursors.Default
        Me.UnitLabel9.Font = New System.Drawing.Font(StringTable.erp(5962), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitLabel9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UnitLabel9.Location = New System.Drawing.Point(1102, 78)
        Me.UnitLabel9.Name = StringTable.erp(32354)
        Me.UnitLabel9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.UnitLabel9.Size = New System.Drawing.Size(57, 14)
        Me.UnitLabel9.TabIndex = 48
        Me.UnitLabel9.Tag = StringTable.erp(32285)
        Me.UnitLabel9.Text = StringTable.erp(32268)
        '
        'ConfirmButton
        '
        Me.ConfirmButton.BackColor = System.Drawing.SystemColors.Control
        Me.ConfirmButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ConfirmButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ConfirmButton.Font = New System.Drawing.Font(StringTable.erp(5962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConfirmButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ConfirmButton.Location = New System.Drawing.Point(832, 733)
        Me.ConfirmButton.Name = StringTable.erp(32293)
        Me.ConfirmButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ConfirmButton.Size = New System.Drawing.Size(61, 24)
        Me.ConfirmButton.TabIndex = 63
        Me.ConfirmButton.Tag = StringTable.erp(31779)
        Me.ConfirmButton.Text = StringTable.erp(31791)
        Me.ConfirmButton.UseVisualStyleBackColor = False
        '
        'ExportButton
        '
        Me.ExportButton.BackColor = System.Drawing.SystemColors.Control
        Me.ExportButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ExportButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ExportButton.Font = New System.Drawing.Font(StringTable.erp(5962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExportButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ExportButton.Location = New System.Drawing.Point(753, 733)
        Me.ExportButton.Name = StringTable.erp(31939)
        Me.ExportButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ExportButton.Size = New System.Drawing.Size(73, 24)
        Me.ExportButton.TabIndex = 64
        Me.ExportButton.Tag = StringTable.erp(25400)
        Me.ExportButton.Text = StringTable.erp(25549)
        Me.ExportButton.UseVisualStyleBackColor = False
        '
        'NoteLabel1
        '
        Me.NoteLabel1.BackColor = System.Drawing.SystemColors.Control
        Me.NoteLabel1.Cursor = System.Windows.Forms.Cursors.Default
        Me.NoteLabel1.Font = New System.Drawing.Font(StringTable.erp(5962), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoteLabel1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.NoteLabel1.Location = New System.Drawing.Point(1102, 131)
        Me.NoteLabel1.Name = StringTable.erp(25568)
        Me.NoteLabel1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NoteLabel1.Size = New System.Drawing.Size(105, 13)
        Me.NoteLabel1.TabIndex = 59
        Me.NoteLabel1.Tag = StringTable.erp(25583)
        Me.NoteLabel1.Text = StringTable.erp(28202)
        '
        'NoteLabel2
        '
        Me.NoteLabel2.AutoSize = True
        Me.NoteLabel2.BackColor = System.Drawing.SystemColors.Control
        Me.NoteLabel2.Cursor = System.Windows.Forms.Cursors.Default
        Me.NoteLabel2.Font = New System.Drawing.Font(StringTable.erp(5962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoteLabel2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.NoteLabel2.Location = New System.Drawing.Point(754, 664)
        Me.NoteLabel2.Name = StringTable.erp(28357)
        Me.NoteLabel2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NoteLabel2.Size = New System.Drawing.Size(45, 13)
        Me.NoteLabel2.TabIndex = 29
        Me.NoteLabel2.Tag = StringTable.erp(28385)
        Me.NoteLabel2.Text = StringTable.erp(28393)
        '
        'LogoPictureBox
        '
        Me.LogoPictureBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.LogoPictureBox.Location = New System.Drawing.Point(1105, 188)
        Me.LogoPictureBox.Name = StringTable.erp(28316)
        Me.LogoPictureBox.Size = New System.Drawing.Size(33, 33)
        Me.LogoPictureBox.TabIndex = 65
        Me.LogoPictureBox.TabStop = False
        Me.LogoPictureBox.Visible = False
        '
        'TabMain
        '
        Me.TabMain.Controls.Add(Me.TabPageFirst)
        Me.TabMain.Controls.Add(Me.TabPageSecond)
        Me.TabMain.Controls.Add(Me.TabPageThird)
        Me.TabMain.Controls.Add(Me.TabPageFourth)
        Me.TabMain.HotTrack = True
        Me.TabMain.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TabMain.Location = New System.Drawing.Point(757, 34)
        Me.TabMain.Name = StringTable.erp(28340)
        Me.TabMain.SelectedIndex = 0
        Me.TabMain.Size = New System.Drawing.Size(140, 30)
        Me.TabMain.TabIndex = 69
        '
        'TabPageFirst
        '
        Me.TabPageFirst.Location = New System.Drawing.Point(4, 22)
        Me.TabPageFirst.Name = StringTable.erp(28348)
        Me.TabPageFirst.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageFirst.Size = New System.Drawing.Size(132, 4)
        Me.TabPageFirst.TabIndex = 0
        Me.TabPageFirst.Tag = StringTable.erp(28495)
        Me.TabPageFirst.Text = StringTable.erp(28348)
        Me.TabPageFirst.UseVisualStyleBackColor = True
        '
        'TabPageSecond
        '
        Me.TabPageSecond.Location = New System.Drawing.Point(4, 22)
        Me.TabPageSecond.Name = StringTable.erp(27919)
        Me.TabPageSecond.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageSecond.Size = New System.Drawing.Size(132, 4)
        Me.TabPageSecond.TabIndex = 1
        Me.TabPageSecond.Tag = StringTable.erp(26870)
        Me.TabPageSecond.Text = StringTable.erp(27919)
        Me.TabPageSecond.UseVisualStyleBackColor = True
        '
        'TabPageThird
        '
        Me.TabPageThird.Location = New System.Drawing.Point(4, 22)
        Me.TabPageThird.Name = StringTable.erp(26850)
        Me.TabPageThird.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageThird.Size = New System.Drawing.Size(132, 4)
        Me.TabPageThird.TabIndex = 2
        Me.TabPageThird.Tag = StringTable.erp(26860)
        Me.TabPageThird.Text = StringTable.erp(26850)
        Me.TabPageThird.UseVisualStyleBackColor = True
        '
        'TabPageFourth
        '
        Me.TabPageFourth.Location = New System.Drawing.Point(4, 22)
        Me.TabPageFourth.Name = StringTable.erp(26997)
        Me.TabPageFourth.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageFourth.Size = New System.Drawing.Size(132, 4)
        Me.TabPageFourth.TabIndex = 3
        Me.TabPageFourth.Tag = StringTable.erp(26991)
        Me.TabPageFourth.Text = StringTable.erp(26997)
        Me.TabPageFourth.UseVisualStyleBackColor = True
        '
        'MainMenu
        '
        Me.MainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RootMenuItem})
        Me.MainMenu.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu.Name = StringTable.erp(26935)
        Me.MainMenu.Size = New System.Drawing.Size(913, 24)
        Me.MainMenu.TabIndex = 70
        '
        'RootMenuItem
        '
        Me.RootMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewMenuItem, Me.DeleteMenuItem})
        Me.RootMenuItem.Name = StringTable.erp(40109)
        Me.RootMenuItem.Size = New System.Drawing.Size(56, 20)
        Me.RootMenuItem.Text = StringTable.erp(40299)
        '
        'NewMenuItem
        '
        Me.NewMenuItem.Name = StringTable.erp(40211)
        Me.NewMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.NewMenuItem.Text = StringTable.erp(40195)
        '
        'DeleteMenuItem
        '
        Me.DeleteMenuItem.Name = StringTable.erp(40207)
        Me.DeleteMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.DeleteMenuItem.Text = StringTable.erp(39756)
        '
        'RetiniList
        '
        Me.RetiniList.HideSelection = False
        Me.RetiniList.Location = New System.Drawing.Point(757, 70)
        Me.RetiniList.Name = StringTable.erp(39716)
        Me.RetiniList.Size = New System.Drawing.Size(140, 580)
        Me.RetiniList.TabIndex = 71
        Me.RetiniList.UseCompatibleStateImageBehavior = False
        '
        'TextBoxDescription
        '
        Me.TextBoxDescription.ForeColor = System.Drawing.Color.Gray
        Me.TextBoxDescription.Location = New System.Drawing.Point(12, 733)
        Me.TextBoxDescription.Name = StringTable.erp(39897)
        Me.TextBoxDescription.Size = New System.Drawing.Size(317, 21)
        Me.TextBoxDescription.TabIndex = 72
        '
        'ImageDropForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(913, 762)
        Me.Controls.Add(Me.TextBoxDescription)
        Me.Controls.Add(Me.RetiniList)
        Me.Controls.Add(Me.MainMenu)
        Me.Controls.Add(Me.TabMain)
        Me.Controls.Add(Me.ConsolidazCombo)
        Me.Controls.Add(Me.DropPicture)
        Me.Controls.Add(Me.LandTree)
        Me.Controls.Add(Me.DetailGroup)
        Me.Controls.Add(Me.DescriptionGroupBox)
        Me.Controls.Add(Me.RqdTextBox)
        Me.Controls.Add(Me.ParametersGroupBox)
        Me.Controls.Add(Me.ConfirmButton)
        Me.Controls.Add(Me.ExportButton)
        Me.Controls.Add(Me.NoteLabel1)
        Me.Controls.Add(Me.NoteLabel2)
        Me.Controls.Add(Me.LogoPictureBox)
        Me.Controls.Add(Me.UnitLabel9)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font(StringTable.erp(5962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject(StringTable.erp(39905)), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(10, 45)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = StringTable.erp(39837)
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = StringTable.erp(39147)
        Me.Text = StringTable.erp(40299)
        CType(Me.DropPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DetailGroup.ResumeLayout(False)
        Me.DetailGroup.PerformLayout()
        Me.DescriptionGroupBox.ResumeLayout(False)
        Me.DescriptionGroupBox.PerformLayout()
        Me.ParametersGroupBox.ResumeLayout(False)
        Me.ParametersGroupBox.PerformLayout()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabMain.ResumeLayout(False)
        Me.MainMenu.ResumeLayout(False)
        Me.MainMenu.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
