Partial Class FRM_RILEVATO
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form.
    'È possibile modificarla in Progettazione Windows Form.  
    'Non modificarla mai nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_RILEVATO))
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.Text1_13 = New System.Windows.Forms.TextBox()
        Me.Text1_14 = New System.Windows.Forms.TextBox()
        Me._Label4_22 = New System.Windows.Forms.Label()
        Me._Label4_21 = New System.Windows.Forms.Label()
        Me.Lbl_Um_Lun5 = New System.Windows.Forms.Label()
        Me.Lbl_Um_Lun4 = New System.Windows.Forms.Label()
        Me._Label1_8 = New System.Windows.Forms.Label()
        Me._Label1_7 = New System.Windows.Forms.Label()
        Me.TxtFalda = New System.Windows.Forms.TextBox()
        Me.Lbl_Um_Lun9 = New System.Windows.Forms.Label()
        Me._Label1_12 = New System.Windows.Forms.Label()
        Me.cmdcancel = New System.Windows.Forms.Button()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdApplica = New System.Windows.Forms.Button()
        Me.ColoreFondazPicture = New System.Windows.Forms.PictureBox()
        Me.Text_Base_Superiore = New System.Windows.Forms.TextBox()
        Me.Text_Base_Inferiore = New System.Windows.Forms.TextBox()
        Me.Text_Altezza = New System.Windows.Forms.TextBox()
        Me.LblBaseSuperiore = New System.Windows.Forms.Label()
        Me.LblBaseInferiore = New System.Windows.Forms.Label()
        Me.LblAltezza = New System.Windows.Forms.Label()
        Me.Lbl_Um_Lun3 = New System.Windows.Forms.Label()
        Me.Lbl_Um_Lun2 = New System.Windows.Forms.Label()
        Me.Lbl_Um_Lun1 = New System.Windows.Forms.Label()
        Me.FirstGroupBox = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Lbl_Um_Lun = New System.Windows.Forms.Label()
        Me.TbLunghezza = New System.Windows.Forms.TextBox()
        Me.InputTabs = New System.Windows.Forms.TabControl()
        Me.FirstTab = New System.Windows.Forms.TabPage()
        Me.SecondTab = New System.Windows.Forms.TabPage()
        Me.TB_CoordV4x = New System.Windows.Forms.TextBox()
        Me.TB_CoordV3x = New System.Windows.Forms.TextBox()
        Me.TB_CoordV2x = New System.Windows.Forms.TextBox()
        Me.TB_CoordV1x = New System.Windows.Forms.TextBox()
        Me.SketchPicture = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TB_CoordV4y = New System.Windows.Forms.TextBox()
        Me.Lbl_Um_Lun13 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Lbl_Um_Lun10 = New System.Windows.Forms.Label()
        Me.TB_CoordV3y = New System.Windows.Forms.TextBox()
        Me.TB_CoordV2y = New System.Windows.Forms.TextBox()
        Me.Lbl_Um_Lun11 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TB_CoordV1y = New System.Windows.Forms.TextBox()
        Me.Lbl_Um_Lun12 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.SecondGroupBox = New System.Windows.Forms.GroupBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TbElasticita = New System.Windows.Forms.TextBox()
        Me.Lbl_Um_E_Mpa = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Lbl_Um_Qlim = New System.Windows.Forms.Label()
        Me.TbCaricoLimiteSingoloPalo = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Tb_PosizioneUltimo_PaloZ = New System.Windows.Forms.TextBox()
        Me.LbLPosZ = New System.Windows.Forms.Label()
        Me.Tb_PosizionePrimo_PaloZ = New System.Windows.Forms.TextBox()
        Me.Tb_Iz = New System.Windows.Forms.TextBox()
        Me.Tb_IX = New System.Windows.Forms.TextBox()
        Me.LbLInterasseXZ = New System.Windows.Forms.Label()
        Me.Lbl_Um_Lun8 = New System.Windows.Forms.Label()
        Me.Tb_PosizioneUltimo_PaloX = New System.Windows.Forms.TextBox()
        Me.LbLPosX = New System.Windows.Forms.Label()
        Me.Tb_PosizionePrimo_PaloX = New System.Windows.Forms.TextBox()
        Me.ClickablePicture = New System.Windows.Forms.PictureBox()
        Me.Tb_Diametro = New System.Windows.Forms.TextBox()
        Me.Lbl_Um_Lun7 = New System.Windows.Forms.Label()
        Me.LbLdiam = New System.Windows.Forms.Label()
        Me.Lbl_Um_Lun6 = New System.Windows.Forms.Label()
        Me.Tb_Lunghezza = New System.Windows.Forms.TextBox()
        Me.LbLlunghezza = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Tb_permeabilita = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Tb_Portata = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.OptionsComboBox = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.PolesActiveCheckBox = New System.Windows.Forms.CheckBox()
        Me.OptionCheckBox = New System.Windows.Forms.CheckBox()
        Me.OptionsGroupBox = New System.Windows.Forms.GroupBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.TbDescrizione = New System.Windows.Forms.TextBox()
        Me.TbAngAttr = New System.Windows.Forms.TextBox()
        Me.Lbl_Um_Coesione = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.TbCoesione = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.LblPesoSpecifico = New System.Windows.Forms.Label()
        Me.Lbl_Um_PesoSpec = New System.Windows.Forms.Label()
        Me.Tb_PesoSpecifico = New System.Windows.Forms.TextBox()
        Me.ExtraGroupBox = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ResultLink = New System.Windows.Forms.LinkLabel()
        Me.ResultLabel = New System.Windows.Forms.Label()
        Me.Frame3.SuspendLayout()
        CType(Me.ColoreFondazPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FirstGroupBox.SuspendLayout()
        Me.InputTabs.SuspendLayout()
        Me.FirstTab.SuspendLayout()
        Me.SecondTab.SuspendLayout()
        CType(Me.SketchPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SecondGroupBox.SuspendLayout()
        CType(Me.ClickablePicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.OptionsGroupBox.SuspendLayout()
        Me.ExtraGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.Text1_13)
        Me.Frame3.Controls.Add(Me.Text1_14)
        Me.Frame3.Controls.Add(Me._Label4_22)
        Me.Frame3.Controls.Add(Me._Label4_21)
        Me.Frame3.Controls.Add(Me.Lbl_Um_Lun5)
        Me.Frame3.Controls.Add(Me.Lbl_Um_Lun4)
        Me.Frame3.Controls.Add(Me._Label1_8)
        Me.Frame3.Controls.Add(Me._Label1_7)
        Me.Frame3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Frame3.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(18, 403)
        Me.Frame3.Name = StringTable.erp(5953)
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(381, 75)
        Me.Frame3.TabIndex = 58
        Me.Frame3.TabStop = False
        Me.Frame3.Tag = StringTable.erp(4631)
        Me.Frame3.Text = StringTable.erp(7713)
        '
        'Text1_13
        '
        Me.Text1_13.AcceptsReturn = True
        Me.Text1_13.BackColor = System.Drawing.Color.White
        Me.Text1_13.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text1_13.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text1_13.ForeColor = System.Drawing.Color.Black
        Me.Text1_13.Location = New System.Drawing.Point(275, 41)
        Me.Text1_13.MaxLength = 0
        Me.Text1_13.Name = StringTable.erp(7897)
        Me.Text1_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text1_13.Size = New System.Drawing.Size(49, 22)
        Me.Text1_13.TabIndex = 1
        Me.Text1_13.Tag = StringTable.erp(6377)
        Me.Text1_13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text1_14
        '
        Me.Text1_14.AcceptsReturn = True
        Me.Text1_14.BackColor = System.Drawing.Color.White
        Me.Text1_14.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text1_14.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text1_14.ForeColor = System.Drawing.Color.Black
        Me.Text1_14.Location = New System.Drawing.Point(275, 13)
        Me.Text1_14.MaxLength = 0
        Me.Text1_14.Name = StringTable.erp(6296)
        Me.Text1_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text1_14.Size = New System.Drawing.Size(49, 22)
        Me.Text1_14.TabIndex = 0
        Me.Text1_14.Tag = StringTable.erp(1479)
        Me.Text1_14.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_Label4_22
        '
        Me._Label4_22.AutoSize = True
        Me._Label4_22.BackColor = System.Drawing.SystemColors.Control
        Me._Label4_22.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label4_22.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label4_22.Location = New System.Drawing.Point(249, 22)
        Me._Label4_22.Name = StringTable.erp(1510)
        Me._Label4_22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label4_22.Size = New System.Drawing.Size(26, 13)
        Me._Label4_22.TabIndex = 90
        Me._Label4_22.Text = StringTable.erp(1423)
        '
        '_Label4_21
        '
        Me._Label4_21.AutoSize = True
        Me._Label4_21.BackColor = System.Drawing.SystemColors.Control
        Me._Label4_21.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label4_21.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label4_21.Location = New System.Drawing.Point(249, 47)
        Me._Label4_21.Name = StringTable.erp(1440)
        Me._Label4_21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label4_21.Size = New System.Drawing.Size(28, 13)
        Me._Label4_21.TabIndex = 89
        Me._Label4_21.Text = StringTable.erp(583)
        '
        'Lbl_Um_Lun5
        '
        Me.Lbl_Um_Lun5.AutoSize = True
        Me.Lbl_Um_Lun5.BackColor = System.Drawing.SystemColors.Control
        Me.Lbl_Um_Lun5.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Um_Lun5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbl_Um_Lun5.Location = New System.Drawing.Point(330, 43)
        Me.Lbl_Um_Lun5.Name = StringTable.erp(625)
        Me.Lbl_Um_Lun5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lbl_Um_Lun5.Size = New System.Drawing.Size(22, 13)
        Me.Lbl_Um_Lun5.TabIndex = 88
        Me.Lbl_Um_Lun5.Text = StringTable.erp(724)
        '
        'Lbl_Um_Lun4
        '
        Me.Lbl_Um_Lun4.AutoSize = True
        Me.Lbl_Um_Lun4.BackColor = System.Drawing.SystemColors.Control
        Me.Lbl_Um_Lun4.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Um_Lun4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbl_Um_Lun4.Location = New System.Drawing.Point(330, 16)
        Me.Lbl_Um_Lun4.Name = StringTable.erp(732)
        Me.Lbl_Um_Lun4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lbl_Um_Lun4.Size = New System.Drawing.Size(22, 13)
        Me.Lbl_Um_Lun4.TabIndex = 87
        Me.Lbl_Um_Lun4.Text = StringTable.erp(724)
        '
        '_Label1_8
        '
        Me._Label1_8.AutoSize = True
        Me._Label1_8.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_8.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_8.Location = New System.Drawing.Point(10, 45)
        Me._Label1_8.Name = StringTable.erp(764)
        Me._Label1_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_8.Size = New System.Drawing.Size(151, 13)
        Me._Label1_8.TabIndex = 86
        Me._Label1_8.Tag = StringTable.erp(656)
        Me._Label1_8.Text = StringTable.erp(668)
        '
        '_Label1_7
        '
        Me._Label1_7.AutoSize = True
        Me._Label1_7.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_7.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_7.Location = New System.Drawing.Point(10, 22)
        Me._Label1_7.Name = StringTable.erp(703)
        Me._Label1_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_7.Size = New System.Drawing.Size(156, 13)
        Me._Label1_7.TabIndex = 85
        Me._Label1_7.Tag = StringTable.erp(682)
        Me._Label1_7.Text = StringTable.erp(857)
        '
        'TxtFalda
        '
        Me.TxtFalda.AcceptsReturn = True
        Me.TxtFalda.BackColor = System.Drawing.Color.White
        Me.TxtFalda.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtFalda.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtFalda.ForeColor = System.Drawing.Color.Black
        Me.TxtFalda.Location = New System.Drawing.Point(325, 12)
        Me.TxtFalda.MaxLength = 0
        Me.TxtFalda.Name = StringTable.erp(870)
        Me.TxtFalda.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtFalda.Size = New System.Drawing.Size(55, 22)
        Me.TxtFalda.TabIndex = 0
        Me.TxtFalda.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Lbl_Um_Lun9
        '
        Me.Lbl_Um_Lun9.AutoSize = True
        Me.Lbl_Um_Lun9.BackColor = System.Drawing.SystemColors.Control
        Me.Lbl_Um_Lun9.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Um_Lun9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbl_Um_Lun9.Location = New System.Drawing.Point(387, 15)
        Me.Lbl_Um_Lun9.Name = StringTable.erp(796)
        Me.Lbl_Um_Lun9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lbl_Um_Lun9.Size = New System.Drawing.Size(22, 13)
        Me.Lbl_Um_Lun9.TabIndex = 98
        Me.Lbl_Um_Lun9.Text = StringTable.erp(724)
        '
        '_Label1_12
        '
        Me._Label1_12.AutoSize = True
        Me._Label1_12.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_12.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_12.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_12.Location = New System.Drawing.Point(11, 22)
        Me._Label1_12.Name = StringTable.erp(817)
        Me._Label1_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_12.Size = New System.Drawing.Size(129, 13)
        Me._Label1_12.TabIndex = 97
        Me._Label1_12.Tag = StringTable.erp(333)
        Me._Label1_12.Text = StringTable.erp(377)
        '
        'cmdcancel
        '
        Me.cmdcancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdcancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdcancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdcancel.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdcancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdcancel.Location = New System.Drawing.Point(748, 480)
        Me.cmdcancel.Name = StringTable.erp(258)
        Me.cmdcancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdcancel.Size = New System.Drawing.Size(75, 23)
        Me.cmdcancel.TabIndex = 4
        Me.cmdcancel.Tag = StringTable.erp(264)
        Me.cmdcancel.Text = StringTable.erp(309)
        Me.cmdcancel.UseVisualStyleBackColor = False
        '
        'cmdOk
        '
        Me.cmdOk.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOk.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdOk.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOk.Location = New System.Drawing.Point(667, 480)
        Me.cmdOk.Name = StringTable.erp(471)
        Me.cmdOk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOk.Size = New System.Drawing.Size(75, 23)
        Me.cmdOk.TabIndex = 3
        Me.cmdOk.Tag = StringTable.erp(450)
        Me.cmdOk.Text = StringTable.erp(457)
        Me.cmdOk.UseVisualStyleBackColor = False
        '
        'cmdApplica
        '
        Me.cmdApplica.BackColor = System.Drawing.SystemColors.Control
        Me.cmdApplica.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdApplica.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdApplica.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdApplica.Location = New System.Drawing.Point(586, 480)
        Me.cmdApplica.Name = StringTable.erp(500)
        Me.cmdApplica.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdApplica.Size = New System.Drawing.Size(75, 23)
        Me.cmdApplica.TabIndex = 2
        Me.cmdApplica.Tag = StringTable.erp(3922)
        Me.cmdApplica.Text = StringTable.erp(2939)
        Me.cmdApplica.UseVisualStyleBackColor = False
        '
        'ColoreFondazPicture
        '
        Me.ColoreFondazPicture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ColoreFondazPicture.Location = New System.Drawing.Point(333, 20)
        Me.ColoreFondazPicture.Name = StringTable.erp(2088)
        Me.ColoreFondazPicture.Size = New System.Drawing.Size(20, 20)
        Me.ColoreFondazPicture.TabIndex = 113
        Me.ColoreFondazPicture.TabStop = False
        '
        'Text_Base_Superiore
        '
        Me.Text_Base_Superiore.AcceptsReturn = True
        Me.Text_Base_Superiore.BackColor = System.Drawing.Color.White
        Me.Text_Base_Superiore.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text_Base_Superiore.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text_Base_Superiore.ForeColor = System.Drawing.Color.Black
        Me.Text_Base_Superiore.Location = New System.Drawing.Point(265, 7)
        Me.Text_Base_Superiore.MaxLength = 0
        Me.Text_Base_Superiore.Name = StringTable.erp(2250)
        Me.Text_Base_Superiore.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text_Base_Superiore.Size = New System.Drawing.Size(49, 22)
        Me.Text_Base_Superiore.TabIndex = 1
        Me.Text_Base_Superiore.Tag = StringTable.erp(2274)
        Me.Text_Base_Superiore.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text_Base_Inferiore
        '
        Me.Text_Base_Inferiore.AcceptsReturn = True
        Me.Text_Base_Inferiore.BackColor = System.Drawing.Color.White
        Me.Text_Base_Inferiore.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text_Base_Inferiore.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text_Base_Inferiore.ForeColor = System.Drawing.Color.Black
        Me.Text_Base_Inferiore.Location = New System.Drawing.Point(265, 35)
        Me.Text_Base_Inferiore.MaxLength = 0
        Me.Text_Base_Inferiore.Name = StringTable.erp(2188)
        Me.Text_Base_Inferiore.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text_Base_Inferiore.Size = New System.Drawing.Size(49, 22)
        Me.Text_Base_Inferiore.TabIndex = 2
        Me.Text_Base_Inferiore.Tag = StringTable.erp(2394)
        Me.Text_Base_Inferiore.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text_Altezza
        '
        Me.Text_Altezza.AcceptsReturn = True
        Me.Text_Altezza.BackColor = System.Drawing.Color.White
        Me.Text_Altezza.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text_Altezza.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text_Altezza.ForeColor = System.Drawing.Color.Black
        Me.Text_Altezza.Location = New System.Drawing.Point(265, 63)
        Me.Text_Altezza.MaxLength = 0
        Me.Text_Altezza.Name = StringTable.erp(13503)
        Me.Text_Altezza.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text_Altezza.Size = New System.Drawing.Size(49, 22)
        Me.Text_Altezza.TabIndex = 3
        Me.Text_Altezza.Tag = StringTable.erp(13214)
        Me.Text_Altezza.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblBaseSuperiore
        '
        Me.LblBaseSuperiore.AutoSize = True
        Me.LblBaseSuperiore.BackColor = System.Drawing.Color.Transparent
        Me.LblBaseSuperiore.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblBaseSuperiore.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblBaseSuperiore.Location = New System.Drawing.Point(6, 10)
        Me.LblBaseSuperiore.Name = StringTable.erp(16121)
        Me.LblBaseSuperiore.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblBaseSuperiore.Size = New System.Drawing.Size(83, 13)
        Me.LblBaseSuperiore.TabIndex = 111
        Me.LblBaseSuperiore.Tag = StringTable.erp(16056)
        Me.LblBaseSuperiore.Text = StringTable.erp(16038)
        '
        'LblBaseInferiore
        '
        Me.LblBaseInferiore.AutoSize = True
        Me.LblBaseInferiore.BackColor = System.Drawing.Color.Transparent
        Me.LblBaseInferiore.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblBaseInferiore.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblBaseInferiore.Location = New System.Drawing.Point(6, 37)
        Me.LblBaseInferiore.Name = StringTable.erp(16240)
        Me.LblBaseInferiore.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblBaseInferiore.Size = New System.Drawing.Size(78, 13)
        Me.LblBaseInferiore.TabIndex = 110
        Me.LblBaseInferiore.Tag = StringTable.erp(16232)
        Me.LblBaseInferiore.Text = StringTable.erp(16150)
        '
        'LblAltezza
        '
        Me.LblAltezza.AutoSize = True
        Me.LblAltezza.BackColor = System.Drawing.Color.Transparent
        Me.LblAltezza.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblAltezza.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblAltezza.Location = New System.Drawing.Point(6, 61)
        Me.LblAltezza.Name = StringTable.erp(16143)
        Me.LblAltezza.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblAltezza.Size = New System.Drawing.Size(43, 13)
        Me.LblAltezza.TabIndex = 109
        Me.LblAltezza.Tag = StringTable.erp(16352)
        Me.LblAltezza.Text = StringTable.erp(15438)
        '
        'Lbl_Um_Lun3
        '
        Me.Lbl_Um_Lun3.AutoSize = True
        Me.Lbl_Um_Lun3.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Um_Lun3.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Um_Lun3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbl_Um_Lun3.Location = New System.Drawing.Point(320, 67)
        Me.Lbl_Um_Lun3.Name = StringTable.erp(14989)
        Me.Lbl_Um_Lun3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lbl_Um_Lun3.Size = New System.Drawing.Size(22, 13)
        Me.Lbl_Um_Lun3.TabIndex = 106
        Me.Lbl_Um_Lun3.Text = StringTable.erp(724)
        '
        'Lbl_Um_Lun2
        '
        Me.Lbl_Um_Lun2.AutoSize = True
        Me.Lbl_Um_Lun2.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Um_Lun2.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Um_Lun2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbl_Um_Lun2.Location = New System.Drawing.Point(320, 38)
        Me.Lbl_Um_Lun2.Name = StringTable.erp(10052)
        Me.Lbl_Um_Lun2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lbl_Um_Lun2.Size = New System.Drawing.Size(22, 13)
        Me.Lbl_Um_Lun2.TabIndex = 105
        Me.Lbl_Um_Lun2.Text = StringTable.erp(724)
        '
        'Lbl_Um_Lun1
        '
        Me.Lbl_Um_Lun1.AutoSize = True
        Me.Lbl_Um_Lun1.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Um_Lun1.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Um_Lun1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbl_Um_Lun1.Location = New System.Drawing.Point(320, 10)
        Me.Lbl_Um_Lun1.Name = StringTable.erp(10094)
        Me.Lbl_Um_Lun1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lbl_Um_Lun1.Size = New System.Drawing.Size(22, 13)
        Me.Lbl_Um_Lun1.TabIndex = 104
        Me.Lbl_Um_Lun1.Text = StringTable.erp(724)
        '
        'FirstGroupBox
        '
        Me.FirstGroupBox.Controls.Add(Me.Label2)
        Me.FirstGroupBox.Controls.Add(Me.Lbl_Um_Lun)
        Me.FirstGroupBox.Controls.Add(Me.TbLunghezza)
        Me.FirstGroupBox.Controls.Add(Me.InputTabs)
        Me.FirstGroupBox.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FirstGroupBox.Location = New System.Drawing.Point(12, 190)
        Me.FirstGroupBox.Name = StringTable.erp(9994)
        Me.FirstGroupBox.Size = New System.Drawing.Size(381, 207)
        Me.FirstGroupBox.TabIndex = 117
        Me.FirstGroupBox.TabStop = False
        Me.FirstGroupBox.Tag = StringTable.erp(10122)
        Me.FirstGroupBox.Text = StringTable.erp(10169)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Font = New System.Drawing.Font(StringTable.erp(10158), 8.25!)
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(10, 21)
        Me.Label2.Name = StringTable.erp(9336)
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(58, 13)
        Me.Label2.TabIndex = 134
        Me.Label2.Tag = StringTable.erp(9229)
        Me.Label2.Text = StringTable.erp(9268)
        '
        'Lbl_Um_Lun
        '
        Me.Lbl_Um_Lun.AutoSize = True
        Me.Lbl_Um_Lun.BackColor = System.Drawing.SystemColors.Control
        Me.Lbl_Um_Lun.Font = New System.Drawing.Font(StringTable.erp(10158), 8.25!)
        Me.Lbl_Um_Lun.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbl_Um_Lun.Location = New System.Drawing.Point(333, 21)
        Me.Lbl_Um_Lun.Name = StringTable.erp(9428)
        Me.Lbl_Um_Lun.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lbl_Um_Lun.Size = New System.Drawing.Size(23, 13)
        Me.Lbl_Um_Lun.TabIndex = 135
        Me.Lbl_Um_Lun.Text = StringTable.erp(724)
        '
        'TbLunghezza
        '
        Me.TbLunghezza.AcceptsReturn = True
        Me.TbLunghezza.BackColor = System.Drawing.Color.White
        Me.TbLunghezza.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TbLunghezza.Font = New System.Drawing.Font(StringTable.erp(10158), 8.25!)
        Me.TbLunghezza.ForeColor = System.Drawing.Color.Black
        Me.TbLunghezza.Location = New System.Drawing.Point(275, 17)
        Me.TbLunghezza.MaxLength = 0
        Me.TbLunghezza.Name = StringTable.erp(9458)
        Me.TbLunghezza.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TbLunghezza.Size = New System.Drawing.Size(49, 21)
        Me.TbLunghezza.TabIndex = 133
        Me.TbLunghezza.Tag = StringTable.erp(2274)
        Me.TbLunghezza.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'InputTabs
        '
        Me.InputTabs.Controls.Add(Me.FirstTab)
        Me.InputTabs.Controls.Add(Me.SecondTab)
        Me.InputTabs.Location = New System.Drawing.Point(6, 44)
        Me.InputTabs.Name = StringTable.erp(9360)
        Me.InputTabs.SelectedIndex = 0
        Me.InputTabs.Size = New System.Drawing.Size(368, 151)
        Me.InputTabs.TabIndex = 132
        '
        'FirstTab
        '
        Me.FirstTab.Controls.Add(Me.LblBaseSuperiore)
        Me.FirstTab.Controls.Add(Me.Lbl_Um_Lun1)
        Me.FirstTab.Controls.Add(Me.Text_Altezza)
        Me.FirstTab.Controls.Add(Me.Text_Base_Inferiore)
        Me.FirstTab.Controls.Add(Me.Lbl_Um_Lun2)
        Me.FirstTab.Controls.Add(Me.LblBaseInferiore)
        Me.FirstTab.Controls.Add(Me.Text_Base_Superiore)
        Me.FirstTab.Controls.Add(Me.Lbl_Um_Lun3)
        Me.FirstTab.Controls.Add(Me.LblAltezza)
        Me.FirstTab.Location = New System.Drawing.Point(4, 22)
        Me.FirstTab.Name = StringTable.erp(9723)
        Me.FirstTab.Padding = New System.Windows.Forms.Padding(3)
        Me.FirstTab.Size = New System.Drawing.Size(360, 125)
        Me.FirstTab.TabIndex = 0
        Me.FirstTab.Tag = StringTable.erp(9643)
        Me.FirstTab.Text = StringTable.erp(8785)
        Me.FirstTab.UseVisualStyleBackColor = True
        '
        'SecondTab
        '
        Me.SecondTab.Controls.Add(Me.TB_CoordV4x)
        Me.SecondTab.Controls.Add(Me.TB_CoordV3x)
        Me.SecondTab.Controls.Add(Me.TB_CoordV2x)
        Me.SecondTab.Controls.Add(Me.TB_CoordV1x)
        Me.SecondTab.Controls.Add(Me.SketchPicture)
        Me.SecondTab.Controls.Add(Me.Label4)
        Me.SecondTab.Controls.Add(Me.TB_CoordV4y)
        Me.SecondTab.Controls.Add(Me.Lbl_Um_Lun13)
        Me.SecondTab.Controls.Add(Me.Label24)
        Me.SecondTab.Controls.Add(Me.Lbl_Um_Lun10)
        Me.SecondTab.Controls.Add(Me.TB_CoordV3y)
        Me.SecondTab.Controls.Add(Me.TB_CoordV2y)
        Me.SecondTab.Controls.Add(Me.Lbl_Um_Lun11)
        Me.SecondTab.Controls.Add(Me.Label11)
        Me.SecondTab.Controls.Add(Me.TB_CoordV1y)
        Me.SecondTab.Controls.Add(Me.Lbl_Um_Lun12)
        Me.SecondTab.Controls.Add(Me.Label15)
        Me.SecondTab.Location = New System.Drawing.Point(4, 22)
        Me.SecondTab.Name = StringTable.erp(8773)
        Me.SecondTab.Padding = New System.Windows.Forms.Padding(3)
        Me.SecondTab.Size = New System.Drawing.Size(360, 125)
        Me.SecondTab.TabIndex = 1
        Me.SecondTab.Tag = StringTable.erp(8753)
        Me.SecondTab.Text = StringTable.erp(8610)
        Me.SecondTab.UseVisualStyleBackColor = True
        '
        'TB_CoordV4x
        '
        Me.TB_CoordV4x.AcceptsReturn = True
        Me.TB_CoordV4x.BackColor = System.Drawing.Color.White
        Me.TB_CoordV4x.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TB_CoordV4x.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_CoordV4x.ForeColor = System.Drawing.Color.Black
        Me.TB_CoordV4x.Location = New System.Drawing.Point(218, 90)
        Me.TB_CoordV4x.MaxLength = 0
        Me.TB_CoordV4x.Name = StringTable.erp(11903)
        Me.TB_CoordV4x.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TB_CoordV4x.Size = New System.Drawing.Size(45, 22)
        Me.TB_CoordV4x.TabIndex = 139
        Me.TB_CoordV4x.Tag = StringTable.erp(13214)
        Me.TB_CoordV4x.Text = StringTable.erp(11781)
        Me.TB_CoordV4x.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TB_CoordV3x
        '
        Me.TB_CoordV3x.AcceptsReturn = True
        Me.TB_CoordV3x.BackColor = System.Drawing.Color.White
        Me.TB_CoordV3x.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TB_CoordV3x.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_CoordV3x.ForeColor = System.Drawing.Color.Black
        Me.TB_CoordV3x.Location = New System.Drawing.Point(218, 62)
        Me.TB_CoordV3x.MaxLength = 0
        Me.TB_CoordV3x.Name = StringTable.erp(11815)
        Me.TB_CoordV3x.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TB_CoordV3x.Size = New System.Drawing.Size(45, 22)
        Me.TB_CoordV3x.TabIndex = 137
        Me.TB_CoordV3x.Tag = StringTable.erp(13214)
        Me.TB_CoordV3x.Text = StringTable.erp(12265)
        Me.TB_CoordV3x.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TB_CoordV2x
        '
        Me.TB_CoordV2x.AcceptsReturn = True
        Me.TB_CoordV2x.BackColor = System.Drawing.Color.White
        Me.TB_CoordV2x.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TB_CoordV2x.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_CoordV2x.ForeColor = System.Drawing.Color.Black
        Me.TB_CoordV2x.Location = New System.Drawing.Point(218, 34)
        Me.TB_CoordV2x.MaxLength = 0
        Me.TB_CoordV2x.Name = StringTable.erp(12164)
        Me.TB_CoordV2x.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TB_CoordV2x.Size = New System.Drawing.Size(45, 22)
        Me.TB_CoordV2x.TabIndex = 135
        Me.TB_CoordV2x.Tag = StringTable.erp(2394)
        Me.TB_CoordV2x.Text = StringTable.erp(11149)
        Me.TB_CoordV2x.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TB_CoordV1x
        '
        Me.TB_CoordV1x.AcceptsReturn = True
        Me.TB_CoordV1x.BackColor = System.Drawing.Color.White
        Me.TB_CoordV1x.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TB_CoordV1x.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_CoordV1x.ForeColor = System.Drawing.Color.Black
        Me.TB_CoordV1x.Location = New System.Drawing.Point(218, 6)
        Me.TB_CoordV1x.MaxLength = 0
        Me.TB_CoordV1x.Name = StringTable.erp(10314)
        Me.TB_CoordV1x.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TB_CoordV1x.Size = New System.Drawing.Size(45, 22)
        Me.TB_CoordV1x.TabIndex = 133
        Me.TB_CoordV1x.Tag = StringTable.erp(2274)
        Me.TB_CoordV1x.Text = StringTable.erp(10364)
        Me.TB_CoordV1x.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'SketchPicture
        '
        Me.SketchPicture.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.SketchPicture.Image = CType(resources.GetObject(StringTable.erp(10347)), System.Drawing.Image)
        Me.SketchPicture.Location = New System.Drawing.Point(6, 7)
        Me.SketchPicture.Name = StringTable.erp(10269)
        Me.SketchPicture.Size = New System.Drawing.Size(160, 112)
        Me.SketchPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.SketchPicture.TabIndex = 132
        Me.SketchPicture.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(174, 10)
        Me.Label4.Name = StringTable.erp(10432)
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(45, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Tag = ""
        Me.Label4.Text = StringTable.erp(10472)
        '
        'TB_CoordV4y
        '
        Me.TB_CoordV4y.AcceptsReturn = True
        Me.TB_CoordV4y.BackColor = System.Drawing.Color.White
        Me.TB_CoordV4y.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TB_CoordV4y.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_CoordV4y.ForeColor = System.Drawing.Color.Black
        Me.TB_CoordV4y.Location = New System.Drawing.Point(269, 91)
        Me.TB_CoordV4y.MaxLength = 0
        Me.TB_CoordV4y.Name = StringTable.erp(10417)
        Me.TB_CoordV4y.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TB_CoordV4y.Size = New System.Drawing.Size(45, 22)
        Me.TB_CoordV4y.TabIndex = 140
        Me.TB_CoordV4y.Tag = StringTable.erp(13214)
        Me.TB_CoordV4y.Text = StringTable.erp(10364)
        Me.TB_CoordV4y.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Lbl_Um_Lun13
        '
        Me.Lbl_Um_Lun13.AutoSize = True
        Me.Lbl_Um_Lun13.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Um_Lun13.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Um_Lun13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbl_Um_Lun13.Location = New System.Drawing.Point(320, 95)
        Me.Lbl_Um_Lun13.Name = StringTable.erp(10581)
        Me.Lbl_Um_Lun13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lbl_Um_Lun13.Size = New System.Drawing.Size(22, 13)
        Me.Lbl_Um_Lun13.TabIndex = 122
        Me.Lbl_Um_Lun13.Text = StringTable.erp(724)
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(174, 94)
        Me.Label24.Name = StringTable.erp(10553)
        Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24.Size = New System.Drawing.Size(45, 13)
        Me.Label24.TabIndex = 123
        Me.Label24.Tag = ""
        Me.Label24.Text = StringTable.erp(10707)
        '
        'Lbl_Um_Lun10
        '
        Me.Lbl_Um_Lun10.AutoSize = True
        Me.Lbl_Um_Lun10.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Um_Lun10.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Um_Lun10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbl_Um_Lun10.Location = New System.Drawing.Point(320, 10)
        Me.Lbl_Um_Lun10.Name = StringTable.erp(10734)
        Me.Lbl_Um_Lun10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lbl_Um_Lun10.Size = New System.Drawing.Size(22, 13)
        Me.Lbl_Um_Lun10.TabIndex = 115
        Me.Lbl_Um_Lun10.Text = StringTable.erp(724)
        '
        'TB_CoordV3y
        '
        Me.TB_CoordV3y.AcceptsReturn = True
        Me.TB_CoordV3y.BackColor = System.Drawing.Color.White
        Me.TB_CoordV3y.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TB_CoordV3y.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_CoordV3y.ForeColor = System.Drawing.Color.Black
        Me.TB_CoordV3y.Location = New System.Drawing.Point(269, 63)
        Me.TB_CoordV3y.MaxLength = 0
        Me.TB_CoordV3y.Name = StringTable.erp(10629)
        Me.TB_CoordV3y.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TB_CoordV3y.Size = New System.Drawing.Size(45, 22)
        Me.TB_CoordV3y.TabIndex = 138
        Me.TB_CoordV3y.Tag = StringTable.erp(13214)
        Me.TB_CoordV3y.Text = StringTable.erp(22104)
        Me.TB_CoordV3y.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TB_CoordV2y
        '
        Me.TB_CoordV2y.AcceptsReturn = True
        Me.TB_CoordV2y.BackColor = System.Drawing.Color.White
        Me.TB_CoordV2y.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TB_CoordV2y.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_CoordV2y.ForeColor = System.Drawing.Color.Black
        Me.TB_CoordV2y.Location = New System.Drawing.Point(269, 35)
        Me.TB_CoordV2y.MaxLength = 0
        Me.TB_CoordV2y.Name = StringTable.erp(22089)
        Me.TB_CoordV2y.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TB_CoordV2y.Size = New System.Drawing.Size(45, 22)
        Me.TB_CoordV2y.TabIndex = 136
        Me.TB_CoordV2y.Tag = StringTable.erp(2394)
        Me.TB_CoordV2y.Text = StringTable.erp(22104)
        Me.TB_CoordV2y.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Lbl_Um_Lun11
        '
        Me.Lbl_Um_Lun11.AutoSize = True
        Me.Lbl_Um_Lun11.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Um_Lun11.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Um_Lun11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbl_Um_Lun11.Location = New System.Drawing.Point(320, 38)
        Me.Lbl_Um_Lun11.Name = StringTable.erp(22032)
        Me.Lbl_Um_Lun11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lbl_Um_Lun11.Size = New System.Drawing.Size(22, 13)
        Me.Lbl_Um_Lun11.TabIndex = 116
        Me.Lbl_Um_Lun11.Text = StringTable.erp(724)
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(174, 38)
        Me.Label11.Name = StringTable.erp(22064)
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(45, 13)
        Me.Label11.TabIndex = 119
        Me.Label11.Tag = ""
        Me.Label11.Text = StringTable.erp(22055)
        '
        'TB_CoordV1y
        '
        Me.TB_CoordV1y.AcceptsReturn = True
        Me.TB_CoordV1y.BackColor = System.Drawing.Color.White
        Me.TB_CoordV1y.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TB_CoordV1y.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_CoordV1y.ForeColor = System.Drawing.Color.Black
        Me.TB_CoordV1y.Location = New System.Drawing.Point(269, 7)
        Me.TB_CoordV1y.MaxLength = 0
        Me.TB_CoordV1y.Name = StringTable.erp(22223)
        Me.TB_CoordV1y.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TB_CoordV1y.Size = New System.Drawing.Size(45, 22)
        Me.TB_CoordV1y.TabIndex = 134
        Me.TB_CoordV1y.Tag = StringTable.erp(2274)
        Me.TB_CoordV1y.Text = StringTable.erp(10364)
        Me.TB_CoordV1y.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Lbl_Um_Lun12
        '
        Me.Lbl_Um_Lun12.AutoSize = True
        Me.Lbl_Um_Lun12.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Um_Lun12.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Um_Lun12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbl_Um_Lun12.Location = New System.Drawing.Point(320, 67)
        Me.Lbl_Um_Lun12.Name = StringTable.erp(22245)
        Me.Lbl_Um_Lun12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lbl_Um_Lun12.Size = New System.Drawing.Size(22, 13)
        Me.Lbl_Um_Lun12.TabIndex = 117
        Me.Lbl_Um_Lun12.Text = StringTable.erp(724)
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(174, 67)
        Me.Label15.Name = StringTable.erp(22390)
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(45, 13)
        Me.Label15.TabIndex = 118
        Me.Label15.Tag = ""
        Me.Label15.Text = StringTable.erp(22445)
        '
        'SecondGroupBox
        '
        Me.SecondGroupBox.Controls.Add(Me.Label23)
        Me.SecondGroupBox.Controls.Add(Me.TbElasticita)
        Me.SecondGroupBox.Controls.Add(Me.Lbl_Um_E_Mpa)
        Me.SecondGroupBox.Controls.Add(Me.Label22)
        Me.SecondGroupBox.Controls.Add(Me.Lbl_Um_Qlim)
        Me.SecondGroupBox.Controls.Add(Me.TbCaricoLimiteSingoloPalo)
        Me.SecondGroupBox.Controls.Add(Me.Label20)
        Me.SecondGroupBox.Controls.Add(Me.Tb_PosizioneUltimo_PaloZ)
        Me.SecondGroupBox.Controls.Add(Me.LbLPosZ)
        Me.SecondGroupBox.Controls.Add(Me.Tb_PosizionePrimo_PaloZ)
        Me.SecondGroupBox.Controls.Add(Me.Tb_Iz)
        Me.SecondGroupBox.Controls.Add(Me.Tb_IX)
        Me.SecondGroupBox.Controls.Add(Me.LbLInterasseXZ)
        Me.SecondGroupBox.Controls.Add(Me.Lbl_Um_Lun8)
        Me.SecondGroupBox.Controls.Add(Me.Tb_PosizioneUltimo_PaloX)
        Me.SecondGroupBox.Controls.Add(Me.LbLPosX)
        Me.SecondGroupBox.Controls.Add(Me.Tb_PosizionePrimo_PaloX)
        Me.SecondGroupBox.Controls.Add(Me.ClickablePicture)
        Me.SecondGroupBox.Controls.Add(Me.Tb_Diametro)
        Me.SecondGroupBox.Controls.Add(Me.Lbl_Um_Lun7)
        Me.SecondGroupBox.Controls.Add(Me.LbLdiam)
        Me.SecondGroupBox.Controls.Add(Me.Lbl_Um_Lun6)
        Me.SecondGroupBox.Controls.Add(Me.Tb_Lunghezza)
        Me.SecondGroupBox.Controls.Add(Me.LbLlunghezza)
        Me.SecondGroupBox.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondGroupBox.Location = New System.Drawing.Point(399, 17)
        Me.SecondGroupBox.Name = StringTable.erp(21530)
        Me.SecondGroupBox.Size = New System.Drawing.Size(435, 224)
        Me.SecondGroupBox.TabIndex = 118
        Me.SecondGroupBox.TabStop = False
        Me.SecondGroupBox.Tag = StringTable.erp(21712)
        Me.SecondGroupBox.Text = StringTable.erp(21727)
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.SystemColors.Control
        Me.Label23.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(272, 172)
        Me.Label23.Name = StringTable.erp(21662)
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label23.Size = New System.Drawing.Size(53, 13)
        Me.Label23.TabIndex = 138
        Me.Label23.Tag = ""
        Me.Label23.Text = StringTable.erp(21788)
        '
        'TbElasticita
        '
        Me.TbElasticita.AcceptsReturn = True
        Me.TbElasticita.BackColor = System.Drawing.Color.White
        Me.TbElasticita.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TbElasticita.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TbElasticita.ForeColor = System.Drawing.Color.Black
        Me.TbElasticita.Location = New System.Drawing.Point(331, 163)
        Me.TbElasticita.MaxLength = 0
        Me.TbElasticita.Name = StringTable.erp(21794)
        Me.TbElasticita.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TbElasticita.Size = New System.Drawing.Size(49, 22)
        Me.TbElasticita.TabIndex = 8
        Me.TbElasticita.Tag = StringTable.erp(2274)
        Me.TbElasticita.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Lbl_Um_E_Mpa
        '
        Me.Lbl_Um_E_Mpa.AutoSize = True
        Me.Lbl_Um_E_Mpa.BackColor = System.Drawing.SystemColors.Control
        Me.Lbl_Um_E_Mpa.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Um_E_Mpa.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbl_Um_E_Mpa.Location = New System.Drawing.Point(386, 166)
        Me.Lbl_Um_E_Mpa.Name = StringTable.erp(21981)
        Me.Lbl_Um_E_Mpa.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lbl_Um_E_Mpa.Size = New System.Drawing.Size(35, 13)
        Me.Lbl_Um_E_Mpa.TabIndex = 136
        Me.Lbl_Um_E_Mpa.Text = StringTable.erp(20734)
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.SystemColors.Control
        Me.Label22.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(10, 170)
        Me.Label22.Name = StringTable.erp(20619)
        Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label22.Size = New System.Drawing.Size(112, 13)
        Me.Label22.TabIndex = 135
        Me.Label22.Tag = StringTable.erp(20650)
        Me.Label22.Text = StringTable.erp(23757)
        '
        'Lbl_Um_Qlim
        '
        Me.Lbl_Um_Qlim.AutoSize = True
        Me.Lbl_Um_Qlim.BackColor = System.Drawing.SystemColors.Control
        Me.Lbl_Um_Qlim.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Um_Qlim.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbl_Um_Qlim.Location = New System.Drawing.Point(386, 194)
        Me.Lbl_Um_Qlim.Name = StringTable.erp(23705)
        Me.Lbl_Um_Qlim.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lbl_Um_Qlim.Size = New System.Drawing.Size(27, 13)
        Me.Lbl_Um_Qlim.TabIndex = 133
        Me.Lbl_Um_Qlim.Text = StringTable.erp(24020)
        '
        'TbCaricoLimiteSingoloPalo
        '
        Me.TbCaricoLimiteSingoloPalo.AcceptsReturn = True
        Me.TbCaricoLimiteSingoloPalo.BackColor = System.Drawing.Color.White
        Me.TbCaricoLimiteSingoloPalo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TbCaricoLimiteSingoloPalo.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TbCaricoLimiteSingoloPalo.ForeColor = System.Drawing.Color.Black
        Me.TbCaricoLimiteSingoloPalo.Location = New System.Drawing.Point(331, 191)
        Me.TbCaricoLimiteSingoloPalo.MaxLength = 0
        Me.TbCaricoLimiteSingoloPalo.Name = StringTable.erp(24012)
        Me.TbCaricoLimiteSingoloPalo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TbCaricoLimiteSingoloPalo.Size = New System.Drawing.Size(49, 22)
        Me.TbCaricoLimiteSingoloPalo.TabIndex = 9
        Me.TbCaricoLimiteSingoloPalo.Tag = StringTable.erp(2274)
        Me.TbCaricoLimiteSingoloPalo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(10, 198)
        Me.Label20.Name = StringTable.erp(23969)
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(138, 13)
        Me.Label20.TabIndex = 132
        Me.Label20.Tag = StringTable.erp(23363)
        Me.Label20.Text = StringTable.erp(23404)
        '
        'Tb_PosizioneUltimo_PaloZ
        '
        Me.Tb_PosizioneUltimo_PaloZ.AcceptsReturn = True
        Me.Tb_PosizioneUltimo_PaloZ.BackColor = System.Drawing.Color.White
        Me.Tb_PosizioneUltimo_PaloZ.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Tb_PosizioneUltimo_PaloZ.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tb_PosizioneUltimo_PaloZ.ForeColor = System.Drawing.Color.Black
        Me.Tb_PosizioneUltimo_PaloZ.Location = New System.Drawing.Point(331, 107)
        Me.Tb_PosizioneUltimo_PaloZ.MaxLength = 0
        Me.Tb_PosizioneUltimo_PaloZ.Name = StringTable.erp(23336)
        Me.Tb_PosizioneUltimo_PaloZ.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Tb_PosizioneUltimo_PaloZ.Size = New System.Drawing.Size(49, 22)
        Me.Tb_PosizioneUltimo_PaloZ.TabIndex = 5
        Me.Tb_PosizioneUltimo_PaloZ.Tag = StringTable.erp(2394)
        Me.Tb_PosizioneUltimo_PaloZ.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LbLPosZ
        '
        Me.LbLPosZ.AutoSize = True
        Me.LbLPosZ.BackColor = System.Drawing.SystemColors.Control
        Me.LbLPosZ.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbLPosZ.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LbLPosZ.Location = New System.Drawing.Point(10, 114)
        Me.LbLPosZ.Name = StringTable.erp(23444)
        Me.LbLPosZ.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LbLPosZ.Size = New System.Drawing.Size(176, 13)
        Me.LbLPosZ.TabIndex = 129
        Me.LbLPosZ.Tag = StringTable.erp(23456)
        Me.LbLPosZ.Text = StringTable.erp(22596)
        '
        'Tb_PosizionePrimo_PaloZ
        '
        Me.Tb_PosizionePrimo_PaloZ.AcceptsReturn = True
        Me.Tb_PosizionePrimo_PaloZ.BackColor = System.Drawing.Color.White
        Me.Tb_PosizionePrimo_PaloZ.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Tb_PosizionePrimo_PaloZ.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tb_PosizionePrimo_PaloZ.ForeColor = System.Drawing.Color.Black
        Me.Tb_PosizionePrimo_PaloZ.Location = New System.Drawing.Point(266, 107)
        Me.Tb_PosizionePrimo_PaloZ.MaxLength = 0
        Me.Tb_PosizionePrimo_PaloZ.Name = StringTable.erp(22532)
        Me.Tb_PosizionePrimo_PaloZ.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Tb_PosizionePrimo_PaloZ.Size = New System.Drawing.Size(49, 22)
        Me.Tb_PosizionePrimo_PaloZ.TabIndex = 4
        Me.Tb_PosizionePrimo_PaloZ.Tag = StringTable.erp(2394)
        Me.Tb_PosizionePrimo_PaloZ.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Tb_Iz
        '
        Me.Tb_Iz.AcceptsReturn = True
        Me.Tb_Iz.BackColor = System.Drawing.Color.White
        Me.Tb_Iz.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Tb_Iz.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tb_Iz.ForeColor = System.Drawing.Color.Black
        Me.Tb_Iz.Location = New System.Drawing.Point(331, 135)
        Me.Tb_Iz.MaxLength = 0
        Me.Tb_Iz.Name = StringTable.erp(22782)
        Me.Tb_Iz.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Tb_Iz.Size = New System.Drawing.Size(49, 22)
        Me.Tb_Iz.TabIndex = 7
        Me.Tb_Iz.Tag = StringTable.erp(2394)
        Me.Tb_Iz.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Tb_IX
        '
        Me.Tb_IX.AcceptsReturn = True
        Me.Tb_IX.BackColor = System.Drawing.Color.White
        Me.Tb_IX.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Tb_IX.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tb_IX.ForeColor = System.Drawing.Color.Black
        Me.Tb_IX.Location = New System.Drawing.Point(266, 135)
        Me.Tb_IX.MaxLength = 0
        Me.Tb_IX.Name = StringTable.erp(22670)
        Me.Tb_IX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Tb_IX.Size = New System.Drawing.Size(49, 22)
        Me.Tb_IX.TabIndex = 6
        Me.Tb_IX.Tag = StringTable.erp(2394)
        Me.Tb_IX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LbLInterasseXZ
        '
        Me.LbLInterasseXZ.AutoSize = True
        Me.LbLInterasseXZ.BackColor = System.Drawing.SystemColors.Control
        Me.LbLInterasseXZ.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbLInterasseXZ.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LbLInterasseXZ.Location = New System.Drawing.Point(10, 142)
        Me.LbLInterasseXZ.Name = StringTable.erp(22690)
        Me.LbLInterasseXZ.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LbLInterasseXZ.Size = New System.Drawing.Size(74, 13)
        Me.LbLInterasseXZ.TabIndex = 110
        Me.LbLInterasseXZ.Tag = StringTable.erp(22875)
        Me.LbLInterasseXZ.Text = StringTable.erp(17438)
        '
        'Lbl_Um_Lun8
        '
        Me.Lbl_Um_Lun8.AutoSize = True
        Me.Lbl_Um_Lun8.BackColor = System.Drawing.SystemColors.Control
        Me.Lbl_Um_Lun8.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Um_Lun8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbl_Um_Lun8.Location = New System.Drawing.Point(386, 138)
        Me.Lbl_Um_Lun8.Name = StringTable.erp(17456)
        Me.Lbl_Um_Lun8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lbl_Um_Lun8.Size = New System.Drawing.Size(22, 13)
        Me.Lbl_Um_Lun8.TabIndex = 105
        Me.Lbl_Um_Lun8.Text = StringTable.erp(724)
        '
        'Tb_PosizioneUltimo_PaloX
        '
        Me.Tb_PosizioneUltimo_PaloX.AcceptsReturn = True
        Me.Tb_PosizioneUltimo_PaloX.BackColor = System.Drawing.Color.White
        Me.Tb_PosizioneUltimo_PaloX.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Tb_PosizioneUltimo_PaloX.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tb_PosizioneUltimo_PaloX.ForeColor = System.Drawing.Color.Black
        Me.Tb_PosizioneUltimo_PaloX.Location = New System.Drawing.Point(332, 79)
        Me.Tb_PosizioneUltimo_PaloX.MaxLength = 0
        Me.Tb_PosizioneUltimo_PaloX.Name = StringTable.erp(17733)
        Me.Tb_PosizioneUltimo_PaloX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Tb_PosizioneUltimo_PaloX.Size = New System.Drawing.Size(49, 22)
        Me.Tb_PosizioneUltimo_PaloX.TabIndex = 3
        Me.Tb_PosizioneUltimo_PaloX.Tag = StringTable.erp(2394)
        Me.Tb_PosizioneUltimo_PaloX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LbLPosX
        '
        Me.LbLPosX.AutoSize = True
        Me.LbLPosX.BackColor = System.Drawing.SystemColors.Control
        Me.LbLPosX.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbLPosX.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LbLPosX.Location = New System.Drawing.Point(10, 86)
        Me.LbLPosX.Name = StringTable.erp(16599)
        Me.LbLPosX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LbLPosX.Size = New System.Drawing.Size(176, 13)
        Me.LbLPosX.TabIndex = 120
        Me.LbLPosX.Tag = StringTable.erp(16536)
        Me.LbLPosX.Text = StringTable.erp(16548)
        '
        'Tb_PosizionePrimo_PaloX
        '
        Me.Tb_PosizionePrimo_PaloX.AcceptsReturn = True
        Me.Tb_PosizionePrimo_PaloX.BackColor = System.Drawing.Color.White
        Me.Tb_PosizionePrimo_PaloX.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Tb_PosizionePrimo_PaloX.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tb_PosizionePrimo_PaloX.ForeColor = System.Drawing.Color.Black
        Me.Tb_PosizionePrimo_PaloX.Location = New System.Drawing.Point(267, 79)
        Me.Tb_PosizionePrimo_PaloX.MaxLength = 0
        Me.Tb_PosizionePrimo_PaloX.Name = StringTable.erp(20299)
        Me.Tb_PosizionePrimo_PaloX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Tb_PosizionePrimo_PaloX.Size = New System.Drawing.Size(49, 22)
        Me.Tb_PosizionePrimo_PaloX.TabIndex = 2
        Me.Tb_PosizionePrimo_PaloX.Tag = StringTable.erp(2394)
        Me.Tb_PosizionePrimo_PaloX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ClickablePicture
        '
        Me.ClickablePicture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ClickablePicture.Location = New System.Drawing.Point(296, 25)
        Me.ClickablePicture.Name = StringTable.erp(19160)
        Me.ClickablePicture.Size = New System.Drawing.Size(20, 20)
        Me.ClickablePicture.TabIndex = 113
        Me.ClickablePicture.TabStop = False
        '
        'Tb_Diametro
        '
        Me.Tb_Diametro.AcceptsReturn = True
        Me.Tb_Diametro.BackColor = System.Drawing.Color.White
        Me.Tb_Diametro.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Tb_Diametro.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tb_Diametro.ForeColor = System.Drawing.Color.Black
        Me.Tb_Diametro.Location = New System.Drawing.Point(332, 23)
        Me.Tb_Diametro.MaxLength = 0
        Me.Tb_Diametro.Name = StringTable.erp(18858)
        Me.Tb_Diametro.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Tb_Diametro.Size = New System.Drawing.Size(49, 22)
        Me.Tb_Diametro.TabIndex = 0
        Me.Tb_Diametro.Tag = StringTable.erp(2274)
        Me.Tb_Diametro.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Lbl_Um_Lun7
        '
        Me.Lbl_Um_Lun7.AutoSize = True
        Me.Lbl_Um_Lun7.BackColor = System.Drawing.SystemColors.Control
        Me.Lbl_Um_Lun7.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Um_Lun7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbl_Um_Lun7.Location = New System.Drawing.Point(388, 53)
        Me.Lbl_Um_Lun7.Name = StringTable.erp(30274)
        Me.Lbl_Um_Lun7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lbl_Um_Lun7.Size = New System.Drawing.Size(22, 13)
        Me.Lbl_Um_Lun7.TabIndex = 104
        Me.Lbl_Um_Lun7.Text = StringTable.erp(724)
        '
        'LbLdiam
        '
        Me.LbLdiam.AutoSize = True
        Me.LbLdiam.BackColor = System.Drawing.SystemColors.Control
        Me.LbLdiam.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbLdiam.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LbLdiam.Location = New System.Drawing.Point(10, 30)
        Me.LbLdiam.Name = StringTable.erp(30332)
        Me.LbLdiam.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LbLdiam.Size = New System.Drawing.Size(54, 13)
        Me.LbLdiam.TabIndex = 116
        Me.LbLdiam.Tag = StringTable.erp(25711)
        Me.LbLdiam.Text = StringTable.erp(25630)
        '
        'Lbl_Um_Lun6
        '
        Me.Lbl_Um_Lun6.AutoSize = True
        Me.Lbl_Um_Lun6.BackColor = System.Drawing.SystemColors.Control
        Me.Lbl_Um_Lun6.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Um_Lun6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbl_Um_Lun6.Location = New System.Drawing.Point(387, 26)
        Me.Lbl_Um_Lun6.Name = StringTable.erp(25639)
        Me.Lbl_Um_Lun6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lbl_Um_Lun6.Size = New System.Drawing.Size(22, 13)
        Me.Lbl_Um_Lun6.TabIndex = 115
        Me.Lbl_Um_Lun6.Text = StringTable.erp(724)
        '
        'Tb_Lunghezza
        '
        Me.Tb_Lunghezza.AcceptsReturn = True
        Me.Tb_Lunghezza.BackColor = System.Drawing.Color.White
        Me.Tb_Lunghezza.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Tb_Lunghezza.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tb_Lunghezza.ForeColor = System.Drawing.Color.Black
        Me.Tb_Lunghezza.Location = New System.Drawing.Point(333, 50)
        Me.Tb_Lunghezza.MaxLength = 0
        Me.Tb_Lunghezza.Name = StringTable.erp(25821)
        Me.Tb_Lunghezza.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Tb_Lunghezza.Size = New System.Drawing.Size(49, 22)
        Me.Tb_Lunghezza.TabIndex = 1
        Me.Tb_Lunghezza.Tag = StringTable.erp(2274)
        Me.Tb_Lunghezza.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LbLlunghezza
        '
        Me.LbLlunghezza.AutoSize = True
        Me.LbLlunghezza.BackColor = System.Drawing.SystemColors.Control
        Me.LbLlunghezza.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbLlunghezza.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LbLlunghezza.Location = New System.Drawing.Point(10, 57)
        Me.LbLlunghezza.Name = StringTable.erp(25311)
        Me.LbLlunghezza.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LbLlunghezza.Size = New System.Drawing.Size(62, 13)
        Me.LbLlunghezza.TabIndex = 111
        Me.LbLlunghezza.Tag = StringTable.erp(9229)
        Me.LbLlunghezza.Text = StringTable.erp(9268)
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(387, 72)
        Me.Label16.Name = StringTable.erp(25448)
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(31, 13)
        Me.Label16.TabIndex = 127
        Me.Label16.Text = StringTable.erp(25380)
        '
        'Tb_permeabilita
        '
        Me.Tb_permeabilita.AcceptsReturn = True
        Me.Tb_permeabilita.BackColor = System.Drawing.Color.White
        Me.Tb_permeabilita.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Tb_permeabilita.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tb_permeabilita.ForeColor = System.Drawing.Color.Black
        Me.Tb_permeabilita.Location = New System.Drawing.Point(325, 68)
        Me.Tb_permeabilita.MaxLength = 0
        Me.Tb_permeabilita.Name = StringTable.erp(25561)
        Me.Tb_permeabilita.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Tb_permeabilita.Size = New System.Drawing.Size(55, 22)
        Me.Tb_permeabilita.TabIndex = 2
        Me.Tb_permeabilita.Tag = StringTable.erp(2274)
        Me.Tb_permeabilita.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(11, 78)
        Me.Label17.Name = StringTable.erp(25588)
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(73, 13)
        Me.Label17.TabIndex = 126
        Me.Label17.Tag = StringTable.erp(25487)
        Me.Label17.Text = StringTable.erp(24576)
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(387, 44)
        Me.Label13.Name = StringTable.erp(24787)
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(37, 13)
        Me.Label13.TabIndex = 124
        Me.Label13.Text = StringTable.erp(24769)
        '
        'Tb_Portata
        '
        Me.Tb_Portata.AcceptsReturn = True
        Me.Tb_Portata.BackColor = System.Drawing.Color.White
        Me.Tb_Portata.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Tb_Portata.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tb_Portata.ForeColor = System.Drawing.Color.Black
        Me.Tb_Portata.Location = New System.Drawing.Point(325, 40)
        Me.Tb_Portata.MaxLength = 0
        Me.Tb_Portata.Name = StringTable.erp(24818)
        Me.Tb_Portata.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Tb_Portata.Size = New System.Drawing.Size(55, 22)
        Me.Tb_Portata.TabIndex = 1
        Me.Tb_Portata.Tag = StringTable.erp(2274)
        Me.Tb_Portata.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(11, 50)
        Me.Label12.Name = StringTable.erp(24759)
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(86, 13)
        Me.Label12.TabIndex = 123
        Me.Label12.Tag = StringTable.erp(24863)
        Me.Label12.Text = StringTable.erp(24843)
        '
        'OptionsComboBox
        '
        Me.OptionsComboBox.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionsComboBox.FormattingEnabled = True
        Me.OptionsComboBox.Location = New System.Drawing.Point(836, 627)
        Me.OptionsComboBox.Name = StringTable.erp(25036)
        Me.OptionsComboBox.Size = New System.Drawing.Size(113, 21)
        Me.OptionsComboBox.TabIndex = 118
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(642, 635)
        Me.Label8.Name = StringTable.erp(27724)
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(97, 13)
        Me.Label8.TabIndex = 109
        Me.Label8.Tag = ""
        Me.Label8.Text = StringTable.erp(27797)
        '
        'PolesActiveCheckBox
        '
        Me.PolesActiveCheckBox.AutoSize = True
        Me.PolesActiveCheckBox.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PolesActiveCheckBox.Location = New System.Drawing.Point(410, 426)
        Me.PolesActiveCheckBox.Name = StringTable.erp(28096)
        Me.PolesActiveCheckBox.Size = New System.Drawing.Size(122, 17)
        Me.PolesActiveCheckBox.TabIndex = 1
        Me.PolesActiveCheckBox.Tag = StringTable.erp(28043)
        Me.PolesActiveCheckBox.Text = StringTable.erp(27202)
        Me.PolesActiveCheckBox.UseVisualStyleBackColor = True
        '
        'OptionCheckBox
        '
        Me.OptionCheckBox.AutoSize = True
        Me.OptionCheckBox.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionCheckBox.Location = New System.Drawing.Point(410, 403)
        Me.OptionCheckBox.Name = StringTable.erp(27145)
        Me.OptionCheckBox.Size = New System.Drawing.Size(311, 17)
        Me.OptionCheckBox.TabIndex = 0
        Me.OptionCheckBox.Tag = StringTable.erp(27351)
        Me.OptionCheckBox.Text = StringTable.erp(27338)
        Me.OptionCheckBox.UseVisualStyleBackColor = True
        '
        'OptionsGroupBox
        '
        Me.OptionsGroupBox.Controls.Add(Me.ColoreFondazPicture)
        Me.OptionsGroupBox.Controls.Add(Me.Label33)
        Me.OptionsGroupBox.Controls.Add(Me.TbDescrizione)
        Me.OptionsGroupBox.Controls.Add(Me.TbAngAttr)
        Me.OptionsGroupBox.Controls.Add(Me.Lbl_Um_Coesione)
        Me.OptionsGroupBox.Controls.Add(Me.Label28)
        Me.OptionsGroupBox.Controls.Add(Me.Label29)
        Me.OptionsGroupBox.Controls.Add(Me.TbCoesione)
        Me.OptionsGroupBox.Controls.Add(Me.Label30)
        Me.OptionsGroupBox.Controls.Add(Me.LblPesoSpecifico)
        Me.OptionsGroupBox.Controls.Add(Me.Lbl_Um_PesoSpec)
        Me.OptionsGroupBox.Controls.Add(Me.Tb_PesoSpecifico)
        Me.OptionsGroupBox.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionsGroupBox.Location = New System.Drawing.Point(12, 17)
        Me.OptionsGroupBox.Name = StringTable.erp(27515)
        Me.OptionsGroupBox.Size = New System.Drawing.Size(381, 154)
        Me.OptionsGroupBox.TabIndex = 128
        Me.OptionsGroupBox.TabStop = False
        Me.OptionsGroupBox.Tag = StringTable.erp(27498)
        Me.OptionsGroupBox.Text = StringTable.erp(27412)
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.SystemColors.Control
        Me.Label33.Font = New System.Drawing.Font(StringTable.erp(10158), 8.25!)
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label33.Location = New System.Drawing.Point(10, 26)
        Me.Label33.Name = StringTable.erp(27454)
        Me.Label33.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label33.Size = New System.Drawing.Size(61, 13)
        Me.Label33.TabIndex = 135
        Me.Label33.Tag = StringTable.erp(26643)
        Me.Label33.Text = StringTable.erp(26674)
        '
        'TbDescrizione
        '
        Me.TbDescrizione.AcceptsReturn = True
        Me.TbDescrizione.BackColor = System.Drawing.Color.White
        Me.TbDescrizione.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TbDescrizione.Font = New System.Drawing.Font(StringTable.erp(10158), 8.25!)
        Me.TbDescrizione.ForeColor = System.Drawing.Color.Black
        Me.TbDescrizione.Location = New System.Drawing.Point(138, 18)
        Me.TbDescrizione.MaxLength = 0
        Me.TbDescrizione.Name = StringTable.erp(26833)
        Me.TbDescrizione.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TbDescrizione.Size = New System.Drawing.Size(186, 21)
        Me.TbDescrizione.TabIndex = 0
        Me.TbDescrizione.Tag = StringTable.erp(2274)
        Me.TbDescrizione.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TbAngAttr
        '
        Me.TbAngAttr.AcceptsReturn = True
        Me.TbAngAttr.BackColor = System.Drawing.Color.White
        Me.TbAngAttr.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TbAngAttr.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TbAngAttr.ForeColor = System.Drawing.Color.Black
        Me.TbAngAttr.Location = New System.Drawing.Point(275, 84)
        Me.TbAngAttr.MaxLength = 0
        Me.TbAngAttr.Name = StringTable.erp(38787)
        Me.TbAngAttr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TbAngAttr.Size = New System.Drawing.Size(49, 22)
        Me.TbAngAttr.TabIndex = 2
        Me.TbAngAttr.Tag = StringTable.erp(2274)
        Me.TbAngAttr.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Lbl_Um_Coesione
        '
        Me.Lbl_Um_Coesione.AutoSize = True
        Me.Lbl_Um_Coesione.BackColor = System.Drawing.SystemColors.Control
        Me.Lbl_Um_Coesione.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Um_Coesione.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbl_Um_Coesione.Location = New System.Drawing.Point(333, 114)
        Me.Lbl_Um_Coesione.Name = StringTable.erp(37958)
        Me.Lbl_Um_Coesione.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lbl_Um_Coesione.Size = New System.Drawing.Size(31, 13)
        Me.Lbl_Um_Coesione.TabIndex = 129
        Me.Lbl_Um_Coesione.Text = StringTable.erp(36911)
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.SystemColors.Control
        Me.Label28.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(10, 92)
        Me.Label28.Name = StringTable.erp(37107)
        Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label28.Size = New System.Drawing.Size(80, 13)
        Me.Label28.TabIndex = 133
        Me.Label28.Tag = StringTable.erp(40002)
        Me.Label28.Text = StringTable.erp(40062)
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.SystemColors.Control
        Me.Label29.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(333, 87)
        Me.Label29.Name = StringTable.erp(39788)
        Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label29.Size = New System.Drawing.Size(17, 13)
        Me.Label29.TabIndex = 132
        Me.Label29.Text = StringTable.erp(39721)
        '
        'TbCoesione
        '
        Me.TbCoesione.AcceptsReturn = True
        Me.TbCoesione.BackColor = System.Drawing.Color.White
        Me.TbCoesione.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TbCoesione.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TbCoesione.ForeColor = System.Drawing.Color.Black
        Me.TbCoesione.Location = New System.Drawing.Point(275, 111)
        Me.TbCoesione.MaxLength = 0
        Me.TbCoesione.Name = StringTable.erp(39882)
        Me.TbCoesione.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TbCoesione.Size = New System.Drawing.Size(49, 22)
        Me.TbCoesione.TabIndex = 3
        Me.TbCoesione.Tag = StringTable.erp(2274)
        Me.TbCoesione.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.SystemColors.Control
        Me.Label30.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(10, 119)
        Me.Label30.Name = StringTable.erp(39862)
        Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label30.Size = New System.Drawing.Size(55, 13)
        Me.Label30.TabIndex = 130
        Me.Label30.Tag = StringTable.erp(39053)
        Me.Label30.Text = StringTable.erp(39101)
        '
        'LblPesoSpecifico
        '
        Me.LblPesoSpecifico.AutoSize = True
        Me.LblPesoSpecifico.BackColor = System.Drawing.SystemColors.Control
        Me.LblPesoSpecifico.Font = New System.Drawing.Font(StringTable.erp(10158), 8.25!)
        Me.LblPesoSpecifico.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblPesoSpecifico.Location = New System.Drawing.Point(10, 62)
        Me.LblPesoSpecifico.Name = StringTable.erp(39275)
        Me.LblPesoSpecifico.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblPesoSpecifico.Size = New System.Drawing.Size(75, 13)
        Me.LblPesoSpecifico.TabIndex = 126
        Me.LblPesoSpecifico.Tag = StringTable.erp(39371)
        Me.LblPesoSpecifico.Text = StringTable.erp(39418)
        '
        'Lbl_Um_PesoSpec
        '
        Me.Lbl_Um_PesoSpec.AutoSize = True
        Me.Lbl_Um_PesoSpec.BackColor = System.Drawing.SystemColors.Control
        Me.Lbl_Um_PesoSpec.Font = New System.Drawing.Font(StringTable.erp(10158), 8.25!)
        Me.Lbl_Um_PesoSpec.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbl_Um_PesoSpec.Location = New System.Drawing.Point(333, 59)
        Me.Lbl_Um_PesoSpec.Name = StringTable.erp(39318)
        Me.Lbl_Um_PesoSpec.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lbl_Um_PesoSpec.Size = New System.Drawing.Size(45, 13)
        Me.Lbl_Um_PesoSpec.TabIndex = 127
        Me.Lbl_Um_PesoSpec.Text = StringTable.erp(34375)
        '
        'Tb_PesoSpecifico
        '
        Me.Tb_PesoSpecifico.AcceptsReturn = True
        Me.Tb_PesoSpecifico.BackColor = System.Drawing.Color.White
        Me.Tb_PesoSpecifico.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Tb_PesoSpecifico.Font = New System.Drawing.Font(StringTable.erp(10158), 8.25!)
        Me.Tb_PesoSpecifico.ForeColor = System.Drawing.Color.Black
        Me.Tb_PesoSpecifico.Location = New System.Drawing.Point(275, 55)
        Me.Tb_PesoSpecifico.MaxLength = 0
        Me.Tb_PesoSpecifico.Name = StringTable.erp(34327)
        Me.Tb_PesoSpecifico.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Tb_PesoSpecifico.Size = New System.Drawing.Size(49, 21)
        Me.Tb_PesoSpecifico.TabIndex = 1
        Me.Tb_PesoSpecifico.Tag = StringTable.erp(2274)
        Me.Tb_PesoSpecifico.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ExtraGroupBox
        '
        Me.ExtraGroupBox.Controls.Add(Me.Label7)
        Me.ExtraGroupBox.Controls.Add(Me.ResultLink)
        Me.ExtraGroupBox.Controls.Add(Me._Label1_12)
        Me.ExtraGroupBox.Controls.Add(Me.TxtFalda)
        Me.ExtraGroupBox.Controls.Add(Me.Label17)
        Me.ExtraGroupBox.Controls.Add(Me.Tb_permeabilita)
        Me.ExtraGroupBox.Controls.Add(Me.Label13)
        Me.ExtraGroupBox.Controls.Add(Me.Lbl_Um_Lun9)
        Me.ExtraGroupBox.Controls.Add(Me.Tb_Portata)
        Me.ExtraGroupBox.Controls.Add(Me.Label16)
        Me.ExtraGroupBox.Controls.Add(Me.Label12)
        Me.ExtraGroupBox.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExtraGroupBox.Location = New System.Drawing.Point(399, 245)
        Me.ExtraGroupBox.Name = StringTable.erp(34058)
        Me.ExtraGroupBox.Size = New System.Drawing.Size(435, 152)
        Me.ExtraGroupBox.TabIndex = 131
        Me.ExtraGroupBox.TabStop = False
        Me.ExtraGroupBox.Tag = StringTable.erp(34087)
        Me.ExtraGroupBox.Text = StringTable.erp(34201)
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(232, 77)
        Me.Label7.Name = StringTable.erp(34221)
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(87, 13)
        Me.Label7.TabIndex = 139
        Me.Label7.Tag = ""
        Me.Label7.Text = StringTable.erp(33353)
        '
        'ResultLink
        '
        Me.ResultLink.Location = New System.Drawing.Point(138, 123)
        Me.ResultLink.Name = StringTable.erp(33456)
        Me.ResultLink.Size = New System.Drawing.Size(243, 17)
        Me.ResultLink.TabIndex = 128
        Me.ResultLink.TabStop = True
        Me.ResultLink.Tag = StringTable.erp(36372)
        Me.ResultLink.Text = StringTable.erp(35302)
        Me.ResultLink.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ResultLabel
        '
        Me.ResultLabel.AutoSize = True
        Me.ResultLabel.Location = New System.Drawing.Point(22, 490)
        Me.ResultLabel.Name = StringTable.erp(35208)
        Me.ResultLabel.Size = New System.Drawing.Size(46, 13)
        Me.ResultLabel.TabIndex = 132
        Me.ResultLabel.Text = StringTable.erp(35245)
        Me.ResultLabel.Visible = False
        '
        'FRM_RILEVATO
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(859, 551)
        Me.Controls.Add(Me.ResultLabel)
        Me.Controls.Add(Me.ExtraGroupBox)
        Me.Controls.Add(Me.OptionCheckBox)
        Me.Controls.Add(Me.PolesActiveCheckBox)
        Me.Controls.Add(Me.OptionsGroupBox)
        Me.Controls.Add(Me.SecondGroupBox)
        Me.Controls.Add(Me.FirstGroupBox)
        Me.Controls.Add(Me.cmdcancel)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.cmdApplica)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.OptionsComboBox)
        Me.Controls.Add(Me.Label8)
        Me.Font = New System.Drawing.Font(StringTable.erp(5970), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = StringTable.erp(46586)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = StringTable.erp(45649)
        Me.Text = StringTable.erp(45738)
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        CType(Me.ColoreFondazPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FirstGroupBox.ResumeLayout(False)
        Me.FirstGroupBox.PerformLayout()
        Me.InputTabs.ResumeLayout(False)
        Me.FirstTab.ResumeLayout(False)
        Me.FirstTab.PerformLayout()
        Me.SecondTab.ResumeLayout(False)
        Me.SecondTab.PerformLayout()
        CType(Me.SketchPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SecondGroupBox.ResumeLayout(False)
        Me.SecondGroupBox.PerformLayout()
        CType(Me.ClickablePicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.OptionsGroupBox.ResumeLayout(False)
        Me.OptionsGroupBox.PerformLayout()
        Me.ExtraGroupBox.ResumeLayout(False)
        Me.ExtraGroupBox.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


End Class
