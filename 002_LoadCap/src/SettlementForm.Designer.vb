<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class SettlementForm
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.InputGroup = New System.Windows.Forms.GroupBox()
        Me._resultLowerTextBox2 = New System.Windows.Forms.TextBox()
        Me._resultUpperTextBox2 = New System.Windows.Forms.TextBox()
        Me.ConstantLabel = New System.Windows.Forms.Label()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.CalculateButton = New System.Windows.Forms.Button()
        Me.SettlementGroup = New System.Windows.Forms.GroupBox()
        Me.LoadTextBox = New System.Windows.Forms.TextBox()
        Me.ModulusTextBox = New System.Windows.Forms.TextBox()
        Me.PressureTextBox = New System.Windows.Forms.TextBox()
        Me.DepthTextBox = New System.Windows.Forms.TextBox()
        Me.RatioComboBox = New System.Windows.Forms.ComboBox()
        Me.RatioLabel = New System.Windows.Forms.Label()
        Me.LoadUnitLabel = New System.Windows.Forms.Label()
        Me.DepthUnitLabel = New System.Windows.Forms.Label()
        Me.DepthLabel = New System.Windows.Forms.Label()
        Me.ModulusUnitLabel = New System.Windows.Forms.Label()
        Me.UpperUnitLabel = New System.Windows.Forms.Label()
        Me.StressLabel = New System.Windows.Forms.Label()
        Me.LoadLabel = New System.Windows.Forms.Label()
        Me.WidthLabel = New System.Windows.Forms.Label()
        Me.OkButton = New System.Windows.Forms.Button()
        Me.CombinationComboBox = New System.Windows.Forms.ComboBox()
        Me.HeaderLabel = New System.Windows.Forms.Label()
        Me.TopUnitLabel = New System.Windows.Forms.Label()
        Me.BottomUnitLabel = New System.Windows.Forms.Label()
        Me.InputGroup.SuspendLayout()
        Me.SettlementGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'InputGroup
        '
        Me.InputGroup.BackColor = System.Drawing.SystemColors.Control
        Me.InputGroup.Controls.Add(Me.BottomUnitLabel)
        Me.InputGroup.Controls.Add(Me.TopUnitLabel)
        Me.InputGroup.Controls.Add(Me._resultLowerTextBox2)
        Me.InputGroup.Controls.Add(Me._resultUpperTextBox2)
        Me.InputGroup.Controls.Add(Me.ConstantLabel)
        Me.InputGroup.Controls.Add(Me.TitleLabel)
        Me.InputGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputGroup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.InputGroup.Location = New System.Drawing.Point(12, 215)
        Me.InputGroup.Name = "GroupBox1"
        Me.InputGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.InputGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.InputGroup.Size = New System.Drawing.Size(327, 72)
        Me.InputGroup.TabIndex = 0
        Me.InputGroup.TabStop = False
        Me.InputGroup.Tag = "1000"
        Me.InputGroup.Text = "2° CEDIMENTO"
        '
        '_resultLowerTextBox2
        '
        Me._resultLowerTextBox2.AcceptsReturn = True
        Me._resultLowerTextBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._resultLowerTextBox2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._resultLowerTextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._resultLowerTextBox2.ForeColor = System.Drawing.Color.Black
        Me._resultLowerTextBox2.Location = New System.Drawing.Point(200, 40)
        Me._resultLowerTextBox2.MaxLength = 0
        Me._resultLowerTextBox2.Name = "txtPosX2"
        Me._resultLowerTextBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._resultLowerTextBox2.Size = New System.Drawing.Size(61, 21)
        Me._resultLowerTextBox2.TabIndex = 2
        Me._resultLowerTextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_resultUpperTextBox2
        '
        Me._resultUpperTextBox2.AcceptsReturn = True
        Me._resultUpperTextBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._resultUpperTextBox2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._resultUpperTextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._resultUpperTextBox2.ForeColor = System.Drawing.Color.Black
        Me._resultUpperTextBox2.Location = New System.Drawing.Point(200, 15)
        Me._resultUpperTextBox2.MaxLength = 0
        Me._resultUpperTextBox2.Name = "txtPosY2"
        Me._resultUpperTextBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._resultUpperTextBox2.Size = New System.Drawing.Size(61, 21)
        Me._resultUpperTextBox2.TabIndex = 1
        Me._resultUpperTextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ConstantLabel
        '
        Me.ConstantLabel.AutoSize = True
        Me.ConstantLabel.BackColor = System.Drawing.SystemColors.Control
        Me.ConstantLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConstantLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ConstantLabel.Location = New System.Drawing.Point(20, 45)
        Me.ConstantLabel.Name = "lblPosY2"
        Me.ConstantLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ConstantLabel.Size = New System.Drawing.Size(103, 13)
        Me.ConstantLabel.TabIndex = 5
        Me.ConstantLabel.Tag = "2022"
        Me.ConstantLabel.Text = "Lunghezza a"
        '
        'TitleLabel
        '
        Me.TitleLabel.AutoSize = True
        Me.TitleLabel.BackColor = System.Drawing.SystemColors.Control
        Me.TitleLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TitleLabel.Location = New System.Drawing.Point(20, 20)
        Me.TitleLabel.Name = "lblPosX2"
        Me.TitleLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TitleLabel.Size = New System.Drawing.Size(100, 13)
        Me.TitleLabel.TabIndex = 4
        Me.TitleLabel.Tag = "1072"
        Me.TitleLabel.Text = "X      Y    [m]"
        '
        'CalculateButton
        '
        Me.CalculateButton.BackColor = System.Drawing.SystemColors.Control
        Me.CalculateButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CalculateButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CalculateButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CalculateButton.Location = New System.Drawing.Point(167, 293)
        Me.CalculateButton.Name = "PushButton1"
        Me.CalculateButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CalculateButton.Size = New System.Drawing.Size(105, 22)
        Me.CalculateButton.TabIndex = 3
        Me.CalculateButton.Tag = "16B"
        Me.CalculateButton.Text = "Calcola"
        Me.CalculateButton.UseVisualStyleBackColor = False
        '
        'SettlementGroup
        '
        Me.SettlementGroup.BackColor = System.Drawing.SystemColors.Control
        Me.SettlementGroup.Controls.Add(Me.LoadTextBox)
        Me.SettlementGroup.Controls.Add(Me.ModulusTextBox)
        Me.SettlementGroup.Controls.Add(Me.PressureTextBox)
        Me.SettlementGroup.Controls.Add(Me.DepthTextBox)
        Me.SettlementGroup.Controls.Add(Me.RatioComboBox)
        Me.SettlementGroup.Controls.Add(Me.RatioLabel)
        Me.SettlementGroup.Controls.Add(Me.LoadUnitLabel)
        Me.SettlementGroup.Controls.Add(Me.DepthUnitLabel)
        Me.SettlementGroup.Controls.Add(Me.DepthLabel)
        Me.SettlementGroup.Controls.Add(Me.ModulusUnitLabel)
        Me.SettlementGroup.Controls.Add(Me.UpperUnitLabel)
        Me.SettlementGroup.Controls.Add(Me.StressLabel)
        Me.SettlementGroup.Controls.Add(Me.LoadLabel)
        Me.SettlementGroup.Controls.Add(Me.WidthLabel)
        Me.SettlementGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SettlementGroup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SettlementGroup.Location = New System.Drawing.Point(12, 63)
        Me.SettlementGroup.Name = "GroupBox2"
        Me.SettlementGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.SettlementGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SettlementGroup.Size = New System.Drawing.Size(327, 146)
        Me.SettlementGroup.TabIndex = 6
        Me.SettlementGroup.TabStop = False
        Me.SettlementGroup.Text = "1° CEDIMENTO"
        '
        'LoadTextBox
        '
        Me.LoadTextBox.AcceptsReturn = True
        Me.LoadTextBox.BackColor = System.Drawing.Color.White
        Me.LoadTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LoadTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LoadTextBox.ForeColor = System.Drawing.Color.Black
        Me.LoadTextBox.Location = New System.Drawing.Point(211, 43)
        Me.LoadTextBox.MaxLength = 0
        Me.LoadTextBox.Name = "TxtBIExt"
        Me.LoadTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LoadTextBox.Size = New System.Drawing.Size(52, 21)
        Me.LoadTextBox.TabIndex = 10
        Me.LoadTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ModulusTextBox
        '
        Me.ModulusTextBox.AcceptsReturn = True
        Me.ModulusTextBox.BackColor = System.Drawing.Color.White
        Me.ModulusTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ModulusTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ModulusTextBox.ForeColor = System.Drawing.Color.Black
        Me.ModulusTextBox.Location = New System.Drawing.Point(211, 88)
        Me.ModulusTextBox.MaxLength = 0
        Me.ModulusTextBox.Name = "TxtAIExt"
        Me.ModulusTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ModulusTextBox.Size = New System.Drawing.Size(52, 21)
        Me.ModulusTextBox.TabIndex = 9
        Me.ModulusTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'PressureTextBox
        '
        Me.PressureTextBox.AcceptsReturn = True
        Me.PressureTextBox.BackColor = System.Drawing.Color.White
        Me.PressureTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.PressureTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PressureTextBox.ForeColor = System.Drawing.Color.Black
        Me.PressureTextBox.Location = New System.Drawing.Point(211, 21)
        Me.PressureTextBox.MaxLength = 0
        Me.PressureTextBox.Name = "txtTIExt"
        Me.PressureTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PressureTextBox.Size = New System.Drawing.Size(52, 21)
        Me.PressureTextBox.TabIndex = 8
        Me.PressureTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'DepthTextBox
        '
        Me.DepthTextBox.AcceptsReturn = True
        Me.DepthTextBox.BackColor = System.Drawing.Color.White
        Me.DepthTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.DepthTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DepthTextBox.ForeColor = System.Drawing.Color.Black
        Me.DepthTextBox.Location = New System.Drawing.Point(211, 65)
        Me.DepthTextBox.MaxLength = 0
        Me.DepthTextBox.Name = "TxtPIExt"
        Me.DepthTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DepthTextBox.Size = New System.Drawing.Size(52, 21)
        Me.DepthTextBox.TabIndex = 7
        Me.DepthTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'RatioComboBox
        '
        Me.RatioComboBox.BackColor = System.Drawing.Color.White
        Me.RatioComboBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RatioComboBox.ForeColor = System.Drawing.Color.Black
        Me.RatioComboBox.Location = New System.Drawing.Point(195, 110)
        Me.RatioComboBox.Name = "cmbVExt"
        Me.RatioComboBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RatioComboBox.Size = New System.Drawing.Size(68, 21)
        Me.RatioComboBox.TabIndex = 11
        Me.RatioComboBox.Text = "cmbVExt"
        '
        'RatioLabel
        '
        Me.RatioLabel.BackColor = System.Drawing.SystemColors.Control
        Me.RatioLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RatioLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RatioLabel.Location = New System.Drawing.Point(23, 49)
        Me.RatioLabel.Name = "Label52"
        Me.RatioLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RatioLabel.Size = New System.Drawing.Size(169, 12)
        Me.RatioLabel.TabIndex = 20
        Me.RatioLabel.Tag = "141"
        Me.RatioLabel.Text = "Lunghezza b          [m]"
        '
        'LoadUnitLabel
        '
        Me.LoadUnitLabel.AutoSize = True
        Me.LoadUnitLabel.BackColor = System.Drawing.SystemColors.Control
        Me.LoadUnitLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LoadUnitLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LoadUnitLabel.Location = New System.Drawing.Point(271, 45)
        Me.LoadUnitLabel.Name = "Label7"
        Me.LoadUnitLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LoadUnitLabel.Size = New System.Drawing.Size(15, 13)
        Me.LoadUnitLabel.TabIndex = 19
        Me.LoadUnitLabel.Text = "m"
        '
        'DepthUnitLabel
        '
        Me.DepthUnitLabel.AutoSize = True
        Me.DepthUnitLabel.BackColor = System.Drawing.SystemColors.Control
        Me.DepthUnitLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DepthUnitLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DepthUnitLabel.Location = New System.Drawing.Point(271, 90)
        Me.DepthUnitLabel.Name = "Label5"
        Me.DepthUnitLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DepthUnitLabel.Size = New System.Drawing.Size(37, 13)
        Me.DepthUnitLabel.TabIndex = 18
        Me.DepthUnitLabel.Text = "kN/m²"
        '
        'DepthLabel
        '
        Me.DepthLabel.BackColor = System.Drawing.SystemColors.Control
        Me.DepthLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DepthLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DepthLabel.Location = New System.Drawing.Point(23, 93)
        Me.DepthLabel.Name = "Label7Bis"
        Me.DepthLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DepthLabel.Size = New System.Drawing.Size(169, 12)
        Me.DepthLabel.TabIndex = 17
        Me.DepthLabel.Tag = "191"
        Me.DepthLabel.Text = "Ro             [kN/m²]"
        '
        'ModulusUnitLabel
        '
        Me.ModulusUnitLabel.AutoSize = True
        Me.ModulusUnitLabel.BackColor = System.Drawing.SystemColors.Control
        Me.ModulusUnitLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ModulusUnitLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ModulusUnitLabel.Location = New System.Drawing.Point(271, 67)
        Me.ModulusUnitLabel.Name = "Label4"
        Me.ModulusUnitLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ModulusUnitLabel.Size = New System.Drawing.Size(15, 13)
        Me.ModulusUnitLabel.TabIndex = 16
        Me.ModulusUnitLabel.Text = "m"
        '
        'UpperUnitLabel
        '
        Me.UpperUnitLabel.AutoSize = True
        Me.UpperUnitLabel.BackColor = System.Drawing.SystemColors.Control
        Me.UpperUnitLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpperUnitLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UpperUnitLabel.Location = New System.Drawing.Point(271, 23)
        Me.UpperUnitLabel.Name = "Label3"
        Me.UpperUnitLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.UpperUnitLabel.Size = New System.Drawing.Size(37, 13)
        Me.UpperUnitLabel.TabIndex = 15
        Me.UpperUnitLabel.Text = "kN/m²"
        '
        'StressLabel
        '
        Me.StressLabel.BackColor = System.Drawing.SystemColors.Control
        Me.StressLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StressLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.StressLabel.Location = New System.Drawing.Point(23, 117)
        Me.StressLabel.Name = "Label2"
        Me.StressLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StressLabel.Size = New System.Drawing.Size(149, 12)
        Me.StressLabel.TabIndex = 14
        Me.StressLabel.Tag = "217"
        Me.StressLabel.Text = "ko                  [kN/m³]"
        '
        'LoadLabel
        '
        Me.LoadLabel.BackColor = System.Drawing.SystemColors.Control
        Me.LoadLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LoadLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LoadLabel.Location = New System.Drawing.Point(23, 26)
        Me.LoadLabel.Name = "Label1"
        Me.LoadLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LoadLabel.Size = New System.Drawing.Size(61, 12)
        Me.LoadLabel.TabIndex = 13
        Me.LoadLabel.Tag = "124"
        Me.LoadLabel.Text = "Dz           [m]"
        '
        'WidthLabel
        '
        Me.WidthLabel.BackColor = System.Drawing.SystemColors.Control
        Me.WidthLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WidthLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.WidthLabel.Location = New System.Drawing.Point(23, 71)
        Me.WidthLabel.Name = "Label18"
        Me.WidthLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.WidthLabel.Size = New System.Drawing.Size(169, 12)
        Me.WidthLabel.TabIndex = 12
        Me.WidthLabel.Tag = "2039"
        Me.WidthLabel.Text = "Rv               [kN/m²]"
        '
        'OkButton
        '
        Me.OkButton.BackColor = System.Drawing.SystemColors.Control
        Me.OkButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.OkButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OkButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OkButton.Location = New System.Drawing.Point(278, 293)
        Me.OkButton.Name = "PushOk"
        Me.OkButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OkButton.Size = New System.Drawing.Size(61, 22)
        Me.OkButton.TabIndex = 21
        Me.OkButton.Text = "OK"
        Me.OkButton.UseVisualStyleBackColor = False
        '
        'CombinationComboBox
        '
        Me.CombinationComboBox.BackColor = System.Drawing.SystemColors.Window
        Me.CombinationComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CombinationComboBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CombinationComboBox.ForeColor = System.Drawing.Color.Black
        Me.CombinationComboBox.Location = New System.Drawing.Point(38, 26)
        Me.CombinationComboBox.Name = "cmbCombinazione"
        Me.CombinationComboBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CombinationComboBox.Size = New System.Drawing.Size(278, 21)
        Me.CombinationComboBox.TabIndex = 22
        '
        'HeaderLabel
        '
        Me.HeaderLabel.BackColor = System.Drawing.SystemColors.Control
        Me.HeaderLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.HeaderLabel.Location = New System.Drawing.Point(12, 7)
        Me.HeaderLabel.Name = "Label16"
        Me.HeaderLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HeaderLabel.Size = New System.Drawing.Size(249, 16)
        Me.HeaderLabel.TabIndex = 23
        Me.HeaderLabel.Tag = "16A1"
        Me.HeaderLabel.Text = "Pressione fondale su rocccia"
        '
        'TopUnitLabel
        '
        Me.TopUnitLabel.AutoSize = True
        Me.TopUnitLabel.BackColor = System.Drawing.SystemColors.Control
        Me.TopUnitLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TopUnitLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TopUnitLabel.Location = New System.Drawing.Point(267, 20)
        Me.TopUnitLabel.Name = "Label9"
        Me.TopUnitLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TopUnitLabel.Size = New System.Drawing.Size(23, 13)
        Me.TopUnitLabel.TabIndex = 21
        Me.TopUnitLabel.Text = "cm"
        '
        'BottomUnitLabel
        '
        Me.BottomUnitLabel.AutoSize = True
        Me.BottomUnitLabel.BackColor = System.Drawing.SystemColors.Control
        Me.BottomUnitLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BottomUnitLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BottomUnitLabel.Location = New System.Drawing.Point(267, 45)
        Me.BottomUnitLabel.Name = "Label8"
        Me.BottomUnitLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BottomUnitLabel.Size = New System.Drawing.Size(23, 13)
        Me.BottomUnitLabel.TabIndex = 22
        Me.BottomUnitLabel.Text = "cm"
        '
        'SettlementForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(353, 325)
        Me.Controls.Add(Me.InputGroup)
        Me.Controls.Add(Me.SettlementGroup)
        Me.Controls.Add(Me.CalculateButton)
        Me.Controls.Add(Me.OkButton)
        Me.Controls.Add(Me.CombinationComboBox)
        Me.Controls.Add(Me.HeaderLabel)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRM_CEDIMENTIEL"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "1000"
        Me.Text = "Pressione alla fondazione"
        Me.InputGroup.ResumeLayout(False)
        Me.InputGroup.PerformLayout()
        Me.SettlementGroup.ResumeLayout(False)
        Me.SettlementGroup.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents _resultLowerTextBox2 As System.Windows.Forms.TextBox
    Public WithEvents _resultUpperTextBox2 As System.Windows.Forms.TextBox
    Public WithEvents CalculateButton As System.Windows.Forms.Button
    Public WithEvents ConstantLabel As System.Windows.Forms.Label
    Public WithEvents TitleLabel As System.Windows.Forms.Label
    Public WithEvents InputGroup As System.Windows.Forms.GroupBox
    Public WithEvents LoadTextBox As System.Windows.Forms.TextBox
    Public WithEvents ModulusTextBox As System.Windows.Forms.TextBox
    Public WithEvents PressureTextBox As System.Windows.Forms.TextBox
    Public WithEvents DepthTextBox As System.Windows.Forms.TextBox
    Public WithEvents RatioComboBox As System.Windows.Forms.ComboBox
    Public WithEvents RatioLabel As System.Windows.Forms.Label
    Public WithEvents LoadUnitLabel As System.Windows.Forms.Label
    Public WithEvents DepthUnitLabel As System.Windows.Forms.Label
    Public WithEvents DepthLabel As System.Windows.Forms.Label
    Public WithEvents ModulusUnitLabel As System.Windows.Forms.Label
    Public WithEvents UpperUnitLabel As System.Windows.Forms.Label
    Public WithEvents StressLabel As System.Windows.Forms.Label
    Public WithEvents LoadLabel As System.Windows.Forms.Label
    Public WithEvents WidthLabel As System.Windows.Forms.Label
    Public WithEvents SettlementGroup As System.Windows.Forms.GroupBox
    Public WithEvents OkButton As System.Windows.Forms.Button
    Public WithEvents CombinationComboBox As System.Windows.Forms.ComboBox
    Public WithEvents HeaderLabel As System.Windows.Forms.Label
    Public WithEvents BottomUnitLabel As System.Windows.Forms.Label
    Public WithEvents TopUnitLabel As System.Windows.Forms.Label

End Class
