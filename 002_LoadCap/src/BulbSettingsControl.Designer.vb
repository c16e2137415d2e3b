<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BulbSettingsControl
#Region "Windows Form Designer generated code "
	'UserControl overrides dispose to clean up the component list.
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
	Public WithEvents ChkColorMap As System.Windows.Forms.CheckBox
	Public WithEvents ChkBulbVoltage As System.Windows.Forms.CheckBox
	Public WithEvents ChkLinearLoad As System.Windows.Forms.CheckBox
	Public WithEvents GrpCheckOptions As System.Windows.Forms.GroupBox
	Public WithEvents CmbFoundationPercent As System.Windows.Forms.ComboBox
	Public WithEvents CmbCombination As System.Windows.Forms.ComboBox
	Public WithEvents TxtResult As System.Windows.Forms.TextBox
	Public WithEvents LblUnitValue As System.Windows.Forms.Label
	Public WithEvents LblLengthUnit As System.Windows.Forms.Label
	Public WithEvents LblHeader As System.Windows.Forms.Label
	Public WithEvents LblMaxUnit As System.Windows.Forms.Label
	Public WithEvents LblSectionCaption As System.Windows.Forms.Label
	Public WithEvents GrpCombination As System.Windows.Forms.GroupBox
	Public WithEvents TxtCover As System.Windows.Forms.TextBox
	Public WithEvents TxtDistance As System.Windows.Forms.TextBox
	Public WithEvents LblDimWidth As System.Windows.Forms.Label
	Public WithEvents LblDimHeight As System.Windows.Forms.Label
	Public WithEvents GrpDimensions As System.Windows.Forms.GroupBox
	Public WithEvents TxtForceX As System.Windows.Forms.TextBox
	Public WithEvents TxtForceY As System.Windows.Forms.TextBox
	Public WithEvents TxtMomentX As System.Windows.Forms.TextBox
	Public WithEvents TxtMomentY As System.Windows.Forms.TextBox
	Public WithEvents LblUnitFx As System.Windows.Forms.Label
	Public WithEvents LblUnitFy As System.Windows.Forms.Label
	Public WithEvents LblUnitMx As System.Windows.Forms.Label
	Public WithEvents LblUnitMy As System.Windows.Forms.Label
	Public WithEvents LblLoadsTitle As System.Windows.Forms.Label
	Public WithEvents LblForceCaption As System.Windows.Forms.Label
	Public WithEvents LblWidthCaption As System.Windows.Forms.Label
	Public WithEvents LblHeightCaption As System.Windows.Forms.Label
	Public WithEvents GrpLoads As System.Windows.Forms.GroupBox
	Public WithEvents RdoModeA As System.Windows.Forms.RadioButton
	Public WithEvents RdoModeB As System.Windows.Forms.RadioButton
	Public WithEvents GrpDrawMode As System.Windows.Forms.GroupBox
	Public WithEvents BtnOk As System.Windows.Forms.Button
	Public WithEvents BtnHelp As System.Windows.Forms.Button
	Public WithEvents Btn3D As System.Windows.Forms.Button
	Public WithEvents Btn2D As System.Windows.Forms.Button
	Public WithEvents ChkFlagEnabled As System.Windows.Forms.CheckBox

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.RdoModeA = New System.Windows.Forms.RadioButton()
		Me.RdoModeB = New System.Windows.Forms.RadioButton()
		Me.GrpCheckOptions = New System.Windows.Forms.GroupBox()
		Me.ChkFlagEnabled = New System.Windows.Forms.CheckBox()
		Me.ChkColorMap = New System.Windows.Forms.CheckBox()
		Me.ChkBulbVoltage = New System.Windows.Forms.CheckBox()
		Me.ChkLinearLoad = New System.Windows.Forms.CheckBox()
		Me.GrpCombination = New System.Windows.Forms.GroupBox()
		Me.CmbFoundationPercent = New System.Windows.Forms.ComboBox()
		Me.CmbCombination = New System.Windows.Forms.ComboBox()
		Me.TxtResult = New System.Windows.Forms.TextBox()
		Me.LblUnitValue = New System.Windows.Forms.Label()
		Me.LblLengthUnit = New System.Windows.Forms.Label()
		Me.LblHeader = New System.Windows.Forms.Label()
		Me.LblMaxUnit = New System.Windows.Forms.Label()
		Me.LblSectionCaption = New System.Windows.Forms.Label()
		Me.GrpDimensions = New System.Windows.Forms.GroupBox()
		Me.TxtCover = New System.Windows.Forms.TextBox()
		Me.TxtDistance = New System.Windows.Forms.TextBox()
		Me.LblDimWidth = New System.Windows.Forms.Label()
		Me.LblDimHeight = New System.Windows.Forms.Label()
		Me.GrpLoads = New System.Windows.Forms.GroupBox()
		Me.TxtForceX = New System.Windows.Forms.TextBox()
		Me.TxtForceY = New System.Windows.Forms.TextBox()
		Me.TxtMomentX = New System.Windows.Forms.TextBox()
		Me.TxtMomentY = New System.Windows.Forms.TextBox()
		Me.LblUnitFx = New System.Windows.Forms.Label()
		Me.LblUnitFy = New System.Windows.Forms.Label()
		Me.LblUnitMx = New System.Windows.Forms.Label()
		Me.LblUnitMy = New System.Windows.Forms.Label()
		Me.LblLoadsTitle = New System.Windows.Forms.Label()
		Me.LblForceCaption = New System.Windows.Forms.Label()
		Me.LblWidthCaption = New System.Windows.Forms.Label()
		Me.LblHeightCaption = New System.Windows.Forms.Label()
		Me.GrpDrawMode = New System.Windows.Forms.GroupBox()
		Me.BtnOk = New System.Windows.Forms.Button()
		Me.BtnHelp = New System.Windows.Forms.Button()
		Me.Btn3D = New System.Windows.Forms.Button()
		Me.Btn2D = New System.Windows.Forms.Button()
		Me.GrpCheckOptions.SuspendLayout()
		Me.GrpCombination.SuspendLayout()
		Me.GrpDimensions.SuspendLayout()
		Me.GrpLoads.SuspendLayout()
		Me.GrpDrawMode.SuspendLayout()
		Me.SuspendLayout()
		'
		'RdoModeA
		'
		Me.RdoModeA.AutoSize = True
		Me.RdoModeA.BackColor = System.Drawing.SystemColors.Control
		Me.RdoModeA.Cursor = System.Windows.Forms.Cursors.Default
		Me.RdoModeA.Font = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.RdoModeA.ForeColor = System.Drawing.SystemColors.ControlText
		Me.RdoModeA.Location = New System.Drawing.Point(8, 20)
		Me.RdoModeA.Name = "RdoModeA"
		Me.RdoModeA.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.RdoModeA.Size = New System.Drawing.Size(78, 17)
		Me.RdoModeA.TabIndex = 4
		Me.RdoModeA.TabStop = True
		Me.RdoModeA.Tag = ""
		Me.RdoModeA.Text = ""
		Me.RdoModeA.UseVisualStyleBackColor = False
		'
		'RdoModeB
		'
		Me.RdoModeB.AutoSize = True
		Me.RdoModeB.BackColor = System.Drawing.SystemColors.Control
		Me.RdoModeB.Cursor = System.Windows.Forms.Cursors.Default
		Me.RdoModeB.Font = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.RdoModeB.ForeColor = System.Drawing.SystemColors.ControlText
		Me.RdoModeB.Location = New System.Drawing.Point(96, 20)
		Me.RdoModeB.Name = "RdoModeB"
		Me.RdoModeB.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.RdoModeB.Size = New System.Drawing.Size(88, 17)
		Me.RdoModeB.TabIndex = 3
		Me.RdoModeB.TabStop = True
		Me.RdoModeB.Tag = ""
		Me.RdoModeB.Text = ""
		Me.RdoModeB.UseVisualStyleBackColor = False
		'
		'GrpCheckOptions
		'
		Me.GrpCheckOptions.BackColor = System.Drawing.SystemColors.Control
		Me.GrpCheckOptions.Controls.Add(Me.ChkFlagEnabled)
		Me.GrpCheckOptions.Controls.Add(Me.ChkColorMap)
		Me.GrpCheckOptions.Controls.Add(Me.ChkBulbVoltage)
		Me.GrpCheckOptions.Controls.Add(Me.ChkLinearLoad)
		Me.GrpCheckOptions.Font = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GrpCheckOptions.ForeColor = System.Drawing.SystemColors.ControlText
		Me.GrpCheckOptions.Location = New System.Drawing.Point(8, 391)
		Me.GrpCheckOptions.Name = "GrpCheckOptions"
		Me.GrpCheckOptions.Padding = New System.Windows.Forms.Padding(0)
		Me.GrpCheckOptions.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.GrpCheckOptions.Size = New System.Drawing.Size(324, 89)
		Me.GrpCheckOptions.TabIndex = 28
		Me.GrpCheckOptions.TabStop = False
		Me.GrpCheckOptions.Tag = ""
		Me.GrpCheckOptions.Text = ""
		'
		'ChkFlagEnabled
		'
		Me.ChkFlagEnabled.BackColor = System.Drawing.SystemColors.Control
		Me.ChkFlagEnabled.Cursor = System.Windows.Forms.Cursors.Default
		Me.ChkFlagEnabled.Font = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ChkFlagEnabled.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ChkFlagEnabled.Location = New System.Drawing.Point(29, 48)
		Me.ChkFlagEnabled.Name = "ChkFlagEnabled"
		Me.ChkFlagEnabled.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ChkFlagEnabled.Size = New System.Drawing.Size(57, 41)
		Me.ChkFlagEnabled.TabIndex = 32
		Me.ChkFlagEnabled.Tag = ""
		Me.ChkFlagEnabled.Text = ""
		Me.ChkFlagEnabled.UseVisualStyleBackColor = False
		'
		'ChkColorMap
		'
		Me.ChkColorMap.BackColor = System.Drawing.SystemColors.Control
		Me.ChkColorMap.Cursor = System.Windows.Forms.Cursors.Default
		Me.ChkColorMap.Font = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ChkColorMap.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ChkColorMap.Location = New System.Drawing.Point(203, 17)
		Me.ChkColorMap.Name = "ChkColorMap"
		Me.ChkColorMap.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ChkColorMap.Size = New System.Drawing.Size(89, 41)
		Me.ChkColorMap.TabIndex = 31
		Me.ChkColorMap.Tag = ""
		Me.ChkColorMap.Text = ""
		Me.ChkColorMap.UseVisualStyleBackColor = False
		'
		'ChkBulbVoltage
		'
		Me.ChkBulbVoltage.BackColor = System.Drawing.SystemColors.Control
		Me.ChkBulbVoltage.Cursor = System.Windows.Forms.Cursors.Default
		Me.ChkBulbVoltage.Font = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ChkBulbVoltage.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ChkBulbVoltage.Location = New System.Drawing.Point(103, 17)
		Me.ChkBulbVoltage.Name = "ChkBulbVoltage"
		Me.ChkBulbVoltage.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ChkBulbVoltage.Size = New System.Drawing.Size(93, 41)
		Me.ChkBulbVoltage.TabIndex = 30
		Me.ChkBulbVoltage.Tag = ""
		Me.ChkBulbVoltage.Text = ""
		Me.ChkBulbVoltage.UseVisualStyleBackColor = False
		'
		'ChkLinearLoad
		'
		Me.ChkLinearLoad.BackColor = System.Drawing.SystemColors.Control
		Me.ChkLinearLoad.Cursor = System.Windows.Forms.Cursors.Default
		Me.ChkLinearLoad.Font = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ChkLinearLoad.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ChkLinearLoad.Location = New System.Drawing.Point(31, 17)
		Me.ChkLinearLoad.Name = "ChkLinearLoad"
		Me.ChkLinearLoad.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ChkLinearLoad.Size = New System.Drawing.Size(57, 41)
		Me.ChkLinearLoad.TabIndex = 29
		Me.ChkLinearLoad.Text = ""
		Me.ChkLinearLoad.UseVisualStyleBackColor = False
		'
		'GrpCombination
		'
		Me.GrpCombination.BackColor = System.Drawing.SystemColors.Control
		Me.GrpCombination.Controls.Add(Me.CmbFoundationPercent)
		Me.GrpCombination.Controls.Add(Me.CmbCombination)
		Me.GrpCombination.Controls.Add(Me.TxtResult)
		Me.GrpCombination.Controls.Add(Me.LblUnitValue)
		Me.GrpCombination.Controls.Add(Me.LblLengthUnit)
		Me.GrpCombination.Controls.Add(Me.LblHeader)
		Me.GrpCombination.Controls.Add(Me.LblMaxUnit)
		Me.GrpCombination.Controls.Add(Me.LblSectionCaption)
		Me.GrpCombination.Font = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GrpCombination.ForeColor = System.Drawing.SystemColors.ControlText
		Me.GrpCombination.Location = New System.Drawing.Point(8, 13)
		Me.GrpCombination.Name = "GrpCombination"
		Me.GrpCombination.Padding = New System.Windows.Forms.Padding(0)
		Me.GrpCombination.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.GrpCombination.Size = New System.Drawing.Size(324, 116)
		Me.GrpCombination.TabIndex = 23
		Me.GrpCombination.TabStop = False
		'
		'CmbFoundationPercent
		'
		Me.CmbFoundationPercent.BackColor = System.Drawing.Color.White
		Me.CmbFoundationPercent.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmbFoundationPercent.Font = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmbFoundationPercent.ForeColor = System.Drawing.Color.Black
		Me.CmbFoundationPercent.Location = New System.Drawing.Point(216, 84)
		Me.CmbFoundationPercent.Name = "CmbFoundationPercent"
		Me.CmbFoundationPercent.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmbFoundationPercent.Size = New System.Drawing.Size(53, 21)
		Me.CmbFoundationPercent.TabIndex = 36
		Me.CmbFoundationPercent.Text = ""
		'
		'CmbCombination
		'
		Me.CmbCombination.BackColor = System.Drawing.Color.White
		Me.CmbCombination.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmbCombination.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CmbCombination.Font = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmbCombination.ForeColor = System.Drawing.Color.Black
		Me.CmbCombination.Location = New System.Drawing.Point(11, 32)
		Me.CmbCombination.Name = "CmbCombination"
		Me.CmbCombination.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmbCombination.Size = New System.Drawing.Size(258, 21)
		Me.CmbCombination.TabIndex = 34
		'
		'TxtResult
		'
		Me.TxtResult.AcceptsReturn = True
		Me.TxtResult.BackColor = System.Drawing.Color.White
		Me.TxtResult.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtResult.Font = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtResult.ForeColor = System.Drawing.Color.Black
		Me.TxtResult.Location = New System.Drawing.Point(216, 60)
		Me.TxtResult.MaxLength = 0
		Me.TxtResult.Name = "TxtResult"
		Me.TxtResult.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtResult.Size = New System.Drawing.Size(53, 21)
		Me.TxtResult.TabIndex = 24
		Me.TxtResult.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'LblUnitValue
		'
		Me.LblUnitValue.AutoSize = True
		Me.LblUnitValue.BackColor = System.Drawing.SystemColors.Control
		Me.LblUnitValue.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblUnitValue.Font = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LblUnitValue.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LblUnitValue.Location = New System.Drawing.Point(276, 88)
		Me.LblUnitValue.Name = "LblUnitValue"
		Me.LblUnitValue.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblUnitValue.Size = New System.Drawing.Size(18, 13)
		Me.LblUnitValue.TabIndex = 33
		Me.LblUnitValue.Text = ""
		'
		'LblLengthUnit
		'
		Me.LblLengthUnit.AutoSize = True
		Me.LblLengthUnit.BackColor = System.Drawing.SystemColors.Control
		Me.LblLengthUnit.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblLengthUnit.Font = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LblLengthUnit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LblLengthUnit.Location = New System.Drawing.Point(8, 90)
		Me.LblLengthUnit.Name = "LblLengthUnit"
		Me.LblLengthUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblLengthUnit.Size = New System.Drawing.Size(117, 13)
		Me.LblLengthUnit.TabIndex = 32
		Me.LblLengthUnit.Tag = ""
		Me.LblLengthUnit.Text = ""
		'
		'LblHeader
		'
		Me.LblHeader.BackColor = System.Drawing.SystemColors.Control
		Me.LblHeader.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblHeader.Font = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LblHeader.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LblHeader.Location = New System.Drawing.Point(8, 12)
		Me.LblHeader.Name = "LblHeader"
		Me.LblHeader.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblHeader.Size = New System.Drawing.Size(249, 17)
		Me.LblHeader.TabIndex = 27
		Me.LblHeader.Tag = ""
		Me.LblHeader.Text = ""
		'
		'LblMaxUnit
		'
		Me.LblMaxUnit.AutoSize = True
		Me.LblMaxUnit.BackColor = System.Drawing.SystemColors.Control
		Me.LblMaxUnit.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblMaxUnit.Font = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LblMaxUnit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LblMaxUnit.Location = New System.Drawing.Point(276, 63)
		Me.LblMaxUnit.Name = "LblMaxUnit"
		Me.LblMaxUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblMaxUnit.Size = New System.Drawing.Size(37, 13)
		Me.LblMaxUnit.TabIndex = 26
		Me.LblMaxUnit.Text = ""
		'
		'LblSectionCaption
		'
		Me.LblSectionCaption.AutoSize = True
		Me.LblSectionCaption.BackColor = System.Drawing.SystemColors.Control
		Me.LblSectionCaption.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblSectionCaption.Font = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LblSectionCaption.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LblSectionCaption.Location = New System.Drawing.Point(8, 64)
		Me.LblSectionCaption.Name = "LblSectionCaption"
		Me.LblSectionCaption.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblSectionCaption.Size = New System.Drawing.Size(53, 13)
		Me.LblSectionCaption.TabIndex = 25
		Me.LblSectionCaption.Tag = ""
		Me.LblSectionCaption.Text = ""
		'
		'GrpDimensions
		'
		Me.GrpDimensions.BackColor = System.Drawing.SystemColors.Control
		Me.GrpDimensions.Controls.Add(Me.TxtCover)
		Me.GrpDimensions.Controls.Add(Me.TxtDistance)
		Me.GrpDimensions.Controls.Add(Me.LblDimWidth)
		Me.GrpDimensions.Controls.Add(Me.LblDimHeight)
		Me.GrpDimensions.Font = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GrpDimensions.ForeColor = System.Drawing.SystemColors.ControlText
		Me.GrpDimensions.Location = New System.Drawing.Point(8, 320)
		Me.GrpDimensions.Name = "GrpDimensions"
		Me.GrpDimensions.Padding = New System.Windows.Forms.Padding(0)
		Me.GrpDimensions.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.GrpDimensions.Size = New System.Drawing.Size(324, 69)
		Me.GrpDimensions.TabIndex = 18
		Me.GrpDimensions.TabStop = False
		Me.GrpDimensions.Tag = ""
		Me.GrpDimensions.Text = ""
		'
		'TxtCover
		'
		Me.TxtCover.AcceptsReturn = True
		Me.TxtCover.BackColor = System.Drawing.Color.White
		Me.TxtCover.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtCover.Font = New System.Drawing.Font("", 8.25!)
		Me.TxtCover.ForeColor = System.Drawing.Color.Black
		Me.TxtCover.Location = New System.Drawing.Point(217, 38)
		Me.TxtCover.MaxLength = 0
		Me.TxtCover.Name = "TxtCover"
		Me.TxtCover.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtCover.Size = New System.Drawing.Size(52, 21)
		Me.TxtCover.TabIndex = 20
		Me.TxtCover.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'TxtDistance
		'
		Me.TxtDistance.AcceptsReturn = True
		Me.TxtDistance.BackColor = System.Drawing.Color.White
		Me.TxtDistance.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtDistance.Font = New System.Drawing.Font("", 8.25!)
		Me.TxtDistance.ForeColor = System.Drawing.Color.Black
		Me.TxtDistance.Location = New System.Drawing.Point(217, 15)
		Me.TxtDistance.MaxLength = 0
		Me.TxtDistance.Name = "TxtDistance"
		Me.TxtDistance.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtDistance.Size = New System.Drawing.Size(52, 21)
		Me.TxtDistance.TabIndex = 19
		Me.TxtDistance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'LblDimWidth
		'
		Me.LblDimWidth.AutoSize = True
		Me.LblDimWidth.BackColor = System.Drawing.SystemColors.Control
		Me.LblDimWidth.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblDimWidth.Font = New System.Drawing.Font("", 8.25!)
		Me.LblDimWidth.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LblDimWidth.Location = New System.Drawing.Point(8, 45)
		Me.LblDimWidth.Name = "LblDimWidth"
		Me.LblDimWidth.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblDimWidth.Size = New System.Drawing.Size(136, 13)
		Me.LblDimWidth.TabIndex = 22
		Me.LblDimWidth.Tag = ""
		Me.LblDimWidth.Text = ""
		'
		'LblDimHeight
		'
		Me.LblDimHeight.AutoSize = True
		Me.LblDimHeight.BackColor = System.Drawing.SystemColors.Control
		Me.LblDimHeight.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblDimHeight.Font = New System.Drawing.Font("", 8.25!)
		Me.LblDimHeight.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LblDimHeight.Location = New System.Drawing.Point(8, 23)
		Me.LblDimHeight.Name = "LblDimHeight"
		Me.LblDimHeight.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblDimHeight.Size = New System.Drawing.Size(162, 13)
		Me.LblDimHeight.TabIndex = 21
		Me.LblDimHeight.Tag = ""
		Me.LblDimHeight.Text = ""
		'
		'GrpLoads
		'
		Me.GrpLoads.BackColor = System.Drawing.SystemColors.Control
		Me.GrpLoads.Controls.Add(Me.TxtForceX)
		Me.GrpLoads.Controls.Add(Me.TxtForceY)
		Me.GrpLoads.Controls.Add(Me.TxtMomentX)
		Me.GrpLoads.Controls.Add(Me.TxtMomentY)
		Me.GrpLoads.Controls.Add(Me.LblUnitFx)
		Me.GrpLoads.Controls.Add(Me.LblUnitFy)
		Me.GrpLoads.Controls.Add(Me.LblUnitMx)
		Me.GrpLoads.Controls.Add(Me.LblUnitMy)
		Me.GrpLoads.Controls.Add(Me.LblLoadsTitle)
		Me.GrpLoads.Controls.Add(Me.LblForceCaption)
		Me.GrpLoads.Controls.Add(Me.LblWidthCaption)
		Me.GrpLoads.Controls.Add(Me.LblHeightCaption)
		Me.GrpLoads.Font = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GrpLoads.ForeColor = System.Drawing.SystemColors.ControlText
		Me.GrpLoads.Location = New System.Drawing.Point(8, 195)
		Me.GrpLoads.Name = "GrpLoads"
		Me.GrpLoads.Padding = New System.Windows.Forms.Padding(0)
		Me.GrpLoads.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.GrpLoads.Size = New System.Drawing.Size(324, 119)
		Me.GrpLoads.TabIndex = 5
		Me.GrpLoads.TabStop = False
		Me.GrpLoads.Tag = ""
		Me.GrpLoads.Text = ""
		'
		'TxtForceX
		'
		Me.TxtForceX.AcceptsReturn = True
		Me.TxtForceX.BackColor = System.Drawing.Color.White
		Me.TxtForceX.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtForceX.Font = New System.Drawing.Font("", 8.25!)
		Me.TxtForceX.ForeColor = System.Drawing.Color.Black
		Me.TxtForceX.Location = New System.Drawing.Point(217, 17)
		Me.TxtForceX.MaxLength = 0
		Me.TxtForceX.Name = "TxtForceX"
		Me.TxtForceX.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtForceX.Size = New System.Drawing.Size(52, 21)
		Me.TxtForceX.TabIndex = 9
		Me.TxtForceX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'TxtForceY
		'
		Me.TxtForceY.AcceptsReturn = True
		Me.TxtForceY.BackColor = System.Drawing.Color.White
		Me.TxtForceY.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtForceY.Font = New System.Drawing.Font("", 8.25!)
		Me.TxtForceY.ForeColor = System.Drawing.Color.Black
		Me.TxtForceY.Location = New System.Drawing.Point(217, 40)
		Me.TxtForceY.MaxLength = 0
		Me.TxtForceY.Name = "TxtForceY"
		Me.TxtForceY.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtForceY.Size = New System.Drawing.Size(52, 21)
		Me.TxtForceY.TabIndex = 8
		Me.TxtForceY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'TxtMomentX
		'
		Me.TxtMomentX.AcceptsReturn = True
		Me.TxtMomentX.BackColor = System.Drawing.Color.White
		Me.TxtMomentX.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtMomentX.Font = New System.Drawing.Font("", 8.25!)
		Me.TxtMomentX.ForeColor = System.Drawing.Color.Black
		Me.TxtMomentX.Location = New System.Drawing.Point(217, 63)
		Me.TxtMomentX.MaxLength = 0
		Me.TxtMomentX.Name = "TxtMomentX"
		Me.TxtMomentX.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtMomentX.Size = New System.Drawing.Size(52, 21)
		Me.TxtMomentX.TabIndex = 7
		Me.TxtMomentX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'TxtMomentY
		'
		Me.TxtMomentY.AcceptsReturn = True
		Me.TxtMomentY.BackColor = System.Drawing.Color.White
		Me.TxtMomentY.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtMomentY.Font = New System.Drawing.Font("", 8.25!)
		Me.TxtMomentY.ForeColor = System.Drawing.Color.Black
		Me.TxtMomentY.Location = New System.Drawing.Point(217, 86)
		Me.TxtMomentY.MaxLength = 0
		Me.TxtMomentY.Name = "TxtMomentY"
		Me.TxtMomentY.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtMomentY.Size = New System.Drawing.Size(52, 21)
		Me.TxtMomentY.TabIndex = 6
		Me.TxtMomentY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'LblUnitFx
		'
		Me.LblUnitFx.AutoSize = True
		Me.LblUnitFx.BackColor = System.Drawing.SystemColors.Control
		Me.LblUnitFx.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblUnitFx.Font = New System.Drawing.Font("", 8.25!)
		Me.LblUnitFx.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LblUnitFx.Location = New System.Drawing.Point(278, 93)
		Me.LblUnitFx.Name = "LblUnitFx"
		Me.LblUnitFx.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblUnitFx.Size = New System.Drawing.Size(23, 13)
		Me.LblUnitFx.TabIndex = 17
		Me.LblUnitFx.Text = ""
		'
		'LblUnitFy
		'
		Me.LblUnitFy.AutoSize = True
		Me.LblUnitFy.BackColor = System.Drawing.SystemColors.Control
		Me.LblUnitFy.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblUnitFy.Font = New System.Drawing.Font("", 8.25!)
		Me.LblUnitFy.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LblUnitFy.Location = New System.Drawing.Point(278, 46)
		Me.LblUnitFy.Name = "LblUnitFy"
		Me.LblUnitFy.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblUnitFy.Size = New System.Drawing.Size(23, 13)
		Me.LblUnitFy.TabIndex = 16
		Me.LblUnitFy.Text = ""
		'
		'LblUnitMx
		'
		Me.LblUnitMx.AutoSize = True
		Me.LblUnitMx.BackColor = System.Drawing.SystemColors.Control
		Me.LblUnitMx.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblUnitMx.Font = New System.Drawing.Font("", 8.25!)
		Me.LblUnitMx.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LblUnitMx.Location = New System.Drawing.Point(278, 69)
		Me.LblUnitMx.Name = "LblUnitMx"
		Me.LblUnitMx.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblUnitMx.Size = New System.Drawing.Size(23, 13)
		Me.LblUnitMx.TabIndex = 15
		Me.LblUnitMx.Text = ""
		'
		'LblUnitMy
		'
		Me.LblUnitMy.AutoSize = True
		Me.LblUnitMy.BackColor = System.Drawing.SystemColors.Control
		Me.LblUnitMy.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblUnitMy.Font = New System.Drawing.Font("", 8.25!)
		Me.LblUnitMy.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LblUnitMy.Location = New System.Drawing.Point(278, 24)
		Me.LblUnitMy.Name = "LblUnitMy"
		Me.LblUnitMy.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblUnitMy.Size = New System.Drawing.Size(23, 13)
		Me.LblUnitMy.TabIndex = 14
		Me.LblUnitMy.Text = ""
		'
		'LblLoadsTitle
		'
		Me.LblLoadsTitle.AutoSize = True
		Me.LblLoadsTitle.BackColor = System.Drawing.SystemColors.Control
		Me.LblLoadsTitle.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblLoadsTitle.Font = New System.Drawing.Font("", 8.25!)
		Me.LblLoadsTitle.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LblLoadsTitle.Location = New System.Drawing.Point(8, 23)
		Me.LblLoadsTitle.Name = "LblLoadsTitle"
		Me.LblLoadsTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblLoadsTitle.Size = New System.Drawing.Size(162, 13)
		Me.LblLoadsTitle.TabIndex = 13
		Me.LblLoadsTitle.Tag = ""
		Me.LblLoadsTitle.Text = ""
		'
		'LblForceCaption
		'
		Me.LblForceCaption.AutoSize = True
		Me.LblForceCaption.BackColor = System.Drawing.SystemColors.Control
		Me.LblForceCaption.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblForceCaption.Font = New System.Drawing.Font("", 8.25!)
		Me.LblForceCaption.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LblForceCaption.Location = New System.Drawing.Point(8, 45)
		Me.LblForceCaption.Name = "LblForceCaption"
		Me.LblForceCaption.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblForceCaption.Size = New System.Drawing.Size(162, 13)
		Me.LblForceCaption.TabIndex = 12
		Me.LblForceCaption.Tag = ""
		Me.LblForceCaption.Text = ""
		'
		'LblWidthCaption
		'
		Me.LblWidthCaption.AutoSize = True
		Me.LblWidthCaption.BackColor = System.Drawing.SystemColors.Control
		Me.LblWidthCaption.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblWidthCaption.Font = New System.Drawing.Font("", 8.25!)
		Me.LblWidthCaption.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LblWidthCaption.Location = New System.Drawing.Point(8, 68)
		Me.LblWidthCaption.Name = "LblWidthCaption"
		Me.LblWidthCaption.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblWidthCaption.Size = New System.Drawing.Size(144, 13)
		Me.LblWidthCaption.TabIndex = 11
		Me.LblWidthCaption.Tag = ""
		Me.LblWidthCaption.Text = ""
		'
		'LblHeightCaption
		'
		Me.LblHeightCaption.AutoSize = True
		Me.LblHeightCaption.BackColor = System.Drawing.SystemColors.Control
		Me.LblHeightCaption.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblHeightCaption.Font = New System.Drawing.Font("", 8.25!)
		Me.LblHeightCaption.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LblHeightCaption.Location = New System.Drawing.Point(8, 92)
		Me.LblHeightCaption.Name = "LblHeightCaption"
		Me.LblHeightCaption.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblHeightCaption.Size = New System.Drawing.Size(144, 13)
		Me.LblHeightCaption.TabIndex = 10
		Me.LblHeightCaption.Tag = ""
		Me.LblHeightCaption.Text = ""
		'
		'GrpDrawMode
		'
		Me.GrpDrawMode.BackColor = System.Drawing.SystemColors.Control
		Me.GrpDrawMode.Controls.Add(Me.RdoModeA)
		Me.GrpDrawMode.Controls.Add(Me.RdoModeB)
		Me.GrpDrawMode.Font = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GrpDrawMode.ForeColor = System.Drawing.SystemColors.ControlText
		Me.GrpDrawMode.Location = New System.Drawing.Point(8, 137)
		Me.GrpDrawMode.Name = "GrpDrawMode"
		Me.GrpDrawMode.Padding = New System.Windows.Forms.Padding(0)
		Me.GrpDrawMode.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.GrpDrawMode.Size = New System.Drawing.Size(324, 48)
		Me.GrpDrawMode.TabIndex = 2
		Me.GrpDrawMode.TabStop = False
		Me.GrpDrawMode.Tag = ""
		Me.GrpDrawMode.Text = ""
		'
		'BtnOk
		'
		Me.BtnOk.BackColor = System.Drawing.SystemColors.Control
		Me.BtnOk.Cursor = System.Windows.Forms.Cursors.Default
		Me.BtnOk.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.BtnOk.Font = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.BtnOk.ForeColor = System.Drawing.SystemColors.ControlText
		Me.BtnOk.Location = New System.Drawing.Point(183, 486)
		Me.BtnOk.Name = "BtnOk"
		Me.BtnOk.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.BtnOk.Size = New System.Drawing.Size(80, 24)
		Me.BtnOk.TabIndex = 0
		Me.BtnOk.Tag = ""
		Me.BtnOk.Text = ""
		Me.BtnOk.UseVisualStyleBackColor = False
		'
		'BtnHelp
		'
		Me.BtnHelp.BackColor = System.Drawing.SystemColors.Control
		Me.BtnHelp.Cursor = System.Windows.Forms.Cursors.Default
		Me.BtnHelp.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.BtnHelp.Font = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.BtnHelp.ForeColor = System.Drawing.SystemColors.ControlText
		Me.BtnHelp.Location = New System.Drawing.Point(269, 486)
		Me.BtnHelp.Name = "BtnHelp"
		Me.BtnHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.BtnHelp.Size = New System.Drawing.Size(40, 24)
		Me.BtnHelp.TabIndex = 1
		Me.BtnHelp.Text = ""
		Me.BtnHelp.UseVisualStyleBackColor = False
		'
		'Btn3D
		'
		Me.Btn3D.BackColor = System.Drawing.SystemColors.Control
		Me.Btn3D.Cursor = System.Windows.Forms.Cursors.Default
		Me.Btn3D.Enabled = False
		Me.Btn3D.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Btn3D.Font = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Btn3D.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Btn3D.Location = New System.Drawing.Point(4, 486)
		Me.Btn3D.Name = "Btn3D"
		Me.Btn3D.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Btn3D.Size = New System.Drawing.Size(49, 24)
		Me.Btn3D.TabIndex = 37
		Me.Btn3D.Tag = ""
		Me.Btn3D.Text = ""
		Me.Btn3D.UseVisualStyleBackColor = False
		'
		'Btn2D
		'
		Me.Btn2D.BackColor = System.Drawing.SystemColors.Control
		Me.Btn2D.Cursor = System.Windows.Forms.Cursors.Default
		Me.Btn2D.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Btn2D.Font = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Btn2D.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Btn2D.Location = New System.Drawing.Point(59, 486)
		Me.Btn2D.Name = "Btn2D"
		Me.Btn2D.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Btn2D.Size = New System.Drawing.Size(49, 24)
		Me.Btn2D.TabIndex = 38
		Me.Btn2D.Tag = ""
		Me.Btn2D.Text = ""
		Me.Btn2D.UseVisualStyleBackColor = False
		'
		'BulbSettingsControl
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.Controls.Add(Me.Btn2D)
		Me.Controls.Add(Me.GrpCheckOptions)
		Me.Controls.Add(Me.GrpCombination)
		Me.Controls.Add(Me.GrpDimensions)
		Me.Controls.Add(Me.GrpLoads)
		Me.Controls.Add(Me.GrpDrawMode)
		Me.Controls.Add(Me.BtnOk)
		Me.Controls.Add(Me.BtnHelp)
		Me.Controls.Add(Me.Btn3D)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Name = "BulbSettingsControl"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Size = New System.Drawing.Size(350, 555)
		Me.Tag = ""
		Me.GrpCheckOptions.ResumeLayout(False)
		Me.GrpCombination.ResumeLayout(False)
		Me.GrpCombination.PerformLayout()
		Me.GrpDimensions.ResumeLayout(False)
		Me.GrpDimensions.PerformLayout()
		Me.GrpLoads.ResumeLayout(False)
		Me.GrpLoads.PerformLayout()
		Me.GrpDrawMode.ResumeLayout(False)
		Me.GrpDrawMode.PerformLayout()
		Me.ResumeLayout(False)
	End Sub
#End Region
End Class
