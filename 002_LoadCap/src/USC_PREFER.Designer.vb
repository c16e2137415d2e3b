Partial Class USC_PREFER
    Inherits System.Windows.Forms.UserControl

#Region "Windows Control Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        framesocieta = New System.Windows.Forms.GroupBox()
        cmdImage = New System.Windows.Forms.Button()
        cPathlogo = New System.Windows.Forms.Button()
        TextLogoA = New System.Windows.Forms.TextBox()
        TextDs_4 = New System.Windows.Forms.TextBox()
        TextFirma2 = New System.Windows.Forms.TextBox()
        TextFirma1 = New System.Windows.Forms.TextBox()
        TextAutorizzazione = New System.Windows.Forms.TextBox()
        TextDs_1 = New System.Windows.Forms.TextBox()
        TextDs_2 = New System.Windows.Forms.TextBox()
        TextDs_3 = New System.Windows.Forms.TextBox()
        _TextDs_5 = New System.Windows.Forms.TextBox()
        _TextDs_6 = New System.Windows.Forms.TextBox()
        _TextDs_7 = New System.Windows.Forms.TextBox()
        _TextDs_8 = New System.Windows.Forms.TextBox()
        TextLogo = New System.Windows.Forms.TextBox()
        PushButton1 = New System.Windows.Forms.Button()
        _Label9_1 = New System.Windows.Forms.Label()
        _Label3_6 = New System.Windows.Forms.Label()
        _Label8_1 = New System.Windows.Forms.Label()
        _Label7_1 = New System.Windows.Forms.Label()
        _Label6_1 = New System.Windows.Forms.Label()
        _Label5_1 = New System.Windows.Forms.Label()
        _Label4_1 = New System.Windows.Forms.Label()
        _Label2 = New System.Windows.Forms.Label()
        _Label1_17 = New System.Windows.Forms.Label()
        LabelFirma1 = New System.Windows.Forms.Label()
        LabelFirma2 = New System.Windows.Forms.Label()
        LabelAutorizzazione = New System.Windows.Forms.Label()
        _Label4_2 = New System.Windows.Forms.Label()
        Label19 = New System.Windows.Forms.Label()
        fretini = New System.Windows.Forms.GroupBox()
        InfoLink = New System.Windows.Forms.LinkLabel()
        Button1 = New System.Windows.Forms.Button()
        Text1_Hatch = New System.Windows.Forms.TextBox()
        Labelhatch = New System.Windows.Forms.Label()
        Button2 = New System.Windows.Forms.Button()
        TextBox1 = New System.Windows.Forms.TextBox()
        LblDownload = New System.Windows.Forms.Label()
        DownloadLink = New System.Windows.Forms.LinkLabel()
        cPath_0 = New System.Windows.Forms.Button()
        cPath_1 = New System.Windows.Forms.Button()
        cPath_2 = New System.Windows.Forms.Button()
        cPath_3 = New System.Windows.Forms.Button()
        Text1_0 = New System.Windows.Forms.TextBox()
        Text1_1 = New System.Windows.Forms.TextBox()
        Text1_2 = New System.Windows.Forms.TextBox()
        Text1_3 = New System.Windows.Forms.TextBox()
        _Label3_0 = New System.Windows.Forms.Label()
        _Label3_2 = New System.Windows.Forms.Label()
        _Label3_3 = New System.Windows.Forms.Label()
        _Label3_4 = New System.Windows.Forms.Label()
        cPath_22 = New System.Windows.Forms.Button()
        Text1_22 = New System.Windows.Forms.TextBox()
        _Label3_7 = New System.Windows.Forms.Label()
        frelazione = New System.Windows.Forms.GroupBox()
        Check2 = New System.Windows.Forms.CheckBox()
        Command3 = New System.Windows.Forms.Button()
        Text1_8 = New System.Windows.Forms.TextBox()
        _Frame1_0 = New System.Windows.Forms.GroupBox()
        Text1_7 = New System.Windows.Forms.TextBox()
        Text1_6 = New System.Windows.Forms.TextBox()
        Text1_5 = New System.Windows.Forms.TextBox()
        Text1_4 = New System.Windows.Forms.TextBox()
        Label18 = New System.Windows.Forms.Label()
        Label17 = New System.Windows.Forms.Label()
        Label16 = New System.Windows.Forms.Label()
        Label15 = New System.Windows.Forms.Label()
        _Label1_3 = New System.Windows.Forms.Label()
        _Label1_4 = New System.Windows.Forms.Label()
        _Label1_2 = New System.Windows.Forms.Label()
        _Label1_1 = New System.Windows.Forms.Label()
        fraSample1 = New System.Windows.Forms.GroupBox()
        Check1 = New System.Windows.Forms.CheckBox()
        PictTableB = New System.Windows.Forms.PictureBox()
        PictTableI = New System.Windows.Forms.PictureBox()
        _Label4_0 = New System.Windows.Forms.Label()
        _Label3_5 = New System.Windows.Forms.Label()
        _Label5_0 = New System.Windows.Forms.Label()
        fmisura = New System.Windows.Forms.GroupBox()
        Rd_USCS = New System.Windows.Forms.RadioButton()
        RDMKS = New System.Windows.Forms.RadioButton()
        RDSI = New System.Windows.Forms.RadioButton()
        GroupBox1 = New System.Windows.Forms.GroupBox()
        RdGuidaLocale = New System.Windows.Forms.RadioButton()
        RdGuidaWeb = New System.Windows.Forms.RadioButton()
        GroupBox2 = New System.Windows.Forms.GroupBox()
        TBCursoreAxeSize = New System.Windows.Forms.TextBox()
        lblgraficadimensionecursore = New System.Windows.Forms.Label()
        labelgrafica = New System.Windows.Forms.Label()
        lblguida = New System.Windows.Forms.Label()
        _lblTEXTURE_2 = New System.Windows.Forms.Label()
        LblDatiSocieta = New System.Windows.Forms.Label()
        _lblREPORT_1 = New System.Windows.Forms.Label()
        _lblREPORT_0 = New System.Windows.Forms.Label()
        Label1 = New System.Windows.Forms.Label()
        ChkConnessioniWeb = New System.Windows.Forms.CheckBox()
        DownloadProgress = New System.Windows.Forms.ProgressBar()
        framesocieta.SuspendLayout()
        fretini.SuspendLayout()
        frelazione.SuspendLayout()
        _Frame1_0.SuspendLayout()
        fraSample1.SuspendLayout()
        CType(PictTableB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(PictTableI, System.ComponentModel.ISupportInitialize).BeginInit()
        fmisura.SuspendLayout()
        GroupBox1.SuspendLayout()
        GroupBox2.SuspendLayout()
        SuspendLayout()
        framesocieta.BackColor = System.Drawing.SystemColors.Control
        framesocieta.Controls.Add(cmdImage)
        framesocieta.Controls.Add(cPathlogo)
        framesocieta.Controls.Add(TextLogoA)
        framesocieta.Controls.Add(TextDs_4)
        framesocieta.Controls.Add(TextFirma2)
        framesocieta.Controls.Add(TextFirma1)
        framesocieta.Controls.Add(TextAutorizzazione)
        framesocieta.Controls.Add(TextDs_1)
        framesocieta.Controls.Add(TextDs_2)
        framesocieta.Controls.Add(TextDs_3)
        framesocieta.Controls.Add(_TextDs_5)
        framesocieta.Controls.Add(_TextDs_6)
        framesocieta.Controls.Add(_TextDs_7)
        framesocieta.Controls.Add(_TextDs_8)
        framesocieta.Controls.Add(TextLogo)
        framesocieta.Controls.Add(PushButton1)
        framesocieta.Controls.Add(_Label9_1)
        framesocieta.Controls.Add(_Label3_6)
        framesocieta.Controls.Add(_Label8_1)
        framesocieta.Controls.Add(_Label7_1)
        framesocieta.Controls.Add(_Label6_1)
        framesocieta.Controls.Add(_Label5_1)
        framesocieta.Controls.Add(_Label4_1)
        framesocieta.Controls.Add(_Label2)
        framesocieta.Controls.Add(_Label1_17)
        framesocieta.Controls.Add(LabelFirma1)
        framesocieta.Controls.Add(LabelFirma2)
        framesocieta.Controls.Add(LabelAutorizzazione)
        framesocieta.Controls.Add(_Label4_2)
        framesocieta.Controls.Add(Label19)
        framesocieta.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        framesocieta.ForeColor = System.Drawing.SystemColors.ControlText
        framesocieta.Location = New System.Drawing.Point(16, 37)
        framesocieta.Name = StringTable.GetString(71991)
        framesocieta.Padding = New System.Windows.Forms.Padding(0)
        framesocieta.RightToLeft = System.Windows.Forms.RightToLeft.No
        framesocieta.Size = New System.Drawing.Size(413, 289)
        framesocieta.TabIndex = 86
        framesocieta.TabStop = False
        cmdImage.BackColor = System.Drawing.SystemColors.Control
        cmdImage.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmdImage.ForeColor = System.Drawing.SystemColors.ControlText
        cmdImage.Location = New System.Drawing.Point(356, 130)
        cmdImage.Name = StringTable.GetString(78245)
        cmdImage.RightToLeft = System.Windows.Forms.RightToLeft.No
        cmdImage.Size = New System.Drawing.Size(29, 21)
        cmdImage.TabIndex = 88
        cmdImage.Text = StringTable.GetString(81493)
        cmdImage.UseVisualStyleBackColor = False
        cPathlogo.BackColor = System.Drawing.SystemColors.Control
        cPathlogo.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cPathlogo.ForeColor = System.Drawing.SystemColors.ControlText
        cPathlogo.Location = New System.Drawing.Point(364, 440)
        cPathlogo.Name = StringTable.GetString(81474)
        cPathlogo.RightToLeft = System.Windows.Forms.RightToLeft.No
        cPathlogo.Size = New System.Drawing.Size(29, 21)
        cPathlogo.TabIndex = 6
        cPathlogo.Text = StringTable.GetString(81493)
        cPathlogo.UseVisualStyleBackColor = False
        cPathlogo.Visible = False
        TextLogoA.AcceptsReturn = True
        TextLogoA.BackColor = System.Drawing.SystemColors.Window
        TextLogoA.Cursor = System.Windows.Forms.Cursors.IBeam
        TextLogoA.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TextLogoA.ForeColor = System.Drawing.Color.Black
        TextLogoA.Location = New System.Drawing.Point(108, 200)
        TextLogoA.MaxLength = 0
        TextLogoA.Name = StringTable.GetString(81520)
        TextLogoA.RightToLeft = System.Windows.Forms.RightToLeft.No
        TextLogoA.Size = New System.Drawing.Size(242, 21)
        TextLogoA.TabIndex = 1
        TextDs_4.AcceptsReturn = True
        TextDs_4.BackColor = System.Drawing.SystemColors.Window
        TextDs_4.Cursor = System.Windows.Forms.Cursors.IBeam
        TextDs_4.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TextDs_4.ForeColor = System.Drawing.Color.Black
        TextDs_4.Location = New System.Drawing.Point(108, 100)
        TextDs_4.MaxLength = 0
        TextDs_4.Name = StringTable.GetString(81616)
        TextDs_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        TextDs_4.Size = New System.Drawing.Size(294, 21)
        TextDs_4.TabIndex = 2
        TextFirma2.AcceptsReturn = True
        TextFirma2.BackColor = System.Drawing.SystemColors.Window
        TextFirma2.Cursor = System.Windows.Forms.Cursors.IBeam
        TextFirma2.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TextFirma2.ForeColor = System.Drawing.Color.Black
        TextFirma2.Location = New System.Drawing.Point(108, 256)
        TextFirma2.MaxLength = 0
        TextFirma2.Name = StringTable.GetString(80178)
        TextFirma2.RightToLeft = System.Windows.Forms.RightToLeft.No
        TextFirma2.Size = New System.Drawing.Size(241, 21)
        TextFirma2.TabIndex = 3
        TextFirma1.AcceptsReturn = True
        TextFirma1.BackColor = System.Drawing.SystemColors.Window
        TextFirma1.Cursor = System.Windows.Forms.Cursors.IBeam
        TextFirma1.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TextFirma1.ForeColor = System.Drawing.Color.Black
        TextFirma1.Location = New System.Drawing.Point(108, 228)
        TextFirma1.MaxLength = 0
        TextFirma1.Name = StringTable.GetString(80338)
        TextFirma1.RightToLeft = System.Windows.Forms.RightToLeft.No
        TextFirma1.Size = New System.Drawing.Size(241, 21)
        TextFirma1.TabIndex = 4
        TextAutorizzazione.AcceptsReturn = True
        TextAutorizzazione.BackColor = System.Drawing.SystemColors.Window
        TextAutorizzazione.Cursor = System.Windows.Forms.Cursors.IBeam
        TextAutorizzazione.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TextAutorizzazione.ForeColor = System.Drawing.Color.Black
        TextAutorizzazione.Location = New System.Drawing.Point(108, 156)
        TextAutorizzazione.MaxLength = 0
        TextAutorizzazione.Multiline = True
        TextAutorizzazione.Name = StringTable.GetString(75510)
        TextAutorizzazione.RightToLeft = System.Windows.Forms.RightToLeft.No
        TextAutorizzazione.Size = New System.Drawing.Size(242, 37)
        TextAutorizzazione.TabIndex = 5
        TextDs_1.AcceptsReturn = True
        TextDs_1.BackColor = System.Drawing.SystemColors.Window
        TextDs_1.Cursor = System.Windows.Forms.Cursors.IBeam
        TextDs_1.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TextDs_1.ForeColor = System.Drawing.Color.Black
        TextDs_1.Location = New System.Drawing.Point(108, 16)
        TextDs_1.MaxLength = 0
        TextDs_1.Name = StringTable.GetString(75503)
        TextDs_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        TextDs_1.Size = New System.Drawing.Size(294, 21)
        TextDs_1.TabIndex = 7
        TextDs_2.AcceptsReturn = True
        TextDs_2.BackColor = System.Drawing.SystemColors.Window
        TextDs_2.Cursor = System.Windows.Forms.Cursors.IBeam
        TextDs_2.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TextDs_2.ForeColor = System.Drawing.Color.Black
        TextDs_2.Location = New System.Drawing.Point(108, 44)
        TextDs_2.MaxLength = 0
        TextDs_2.Name = StringTable.GetString(75443)
        TextDs_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        TextDs_2.Size = New System.Drawing.Size(294, 21)
        TextDs_2.TabIndex = 8
        TextDs_3.AcceptsReturn = True
        TextDs_3.BackColor = System.Drawing.SystemColors.Window
        TextDs_3.Cursor = System.Windows.Forms.Cursors.IBeam
        TextDs_3.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TextDs_3.ForeColor = System.Drawing.Color.Black
        TextDs_3.Location = New System.Drawing.Point(108, 72)
        TextDs_3.MaxLength = 0
        TextDs_3.Name = StringTable.GetString(75044)
        TextDs_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        TextDs_3.Size = New System.Drawing.Size(294, 21)
        TextDs_3.TabIndex = 9
        _TextDs_5.AcceptsReturn = True
        _TextDs_5.BackColor = System.Drawing.SystemColors.Window
        _TextDs_5.Cursor = System.Windows.Forms.Cursors.IBeam
        _TextDs_5.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _TextDs_5.ForeColor = System.Drawing.Color.Black
        _TextDs_5.Location = New System.Drawing.Point(88, 368)
        _TextDs_5.MaxLength = 0
        _TextDs_5.Name = StringTable.GetString(75204)
        _TextDs_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        _TextDs_5.Size = New System.Drawing.Size(106, 21)
        _TextDs_5.TabIndex = 11
        _TextDs_5.Visible = False
        _TextDs_6.AcceptsReturn = True
        _TextDs_6.BackColor = System.Drawing.SystemColors.Window
        _TextDs_6.Cursor = System.Windows.Forms.Cursors.IBeam
        _TextDs_6.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _TextDs_6.ForeColor = System.Drawing.Color.Black
        _TextDs_6.Location = New System.Drawing.Point(88, 396)
        _TextDs_6.MaxLength = 0
        _TextDs_6.Name = StringTable.GetString(75254)
        _TextDs_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        _TextDs_6.Size = New System.Drawing.Size(206, 21)
        _TextDs_6.TabIndex = 12
        _TextDs_6.Visible = False
        _TextDs_7.AcceptsReturn = True
        _TextDs_7.BackColor = System.Drawing.SystemColors.Window
        _TextDs_7.Cursor = System.Windows.Forms.Cursors.IBeam
        _TextDs_7.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _TextDs_7.ForeColor = System.Drawing.Color.Black
        _TextDs_7.Location = New System.Drawing.Point(88, 424)
        _TextDs_7.MaxLength = 0
        _TextDs_7.Name = StringTable.GetString(75157)
        _TextDs_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        _TextDs_7.Size = New System.Drawing.Size(206, 21)
        _TextDs_7.TabIndex = 13
        _TextDs_7.Visible = False
        _TextDs_8.AcceptsReturn = True
        _TextDs_8.BackColor = System.Drawing.SystemColors.Window
        _TextDs_8.Cursor = System.Windows.Forms.Cursors.IBeam
        _TextDs_8.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _TextDs_8.ForeColor = System.Drawing.Color.Black
        _TextDs_8.Location = New System.Drawing.Point(88, 452)
        _TextDs_8.MaxLength = 0
        _TextDs_8.Name = StringTable.GetString(75185)
        _TextDs_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        _TextDs_8.Size = New System.Drawing.Size(210, 21)
        _TextDs_8.TabIndex = 14
        _TextDs_8.Visible = False
        TextLogo.AcceptsReturn = True
        TextLogo.BackColor = System.Drawing.SystemColors.Window
        TextLogo.Cursor = System.Windows.Forms.Cursors.IBeam
        TextLogo.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TextLogo.ForeColor = System.Drawing.Color.Black
        TextLogo.Location = New System.Drawing.Point(108, 128)
        TextLogo.MaxLength = 0
        TextLogo.Name = StringTable.GetString(75182)
        TextLogo.RightToLeft = System.Windows.Forms.RightToLeft.No
        TextLogo.Size = New System.Drawing.Size(242, 21)
        TextLogo.TabIndex = 15
        PushButton1.BackColor = System.Drawing.SystemColors.Control
        PushButton1.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        PushButton1.ForeColor = System.Drawing.SystemColors.ControlText
        PushButton1.Location = New System.Drawing.Point(356, 198)
        PushButton1.Name = StringTable.GetString(74332)
        PushButton1.RightToLeft = System.Windows.Forms.RightToLeft.No
        PushButton1.Size = New System.Drawing.Size(29, 21)
        PushButton1.TabIndex = 16
        PushButton1.Text = StringTable.GetString(81493)
        PushButton1.UseVisualStyleBackColor = False
        _Label9_1.BackColor = System.Drawing.Color.Transparent
        _Label9_1.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _Label9_1.ForeColor = System.Drawing.SystemColors.WindowText
        _Label9_1.Location = New System.Drawing.Point(25, 130)
        _Label9_1.Name = StringTable.GetString(74316)
        _Label9_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        _Label9_1.Size = New System.Drawing.Size(81, 17)
        _Label9_1.TabIndex = 30
        _Label9_1.Text = StringTable.GetString(74341)
        _Label3_6.BackColor = System.Drawing.Color.Transparent
        _Label3_6.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _Label3_6.ForeColor = System.Drawing.SystemColors.WindowText
        _Label3_6.Location = New System.Drawing.Point(32, 456)
        _Label3_6.Name = StringTable.GetString(74270)
        _Label3_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        _Label3_6.Size = New System.Drawing.Size(81, 17)
        _Label3_6.TabIndex = 29
        _Label3_6.Text = StringTable.GetString(74283)
        _Label3_6.Visible = False
        _Label8_1.BackColor = System.Drawing.Color.Transparent
        _Label8_1.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _Label8_1.ForeColor = System.Drawing.SystemColors.WindowText
        _Label8_1.Location = New System.Drawing.Point(32, 428)
        _Label8_1.Name = StringTable.GetString(74437)
        _Label8_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        _Label8_1.Size = New System.Drawing.Size(81, 17)
        _Label8_1.TabIndex = 28
        _Label8_1.Text = StringTable.GetString(74487)
        _Label8_1.Visible = False
        _Label7_1.BackColor = System.Drawing.Color.Transparent
        _Label7_1.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _Label7_1.ForeColor = System.Drawing.SystemColors.WindowText
        _Label7_1.Location = New System.Drawing.Point(32, 400)
        _Label7_1.Name = StringTable.GetString(74385)
        _Label7_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        _Label7_1.Size = New System.Drawing.Size(81, 17)
        _Label7_1.TabIndex = 27
        _Label7_1.Text = StringTable.GetString(74381)
        _Label7_1.Visible = False
        _Label6_1.BackColor = System.Drawing.Color.Transparent
        _Label6_1.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _Label6_1.ForeColor = System.Drawing.SystemColors.WindowText
        _Label6_1.Location = New System.Drawing.Point(32, 372)
        _Label6_1.Name = StringTable.GetString(74582)
        _Label6_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        _Label6_1.Size = New System.Drawing.Size(81, 17)
        _Label6_1.TabIndex = 26
        _Label6_1.Text = StringTable.GetString(74608)
        _Label6_1.Visible = False
        _Label5_1.BackColor = System.Drawing.Color.Transparent
        _Label5_1.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _Label5_1.ForeColor = System.Drawing.SystemColors.WindowText
        _Label5_1.Location = New System.Drawing.Point(32, 344)
        _Label5_1.Name = StringTable.GetString(74622)
        _Label5_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        _Label5_1.Size = New System.Drawing.Size(81, 17)
        _Label5_1.TabIndex = 25
        _Label5_1.Text = StringTable.GetString(74521)
        _Label5_1.Visible = False
        _Label4_1.BackColor = System.Drawing.Color.Transparent
        _Label4_1.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _Label4_1.ForeColor = System.Drawing.SystemColors.WindowText
        _Label4_1.Location = New System.Drawing.Point(25, 74)
        _Label4_1.Name = StringTable.GetString(74551)
        _Label4_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        _Label4_1.Size = New System.Drawing.Size(81, 17)
        _Label4_1.TabIndex = 24
        _Label4_1.Text = StringTable.GetString(74713)
        _Label2.BackColor = System.Drawing.Color.Transparent
        _Label2.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _Label2.ForeColor = System.Drawing.SystemColors.WindowText
        _Label2.Location = New System.Drawing.Point(25, 46)
        _Label2.Name = StringTable.GetString(74742)
        _Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        _Label2.Size = New System.Drawing.Size(81, 17)
        _Label2.TabIndex = 23
        _Label2.Text = StringTable.GetString(74722)
        _Label1_17.BackColor = System.Drawing.Color.Transparent
        _Label1_17.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _Label1_17.ForeColor = System.Drawing.SystemColors.WindowText
        _Label1_17.Location = New System.Drawing.Point(25, 18)
        _Label1_17.Name = StringTable.GetString(74640)
        _Label1_17.RightToLeft = System.Windows.Forms.RightToLeft.No
        _Label1_17.Size = New System.Drawing.Size(81, 17)
        _Label1_17.TabIndex = 22
        _Label1_17.Text = StringTable.GetString(77663)
        LabelFirma1.AutoSize = True
        LabelFirma1.BackColor = System.Drawing.SystemColors.Control
        LabelFirma1.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LabelFirma1.ForeColor = System.Drawing.SystemColors.ControlText
        LabelFirma1.Location = New System.Drawing.Point(25, 234)
        LabelFirma1.Name = StringTable.GetString(76373)
        LabelFirma1.RightToLeft = System.Windows.Forms.RightToLeft.No
        LabelFirma1.Size = New System.Drawing.Size(39, 13)
        LabelFirma1.TabIndex = 21
        LabelFirma1.Text = StringTable.GetString(76413)
        LabelFirma2.AutoSize = True
        LabelFirma2.BackColor = System.Drawing.SystemColors.Control
        LabelFirma2.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LabelFirma2.ForeColor = System.Drawing.SystemColors.ControlText
        LabelFirma2.Location = New System.Drawing.Point(25, 262)
        LabelFirma2.Name = StringTable.GetString(76294)
        LabelFirma2.RightToLeft = System.Windows.Forms.RightToLeft.No
        LabelFirma2.Size = New System.Drawing.Size(39, 13)
        LabelFirma2.TabIndex = 20
        LabelFirma2.Text = StringTable.GetString(76341)
        LabelAutorizzazione.BackColor = System.Drawing.SystemColors.Control
        LabelAutorizzazione.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LabelAutorizzazione.ForeColor = System.Drawing.SystemColors.ControlText
        LabelAutorizzazione.Location = New System.Drawing.Point(25, 156)
        LabelAutorizzazione.Name = StringTable.GetString(76498)
        LabelAutorizzazione.RightToLeft = System.Windows.Forms.RightToLeft.No
        LabelAutorizzazione.Size = New System.Drawing.Size(73, 17)
        LabelAutorizzazione.TabIndex = 19
        LabelAutorizzazione.Text = StringTable.GetString(76533)
        _Label4_2.BackColor = System.Drawing.Color.Transparent
        _Label4_2.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _Label4_2.ForeColor = System.Drawing.SystemColors.WindowText
        _Label4_2.Location = New System.Drawing.Point(25, 102)
        _Label4_2.Name = StringTable.GetString(76525)
        _Label4_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        _Label4_2.Size = New System.Drawing.Size(81, 17)
        _Label4_2.TabIndex = 18
        _Label4_2.Text = StringTable.GetString(76467)
        Label19.AutoSize = True
        Label19.BackColor = System.Drawing.SystemColors.Control
        Label19.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Label19.Location = New System.Drawing.Point(25, 206)
        Label19.Name = StringTable.GetString(76479)
        Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label19.Size = New System.Drawing.Size(30, 13)
        Label19.TabIndex = 17
        Label19.Text = StringTable.GetString(74341)
        fretini.BackColor = System.Drawing.SystemColors.Control
        fretini.Controls.Add(InfoLink)
        fretini.Controls.Add(Button1)
        fretini.Controls.Add(Text1_Hatch)
        fretini.Controls.Add(Labelhatch)
        fretini.Controls.Add(Button2)
        fretini.Controls.Add(TextBox1)
        fretini.Controls.Add(LblDownload)
        fretini.Controls.Add(DownloadLink)
        fretini.Controls.Add(cPath_0)
        fretini.Controls.Add(cPath_1)
        fretini.Controls.Add(cPath_2)
        fretini.Controls.Add(cPath_3)
        fretini.Controls.Add(Text1_0)
        fretini.Controls.Add(Text1_1)
        fretini.Controls.Add(Text1_2)
        fretini.Controls.Add(Text1_3)
        fretini.Controls.Add(_Label3_0)
        fretini.Controls.Add(_Label3_2)
        fretini.Controls.Add(_Label3_3)
        fretini.Controls.Add(_Label3_4)
        fretini.Font = New System.Drawing.Font(StringTable.GetString(71962), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        fretini.ForeColor = System.Drawing.SystemColors.ControlText
        fretini.Location = New System.Drawing.Point(451, 37)
        fretini.Name = StringTable.GetString(76613)
        fretini.Padding = New System.Windows.Forms.Padding(0)
        fretini.RightToLeft = System.Windows.Forms.RightToLeft.No
        fretini.Size = New System.Drawing.Size(426, 219)
        fretini.TabIndex = 87
        fretini.TabStop = False
        InfoLink.AutoSize = True
        InfoLink.Location = New System.Drawing.Point(25, 168)
        InfoLink.Name = StringTable.GetString(76656)
        InfoLink.Size = New System.Drawing.Size(84, 14)
        InfoLink.TabIndex = 93
        InfoLink.TabStop = True
        InfoLink.Text = StringTable.GetString(76563)
        Button1.BackColor = System.Drawing.SystemColors.Control
        Button1.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!)
        Button1.ForeColor = System.Drawing.SystemColors.ControlText
        Button1.Location = New System.Drawing.Point(385, 130)
        Button1.Name = StringTable.GetString(76555)
        Button1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Button1.Size = New System.Drawing.Size(29, 21)
        Button1.TabIndex = 90
        Button1.Text = StringTable.GetString(81493)
        Button1.UseVisualStyleBackColor = False
        Text1_Hatch.AcceptsReturn = True
        Text1_Hatch.BackColor = System.Drawing.SystemColors.Window
        Text1_Hatch.Cursor = System.Windows.Forms.Cursors.IBeam
        Text1_Hatch.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!)
        Text1_Hatch.ForeColor = System.Drawing.Color.Black
        Text1_Hatch.Location = New System.Drawing.Point(142, 131)
        Text1_Hatch.MaxLength = 0
        Text1_Hatch.Name = StringTable.GetString(76590)
        Text1_Hatch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Text1_Hatch.Size = New System.Drawing.Size(202, 21)
        Text1_Hatch.TabIndex = 91
        Labelhatch.AutoSize = True
        Labelhatch.BackColor = System.Drawing.SystemColors.Control
        Labelhatch.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!)
        Labelhatch.ForeColor = System.Drawing.SystemColors.ControlText
        Labelhatch.Location = New System.Drawing.Point(25, 139)
        Labelhatch.Name = StringTable.GetString(75796)
        Labelhatch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Labelhatch.Size = New System.Drawing.Size(79, 13)
        Labelhatch.TabIndex = 92
        Labelhatch.Text = StringTable.GetString(75997)
        Button2.BackColor = System.Drawing.SystemColors.Control
        Button2.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!)
        Button2.ForeColor = System.Drawing.SystemColors.ControlText
        Button2.Location = New System.Drawing.Point(385, 160)
        Button2.Name = StringTable.GetString(76014)
        Button2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Button2.Size = New System.Drawing.Size(29, 21)
        Button2.TabIndex = 88
        Button2.Text = StringTable.GetString(81493)
        Button2.UseVisualStyleBackColor = False
        TextBox1.AcceptsReturn = True
        TextBox1.BackColor = System.Drawing.SystemColors.Window
        TextBox1.Cursor = System.Windows.Forms.Cursors.IBeam
        TextBox1.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!)
        TextBox1.ForeColor = System.Drawing.Color.Black
        TextBox1.Location = New System.Drawing.Point(142, 162)
        TextBox1.MaxLength = 0
        TextBox1.Name = StringTable.GetString(76034)
        TextBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        TextBox1.Size = New System.Drawing.Size(202, 21)
        TextBox1.TabIndex = 89
        LblDownload.AutoSize = True
        LblDownload.BackColor = System.Drawing.SystemColors.Control
        LblDownload.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!)
        LblDownload.ForeColor = System.Drawing.SystemColors.ControlText
        LblDownload.Location = New System.Drawing.Point(25, 195)
        LblDownload.Name = StringTable.GetString(76086)
        LblDownload.RightToLeft = System.Windows.Forms.RightToLeft.No
        LblDownload.Size = New System.Drawing.Size(54, 13)
        LblDownload.TabIndex = 84
        LblDownload.Text = StringTable.GetString(76077)
        DownloadLink.AutoSize = True
        DownloadLink.Location = New System.Drawing.Point(220, 195)
        DownloadLink.Name = StringTable.GetString(76226)
        DownloadLink.Size = New System.Drawing.Size(124, 14)
        DownloadLink.TabIndex = 83
        DownloadLink.TabStop = True
        DownloadLink.Text = StringTable.GetString(76277)
        cPath_0.BackColor = System.Drawing.SystemColors.Control
        cPath_0.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!)
        cPath_0.ForeColor = System.Drawing.SystemColors.ControlText
        cPath_0.Location = New System.Drawing.Point(385, 15)
        cPath_0.Name = StringTable.GetString(76265)
        cPath_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        cPath_0.Size = New System.Drawing.Size(29, 21)
        cPath_0.TabIndex = 72
        cPath_0.Text = StringTable.GetString(81493)
        cPath_0.UseVisualStyleBackColor = False
        cPath_1.BackColor = System.Drawing.SystemColors.Control
        cPath_1.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!)
        cPath_1.ForeColor = System.Drawing.SystemColors.ControlText
        cPath_1.Location = New System.Drawing.Point(385, 43)
        cPath_1.Name = StringTable.GetString(76190)
        cPath_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        cPath_1.Size = New System.Drawing.Size(29, 21)
        cPath_1.TabIndex = 71
        cPath_1.Text = StringTable.GetString(81493)
        cPath_1.UseVisualStyleBackColor = False
        cPath_2.BackColor = System.Drawing.SystemColors.Control
        cPath_2.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!)
        cPath_2.ForeColor = System.Drawing.SystemColors.ControlText
        cPath_2.Location = New System.Drawing.Point(385, 71)
        cPath_2.Name = StringTable.GetString(87636)
        cPath_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        cPath_2.Size = New System.Drawing.Size(29, 21)
        cPath_2.TabIndex = 70
        cPath_2.Text = StringTable.GetString(81493)
        cPath_2.UseVisualStyleBackColor = False
        cPath_3.BackColor = System.Drawing.SystemColors.Control
        cPath_3.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!)
        cPath_3.ForeColor = System.Drawing.SystemColors.ControlText
        cPath_3.Location = New System.Drawing.Point(385, 99)
        cPath_3.Name = StringTable.GetString(87670)
        cPath_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        cPath_3.Size = New System.Drawing.Size(29, 21)
        cPath_3.TabIndex = 69
        cPath_3.Text = StringTable.GetString(81493)
        cPath_3.UseVisualStyleBackColor = False
        Text1_0.AcceptsReturn = True
        Text1_0.BackColor = System.Drawing.SystemColors.Window
        Text1_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Text1_0.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!)
        Text1_0.ForeColor = System.Drawing.Color.Black
        Text1_0.Location = New System.Drawing.Point(142, 16)
        Text1_0.MaxLength = 0
        Text1_0.Name = StringTable.GetString(87582)
        Text1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Text1_0.Size = New System.Drawing.Size(202, 21)
        Text1_0.TabIndex = 75
        Text1_1.AcceptsReturn = True
        Text1_1.BackColor = System.Drawing.SystemColors.Window
        Text1_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Text1_1.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!)
        Text1_1.ForeColor = System.Drawing.Color.Black
        Text1_1.Location = New System.Drawing.Point(142, 44)
        Text1_1.MaxLength = 0
        Text1_1.Name = StringTable.GetString(87606)
        Text1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Text1_1.Size = New System.Drawing.Size(202, 21)
        Text1_1.TabIndex = 76
        Text1_2.AcceptsReturn = True
        Text1_2.BackColor = System.Drawing.SystemColors.Window
        Text1_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Text1_2.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!)
        Text1_2.ForeColor = System.Drawing.Color.Black
        Text1_2.Location = New System.Drawing.Point(142, 72)
        Text1_2.MaxLength = 0
        Text1_2.Name = StringTable.GetString(87754)
        Text1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Text1_2.Size = New System.Drawing.Size(202, 21)
        Text1_2.TabIndex = 77
        Text1_3.AcceptsReturn = True
        Text1_3.BackColor = System.Drawing.SystemColors.Window
        Text1_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Text1_3.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!)
        Text1_3.ForeColor = System.Drawing.Color.Black
        Text1_3.Location = New System.Drawing.Point(142, 100)
        Text1_3.MaxLength = 0
        Text1_3.Name = StringTable.GetString(87800)
        Text1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Text1_3.Size = New System.Drawing.Size(202, 21)
        Text1_3.TabIndex = 78
        _Label3_0.AutoSize = True
        _Label3_0.BackColor = System.Drawing.SystemColors.Control
        _Label3_0.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!)
        _Label3_0.ForeColor = System.Drawing.SystemColors.ControlText
        _Label3_0.Location = New System.Drawing.Point(25, 23)
        _Label3_0.Name = StringTable.GetString(87711)
        _Label3_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        _Label3_0.Size = New System.Drawing.Size(93, 13)
        _Label3_0.TabIndex = 82
        _Label3_0.Text = StringTable.GetString(87695)
        _Label3_2.AutoSize = True
        _Label3_2.BackColor = System.Drawing.SystemColors.Control
        _Label3_2.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!)
        _Label3_2.ForeColor = System.Drawing.SystemColors.ControlText
        _Label3_2.Location = New System.Drawing.Point(25, 51)
        _Label3_2.Name = StringTable.GetString(87740)
        _Label3_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        _Label3_2.Size = New System.Drawing.Size(85, 13)
        _Label3_2.TabIndex = 81
        _Label3_2.Text = StringTable.GetString(87725)
        _Label3_3.AutoSize = True
        _Label3_3.BackColor = System.Drawing.SystemColors.Control
        _Label3_3.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!)
        _Label3_3.ForeColor = System.Drawing.SystemColors.ControlText
        _Label3_3.Location = New System.Drawing.Point(25, 107)
        _Label3_3.Name = StringTable.GetString(87900)
        _Label3_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        _Label3_3.Size = New System.Drawing.Size(56, 13)
        _Label3_3.TabIndex = 80
        _Label3_3.Text = StringTable.GetString(87926)
        _Label3_4.AutoSize = True
        _Label3_4.BackColor = System.Drawing.SystemColors.Control
        _Label3_4.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!)
        _Label3_4.ForeColor = System.Drawing.SystemColors.ControlText
        _Label3_4.Location = New System.Drawing.Point(25, 79)
        _Label3_4.Name = StringTable.GetString(87824)
        _Label3_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        _Label3_4.Size = New System.Drawing.Size(36, 13)
        _Label3_4.TabIndex = 79
        _Label3_4.Text = StringTable.GetString(87813)
        cPath_22.BackColor = System.Drawing.SystemColors.Control
        cPath_22.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!)
        cPath_22.ForeColor = System.Drawing.SystemColors.ControlText
        cPath_22.Location = New System.Drawing.Point(1364, 60)
        cPath_22.Name = StringTable.GetString(87858)
        cPath_22.RightToLeft = System.Windows.Forms.RightToLeft.No
        cPath_22.Size = New System.Drawing.Size(29, 21)
        cPath_22.TabIndex = 73
        cPath_22.Text = StringTable.GetString(81493)
        cPath_22.UseVisualStyleBackColor = False
        cPath_22.Visible = False
        Text1_22.AcceptsReturn = True
        Text1_22.BackColor = System.Drawing.SystemColors.Window
        Text1_22.Cursor = System.Windows.Forms.Cursors.IBeam
        Text1_22.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!)
        Text1_22.ForeColor = System.Drawing.Color.Black
        Text1_22.Location = New System.Drawing.Point(1154, 61)
        Text1_22.MaxLength = 0
        Text1_22.Name = StringTable.GetString(87855)
        Text1_22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Text1_22.Size = New System.Drawing.Size(202, 21)
        Text1_22.TabIndex = 74
        Text1_22.Visible = False
        _Label3_7.AutoSize = True
        _Label3_7.BackColor = System.Drawing.SystemColors.Control
        _Label3_7.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!)
        _Label3_7.ForeColor = System.Drawing.SystemColors.ControlText
        _Label3_7.Location = New System.Drawing.Point(1037, 68)
        _Label3_7.Name = StringTable.GetString(88008)
        _Label3_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        _Label3_7.Size = New System.Drawing.Size(74, 13)
        _Label3_7.TabIndex = 83
        _Label3_7.Text = StringTable.GetString(76563)
        _Label3_7.Visible = False
        frelazione.BackColor = System.Drawing.SystemColors.Control
        frelazione.Controls.Add(Check2)
        frelazione.Controls.Add(Command3)
        frelazione.Controls.Add(Text1_8)
        frelazione.Controls.Add(_Frame1_0)
        frelazione.Controls.Add(fraSample1)
        frelazione.Controls.Add(_Label5_0)
        frelazione.Font = New System.Drawing.Font(StringTable.GetString(71962), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        frelazione.ForeColor = System.Drawing.SystemColors.ControlText
        frelazione.Location = New System.Drawing.Point(11, 368)
        frelazione.Name = StringTable.GetString(88043)
        frelazione.Padding = New System.Windows.Forms.Padding(0)
        frelazione.RightToLeft = System.Windows.Forms.RightToLeft.No
        frelazione.Size = New System.Drawing.Size(421, 218)
        frelazione.TabIndex = 88
        frelazione.TabStop = False
        Check2.BackColor = System.Drawing.SystemColors.Control
        Check2.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!)
        Check2.ForeColor = System.Drawing.SystemColors.ControlText
        Check2.Location = New System.Drawing.Point(15, 156)
        Check2.Name = StringTable.GetString(87960)
        Check2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Check2.Size = New System.Drawing.Size(185, 16)
        Check2.TabIndex = 35
        Check2.Text = StringTable.GetString(87950)
        Check2.UseVisualStyleBackColor = False
        Command3.BackColor = System.Drawing.SystemColors.Control
        Command3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Command3.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!)
        Command3.ForeColor = System.Drawing.SystemColors.ControlText
        Command3.Location = New System.Drawing.Point(232, 151)
        Command3.Name = StringTable.GetString(87127)
        Command3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Command3.Size = New System.Drawing.Size(143, 21)
        Command3.TabIndex = 33
        Command3.Text = StringTable.GetString(87105)
        Command3.UseVisualStyleBackColor = False
        Text1_8.AcceptsReturn = True
        Text1_8.BackColor = System.Drawing.SystemColors.Window
        Text1_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Text1_8.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!)
        Text1_8.ForeColor = System.Drawing.Color.Black
        Text1_8.Location = New System.Drawing.Point(132, 181)
        Text1_8.MaxLength = 0
        Text1_8.Name = StringTable.GetString(87163)
        Text1_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Text1_8.Size = New System.Drawing.Size(241, 21)
        Text1_8.TabIndex = 34
        _Frame1_0.BackColor = System.Drawing.SystemColors.Control
        _Frame1_0.Controls.Add(Text1_7)
        _Frame1_0.Controls.Add(Text1_6)
        _Frame1_0.Controls.Add(Text1_5)
        _Frame1_0.Controls.Add(Text1_4)
        _Frame1_0.Controls.Add(Label18)
        _Frame1_0.Controls.Add(Label17)
        _Frame1_0.Controls.Add(Label16)
        _Frame1_0.Controls.Add(Label15)
        _Frame1_0.Controls.Add(_Label1_3)
        _Frame1_0.Controls.Add(_Label1_4)
        _Frame1_0.Controls.Add(_Label1_2)
        _Frame1_0.Controls.Add(_Label1_1)
        _Frame1_0.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _Frame1_0.ForeColor = System.Drawing.SystemColors.ControlText
        _Frame1_0.Location = New System.Drawing.Point(10, 12)
        _Frame1_0.Name = StringTable.GetString(87143)
        _Frame1_0.Padding = New System.Windows.Forms.Padding(0)
        _Frame1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        _Frame1_0.Size = New System.Drawing.Size(211, 134)
        _Frame1_0.TabIndex = 36
        _Frame1_0.TabStop = False
        _Frame1_0.Text = StringTable.GetString(87056)
        Text1_7.AcceptsReturn = True
        Text1_7.BackColor = System.Drawing.SystemColors.Window
        Text1_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Text1_7.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Text1_7.ForeColor = System.Drawing.Color.Black
        Text1_7.Location = New System.Drawing.Point(104, 101)
        Text1_7.MaxLength = 0
        Text1_7.Name = StringTable.GetString(87054)
        Text1_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Text1_7.Size = New System.Drawing.Size(54, 21)
        Text1_7.TabIndex = 37
        Text1_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Text1_6.AcceptsReturn = True
        Text1_6.BackColor = System.Drawing.SystemColors.Window
        Text1_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Text1_6.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Text1_6.ForeColor = System.Drawing.Color.Black
        Text1_6.Location = New System.Drawing.Point(104, 74)
        Text1_6.MaxLength = 0
        Text1_6.Name = StringTable.GetString(87077)
        Text1_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Text1_6.Size = New System.Drawing.Size(54, 21)
        Text1_6.TabIndex = 38
        Text1_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Text1_5.AcceptsReturn = True
        Text1_5.BackColor = System.Drawing.SystemColors.Window
        Text1_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Text1_5.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Text1_5.ForeColor = System.Drawing.Color.Black
        Text1_5.Location = New System.Drawing.Point(104, 47)
        Text1_5.MaxLength = 0
        Text1_5.Name = StringTable.GetString(87252)
        Text1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Text1_5.Size = New System.Drawing.Size(54, 21)
        Text1_5.TabIndex = 39
        Text1_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Text1_4.AcceptsReturn = True
        Text1_4.BackColor = System.Drawing.SystemColors.Window
        Text1_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Text1_4.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Text1_4.ForeColor = System.Drawing.Color.Black
        Text1_4.Location = New System.Drawing.Point(104, 20)
        Text1_4.MaxLength = 0
        Text1_4.Name = StringTable.GetString(87232)
        Text1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Text1_4.Size = New System.Drawing.Size(54, 21)
        Text1_4.TabIndex = 40
        Text1_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Label18.AutoSize = True
        Label18.BackColor = System.Drawing.SystemColors.Control
        Label18.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Label18.Location = New System.Drawing.Point(164, 105)
        Label18.Name = StringTable.GetString(87281)
        Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label18.Size = New System.Drawing.Size(20, 13)
        Label18.TabIndex = 48
        Label18.Text = StringTable.GetString(87187)
        Label17.AutoSize = True
        Label17.BackColor = System.Drawing.SystemColors.Control
        Label17.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Label17.Location = New System.Drawing.Point(164, 78)
        Label17.Name = StringTable.GetString(87170)
        Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label17.Size = New System.Drawing.Size(20, 13)
        Label17.TabIndex = 47
        Label17.Text = StringTable.GetString(87187)
        Label16.AutoSize = True
        Label16.BackColor = System.Drawing.SystemColors.Control
        Label16.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Label16.Location = New System.Drawing.Point(164, 51)
        Label16.Name = StringTable.GetString(87223)
        Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label16.Size = New System.Drawing.Size(20, 13)
        Label16.TabIndex = 46
        Label16.Text = StringTable.GetString(87187)
        Label15.AutoSize = True
        Label15.BackColor = System.Drawing.SystemColors.Control
        Label15.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Label15.Location = New System.Drawing.Point(164, 24)
        Label15.Name = StringTable.GetString(86645)
        Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label15.Size = New System.Drawing.Size(20, 13)
        Label15.TabIndex = 45
        Label15.Text = StringTable.GetString(87187)
        _Label1_3.AutoSize = True
        _Label1_3.BackColor = System.Drawing.SystemColors.Control
        _Label1_3.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _Label1_3.ForeColor = System.Drawing.SystemColors.ControlText
        _Label1_3.Location = New System.Drawing.Point(12, 80)
        _Label1_3.Name = StringTable.GetString(86547)
        _Label1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        _Label1_3.Size = New System.Drawing.Size(42, 13)
        _Label1_3.TabIndex = 44
        _Label1_3.Text = StringTable.GetString(86559)
        _Label1_4.AutoSize = True
        _Label1_4.BackColor = System.Drawing.SystemColors.Control
        _Label1_4.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _Label1_4.ForeColor = System.Drawing.SystemColors.ControlText
        _Label1_4.Location = New System.Drawing.Point(12, 107)
        _Label1_4.Name = StringTable.GetString(86748)
        _Label1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        _Label1_4.Size = New System.Drawing.Size(39, 13)
        _Label1_4.TabIndex = 43
        _Label1_4.Text = StringTable.GetString(86734)
        _Label1_2.AutoSize = True
        _Label1_2.BackColor = System.Drawing.SystemColors.Control
        _Label1_2.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _Label1_2.ForeColor = System.Drawing.SystemColors.ControlText
        _Label1_2.Location = New System.Drawing.Point(12, 53)
        _Label1_2.Name = StringTable.GetString(86779)
        _Label1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        _Label1_2.Size = New System.Drawing.Size(49, 13)
        _Label1_2.TabIndex = 42
        _Label1_2.Text = StringTable.GetString(86753)
        _Label1_1.AutoSize = True
        _Label1_1.BackColor = System.Drawing.SystemColors.Control
        _Label1_1.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _Label1_1.ForeColor = System.Drawing.SystemColors.ControlText
        _Label1_1.Location = New System.Drawing.Point(12, 26)
        _Label1_1.Name = StringTable.GetString(86767)
        _Label1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        _Label1_1.Size = New System.Drawing.Size(56, 13)
        _Label1_1.TabIndex = 41
        _Label1_1.Text = StringTable.GetString(86677)
        fraSample1.BackColor = System.Drawing.SystemColors.Control
        fraSample1.Controls.Add(Check1)
        fraSample1.Controls.Add(PictTableB)
        fraSample1.Controls.Add(PictTableI)
        fraSample1.Controls.Add(_Label4_0)
        fraSample1.Controls.Add(_Label3_5)
        fraSample1.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        fraSample1.ForeColor = System.Drawing.SystemColors.ControlText
        fraSample1.Location = New System.Drawing.Point(232, 12)
        fraSample1.Name = StringTable.GetString(86658)
        fraSample1.Padding = New System.Windows.Forms.Padding(0)
        fraSample1.RightToLeft = System.Windows.Forms.RightToLeft.No
        fraSample1.Size = New System.Drawing.Size(170, 109)
        fraSample1.TabIndex = 49
        fraSample1.TabStop = False
        fraSample1.Text = StringTable.GetString(86671)
        Check1.BackColor = System.Drawing.SystemColors.Control
        Check1.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!)
        Check1.ForeColor = System.Drawing.SystemColors.ControlText
        Check1.Location = New System.Drawing.Point(10, 24)
        Check1.Name = StringTable.GetString(86711)
        Check1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Check1.Size = New System.Drawing.Size(145, 16)
        Check1.TabIndex = 52
        Check1.Text = StringTable.GetString(86712)
        Check1.UseVisualStyleBackColor = False
        PictTableB.BackColor = System.Drawing.SystemColors.Window
        PictTableB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        PictTableB.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        PictTableB.ForeColor = System.Drawing.SystemColors.WindowText
        PictTableB.Location = New System.Drawing.Point(126, 75)
        PictTableB.Name = StringTable.GetString(86696)
        PictTableB.RightToLeft = System.Windows.Forms.RightToLeft.No
        PictTableB.Size = New System.Drawing.Size(25, 19)
        PictTableB.TabIndex = 51
        PictTableB.TabStop = False
        PictTableI.BackColor = System.Drawing.SystemColors.Window
        PictTableI.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        PictTableI.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        PictTableI.ForeColor = System.Drawing.SystemColors.WindowText
        PictTableI.Location = New System.Drawing.Point(126, 48)
        PictTableI.Name = StringTable.GetString(86869)
        PictTableI.RightToLeft = System.Windows.Forms.RightToLeft.No
        PictTableI.Size = New System.Drawing.Size(25, 19)
        PictTableI.TabIndex = 50
        PictTableI.TabStop = False
        _Label4_0.AutoSize = True
        _Label4_0.BackColor = System.Drawing.SystemColors.Control
        _Label4_0.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!)
        _Label4_0.ForeColor = System.Drawing.SystemColors.ControlText
        _Label4_0.Location = New System.Drawing.Point(12, 81)
        _Label4_0.Name = StringTable.GetString(86850)
        _Label4_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        _Label4_0.Size = New System.Drawing.Size(74, 13)
        _Label4_0.TabIndex = 54
        _Label4_0.Text = StringTable.GetString(86856)
        _Label3_5.AutoSize = True
        _Label3_5.BackColor = System.Drawing.SystemColors.Control
        _Label3_5.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!)
        _Label3_5.ForeColor = System.Drawing.SystemColors.ControlText
        _Label3_5.Location = New System.Drawing.Point(12, 54)
        _Label3_5.Name = StringTable.GetString(86906)
        _Label3_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        _Label3_5.Size = New System.Drawing.Size(99, 13)
        _Label3_5.TabIndex = 53
        _Label3_5.Text = StringTable.GetString(86880)
        _Label5_0.AutoSize = True
        _Label5_0.BackColor = System.Drawing.SystemColors.Control
        _Label5_0.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!)
        _Label5_0.ForeColor = System.Drawing.SystemColors.ControlText
        _Label5_0.Location = New System.Drawing.Point(15, 189)
        _Label5_0.Name = StringTable.GetString(86804)
        _Label5_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        _Label5_0.Size = New System.Drawing.Size(113, 13)
        _Label5_0.TabIndex = 55
        _Label5_0.Text = StringTable.GetString(86786)
        fmisura.BackColor = System.Drawing.SystemColors.Control
        fmisura.Controls.Add(Rd_USCS)
        fmisura.Controls.Add(RDMKS)
        fmisura.Controls.Add(RDSI)
        fmisura.Font = New System.Drawing.Font(StringTable.GetString(71962), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        fmisura.ForeColor = System.Drawing.SystemColors.ControlText
        fmisura.Location = New System.Drawing.Point(451, 287)
        fmisura.Name = StringTable.GetString(86995)
        fmisura.Padding = New System.Windows.Forms.Padding(0)
        fmisura.RightToLeft = System.Windows.Forms.RightToLeft.No
        fmisura.Size = New System.Drawing.Size(426, 40)
        fmisura.TabIndex = 89
        fmisura.TabStop = False
        fmisura.Tag = StringTable.GetString(86983)
        Rd_USCS.BackColor = System.Drawing.SystemColors.Control
        Rd_USCS.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!)
        Rd_USCS.ForeColor = System.Drawing.SystemColors.ControlText
        Rd_USCS.Location = New System.Drawing.Point(283, 15)
        Rd_USCS.Name = StringTable.GetString(87029)
        Rd_USCS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Rd_USCS.Size = New System.Drawing.Size(117, 18)
        Rd_USCS.TabIndex = 70
        Rd_USCS.TabStop = True
        Rd_USCS.Text = StringTable.GetString(86931)
        Rd_USCS.UseVisualStyleBackColor = False
        RDMKS.BackColor = System.Drawing.SystemColors.Control
        RDMKS.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!)
        RDMKS.ForeColor = System.Drawing.SystemColors.ControlText
        RDMKS.Location = New System.Drawing.Point(25, 15)
        RDMKS.Name = StringTable.GetString(86963)
        RDMKS.RightToLeft = System.Windows.Forms.RightToLeft.No
        RDMKS.Size = New System.Drawing.Size(117, 18)
        RDMKS.TabIndex = 68
        RDMKS.TabStop = True
        RDMKS.Text = StringTable.GetString(86954)
        RDMKS.UseVisualStyleBackColor = False
        RDSI.BackColor = System.Drawing.SystemColors.Control
        RDSI.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!)
        RDSI.ForeColor = System.Drawing.SystemColors.ControlText
        RDSI.Location = New System.Drawing.Point(160, 15)
        RDSI.Name = StringTable.GetString(86098)
        RDSI.RightToLeft = System.Windows.Forms.RightToLeft.No
        RDSI.Size = New System.Drawing.Size(117, 18)
        RDSI.TabIndex = 69
        RDSI.TabStop = True
        RDSI.Text = StringTable.GetString(86138)
        RDSI.UseVisualStyleBackColor = False
        GroupBox1.BackColor = System.Drawing.SystemColors.Control
        GroupBox1.Controls.Add(RdGuidaLocale)
        GroupBox1.Controls.Add(RdGuidaWeb)
        GroupBox1.Font = New System.Drawing.Font(StringTable.GetString(71962), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
        GroupBox1.Location = New System.Drawing.Point(451, 369)
        GroupBox1.Name = StringTable.GetString(86125)
        GroupBox1.Padding = New System.Windows.Forms.Padding(0)
        GroupBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        GroupBox1.Size = New System.Drawing.Size(426, 40)
        GroupBox1.TabIndex = 96
        GroupBox1.TabStop = False
        GroupBox1.Tag = StringTable.GetString(86983)
        RdGuidaLocale.BackColor = System.Drawing.SystemColors.Control
        RdGuidaLocale.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!)
        RdGuidaLocale.ForeColor = System.Drawing.SystemColors.ControlText
        RdGuidaLocale.Location = New System.Drawing.Point(25, 15)
        RdGuidaLocale.Name = StringTable.GetString(86068)
        RdGuidaLocale.RightToLeft = System.Windows.Forms.RightToLeft.No
        RdGuidaLocale.Size = New System.Drawing.Size(117, 18)
        RdGuidaLocale.TabIndex = 66
        RdGuidaLocale.TabStop = True
        RdGuidaLocale.Text = StringTable.GetString(86234)
        RdGuidaLocale.UseVisualStyleBackColor = False
        RdGuidaWeb.BackColor = System.Drawing.SystemColors.Control
        RdGuidaWeb.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!)
        RdGuidaWeb.ForeColor = System.Drawing.SystemColors.ControlText
        RdGuidaWeb.Location = New System.Drawing.Point(160, 15)
        RdGuidaWeb.Name = StringTable.GetString(86218)
        RdGuidaWeb.RightToLeft = System.Windows.Forms.RightToLeft.No
        RdGuidaWeb.Size = New System.Drawing.Size(117, 18)
        RdGuidaWeb.TabIndex = 67
        RdGuidaWeb.TabStop = True
        RdGuidaWeb.Text = StringTable.GetString(86252)
        RdGuidaWeb.UseVisualStyleBackColor = False
        GroupBox2.BackColor = System.Drawing.SystemColors.Control
        GroupBox2.Controls.Add(TBCursoreAxeSize)
        GroupBox2.Controls.Add(lblgraficadimensionecursore)
        GroupBox2.Font = New System.Drawing.Font(StringTable.GetString(71962), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GroupBox2.ForeColor = System.Drawing.SystemColors.ControlText
        GroupBox2.Location = New System.Drawing.Point(451, 450)
        GroupBox2.Name = StringTable.GetString(86151)
        GroupBox2.Padding = New System.Windows.Forms.Padding(0)
        GroupBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
        GroupBox2.Size = New System.Drawing.Size(426, 56)
        GroupBox2.TabIndex = 98
        GroupBox2.TabStop = False
        GroupBox2.Tag = StringTable.GetString(86983)
        TBCursoreAxeSize.AcceptsReturn = True
        TBCursoreAxeSize.BackColor = System.Drawing.SystemColors.Window
        TBCursoreAxeSize.Cursor = System.Windows.Forms.Cursors.IBeam
        TBCursoreAxeSize.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TBCursoreAxeSize.ForeColor = System.Drawing.Color.Black
        TBCursoreAxeSize.Location = New System.Drawing.Point(290, 15)
        TBCursoreAxeSize.MaxLength = 0
        TBCursoreAxeSize.Name = StringTable.GetString(86186)
        TBCursoreAxeSize.RightToLeft = System.Windows.Forms.RightToLeft.No
        TBCursoreAxeSize.Size = New System.Drawing.Size(54, 21)
        TBCursoreAxeSize.TabIndex = 86
        TBCursoreAxeSize.Text = StringTable.GetString(86361)
        TBCursoreAxeSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        lblgraficadimensionecursore.AutoSize = True
        lblgraficadimensionecursore.BackColor = System.Drawing.Color.Transparent
        lblgraficadimensionecursore.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblgraficadimensionecursore.ForeColor = System.Drawing.SystemColors.WindowText
        lblgraficadimensionecursore.Location = New System.Drawing.Point(25, 23)
        lblgraficadimensionecursore.Name = StringTable.GetString(86351)
        lblgraficadimensionecursore.RightToLeft = System.Windows.Forms.RightToLeft.No
        lblgraficadimensionecursore.Size = New System.Drawing.Size(121, 13)
        lblgraficadimensionecursore.TabIndex = 87
        lblgraficadimensionecursore.Text = StringTable.GetString(86273)
        labelgrafica.BackColor = System.Drawing.Color.FromArgb(CType(CType(77, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(184, Byte), Integer))
        labelgrafica.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        labelgrafica.ForeColor = System.Drawing.Color.White
        labelgrafica.Location = New System.Drawing.Point(451, 423)
        labelgrafica.Name = StringTable.GetString(86314)
        labelgrafica.RightToLeft = System.Windows.Forms.RightToLeft.No
        labelgrafica.Size = New System.Drawing.Size(426, 21)
        labelgrafica.TabIndex = 99
        labelgrafica.Text = StringTable.GetString(86494)
        lblguida.BackColor = System.Drawing.Color.FromArgb(CType(CType(77, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(184, Byte), Integer))
        lblguida.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblguida.ForeColor = System.Drawing.Color.White
        lblguida.Location = New System.Drawing.Point(451, 343)
        lblguida.Name = StringTable.GetString(86473)
        lblguida.RightToLeft = System.Windows.Forms.RightToLeft.No
        lblguida.Size = New System.Drawing.Size(426, 21)
        lblguida.TabIndex = 97
        lblguida.Text = StringTable.GetString(86499)
        _lblTEXTURE_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(77, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(184, Byte), Integer))
        _lblTEXTURE_2.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblTEXTURE_2.ForeColor = System.Drawing.Color.White
        _lblTEXTURE_2.Location = New System.Drawing.Point(451, 263)
        _lblTEXTURE_2.Name = StringTable.GetString(86420)
        _lblTEXTURE_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        _lblTEXTURE_2.Size = New System.Drawing.Size(426, 21)
        _lblTEXTURE_2.TabIndex = 95
        _lblTEXTURE_2.Text = StringTable.GetString(86452)
        LblDatiSocieta.BackColor = System.Drawing.Color.FromArgb(CType(CType(77, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(184, Byte), Integer))
        LblDatiSocieta.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LblDatiSocieta.ForeColor = System.Drawing.Color.White
        LblDatiSocieta.Location = New System.Drawing.Point(16, 13)
        LblDatiSocieta.Name = StringTable.GetString(86443)
        LblDatiSocieta.RightToLeft = System.Windows.Forms.RightToLeft.No
        LblDatiSocieta.Size = New System.Drawing.Size(413, 21)
        LblDatiSocieta.TabIndex = 94
        LblDatiSocieta.Text = StringTable.GetString(89684)
        _lblREPORT_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(77, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(184, Byte), Integer))
        _lblREPORT_1.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblREPORT_1.ForeColor = System.Drawing.Color.White
        _lblREPORT_1.Location = New System.Drawing.Point(11, 338)
        _lblREPORT_1.Name = StringTable.GetString(89720)
        _lblREPORT_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        _lblREPORT_1.Size = New System.Drawing.Size(426, 21)
        _lblREPORT_1.TabIndex = 93
        _lblREPORT_1.Text = StringTable.GetString(89704)
        _lblREPORT_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(77, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(184, Byte), Integer))
        _lblREPORT_0.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _lblREPORT_0.ForeColor = System.Drawing.Color.White
        _lblREPORT_0.Location = New System.Drawing.Point(451, 13)
        _lblREPORT_0.Name = StringTable.GetString(89600)
        _lblREPORT_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        _lblREPORT_0.Size = New System.Drawing.Size(426, 21)
        _lblREPORT_0.TabIndex = 92
        _lblREPORT_0.Text = StringTable.GetString(89663)
        Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(77, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(184, Byte), Integer))
        Label1.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label1.ForeColor = System.Drawing.Color.White
        Label1.Location = New System.Drawing.Point(448, 518)
        Label1.Name = StringTable.GetString(89798)
        Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label1.Size = New System.Drawing.Size(426, 21)
        Label1.TabIndex = 100
        Label1.Text = StringTable.GetString(89832)
        ChkConnessioniWeb.AutoSize = True
        ChkConnessioniWeb.BackColor = System.Drawing.SystemColors.Control
        ChkConnessioniWeb.Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!)
        ChkConnessioniWeb.ForeColor = System.Drawing.SystemColors.ControlText
        ChkConnessioniWeb.Location = New System.Drawing.Point(476, 551)
        ChkConnessioniWeb.Name = StringTable.GetString(89786)
        ChkConnessioniWeb.RightToLeft = System.Windows.Forms.RightToLeft.No
        ChkConnessioniWeb.Size = New System.Drawing.Size(157, 17)
        ChkConnessioniWeb.TabIndex = 101
        ChkConnessioniWeb.Text = StringTable.GetString(89982)
        ChkConnessioniWeb.UseVisualStyleBackColor = False
        DownloadProgress.Location = New System.Drawing.Point(448, 583)
        DownloadProgress.Name = StringTable.GetString(89904)
        DownloadProgress.Size = New System.Drawing.Size(426, 21)
        DownloadProgress.TabIndex = 102
        DownloadProgress.Visible = False
        AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Controls.Add(DownloadProgress)
        Controls.Add(cPath_22)
        Controls.Add(ChkConnessioniWeb)
        Controls.Add(Label1)
        Controls.Add(framesocieta)
        Controls.Add(fretini)
        Controls.Add(Text1_22)
        Controls.Add(frelazione)
        Controls.Add(fmisura)
        Controls.Add(GroupBox1)
        Controls.Add(GroupBox2)
        Controls.Add(labelgrafica)
        Controls.Add(_Label3_7)
        Controls.Add(lblguida)
        Controls.Add(_lblTEXTURE_2)
        Controls.Add(LblDatiSocieta)
        Controls.Add(_lblREPORT_1)
        Controls.Add(_lblREPORT_0)
        Font = New System.Drawing.Font(StringTable.GetString(71962), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Name = StringTable.GetString(90052)
        Size = New System.Drawing.Size(895, 607)
        framesocieta.ResumeLayout(False)
        framesocieta.PerformLayout()
        fretini.ResumeLayout(False)
        fretini.PerformLayout()
        frelazione.ResumeLayout(False)
        frelazione.PerformLayout()
        _Frame1_0.ResumeLayout(False)
        _Frame1_0.PerformLayout()
        fraSample1.ResumeLayout(False)
        fraSample1.PerformLayout()
        CType(PictTableB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(PictTableI, System.ComponentModel.ISupportInitialize).EndInit()
        fmisura.ResumeLayout(False)
        GroupBox1.ResumeLayout(False)
        GroupBox2.ResumeLayout(False)
        GroupBox2.PerformLayout()
        ResumeLayout(False)
        PerformLayout()

    End Sub
#End Region

End Class
