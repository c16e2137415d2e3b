<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ParameterChartControl
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'UserControl1 overrides dispose to clean up the component list.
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
	Public WithEvents UnitsGroup2 As System.Windows.Forms.GroupBox
	Public WithEvents HelpButton2 As System.Windows.Forms.Button
	Public WithEvents OkButton2 As System.Windows.Forms.Button
	Public WithEvents AutoFillButton2 As System.Windows.Forms.Button
	Public WithEvents PrimaryEndBox2 As System.Windows.Forms.TextBox
	Public WithEvents PrimaryStepBox2 As System.Windows.Forms.TextBox
	Public WithEvents PrimaryStartBox2 As System.Windows.Forms.TextBox
	Public WithEvents PrimaryStartLabel2 As System.Windows.Forms.Label
	Public WithEvents PrimaryEndLabel2 As System.Windows.Forms.Label
	Public WithEvents PrimaryStepLabel2 As System.Windows.Forms.Label
	Public WithEvents PrimaryEndCaptionLabel2 As System.Windows.Forms.Label
	Public WithEvents PrimaryStepCaptionLabel2 As System.Windows.Forms.Label
	Public WithEvents PrimaryTitleLabel2 As System.Windows.Forms.Label
	Public WithEvents PrimaryRangeGroup2 As System.Windows.Forms.GroupBox
	Public WithEvents OptionCheckBox2 As System.Windows.Forms.CheckBox
	Public WithEvents OptionPanel2 As System.Windows.Forms.Panel
	Public WithEvents OptionGroup2 As System.Windows.Forms.GroupBox
	Public WithEvents SecondaryStartBox2 As System.Windows.Forms.TextBox
	Public WithEvents SecondaryEndBox2 As System.Windows.Forms.TextBox
	Public WithEvents SecondaryStepBox2 As System.Windows.Forms.TextBox
	Public WithEvents SecondaryStartLabel2 As System.Windows.Forms.Label
	Public WithEvents SecondaryEndLabel2 As System.Windows.Forms.Label
	Public WithEvents SecondaryStepLabel2 As System.Windows.Forms.Label
	Public WithEvents SecondaryTitleLabel2 As System.Windows.Forms.Label
	Public WithEvents SecondaryStartCaptionLabel2 As System.Windows.Forms.Label
	Public WithEvents SecondaryStepCaptionLabel2 As System.Windows.Forms.Label
	Public WithEvents SecondaryRangeGroup2 As System.Windows.Forms.GroupBox
	Public WithEvents TertiaryStepBox2 As System.Windows.Forms.TextBox
	Public WithEvents TertiaryEndBox2 As System.Windows.Forms.TextBox
	Public WithEvents TertiaryStartBox2 As System.Windows.Forms.TextBox
	Public WithEvents TertiaryStartLabel2 As System.Windows.Forms.Label
	Public WithEvents TertiaryEndLabel2 As System.Windows.Forms.Label
	Public WithEvents TertiaryStepLabel2 As System.Windows.Forms.Label
	Public WithEvents TertiaryStartCaptionLabel2 As System.Windows.Forms.Label
	Public WithEvents TertiaryEndCaptionLabel2 As System.Windows.Forms.Label
	Public WithEvents TertiaryTitleLabel2 As System.Windows.Forms.Label
	Public WithEvents TertiaryRangeGroup2 As System.Windows.Forms.GroupBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.FirstModeRadio2 = New System.Windows.Forms.RadioButton()
		Me.SecondModeRadio2 = New System.Windows.Forms.RadioButton()
		Me.UnitsGroup2 = New System.Windows.Forms.GroupBox()
		Me.ValueBox2 = New System.Windows.Forms.TextBox()
		Me.ValueLabel2 = New System.Windows.Forms.Label()
		Me.ModeLabel2 = New System.Windows.Forms.Label()
		Me.HelpButton2 = New System.Windows.Forms.Button()
		Me.OkButton2 = New System.Windows.Forms.Button()
		Me.AutoFillButton2 = New System.Windows.Forms.Button()
		Me.PrimaryRangeGroup2 = New System.Windows.Forms.GroupBox()
		Me.PrimaryEndBox2 = New System.Windows.Forms.TextBox()
		Me.PrimaryStepBox2 = New System.Windows.Forms.TextBox()
		Me.PrimaryStartBox2 = New System.Windows.Forms.TextBox()
		Me.PrimaryStartLabel2 = New System.Windows.Forms.Label()
		Me.PrimaryEndLabel2 = New System.Windows.Forms.Label()
		Me.PrimaryStepLabel2 = New System.Windows.Forms.Label()
		Me.PrimaryEndCaptionLabel2 = New System.Windows.Forms.Label()
		Me.PrimaryStepCaptionLabel2 = New System.Windows.Forms.Label()
		Me.PrimaryTitleLabel2 = New System.Windows.Forms.Label()
		Me.OptionGroup2 = New System.Windows.Forms.GroupBox()
		Me.OptionPanel2 = New System.Windows.Forms.Panel()
		Me.OptionCheckBox2 = New System.Windows.Forms.CheckBox()
		Me.SecondaryRangeGroup2 = New System.Windows.Forms.GroupBox()
		Me.SecondaryStartBox2 = New System.Windows.Forms.TextBox()
		Me.SecondaryEndBox2 = New System.Windows.Forms.TextBox()
		Me.SecondaryStepBox2 = New System.Windows.Forms.TextBox()
		Me.SecondaryStartLabel2 = New System.Windows.Forms.Label()
		Me.SecondaryEndLabel2 = New System.Windows.Forms.Label()
		Me.SecondaryStepLabel2 = New System.Windows.Forms.Label()
		Me.SecondaryTitleLabel2 = New System.Windows.Forms.Label()
		Me.SecondaryStartCaptionLabel2 = New System.Windows.Forms.Label()
		Me.SecondaryStepCaptionLabel2 = New System.Windows.Forms.Label()
		Me.TertiaryRangeGroup2 = New System.Windows.Forms.GroupBox()
		Me.TertiaryStepBox2 = New System.Windows.Forms.TextBox()
		Me.TertiaryEndBox2 = New System.Windows.Forms.TextBox()
		Me.TertiaryStartBox2 = New System.Windows.Forms.TextBox()
		Me.TertiaryStartLabel2 = New System.Windows.Forms.Label()
		Me.TertiaryEndLabel2 = New System.Windows.Forms.Label()
		Me.TertiaryStepLabel2 = New System.Windows.Forms.Label()
		Me.TertiaryStartCaptionLabel2 = New System.Windows.Forms.Label()
		Me.TertiaryEndCaptionLabel2 = New System.Windows.Forms.Label()
		Me.TertiaryTitleLabel2 = New System.Windows.Forms.Label()
		Me.UnitsGroup2.SuspendLayout()
		Me.PrimaryRangeGroup2.SuspendLayout()
		Me.OptionGroup2.SuspendLayout()
		Me.OptionPanel2.SuspendLayout()
		Me.SecondaryRangeGroup2.SuspendLayout()
		Me.TertiaryRangeGroup2.SuspendLayout()
		Me.SuspendLayout()
		'
		'FirstModeRadio2
		'
		Me.FirstModeRadio2.AutoSize = True
		Me.FirstModeRadio2.BackColor = System.Drawing.SystemColors.Control
		Me.FirstModeRadio2.Cursor = System.Windows.Forms.Cursors.Default
		Me.FirstModeRadio2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FirstModeRadio2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FirstModeRadio2.Location = New System.Drawing.Point(114, 46)
		Me.FirstModeRadio2.Name = "FirstModeRadio2"
		Me.FirstModeRadio2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FirstModeRadio2.Size = New System.Drawing.Size(88, 17)
		Me.FirstModeRadio2.TabIndex = 47
		Me.FirstModeRadio2.TabStop = True
		Me.FirstModeRadio2.Tag = "0"
		Me.FirstModeRadio2.Text = "2D [Tx]"
		Me.FirstModeRadio2.UseVisualStyleBackColor = False
		'
		'SecondModeRadio2
		'
		Me.SecondModeRadio2.AutoSize = True
		Me.SecondModeRadio2.BackColor = System.Drawing.SystemColors.Control
		Me.SecondModeRadio2.Cursor = System.Windows.Forms.Cursors.Default
		Me.SecondModeRadio2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SecondModeRadio2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.SecondModeRadio2.Location = New System.Drawing.Point(28, 46)
		Me.SecondModeRadio2.Name = "SecondModeRadio2"
		Me.SecondModeRadio2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.SecondModeRadio2.Size = New System.Drawing.Size(78, 17)
		Me.SecondModeRadio2.TabIndex = 46
		Me.SecondModeRadio2.TabStop = True
		Me.SecondModeRadio2.Tag = "1"
		Me.SecondModeRadio2.Text = "2D [Sk]"
		Me.SecondModeRadio2.UseVisualStyleBackColor = False
		'
		'UnitsGroup2
		'
		Me.UnitsGroup2.BackColor = System.Drawing.SystemColors.Control
		Me.UnitsGroup2.Controls.Add(Me.FirstModeRadio2)
		Me.UnitsGroup2.Controls.Add(Me.SecondModeRadio2)
		Me.UnitsGroup2.Controls.Add(Me.ValueBox2)
		Me.UnitsGroup2.Controls.Add(Me.ValueLabel2)
		Me.UnitsGroup2.Controls.Add(Me.ModeLabel2)
		Me.UnitsGroup2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.UnitsGroup2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.UnitsGroup2.Location = New System.Drawing.Point(8, 312)
		Me.UnitsGroup2.Name = "UnitsGroup2"
		Me.UnitsGroup2.Padding = New System.Windows.Forms.Padding(0)
		Me.UnitsGroup2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.UnitsGroup2.Size = New System.Drawing.Size(337, 77)
		Me.UnitsGroup2.TabIndex = 36
		Me.UnitsGroup2.TabStop = False
		Me.UnitsGroup2.Tag = "27149"
		Me.UnitsGroup2.Text = "Curve "
		'
		'ValueBox2
		'
		Me.ValueBox2.AcceptsReturn = True
		Me.ValueBox2.BackColor = System.Drawing.Color.White
		Me.ValueBox2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.ValueBox2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ValueBox2.ForeColor = System.Drawing.Color.Black
		Me.ValueBox2.Location = New System.Drawing.Point(227, 18)
		Me.ValueBox2.MaxLength = 0
		Me.ValueBox2.Name = "ValueBox2"
		Me.ValueBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ValueBox2.Size = New System.Drawing.Size(52, 21)
		Me.ValueBox2.TabIndex = 43
		Me.ValueBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'ValueLabel2
		'
		Me.ValueLabel2.AutoSize = True
		Me.ValueLabel2.BackColor = System.Drawing.SystemColors.Control
		Me.ValueLabel2.Cursor = System.Windows.Forms.Cursors.Default
		Me.ValueLabel2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ValueLabel2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ValueLabel2.Location = New System.Drawing.Point(287, 20)
		Me.ValueLabel2.Name = "ValueLabel2"
		Me.ValueLabel2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ValueLabel2.Size = New System.Drawing.Size(45, 13)
		Me.ValueLabel2.TabIndex = 45
		Me.ValueLabel2.Text = "Label15"
		'
		'ModeLabel2
		'
		Me.ModeLabel2.BackColor = System.Drawing.SystemColors.Control
		Me.ModeLabel2.Cursor = System.Windows.Forms.Cursors.Default
		Me.ModeLabel2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ModeLabel2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ModeLabel2.Location = New System.Drawing.Point(28, 22)
		Me.ModeLabel2.Name = "ModeLabel2"
		Me.ModeLabel2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ModeLabel2.Size = New System.Drawing.Size(145, 13)
		Me.ModeLabel2.TabIndex = 44
		Me.ModeLabel2.Tag = "26968"
		Me.ModeLabel2.Text = "Drawing Annotation Scale "
		'
		'HelpButton2
		'
		Me.HelpButton2.BackColor = System.Drawing.SystemColors.Control
		Me.HelpButton2.Cursor = System.Windows.Forms.Cursors.Default
		Me.HelpButton2.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.HelpButton2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.HelpButton2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.HelpButton2.Location = New System.Drawing.Point(306, 459)
		Me.HelpButton2.Name = "HelpButton2"
		Me.HelpButton2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.HelpButton2.Size = New System.Drawing.Size(39, 24)
		Me.HelpButton2.TabIndex = 24
		Me.HelpButton2.Text = "&Help"
		Me.HelpButton2.UseVisualStyleBackColor = False
		Me.HelpButton2.Visible = False
		'
		'OkButton2
		'
		Me.OkButton2.BackColor = System.Drawing.SystemColors.Control
		Me.OkButton2.Cursor = System.Windows.Forms.Cursors.Default
		Me.OkButton2.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.OkButton2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.OkButton2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OkButton2.Location = New System.Drawing.Point(272, 396)
		Me.OkButton2.Name = "OkButton2"
		Me.OkButton2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OkButton2.Size = New System.Drawing.Size(55, 24)
		Me.OkButton2.TabIndex = 23
		Me.OkButton2.Text = "OK"
		Me.OkButton2.UseVisualStyleBackColor = False
		'
		'AutoFillButton2
		'
		Me.AutoFillButton2.BackColor = System.Drawing.SystemColors.Control
		Me.AutoFillButton2.Cursor = System.Windows.Forms.Cursors.Default
		Me.AutoFillButton2.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.AutoFillButton2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.AutoFillButton2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.AutoFillButton2.Location = New System.Drawing.Point(12, 396)
		Me.AutoFillButton2.Name = "AutoFillButton2"
		Me.AutoFillButton2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.AutoFillButton2.Size = New System.Drawing.Size(195, 24)
		Me.AutoFillButton2.TabIndex = 22
		Me.AutoFillButton2.Tag = "24023"
		Me.AutoFillButton2.Text = "Update"
		Me.AutoFillButton2.UseVisualStyleBackColor = False
		'
		'PrimaryRangeGroup2
		'
		Me.PrimaryRangeGroup2.BackColor = System.Drawing.SystemColors.Control
		Me.PrimaryRangeGroup2.Controls.Add(Me.PrimaryEndBox2)
		Me.PrimaryRangeGroup2.Controls.Add(Me.PrimaryStepBox2)
		Me.PrimaryRangeGroup2.Controls.Add(Me.PrimaryStartBox2)
		Me.PrimaryRangeGroup2.Controls.Add(Me.PrimaryStartLabel2)
		Me.PrimaryRangeGroup2.Controls.Add(Me.PrimaryEndLabel2)
		Me.PrimaryRangeGroup2.Controls.Add(Me.PrimaryStepLabel2)
		Me.PrimaryRangeGroup2.Controls.Add(Me.PrimaryEndCaptionLabel2)
		Me.PrimaryRangeGroup2.Controls.Add(Me.PrimaryStepCaptionLabel2)
		Me.PrimaryRangeGroup2.Controls.Add(Me.PrimaryTitleLabel2)
		Me.PrimaryRangeGroup2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PrimaryRangeGroup2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PrimaryRangeGroup2.Location = New System.Drawing.Point(8, 8)
		Me.PrimaryRangeGroup2.Name = "PrimaryRangeGroup2"
		Me.PrimaryRangeGroup2.Padding = New System.Windows.Forms.Padding(0)
		Me.PrimaryRangeGroup2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PrimaryRangeGroup2.Size = New System.Drawing.Size(337, 93)
		Me.PrimaryRangeGroup2.TabIndex = 18
		Me.PrimaryRangeGroup2.TabStop = False
		Me.PrimaryRangeGroup2.Tag = "23088"
		Me.PrimaryRangeGroup2.Text = "Abscissa"
		'
		'PrimaryEndBox2
		'
		Me.PrimaryEndBox2.AcceptsReturn = True
		Me.PrimaryEndBox2.BackColor = System.Drawing.Color.White
		Me.PrimaryEndBox2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.PrimaryEndBox2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PrimaryEndBox2.ForeColor = System.Drawing.Color.Black
		Me.PrimaryEndBox2.Location = New System.Drawing.Point(237, 40)
		Me.PrimaryEndBox2.MaxLength = 0
		Me.PrimaryEndBox2.Name = "PrimaryEndBox2"
		Me.PrimaryEndBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PrimaryEndBox2.Size = New System.Drawing.Size(52, 21)
		Me.PrimaryEndBox2.TabIndex = 6
		Me.PrimaryEndBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'PrimaryStepBox2
		'
		Me.PrimaryStepBox2.AcceptsReturn = True
		Me.PrimaryStepBox2.BackColor = System.Drawing.Color.White
		Me.PrimaryStepBox2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.PrimaryStepBox2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PrimaryStepBox2.ForeColor = System.Drawing.Color.Black
		Me.PrimaryStepBox2.Location = New System.Drawing.Point(237, 63)
		Me.PrimaryStepBox2.MaxLength = 0
		Me.PrimaryStepBox2.Name = "PrimaryStepBox2"
		Me.PrimaryStepBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PrimaryStepBox2.Size = New System.Drawing.Size(52, 21)
		Me.PrimaryStepBox2.TabIndex = 7
		Me.PrimaryStepBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'PrimaryStartBox2
		'
		Me.PrimaryStartBox2.AcceptsReturn = True
		Me.PrimaryStartBox2.BackColor = System.Drawing.Color.White
		Me.PrimaryStartBox2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.PrimaryStartBox2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PrimaryStartBox2.ForeColor = System.Drawing.Color.Black
		Me.PrimaryStartBox2.Location = New System.Drawing.Point(237, 17)
		Me.PrimaryStartBox2.MaxLength = 0
		Me.PrimaryStartBox2.Name = "PrimaryStartBox2"
		Me.PrimaryStartBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PrimaryStartBox2.Size = New System.Drawing.Size(52, 21)
		Me.PrimaryStartBox2.TabIndex = 5
		Me.PrimaryStartBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'PrimaryStartLabel2
		'
		Me.PrimaryStartLabel2.AutoSize = True
		Me.PrimaryStartLabel2.BackColor = System.Drawing.SystemColors.Control
		Me.PrimaryStartLabel2.Cursor = System.Windows.Forms.Cursors.Default
		Me.PrimaryStartLabel2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PrimaryStartLabel2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PrimaryStartLabel2.Location = New System.Drawing.Point(296, 20)
		Me.PrimaryStartLabel2.Name = "PrimaryStartLabel2"
		Me.PrimaryStartLabel2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PrimaryStartLabel2.Size = New System.Drawing.Size(23, 13)
		Me.PrimaryStartLabel2.TabIndex = 29
		Me.PrimaryStartLabel2.Text = "Label2"
		'
		'PrimaryEndLabel2
		'
		Me.PrimaryEndLabel2.AutoSize = True
		Me.PrimaryEndLabel2.BackColor = System.Drawing.SystemColors.Control
		Me.PrimaryEndLabel2.Cursor = System.Windows.Forms.Cursors.Default
		Me.PrimaryEndLabel2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PrimaryEndLabel2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PrimaryEndLabel2.Location = New System.Drawing.Point(296, 44)
		Me.PrimaryEndLabel2.Name = "PrimaryEndLabel2"
		Me.PrimaryEndLabel2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PrimaryEndLabel2.Size = New System.Drawing.Size(23, 13)
		Me.PrimaryEndLabel2.TabIndex = 28
		Me.PrimaryEndLabel2.Text = "Label2"
		'
		'PrimaryStepLabel2
		'
		Me.PrimaryStepLabel2.AutoSize = True
		Me.PrimaryStepLabel2.BackColor = System.Drawing.SystemColors.Control
		Me.PrimaryStepLabel2.Cursor = System.Windows.Forms.Cursors.Default
		Me.PrimaryStepLabel2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PrimaryStepLabel2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PrimaryStepLabel2.Location = New System.Drawing.Point(296, 68)
		Me.PrimaryStepLabel2.Name = "PrimaryStepLabel2"
		Me.PrimaryStepLabel2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PrimaryStepLabel2.Size = New System.Drawing.Size(23, 13)
		Me.PrimaryStepLabel2.TabIndex = 27
		Me.PrimaryStepLabel2.Text = "Label2"
		'
		'PrimaryEndCaptionLabel2
		'
		Me.PrimaryEndCaptionLabel2.AutoSize = True
		Me.PrimaryEndCaptionLabel2.BackColor = System.Drawing.SystemColors.Control
		Me.PrimaryEndCaptionLabel2.Cursor = System.Windows.Forms.Cursors.Default
		Me.PrimaryEndCaptionLabel2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PrimaryEndCaptionLabel2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PrimaryEndCaptionLabel2.Location = New System.Drawing.Point(13, 47)
		Me.PrimaryEndCaptionLabel2.Name = "PrimaryEndCaptionLabel2"
		Me.PrimaryEndCaptionLabel2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PrimaryEndCaptionLabel2.Size = New System.Drawing.Size(155, 13)
		Me.PrimaryEndCaptionLabel2.TabIndex = 26
		Me.PrimaryEndCaptionLabel2.Tag = "23114"
		Me.PrimaryEndCaptionLabel2.Text = "Number of Horizontal Labels "
		'
		'PrimaryStepCaptionLabel2
		'
		Me.PrimaryStepCaptionLabel2.AutoSize = True
		Me.PrimaryStepCaptionLabel2.BackColor = System.Drawing.SystemColors.Control
		Me.PrimaryStepCaptionLabel2.Cursor = System.Windows.Forms.Cursors.Default
		Me.PrimaryStepCaptionLabel2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PrimaryStepCaptionLabel2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PrimaryStepCaptionLabel2.Location = New System.Drawing.Point(13, 70)
		Me.PrimaryStepCaptionLabel2.Name = "PrimaryStepCaptionLabel2"
		Me.PrimaryStepCaptionLabel2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PrimaryStepCaptionLabel2.Size = New System.Drawing.Size(157, 13)
		Me.PrimaryStepCaptionLabel2.TabIndex = 25
		Me.PrimaryStepCaptionLabel2.Tag = "23002"
		Me.PrimaryStepCaptionLabel2.Text = "Number of Vertical Labels "
		'
		'PrimaryTitleLabel2
		'
		Me.PrimaryTitleLabel2.AutoSize = True
		Me.PrimaryTitleLabel2.BackColor = System.Drawing.SystemColors.Control
		Me.PrimaryTitleLabel2.Cursor = System.Windows.Forms.Cursors.Default
		Me.PrimaryTitleLabel2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PrimaryTitleLabel2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PrimaryTitleLabel2.Location = New System.Drawing.Point(13, 24)
		Me.PrimaryTitleLabel2.Name = "PrimaryTitleLabel2"
		Me.PrimaryTitleLabel2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PrimaryTitleLabel2.Size = New System.Drawing.Size(160, 13)
		Me.PrimaryTitleLabel2.TabIndex = 20
		Me.PrimaryTitleLabel2.Tag = "23129"
		Me.PrimaryTitleLabel2.Text = "Distance Between Labels : "
		'
		'OptionGroup2
		'
		Me.OptionGroup2.BackColor = System.Drawing.SystemColors.Control
		Me.OptionGroup2.Controls.Add(Me.OptionPanel2)
		Me.OptionGroup2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.OptionGroup2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptionGroup2.Location = New System.Drawing.Point(4, 508)
		Me.OptionGroup2.Name = "OptionGroup2"
		Me.OptionGroup2.Padding = New System.Windows.Forms.Padding(0)
		Me.OptionGroup2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptionGroup2.Size = New System.Drawing.Size(226, 82)
		Me.OptionGroup2.TabIndex = 15
		Me.OptionGroup2.TabStop = False
		Me.OptionGroup2.Tag = "25029"
		Me.OptionGroup2.Text = "Equidistance "
		Me.OptionGroup2.Visible = False
		'
		'OptionPanel2
		'
		Me.OptionPanel2.BackColor = System.Drawing.SystemColors.Control
		Me.OptionPanel2.Controls.Add(Me.OptionCheckBox2)
		Me.OptionPanel2.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptionPanel2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.OptionPanel2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptionPanel2.Location = New System.Drawing.Point(15, 15)
		Me.OptionPanel2.Name = "OptionPanel2"
		Me.OptionPanel2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptionPanel2.Size = New System.Drawing.Size(175, 61)
		Me.OptionPanel2.TabIndex = 16
		Me.OptionPanel2.TabStop = True
		'
		'OptionCheckBox2
		'
		Me.OptionCheckBox2.BackColor = System.Drawing.SystemColors.Control
		Me.OptionCheckBox2.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptionCheckBox2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.OptionCheckBox2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptionCheckBox2.Location = New System.Drawing.Point(4, 0)
		Me.OptionCheckBox2.Name = "OptionCheckBox2"
		Me.OptionCheckBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptionCheckBox2.Size = New System.Drawing.Size(190, 22)
		Me.OptionCheckBox2.TabIndex = 17
		Me.OptionCheckBox2.Tag = "25384"
		Me.OptionCheckBox2.Text = "Evaluate Inflexions "
		Me.OptionCheckBox2.UseVisualStyleBackColor = False
		Me.OptionCheckBox2.Visible = False
		'
		'SecondaryRangeGroup2
		'
		Me.SecondaryRangeGroup2.BackColor = System.Drawing.SystemColors.Control
		Me.SecondaryRangeGroup2.Controls.Add(Me.SecondaryStartBox2)
		Me.SecondaryRangeGroup2.Controls.Add(Me.SecondaryEndBox2)
		Me.SecondaryRangeGroup2.Controls.Add(Me.SecondaryStepBox2)
		Me.SecondaryRangeGroup2.Controls.Add(Me.SecondaryStartLabel2)
		Me.SecondaryRangeGroup2.Controls.Add(Me.SecondaryEndLabel2)
		Me.SecondaryRangeGroup2.Controls.Add(Me.SecondaryStepLabel2)
		Me.SecondaryRangeGroup2.Controls.Add(Me.SecondaryTitleLabel2)
		Me.SecondaryRangeGroup2.Controls.Add(Me.SecondaryStartCaptionLabel2)
		Me.SecondaryRangeGroup2.Controls.Add(Me.SecondaryStepCaptionLabel2)
		Me.SecondaryRangeGroup2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SecondaryRangeGroup2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.SecondaryRangeGroup2.Location = New System.Drawing.Point(8, 108)
		Me.SecondaryRangeGroup2.Name = "SecondaryRangeGroup2"
		Me.SecondaryRangeGroup2.Padding = New System.Windows.Forms.Padding(0)
		Me.SecondaryRangeGroup2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.SecondaryRangeGroup2.Size = New System.Drawing.Size(337, 94)
		Me.SecondaryRangeGroup2.TabIndex = 4
		Me.SecondaryRangeGroup2.TabStop = False
		Me.SecondaryRangeGroup2.Tag = "4750"
		Me.SecondaryRangeGroup2.Text = "Ordinate"
		'
		'SecondaryStartBox2
		'
		Me.SecondaryStartBox2.AcceptsReturn = True
		Me.SecondaryStartBox2.BackColor = System.Drawing.Color.White
		Me.SecondaryStartBox2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.SecondaryStartBox2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SecondaryStartBox2.ForeColor = System.Drawing.Color.Black
		Me.SecondaryStartBox2.Location = New System.Drawing.Point(237, 17)
		Me.SecondaryStartBox2.MaxLength = 0
		Me.SecondaryStartBox2.Name = "SecondaryStartBox2"
		Me.SecondaryStartBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.SecondaryStartBox2.Size = New System.Drawing.Size(52, 21)
		Me.SecondaryStartBox2.TabIndex = 8
		Me.SecondaryStartBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'SecondaryEndBox2
		'
		Me.SecondaryEndBox2.AcceptsReturn = True
		Me.SecondaryEndBox2.BackColor = System.Drawing.Color.White
		Me.SecondaryEndBox2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.SecondaryEndBox2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SecondaryEndBox2.ForeColor = System.Drawing.Color.Black
		Me.SecondaryEndBox2.Location = New System.Drawing.Point(237, 40)
		Me.SecondaryEndBox2.MaxLength = 0
		Me.SecondaryEndBox2.Name = "SecondaryEndBox2"
		Me.SecondaryEndBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.SecondaryEndBox2.Size = New System.Drawing.Size(52, 21)
		Me.SecondaryEndBox2.TabIndex = 10
		Me.SecondaryEndBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'SecondaryStepBox2
		'
		Me.SecondaryStepBox2.AcceptsReturn = True
		Me.SecondaryStepBox2.BackColor = System.Drawing.Color.White
		Me.SecondaryStepBox2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.SecondaryStepBox2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SecondaryStepBox2.ForeColor = System.Drawing.Color.Black
		Me.SecondaryStepBox2.Location = New System.Drawing.Point(237, 63)
		Me.SecondaryStepBox2.MaxLength = 0
		Me.SecondaryStepBox2.Name = "SecondaryStepBox2"
		Me.SecondaryStepBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.SecondaryStepBox2.Size = New System.Drawing.Size(52, 21)
		Me.SecondaryStepBox2.TabIndex = 11
		Me.SecondaryStepBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'SecondaryStartLabel2
		'
		Me.SecondaryStartLabel2.AutoSize = True
		Me.SecondaryStartLabel2.BackColor = System.Drawing.SystemColors.Control
		Me.SecondaryStartLabel2.Cursor = System.Windows.Forms.Cursors.Default
		Me.SecondaryStartLabel2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SecondaryStartLabel2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.SecondaryStartLabel2.Location = New System.Drawing.Point(296, 20)
		Me.SecondaryStartLabel2.Name = "SecondaryStartLabel2"
		Me.SecondaryStartLabel2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.SecondaryStartLabel2.Size = New System.Drawing.Size(23, 13)
		Me.SecondaryStartLabel2.TabIndex = 32
		Me.SecondaryStartLabel2.Text = "Label2"
		'
		'SecondaryEndLabel2
		'
		Me.SecondaryEndLabel2.AutoSize = True
		Me.SecondaryEndLabel2.BackColor = System.Drawing.SystemColors.Control
		Me.SecondaryEndLabel2.Cursor = System.Windows.Forms.Cursors.Default
		Me.SecondaryEndLabel2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SecondaryEndLabel2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.SecondaryEndLabel2.Location = New System.Drawing.Point(296, 44)
		Me.SecondaryEndLabel2.Name = "SecondaryEndLabel2"
		Me.SecondaryEndLabel2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.SecondaryEndLabel2.Size = New System.Drawing.Size(23, 13)
		Me.SecondaryEndLabel2.TabIndex = 31
		Me.SecondaryEndLabel2.Text = "Label2"
		'
		'SecondaryStepLabel2
		'
		Me.SecondaryStepLabel2.AutoSize = True
		Me.SecondaryStepLabel2.BackColor = System.Drawing.SystemColors.Control
		Me.SecondaryStepLabel2.Cursor = System.Windows.Forms.Cursors.Default
		Me.SecondaryStepLabel2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SecondaryStepLabel2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.SecondaryStepLabel2.Location = New System.Drawing.Point(296, 68)
		Me.SecondaryStepLabel2.Name = "SecondaryStepLabel2"
		Me.SecondaryStepLabel2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.SecondaryStepLabel2.Size = New System.Drawing.Size(23, 13)
		Me.SecondaryStepLabel2.TabIndex = 30
		Me.SecondaryStepLabel2.Text = "Label2"
		'
		'SecondaryTitleLabel2
		'
		Me.SecondaryTitleLabel2.AutoSize = True
		Me.SecondaryTitleLabel2.BackColor = System.Drawing.SystemColors.Control
		Me.SecondaryTitleLabel2.Cursor = System.Windows.Forms.Cursors.Default
		Me.SecondaryTitleLabel2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SecondaryTitleLabel2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.SecondaryTitleLabel2.Location = New System.Drawing.Point(13, 27)
		Me.SecondaryTitleLabel2.Name = "SecondaryTitleLabel2"
		Me.SecondaryTitleLabel2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.SecondaryTitleLabel2.Size = New System.Drawing.Size(150, 13)
		Me.SecondaryTitleLabel2.TabIndex = 14
		Me.SecondaryTitleLabel2.Tag = "23174"
		Me.SecondaryTitleLabel2.Text = "Number of Vertical Labels : "
		'
		'SecondaryStartCaptionLabel2
		'
		Me.SecondaryStartCaptionLabel2.AutoSize = True
		Me.SecondaryStartCaptionLabel2.BackColor = System.Drawing.SystemColors.Control
		Me.SecondaryStartCaptionLabel2.Cursor = System.Windows.Forms.Cursors.Default
		Me.SecondaryStartCaptionLabel2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SecondaryStartCaptionLabel2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.SecondaryStartCaptionLabel2.Location = New System.Drawing.Point(13, 50)
		Me.SecondaryStartCaptionLabel2.Name = "SecondaryStartCaptionLabel2"
		Me.SecondaryStartCaptionLabel2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.SecondaryStartCaptionLabel2.Size = New System.Drawing.Size(158, 13)
		Me.SecondaryStartCaptionLabel2.TabIndex = 12
		Me.SecondaryStartCaptionLabel2.Tag = "23174"
		Me.SecondaryStartCaptionLabel2.Text = "Number of Horizontal Labels : "
		'
		'SecondaryStepCaptionLabel2
		'
		Me.SecondaryStepCaptionLabel2.AutoSize = True
		Me.SecondaryStepCaptionLabel2.BackColor = System.Drawing.SystemColors.Control
		Me.SecondaryStepCaptionLabel2.Cursor = System.Windows.Forms.Cursors.Default
		Me.SecondaryStepCaptionLabel2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SecondaryStepCaptionLabel2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.SecondaryStepCaptionLabel2.Location = New System.Drawing.Point(13, 73)
		Me.SecondaryStepCaptionLabel2.Name = "SecondaryStepCaptionLabel2"
		Me.SecondaryStepCaptionLabel2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.SecondaryStepCaptionLabel2.Size = New System.Drawing.Size(139, 13)
		Me.SecondaryStepCaptionLabel2.TabIndex = 9
		Me.SecondaryStepCaptionLabel2.Tag = "26450"
		Me.SecondaryStepCaptionLabel2.Text = "Distance Between Labels "
		'
		'TertiaryRangeGroup2
		'
		Me.TertiaryRangeGroup2.BackColor = System.Drawing.SystemColors.Control
		Me.TertiaryRangeGroup2.Controls.Add(Me.TertiaryStepBox2)
		Me.TertiaryRangeGroup2.Controls.Add(Me.TertiaryEndBox2)
		Me.TertiaryRangeGroup2.Controls.Add(Me.TertiaryStartBox2)
		Me.TertiaryRangeGroup2.Controls.Add(Me.TertiaryStartLabel2)
		Me.TertiaryRangeGroup2.Controls.Add(Me.TertiaryEndLabel2)
		Me.TertiaryRangeGroup2.Controls.Add(Me.TertiaryStepLabel2)
		Me.TertiaryRangeGroup2.Controls.Add(Me.TertiaryStartCaptionLabel2)
		Me.TertiaryRangeGroup2.Controls.Add(Me.TertiaryEndCaptionLabel2)
		Me.TertiaryRangeGroup2.Controls.Add(Me.TertiaryTitleLabel2)
		Me.TertiaryRangeGroup2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TertiaryRangeGroup2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.TertiaryRangeGroup2.Location = New System.Drawing.Point(8, 208)
		Me.TertiaryRangeGroup2.Name = "TertiaryRangeGroup2"
		Me.TertiaryRangeGroup2.Padding = New System.Windows.Forms.Padding(0)
		Me.TertiaryRangeGroup2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TertiaryRangeGroup2.Size = New System.Drawing.Size(337, 95)
		Me.TertiaryRangeGroup2.TabIndex = 0
		Me.TertiaryRangeGroup2.TabStop = False
		Me.TertiaryRangeGroup2.Tag = "5026"
		Me.TertiaryRangeGroup2.Text = "Scale"
		'
		'TertiaryStepBox2
		'
		Me.TertiaryStepBox2.AcceptsReturn = True
		Me.TertiaryStepBox2.BackColor = System.Drawing.Color.White
		Me.TertiaryStepBox2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TertiaryStepBox2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TertiaryStepBox2.ForeColor = System.Drawing.Color.Black
		Me.TertiaryStepBox2.Location = New System.Drawing.Point(237, 62)
		Me.TertiaryStepBox2.MaxLength = 0
		Me.TertiaryStepBox2.Name = "TertiaryStepBox2"
		Me.TertiaryStepBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TertiaryStepBox2.Size = New System.Drawing.Size(52, 21)
		Me.TertiaryStepBox2.TabIndex = 21
		Me.TertiaryStepBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'TertiaryEndBox2
		'
		Me.TertiaryEndBox2.AcceptsReturn = True
		Me.TertiaryEndBox2.BackColor = System.Drawing.Color.White
		Me.TertiaryEndBox2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TertiaryEndBox2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TertiaryEndBox2.ForeColor = System.Drawing.Color.Black
		Me.TertiaryEndBox2.Location = New System.Drawing.Point(237, 39)
		Me.TertiaryEndBox2.MaxLength = 0
		Me.TertiaryEndBox2.Name = "TertiaryEndBox2"
		Me.TertiaryEndBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TertiaryEndBox2.Size = New System.Drawing.Size(52, 21)
		Me.TertiaryEndBox2.TabIndex = 19
		Me.TertiaryEndBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'TertiaryStartBox2
		'
		Me.TertiaryStartBox2.AcceptsReturn = True
		Me.TertiaryStartBox2.BackColor = System.Drawing.Color.White
		Me.TertiaryStartBox2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TertiaryStartBox2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TertiaryStartBox2.ForeColor = System.Drawing.Color.Black
		Me.TertiaryStartBox2.Location = New System.Drawing.Point(236, 17)
		Me.TertiaryStartBox2.MaxLength = 0
		Me.TertiaryStartBox2.Name = "TertiaryStartBox2"
		Me.TertiaryStartBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TertiaryStartBox2.Size = New System.Drawing.Size(52, 21)
		Me.TertiaryStartBox2.TabIndex = 13
		Me.TertiaryStartBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'TertiaryStartLabel2
		'
		Me.TertiaryStartLabel2.AutoSize = True
		Me.TertiaryStartLabel2.BackColor = System.Drawing.SystemColors.Control
		Me.TertiaryStartLabel2.Cursor = System.Windows.Forms.Cursors.Default
		Me.TertiaryStartLabel2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TertiaryStartLabel2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.TertiaryStartLabel2.Location = New System.Drawing.Point(296, 20)
		Me.TertiaryStartLabel2.Name = "TertiaryStartLabel2"
		Me.TertiaryStartLabel2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TertiaryStartLabel2.Size = New System.Drawing.Size(23, 13)
		Me.TertiaryStartLabel2.TabIndex = 35
		Me.TertiaryStartLabel2.Text = "Label2"
		'
		'TertiaryEndLabel2
		'
		Me.TertiaryEndLabel2.AutoSize = True
		Me.TertiaryEndLabel2.BackColor = System.Drawing.SystemColors.Control
		Me.TertiaryEndLabel2.Cursor = System.Windows.Forms.Cursors.Default
		Me.TertiaryEndLabel2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TertiaryEndLabel2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.TertiaryEndLabel2.Location = New System.Drawing.Point(296, 44)
		Me.TertiaryEndLabel2.Name = "TertiaryEndLabel2"
		Me.TertiaryEndLabel2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TertiaryEndLabel2.Size = New System.Drawing.Size(23, 13)
		Me.TertiaryEndLabel2.TabIndex = 34
		Me.TertiaryEndLabel2.Text = "Label2"
		'
		'TertiaryStepLabel2
		'
		Me.TertiaryStepLabel2.AutoSize = True
		Me.TertiaryStepLabel2.BackColor = System.Drawing.SystemColors.Control
		Me.TertiaryStepLabel2.Cursor = System.Windows.Forms.Cursors.Default
		Me.TertiaryStepLabel2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TertiaryStepLabel2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.TertiaryStepLabel2.Location = New System.Drawing.Point(296, 68)
		Me.TertiaryStepLabel2.Name = "TertiaryStepLabel2"
		Me.TertiaryStepLabel2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TertiaryStepLabel2.Size = New System.Drawing.Size(23, 13)
		Me.TertiaryStepLabel2.TabIndex = 33
		Me.TertiaryStepLabel2.Text = "Label2"
		'
		'TertiaryStartCaptionLabel2
		'
		Me.TertiaryStartCaptionLabel2.AutoSize = True
		Me.TertiaryStartCaptionLabel2.BackColor = System.Drawing.SystemColors.Control
		Me.TertiaryStartCaptionLabel2.Cursor = System.Windows.Forms.Cursors.Default
		Me.TertiaryStartCaptionLabel2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TertiaryStartCaptionLabel2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.TertiaryStartCaptionLabel2.Location = New System.Drawing.Point(13, 69)
		Me.TertiaryStartCaptionLabel2.Name = "TertiaryStartCaptionLabel2"
		Me.TertiaryStartCaptionLabel2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TertiaryStartCaptionLabel2.Size = New System.Drawing.Size(138, 13)
		Me.TertiaryStartCaptionLabel2.TabIndex = 3
		Me.TertiaryStartCaptionLabel2.Tag = "26907"
		Me.TertiaryStartCaptionLabel2.Text = "Vertical Scale  1 : x"
		'
		'TertiaryEndCaptionLabel2
		'
		Me.TertiaryEndCaptionLabel2.AutoSize = True
		Me.TertiaryEndCaptionLabel2.BackColor = System.Drawing.SystemColors.Control
		Me.TertiaryEndCaptionLabel2.Cursor = System.Windows.Forms.Cursors.Default
		Me.TertiaryEndCaptionLabel2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TertiaryEndCaptionLabel2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.TertiaryEndCaptionLabel2.Location = New System.Drawing.Point(13, 46)
		Me.TertiaryEndCaptionLabel2.Name = "TertiaryEndCaptionLabel2"
		Me.TertiaryEndCaptionLabel2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TertiaryEndCaptionLabel2.Size = New System.Drawing.Size(157, 13)
		Me.TertiaryEndCaptionLabel2.TabIndex = 2
		Me.TertiaryEndCaptionLabel2.Tag = "27076"
		Me.TertiaryEndCaptionLabel2.Text = "Horizontal Scale for Documents : 1 : x"
		'
		'TertiaryTitleLabel2
		'
		Me.TertiaryTitleLabel2.AutoSize = True
		Me.TertiaryTitleLabel2.BackColor = System.Drawing.SystemColors.Control
		Me.TertiaryTitleLabel2.Cursor = System.Windows.Forms.Cursors.Default
		Me.TertiaryTitleLabel2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TertiaryTitleLabel2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.TertiaryTitleLabel2.Location = New System.Drawing.Point(13, 24)
		Me.TertiaryTitleLabel2.Name = "TertiaryTitleLabel2"
		Me.TertiaryTitleLabel2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TertiaryTitleLabel2.Size = New System.Drawing.Size(152, 13)
		Me.TertiaryTitleLabel2.TabIndex = 1
		Me.TertiaryTitleLabel2.Tag = "23197"
		Me.TertiaryTitleLabel2.Text = "Horizontal Scale 1:x-Page"
		'
		'ParameterChartControl
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.Controls.Add(Me.UnitsGroup2)
		Me.Controls.Add(Me.HelpButton2)
		Me.Controls.Add(Me.OkButton2)
		Me.Controls.Add(Me.AutoFillButton2)
		Me.Controls.Add(Me.PrimaryRangeGroup2)
		Me.Controls.Add(Me.OptionGroup2)
		Me.Controls.Add(Me.SecondaryRangeGroup2)
		Me.Controls.Add(Me.TertiaryRangeGroup2)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Name = "ParameterChartControl"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Size = New System.Drawing.Size(350, 486)
		Me.Tag = "16378"
		Me.UnitsGroup2.ResumeLayout(False)
		Me.UnitsGroup2.PerformLayout()
		Me.PrimaryRangeGroup2.ResumeLayout(False)
		Me.PrimaryRangeGroup2.PerformLayout()
		Me.OptionGroup2.ResumeLayout(False)
		Me.OptionPanel2.ResumeLayout(False)
		Me.SecondaryRangeGroup2.ResumeLayout(False)
		Me.SecondaryRangeGroup2.PerformLayout()
		Me.TertiaryRangeGroup2.ResumeLayout(False)
		Me.TertiaryRangeGroup2.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
#End Region
	Public WithEvents FirstModeRadio2 As System.Windows.Forms.RadioButton
	Public WithEvents SecondModeRadio2 As System.Windows.Forms.RadioButton
	Public WithEvents ValueBox2 As System.Windows.Forms.TextBox
	Public WithEvents ValueLabel2 As System.Windows.Forms.Label
	Public WithEvents ModeLabel2 As System.Windows.Forms.Label
End Class
