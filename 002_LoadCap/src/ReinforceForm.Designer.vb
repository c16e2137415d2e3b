<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReinforceForm
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public WithEvents HeaderPicture As System.Windows.Forms.PictureBox
    Public WithEvents BackgroundPicture As System.Windows.Forms.PictureBox
    Public WithEvents OptionCombo As System.Windows.Forms.ComboBox
    Public WithEvents FlagCheckBox As System.Windows.Forms.CheckBox
    Public WithEvents DescriptionTextBox As System.Windows.Forms.TextBox
    Public Shadows WithEvents CancelButton As System.Windows.Forms.Button
    Public WithEvents OkButton As System.Windows.Forms.Button
    Public WithEvents Value1TextBox As System.Windows.Forms.TextBox
    Public WithEvents Value2TextBox As System.Windows.Forms.TextBox
    Public WithEvents Value3TextBox As System.Windows.Forms.TextBox
    Public WithEvents Value4TextBox As System.Windows.Forms.TextBox
    Public WithEvents Value5TextBox As System.Windows.Forms.TextBox
    Public WithEvents Value6TextBox As System.Windows.Forms.TextBox
    Public WithEvents Value7TextBox As System.Windows.Forms.TextBox
    Public WithEvents Value8TextBox As System.Windows.Forms.TextBox
    Public WithEvents CalculateButton As System.Windows.Forms.Button
    Public WithEvents ResultTextBox As System.Windows.Forms.TextBox
    Public WithEvents RedrawButton As System.Windows.Forms.Button
    Public WithEvents AreaTextBox As System.Windows.Forms.TextBox
    Public WithEvents CreateReportButton As System.Windows.Forms.Button
    Public WithEvents AreaHintLabel As System.Windows.Forms.Label
    Public WithEvents AreaCaptionLabel As System.Windows.Forms.Label
    Public WithEvents AreaUnitLabel As System.Windows.Forms.Label
    Public WithEvents FlagHintLabel As System.Windows.Forms.Label
    Public WithEvents FlagUnitLabel As System.Windows.Forms.Label
    Public WithEvents ThirdUnitLabel As System.Windows.Forms.Label
    Public WithEvents ResultUnitLabel As System.Windows.Forms.Label
    Public WithEvents DescriptionCaptionLabel As System.Windows.Forms.Label
    Public WithEvents ResultCaptionLabel As System.Windows.Forms.Label
    Public WithEvents ValueUnitLabel1 As System.Windows.Forms.Label
    Public WithEvents ValueUnitLabel2 As System.Windows.Forms.Label
    Public WithEvents ValueUnitLabel3 As System.Windows.Forms.Label
    Public WithEvents ValueUnitLabel4 As System.Windows.Forms.Label
    Public WithEvents ValueUnitLabel5 As System.Windows.Forms.Label
    Public WithEvents DescriptionLabel As System.Windows.Forms.Label
    Public WithEvents SecondDimensionLabel As System.Windows.Forms.Label
    Public WithEvents FirstDimensionLabel As System.Windows.Forms.Label
    Public WithEvents CountLabel As System.Windows.Forms.Label
    Public WithEvents TitleLabel As System.Windows.Forms.Label
    Public WithEvents ThirdCaptionLabel As System.Windows.Forms.Label
    Public WithEvents ColorCaptionLabel As System.Windows.Forms.Label
    Public WithEvents SeventhUnitLabel As System.Windows.Forms.Label
    Public WithEvents ObjectLabel As System.Windows.Forms.Label
    Public WithEvents FifthCaptionLabel As System.Windows.Forms.Label
    Public WithEvents FourthCaptionLabel As System.Windows.Forms.Label
    Public WithEvents SixthCaptionLabel As System.Windows.Forms.Label
    Public WithEvents SeventhCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents PreviewTextBox As System.Windows.Forms.RichTextBox
    Friend WithEvents ColorSwatch As System.Windows.Forms.PictureBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReinforceForm))
        Me.HeaderPicture = New System.Windows.Forms.PictureBox()
        Me.BackgroundPicture = New System.Windows.Forms.PictureBox()
        Me.OptionCombo = New System.Windows.Forms.ComboBox()
        Me.FlagCheckBox = New System.Windows.Forms.CheckBox()
        Me.DescriptionTextBox = New System.Windows.Forms.TextBox()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.OkButton = New System.Windows.Forms.Button()
        Me.Value1TextBox = New System.Windows.Forms.TextBox()
        Me.Value2TextBox = New System.Windows.Forms.TextBox()
        Me.Value3TextBox = New System.Windows.Forms.TextBox()
        Me.Value4TextBox = New System.Windows.Forms.TextBox()
        Me.Value5TextBox = New System.Windows.Forms.TextBox()
        Me.Value6TextBox = New System.Windows.Forms.TextBox()
        Me.Value7TextBox = New System.Windows.Forms.TextBox()
        Me.Value8TextBox = New System.Windows.Forms.TextBox()
        Me.CalculateButton = New System.Windows.Forms.Button()
        Me.ResultTextBox = New System.Windows.Forms.TextBox()
        Me.RedrawButton = New System.Windows.Forms.Button()
        Me.AreaTextBox = New System.Windows.Forms.TextBox()
        Me.CreateReportButton = New System.Windows.Forms.Button()
        Me.AreaHintLabel = New System.Windows.Forms.Label()
        Me.AreaCaptionLabel = New System.Windows.Forms.Label()
        Me.AreaUnitLabel = New System.Windows.Forms.Label()
        Me.FlagHintLabel = New System.Windows.Forms.Label()
        Me.FlagUnitLabel = New System.Windows.Forms.Label()
        Me.ThirdUnitLabel = New System.Windows.Forms.Label()
        Me.ResultUnitLabel = New System.Windows.Forms.Label()
        Me.DescriptionCaptionLabel = New System.Windows.Forms.Label()
        Me.ResultCaptionLabel = New System.Windows.Forms.Label()
        Me.ValueUnitLabel1 = New System.Windows.Forms.Label()
        Me.ValueUnitLabel2 = New System.Windows.Forms.Label()
        Me.ValueUnitLabel3 = New System.Windows.Forms.Label()
        Me.ValueUnitLabel4 = New System.Windows.Forms.Label()
        Me.ValueUnitLabel5 = New System.Windows.Forms.Label()
        Me.DescriptionLabel = New System.Windows.Forms.Label()
        Me.SecondDimensionLabel = New System.Windows.Forms.Label()
        Me.FirstDimensionLabel = New System.Windows.Forms.Label()
        Me.CountLabel = New System.Windows.Forms.Label()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.ThirdCaptionLabel = New System.Windows.Forms.Label()
        Me.ColorCaptionLabel = New System.Windows.Forms.Label()
        Me.SeventhUnitLabel = New System.Windows.Forms.Label()
        Me.ObjectLabel = New System.Windows.Forms.Label()
        Me.FifthCaptionLabel = New System.Windows.Forms.Label()
        Me.FourthCaptionLabel = New System.Windows.Forms.Label()
        Me.SixthCaptionLabel = New System.Windows.Forms.Label()
        Me.SeventhCaptionLabel = New System.Windows.Forms.Label()
        Me.PreviewTextBox = New System.Windows.Forms.RichTextBox()
        Me.ColorSwatch = New System.Windows.Forms.PictureBox()
        CType(Me.HeaderPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BackgroundPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ColorSwatch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'HeaderPicture
        '
        Me.HeaderPicture.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.HeaderPicture.BackColor = System.Drawing.SystemColors.Control
        Me.HeaderPicture.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderPicture.ForeColor = System.Drawing.SystemColors.ControlText
        Me.HeaderPicture.Image = CType(resources.GetObject("PicIpeCompresso.Image"), System.Drawing.Image)
        Me.HeaderPicture.Location = New System.Drawing.Point(65, 12)
        Me.HeaderPicture.Name = "PicIpeCompresso"
        Me.HeaderPicture.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HeaderPicture.Size = New System.Drawing.Size(758, 185)
        Me.HeaderPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.HeaderPicture.TabIndex = 0
        Me.HeaderPicture.TabStop = False
        '
        'BackgroundPicture
        '
        Me.BackgroundPicture.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BackgroundPicture.BackColor = System.Drawing.SystemColors.Window
        Me.BackgroundPicture.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BackgroundPicture.ForeColor = System.Drawing.SystemColors.WindowText
        Me.BackgroundPicture.Location = New System.Drawing.Point(0, 0)
        Me.BackgroundPicture.Name = "PicIpePreSigmic"
        Me.BackgroundPicture.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BackgroundPicture.Size = New System.Drawing.Size(885, 219)
        Me.BackgroundPicture.TabIndex = 48
        Me.BackgroundPicture.TabStop = False
        '
        'OptionCombo
        '
        Me.OptionCombo.BackColor = System.Drawing.Color.White
        Me.OptionCombo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionCombo.ForeColor = System.Drawing.Color.Black
        Me.OptionCombo.Location = New System.Drawing.Point(331, 398)
        Me.OptionCombo.Name = "cmb_ForcaSollecitante"
        Me.OptionCombo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionCombo.Size = New System.Drawing.Size(101, 21)
        Me.OptionCombo.TabIndex = 42
        '
        'FlagCheckBox
        '
        Me.FlagCheckBox.AutoSize = True
        Me.FlagCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me.FlagCheckBox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FlagCheckBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FlagCheckBox.Location = New System.Drawing.Point(485, 520)
        Me.FlagCheckBox.Name = "chk_passante"
        Me.FlagCheckBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FlagCheckBox.Size = New System.Drawing.Size(61, 17)
        Me.FlagCheckBox.TabIndex = 22
        Me.FlagCheckBox.Tag = "anonimo"
        Me.FlagCheckBox.Text = "KAPPA"
        Me.FlagCheckBox.UseVisualStyleBackColor = False
        '
        'DescriptionTextBox
        '
        Me.DescriptionTextBox.AcceptsReturn = True
        Me.DescriptionTextBox.BackColor = System.Drawing.Color.White
        Me.DescriptionTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.DescriptionTextBox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DescriptionTextBox.ForeColor = System.Drawing.Color.Black
        Me.DescriptionTextBox.Location = New System.Drawing.Point(266, 228)
        Me.DescriptionTextBox.MaxLength = 0
        Me.DescriptionTextBox.Name = "txt_Labels"
        Me.DescriptionTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DescriptionTextBox.Size = New System.Drawing.Size(166, 21)
        Me.DescriptionTextBox.TabIndex = 10
        '
        'CancelButton
        '
        Me.CancelButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelButton.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CancelButton.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancelButton.Location = New System.Drawing.Point(794, 560)
        Me.CancelButton.Name = "cmbcancel"
        Me.CancelButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CancelButton.Size = New System.Drawing.Size(61, 24)
        Me.CancelButton.TabIndex = 47
        Me.CancelButton.Tag = "1001"
        Me.CancelButton.Text = "&Cancel"
        Me.CancelButton.UseVisualStyleBackColor = False
        '
        'OkButton
        '
        Me.OkButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OkButton.BackColor = System.Drawing.SystemColors.Control
        Me.OkButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.OkButton.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OkButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OkButton.Location = New System.Drawing.Point(726, 560)
        Me.OkButton.Name = "cmdok"
        Me.OkButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OkButton.Size = New System.Drawing.Size(61, 24)
        Me.OkButton.TabIndex = 46
        Me.OkButton.Tag = "1000"
        Me.OkButton.Text = "&Ok"
        Me.OkButton.UseVisualStyleBackColor = False
        '
        'Value1TextBox
        '
        Me.Value1TextBox.AcceptsReturn = True
        Me.Value1TextBox.BackColor = System.Drawing.Color.White
        Me.Value1TextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Value1TextBox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Value1TextBox.ForeColor = System.Drawing.Color.Black
        Me.Value1TextBox.Location = New System.Drawing.Point(266, 258)
        Me.Value1TextBox.MaxLength = 0
        Me.Value1TextBox.Name = "_txt_Input_1"
        Me.Value1TextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Value1TextBox.Size = New System.Drawing.Size(66, 21)
        Me.Value1TextBox.TabIndex = 12
        Me.Value1TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Value2TextBox
        '
        Me.Value2TextBox.AcceptsReturn = True
        Me.Value2TextBox.BackColor = System.Drawing.Color.White
        Me.Value2TextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Value2TextBox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Value2TextBox.ForeColor = System.Drawing.Color.Black
        Me.Value2TextBox.Location = New System.Drawing.Point(366, 258)
        Me.Value2TextBox.MaxLength = 0
        Me.Value2TextBox.Name = "_txt_Input_2"
        Me.Value2TextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Value2TextBox.Size = New System.Drawing.Size(66, 21)
        Me.Value2TextBox.TabIndex = 13
        Me.Value2TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Value3TextBox
        '
        Me.Value3TextBox.AcceptsReturn = True
        Me.Value3TextBox.BackColor = System.Drawing.Color.White
        Me.Value3TextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Value3TextBox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Value3TextBox.ForeColor = System.Drawing.Color.Black
        Me.Value3TextBox.Location = New System.Drawing.Point(366, 293)
        Me.Value3TextBox.MaxLength = 0
        Me.Value3TextBox.Name = "_txt_Input_3"
        Me.Value3TextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Value3TextBox.Size = New System.Drawing.Size(66, 21)
        Me.Value3TextBox.TabIndex = 15
        Me.Value3TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Value4TextBox
        '
        Me.Value4TextBox.AcceptsReturn = True
        Me.Value4TextBox.BackColor = System.Drawing.Color.White
        Me.Value4TextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Value4TextBox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Value4TextBox.ForeColor = System.Drawing.Color.Black
        Me.Value4TextBox.Location = New System.Drawing.Point(366, 318)
        Me.Value4TextBox.MaxLength = 0
        Me.Value4TextBox.Name = "_txt_Input_4"
        Me.Value4TextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Value4TextBox.Size = New System.Drawing.Size(66, 21)
        Me.Value4TextBox.TabIndex = 17
        Me.Value4TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Value5TextBox
        '
        Me.Value5TextBox.AcceptsReturn = True
        Me.Value5TextBox.BackColor = System.Drawing.Color.White
        Me.Value5TextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Value5TextBox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Value5TextBox.ForeColor = System.Drawing.Color.Black
        Me.Value5TextBox.Location = New System.Drawing.Point(366, 343)
        Me.Value5TextBox.MaxLength = 0
        Me.Value5TextBox.Name = "_txt_Input_5"
        Me.Value5TextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Value5TextBox.Size = New System.Drawing.Size(66, 21)
        Me.Value5TextBox.TabIndex = 18
        Me.Value5TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Value6TextBox
        '
        Me.Value6TextBox.AcceptsReturn = True
        Me.Value6TextBox.BackColor = System.Drawing.Color.White
        Me.Value6TextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Value6TextBox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Value6TextBox.ForeColor = System.Drawing.Color.Black
        Me.Value6TextBox.Location = New System.Drawing.Point(366, 368)
        Me.Value6TextBox.MaxLength = 0
        Me.Value6TextBox.Name = "_txt_Input_6"
        Me.Value6TextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Value6TextBox.Size = New System.Drawing.Size(66, 21)
        Me.Value6TextBox.TabIndex = 20
        Me.Value6TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Value7TextBox
        '
        Me.Value7TextBox.AcceptsReturn = True
        Me.Value7TextBox.BackColor = System.Drawing.Color.White
        Me.Value7TextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Value7TextBox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Value7TextBox.ForeColor = System.Drawing.Color.Black
        Me.Value7TextBox.Location = New System.Drawing.Point(366, 428)
        Me.Value7TextBox.MaxLength = 0
        Me.Value7TextBox.Name = "_txt_Input_7"
        Me.Value7TextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Value7TextBox.Size = New System.Drawing.Size(66, 21)
        Me.Value7TextBox.TabIndex = 30
        Me.Value7TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Value8TextBox
        '
        Me.Value8TextBox.AcceptsReturn = True
        Me.Value8TextBox.BackColor = System.Drawing.Color.White
        Me.Value8TextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Value8TextBox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Value8TextBox.ForeColor = System.Drawing.Color.Black
        Me.Value8TextBox.Location = New System.Drawing.Point(366, 453)
        Me.Value8TextBox.MaxLength = 0
        Me.Value8TextBox.Name = "_txt_Input_8"
        Me.Value8TextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Value8TextBox.Size = New System.Drawing.Size(66, 21)
        Me.Value8TextBox.TabIndex = 33
        Me.Value8TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CalculateButton
        '
        Me.CalculateButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CalculateButton.BackColor = System.Drawing.SystemColors.Control
        Me.CalculateButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CalculateButton.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CalculateButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CalculateButton.Location = New System.Drawing.Point(610, 560)
        Me.CalculateButton.Name = "CmdCalcle"
        Me.CalculateButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CalculateButton.Size = New System.Drawing.Size(112, 24)
        Me.CalculateButton.TabIndex = 45
        Me.CalculateButton.Tag = "dsfasdfsdfxcxzcxzcxz"
        Me.CalculateButton.Text = "Calcola verifiche"
        Me.CalculateButton.UseVisualStyleBackColor = False
        '
        'ResultTextBox
        '
        Me.ResultTextBox.AcceptsReturn = True
        Me.ResultTextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ResultTextBox.BackColor = System.Drawing.Color.White
        Me.ResultTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ResultTextBox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResultTextBox.ForeColor = System.Drawing.Color.Black
        Me.ResultTextBox.Location = New System.Drawing.Point(757, 512)
        Me.ResultTextBox.MaxLength = 0
        Me.ResultTextBox.Name = "txt_Out_15"
        Me.ResultTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ResultTextBox.Size = New System.Drawing.Size(66, 21)
        Me.ResultTextBox.TabIndex = 38
        Me.ResultTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'RedrawButton
        '
        Me.RedrawButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RedrawButton.BackColor = System.Drawing.SystemColors.Control
        Me.RedrawButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RedrawButton.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RedrawButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RedrawButton.Location = New System.Drawing.Point(369, 560)
        Me.RedrawButton.Name = "CmdRidisegna"
        Me.RedrawButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RedrawButton.Size = New System.Drawing.Size(86, 24)
        Me.RedrawButton.TabIndex = 43
        Me.RedrawButton.Tag = "1011"
        Me.RedrawButton.Text = "Ridisegna"
        Me.RedrawButton.UseVisualStyleBackColor = False
        '
        'AreaTextBox
        '
        Me.AreaTextBox.AcceptsReturn = True
        Me.AreaTextBox.BackColor = System.Drawing.Color.White
        Me.AreaTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.AreaTextBox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AreaTextBox.ForeColor = System.Drawing.Color.Black
        Me.AreaTextBox.Location = New System.Drawing.Point(366, 483)
        Me.AreaTextBox.MaxLength = 0
        Me.AreaTextBox.Name = "_txt_Input_0"
        Me.AreaTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AreaTextBox.Size = New System.Drawing.Size(66, 21)
        Me.AreaTextBox.TabIndex = 36
        Me.AreaTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CreateReportButton
        '
        Me.CreateReportButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CreateReportButton.BackColor = System.Drawing.SystemColors.Control
        Me.CreateReportButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CreateReportButton.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CreateReportButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CreateReportButton.Location = New System.Drawing.Point(465, 560)
        Me.CreateReportButton.Name = "BtnCreaReport"
        Me.CreateReportButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CreateReportButton.Size = New System.Drawing.Size(130, 24)
        Me.CreateReportButton.TabIndex = 44
        Me.CreateReportButton.Tag = "1011"
        Me.CreateReportButton.Text = "Crea Report"
        Me.CreateReportButton.UseVisualStyleBackColor = False
        '
        'AreaHintLabel
        '
        Me.AreaHintLabel.AutoSize = True
        Me.AreaHintLabel.BackColor = System.Drawing.Color.Transparent
        Me.AreaHintLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AreaHintLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AreaHintLabel.Location = New System.Drawing.Point(346, 488)
        Me.AreaHintLabel.Name = "lbldes"
        Me.AreaHintLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AreaHintLabel.Size = New System.Drawing.Size(15, 13)
        Me.AreaHintLabel.TabIndex = 40
        Me.AreaHintLabel.Text = "cm"
        '
        'AreaCaptionLabel
        '
        Me.AreaCaptionLabel.AutoSize = True
        Me.AreaCaptionLabel.BackColor = System.Drawing.Color.Transparent
        Me.AreaCaptionLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AreaCaptionLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AreaCaptionLabel.Location = New System.Drawing.Point(22, 493)
        Me.AreaCaptionLabel.Name = "_Lbl_3"
        Me.AreaCaptionLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AreaCaptionLabel.Size = New System.Drawing.Size(117, 13)
        Me.AreaCaptionLabel.TabIndex = 39
        Me.AreaCaptionLabel.Tag = "sdfsadfj"
        Me.AreaCaptionLabel.Text = "Distanza da X Fess=Y:"
        '
        'AreaUnitLabel
        '
        Me.AreaUnitLabel.AutoSize = True
        Me.AreaUnitLabel.BackColor = System.Drawing.Color.Transparent
        Me.AreaUnitLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AreaUnitLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AreaUnitLabel.Location = New System.Drawing.Point(442, 488)
        Me.AreaUnitLabel.Name = "Lbl_8"
        Me.AreaUnitLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AreaUnitLabel.Size = New System.Drawing.Size(24, 13)
        Me.AreaUnitLabel.TabIndex = 37
        Me.AreaUnitLabel.Text = "_"
        '
        'FlagHintLabel
        '
        Me.FlagHintLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FlagHintLabel.AutoSize = True
        Me.FlagHintLabel.BackColor = System.Drawing.Color.Transparent
        Me.FlagHintLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FlagHintLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FlagHintLabel.Location = New System.Drawing.Point(557, 520)
        Me.FlagHintLabel.Name = "_Lbl_17"
        Me.FlagHintLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FlagHintLabel.Size = New System.Drawing.Size(150, 13)
        Me.FlagHintLabel.TabIndex = 35
        Me.FlagHintLabel.Tag = "234"
        Me.FlagHintLabel.Text = "calcolare l'armatura lasca:"
        '
        'FlagUnitLabel
        '
        Me.FlagUnitLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FlagUnitLabel.AutoSize = True
        Me.FlagUnitLabel.BackColor = System.Drawing.Color.Transparent
        Me.FlagUnitLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FlagUnitLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FlagUnitLabel.Location = New System.Drawing.Point(722, 520)
        Me.FlagUnitLabel.Name = "_Lbl_0"
        Me.FlagUnitLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FlagUnitLabel.Size = New System.Drawing.Size(28, 13)
        Me.FlagUnitLabel.TabIndex = 34
        Me.FlagUnitLabel.Text = "nè 2"
        '
        'ThirdUnitLabel
        '
        Me.ThirdUnitLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ThirdUnitLabel.AutoSize = True
        Me.ThirdUnitLabel.BackColor = System.Drawing.Color.Transparent
        Me.ThirdUnitLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ThirdUnitLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ThirdUnitLabel.Location = New System.Drawing.Point(831, 520)
        Me.ThirdUnitLabel.Name = "_Lbl_1"
        Me.ThirdUnitLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ThirdUnitLabel.Size = New System.Drawing.Size(24, 13)
        Me.ThirdUnitLabel.TabIndex = 32
        Me.ThirdUnitLabel.Text = "_"
        '
        'ResultUnitLabel
        '
        Me.ResultUnitLabel.AutoSize = True
        Me.ResultUnitLabel.BackColor = System.Drawing.Color.Transparent
        Me.ResultUnitLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResultUnitLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ResultUnitLabel.Location = New System.Drawing.Point(442, 401)
        Me.ResultUnitLabel.Name = "_Lbl_2"
        Me.ResultUnitLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ResultUnitLabel.Size = New System.Drawing.Size(31, 13)
        Me.ResultUnitLabel.TabIndex = 31
        Me.ResultUnitLabel.Text = "cm2"
        '
        'DescriptionCaptionLabel
        '
        Me.DescriptionCaptionLabel.AutoSize = True
        Me.DescriptionCaptionLabel.BackColor = System.Drawing.Color.Transparent
        Me.DescriptionCaptionLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DescriptionCaptionLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DescriptionCaptionLabel.Location = New System.Drawing.Point(22, 406)
        Me.DescriptionCaptionLabel.Name = "_Lbl_18"
        Me.DescriptionCaptionLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DescriptionCaptionLabel.Size = New System.Drawing.Size(227, 13)
        Me.DescriptionCaptionLabel.TabIndex = 29
        Me.DescriptionCaptionLabel.Tag = "sdfasdfasdfsadfasfasdf"
        Me.DescriptionCaptionLabel.Text = "Armatura aggiuntiva richiesta per taglio:"
        '
        'ResultCaptionLabel
        '
        Me.ResultCaptionLabel.AutoSize = True
        Me.ResultCaptionLabel.BackColor = System.Drawing.Color.Transparent
        Me.ResultCaptionLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResultCaptionLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ResultCaptionLabel.Location = New System.Drawing.Point(442, 458)
        Me.ResultCaptionLabel.Name = "_Lbl_6"
        Me.ResultCaptionLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ResultCaptionLabel.Size = New System.Drawing.Size(12, 13)
        Me.ResultCaptionLabel.TabIndex = 28
        Me.ResultCaptionLabel.Text = "N"
        '
        'ValueUnitLabel1
        '
        Me.ValueUnitLabel1.AutoSize = True
        Me.ValueUnitLabel1.BackColor = System.Drawing.Color.Transparent
        Me.ValueUnitLabel1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueUnitLabel1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ValueUnitLabel1.Location = New System.Drawing.Point(442, 261)
        Me.ValueUnitLabel1.Name = "_Lbl_5"
        Me.ValueUnitLabel1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ValueUnitLabel1.Size = New System.Drawing.Size(31, 13)
        Me.ValueUnitLabel1.TabIndex = 27
        Me.ValueUnitLabel1.Text = "cm2"
        '
        'ValueUnitLabel2
        '
        Me.ValueUnitLabel2.AutoSize = True
        Me.ValueUnitLabel2.BackColor = System.Drawing.Color.Transparent
        Me.ValueUnitLabel2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueUnitLabel2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ValueUnitLabel2.Location = New System.Drawing.Point(442, 321)
        Me.ValueUnitLabel2.Name = "_Lbl_4"
        Me.ValueUnitLabel2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ValueUnitLabel2.Size = New System.Drawing.Size(15, 13)
        Me.ValueUnitLabel2.TabIndex = 26
        Me.ValueUnitLabel2.Text = "cm"
        '
        'ValueUnitLabel3
        '
        Me.ValueUnitLabel3.AutoSize = True
        Me.ValueUnitLabel3.BackColor = System.Drawing.Color.Transparent
        Me.ValueUnitLabel3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueUnitLabel3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ValueUnitLabel3.Location = New System.Drawing.Point(442, 346)
        Me.ValueUnitLabel3.Name = "Lbl_5"
        Me.ValueUnitLabel3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ValueUnitLabel3.Size = New System.Drawing.Size(15, 13)
        Me.ValueUnitLabel3.TabIndex = 25
        Me.ValueUnitLabel3.Text = "cm"
        '
        'ValueUnitLabel4
        '
        Me.ValueUnitLabel4.AutoSize = True
        Me.ValueUnitLabel4.BackColor = System.Drawing.Color.Transparent
        Me.ValueUnitLabel4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueUnitLabel4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ValueUnitLabel4.Location = New System.Drawing.Point(442, 371)
        Me.ValueUnitLabel4.Name = "_Lbl_7"
        Me.ValueUnitLabel4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ValueUnitLabel4.Size = New System.Drawing.Size(15, 13)
        Me.ValueUnitLabel4.TabIndex = 24
        Me.ValueUnitLabel4.Text = "cm"
        '
        'ValueUnitLabel5
        '
        Me.ValueUnitLabel5.AutoSize = True
        Me.ValueUnitLabel5.BackColor = System.Drawing.Color.Transparent
        Me.ValueUnitLabel5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueUnitLabel5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ValueUnitLabel5.Location = New System.Drawing.Point(442, 431)
        Me.ValueUnitLabel5.Name = "_Lbl_8"
        Me.ValueUnitLabel5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ValueUnitLabel5.Size = New System.Drawing.Size(37, 13)
        Me.ValueUnitLabel5.TabIndex = 23
        Me.ValueUnitLabel5.Text = "N/cmq"
        '
        'DescriptionLabel
        '
        Me.DescriptionLabel.AutoSize = True
        Me.DescriptionLabel.BackColor = System.Drawing.Color.Transparent
        Me.DescriptionLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DescriptionLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DescriptionLabel.Location = New System.Drawing.Point(22, 376)
        Me.DescriptionLabel.Name = "Lbl_3"
        Me.DescriptionLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DescriptionLabel.Size = New System.Drawing.Size(174, 13)
        Me.DescriptionLabel.TabIndex = 19
        Me.DescriptionLabel.Tag = "anonimo"
        Me.DescriptionLabel.Text = "Percentuale di forza ridotta dal sisma:"
        '
        'SecondDimensionLabel
        '
        Me.SecondDimensionLabel.AutoSize = True
        Me.SecondDimensionLabel.BackColor = System.Drawing.Color.Transparent
        Me.SecondDimensionLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondDimensionLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SecondDimensionLabel.Location = New System.Drawing.Point(346, 266)
        Me.SecondDimensionLabel.Name = "Lbl_2"
        Me.SecondDimensionLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SecondDimensionLabel.Size = New System.Drawing.Size(19, 13)
        Me.SecondDimensionLabel.TabIndex = 16
        Me.SecondDimensionLabel.Text = "Hs="
        '
        'FirstDimensionLabel
        '
        Me.FirstDimensionLabel.AutoSize = True
        Me.FirstDimensionLabel.BackColor = System.Drawing.Color.Transparent
        Me.FirstDimensionLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FirstDimensionLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FirstDimensionLabel.Location = New System.Drawing.Point(242, 266)
        Me.FirstDimensionLabel.Name = "Lbl_1"
        Me.FirstDimensionLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FirstDimensionLabel.Size = New System.Drawing.Size(19, 13)
        Me.FirstDimensionLabel.TabIndex = 14
        Me.FirstDimensionLabel.Text = "Hi="
        '
        'CountLabel
        '
        Me.CountLabel.AutoSize = True
        Me.CountLabel.BackColor = System.Drawing.Color.Transparent
        Me.CountLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CountLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CountLabel.Location = New System.Drawing.Point(22, 266)
        Me.CountLabel.Name = "lblPercRidotto"
        Me.CountLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CountLabel.Size = New System.Drawing.Size(160, 13)
        Me.CountLabel.TabIndex = 11
        Me.CountLabel.Tag = "canc"
        Me.CountLabel.Text = "Descrizione della verifica sismica:"
        '
        'TitleLabel
        '
        Me.TitleLabel.AutoSize = True
        Me.TitleLabel.BackColor = System.Drawing.Color.Transparent
        Me.TitleLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TitleLabel.Location = New System.Drawing.Point(22, 236)
        Me.TitleLabel.Name = "Lblx1"
        Me.TitleLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TitleLabel.Size = New System.Drawing.Size(101, 13)
        Me.TitleLabel.TabIndex = 9
        Me.TitleLabel.Tag = "canc"
        Me.TitleLabel.Text = "Cap. Portante Plinto:"
        '
        'ThirdCaptionLabel
        '
        Me.ThirdCaptionLabel.AutoSize = True
        Me.ThirdCaptionLabel.BackColor = System.Drawing.Color.Transparent
        Me.ThirdCaptionLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ThirdCaptionLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ThirdCaptionLabel.Location = New System.Drawing.Point(22, 301)
        Me.ThirdCaptionLabel.Name = "ThirdCaptionLabel"
        Me.ThirdCaptionLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ThirdCaptionLabel.Size = New System.Drawing.Size(80, 13)
        Me.ThirdCaptionLabel.TabIndex = 8
        Me.ThirdCaptionLabel.Tag = ""
        Me.ThirdCaptionLabel.Text = ""
        '
        'ColorCaptionLabel
        '
        Me.ColorCaptionLabel.AutoSize = True
        Me.ColorCaptionLabel.BackColor = System.Drawing.Color.Transparent
        Me.ColorCaptionLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColorCaptionLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ColorCaptionLabel.Location = New System.Drawing.Point(22, 461)
        Me.ColorCaptionLabel.Name = "ColorCaptionLabel"
        Me.ColorCaptionLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ColorCaptionLabel.Size = New System.Drawing.Size(162, 13)
        Me.ColorCaptionLabel.TabIndex = 7
        Me.ColorCaptionLabel.Tag = ""
        Me.ColorCaptionLabel.Text = ""
        '
        'SeventhUnitLabel
        '
        Me.SeventhUnitLabel.AutoSize = True
        Me.SeventhUnitLabel.BackColor = System.Drawing.Color.Transparent
        Me.SeventhUnitLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SeventhUnitLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SeventhUnitLabel.Location = New System.Drawing.Point(346, 436)
        Me.SeventhUnitLabel.Name = "SeventhUnitLabel"
        Me.SeventhUnitLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SeventhUnitLabel.Size = New System.Drawing.Size(18, 13)
        Me.SeventhUnitLabel.TabIndex = 6
        Me.SeventhUnitLabel.Text = ""
        '
        'ObjectLabel
        '
        Me.ObjectLabel.AutoSize = True
        Me.ObjectLabel.BackColor = System.Drawing.Color.Transparent
        Me.ObjectLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ObjectLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjectLabel.Location = New System.Drawing.Point(22, 436)
        Me.ObjectLabel.Name = "ObjectLabel"
        Me.ObjectLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ObjectLabel.Size = New System.Drawing.Size(119, 13)
        Me.ObjectLabel.TabIndex = 5
        Me.ObjectLabel.Tag = ""
        Me.ObjectLabel.Text = ""
        '
        'FifthCaptionLabel
        '
        Me.FifthCaptionLabel.AutoSize = True
        Me.FifthCaptionLabel.BackColor = System.Drawing.Color.Transparent
        Me.FifthCaptionLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FifthCaptionLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FifthCaptionLabel.Location = New System.Drawing.Point(346, 351)
        Me.FifthCaptionLabel.Name = "FifthCaptionLabel"
        Me.FifthCaptionLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FifthCaptionLabel.Size = New System.Drawing.Size(13, 13)
        Me.FifthCaptionLabel.TabIndex = 4
        Me.FifthCaptionLabel.Text = ""
        '
        'FourthCaptionLabel
        '
        Me.FourthCaptionLabel.AutoSize = True
        Me.FourthCaptionLabel.BackColor = System.Drawing.Color.Transparent
        Me.FourthCaptionLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FourthCaptionLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FourthCaptionLabel.Location = New System.Drawing.Point(22, 326)
        Me.FourthCaptionLabel.Name = "FourthCaptionLabel"
        Me.FourthCaptionLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FourthCaptionLabel.Size = New System.Drawing.Size(186, 13)
        Me.FourthCaptionLabel.TabIndex = 3
        Me.FourthCaptionLabel.Tag = ""
        Me.FourthCaptionLabel.Text = ""
        '
        'SixthCaptionLabel
        '
        Me.SixthCaptionLabel.AutoSize = True
        Me.SixthCaptionLabel.BackColor = System.Drawing.Color.Transparent
        Me.SixthCaptionLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SixthCaptionLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SixthCaptionLabel.Location = New System.Drawing.Point(346, 326)
        Me.SixthCaptionLabel.Name = "SixthCaptionLabel"
        Me.SixthCaptionLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SixthCaptionLabel.Size = New System.Drawing.Size(13, 13)
        Me.SixthCaptionLabel.TabIndex = 2
        Me.SixthCaptionLabel.Text = ""
        '
        'SeventhCaptionLabel
        '
        Me.SeventhCaptionLabel.AutoSize = True
        Me.SeventhCaptionLabel.BackColor = System.Drawing.Color.Transparent
        Me.SeventhCaptionLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SeventhCaptionLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SeventhCaptionLabel.Location = New System.Drawing.Point(22, 351)
        Me.SeventhCaptionLabel.Name = "SeventhCaptionLabel"
        Me.SeventhCaptionLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SeventhCaptionLabel.Size = New System.Drawing.Size(58, 13)
        Me.SeventhCaptionLabel.TabIndex = 1
        Me.SeventhCaptionLabel.Tag = ""
        Me.SeventhCaptionLabel.Text = ""
        '
        'PreviewTextBox
        '
        Me.PreviewTextBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PreviewTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.PreviewTextBox.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PreviewTextBox.Location = New System.Drawing.Point(485, 228)
        Me.PreviewTextBox.Name = "PreviewTextBox"
        Me.PreviewTextBox.Size = New System.Drawing.Size(386, 272)
        Me.PreviewTextBox.TabIndex = 49
        Me.PreviewTextBox.Text = ""
        Me.PreviewTextBox.ZoomFactor = 0.801!
        '
        'ColorSwatch
        '
        Me.ColorSwatch.BackColor = System.Drawing.Color.White
        Me.ColorSwatch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ColorSwatch.Location = New System.Drawing.Point(438, 228)
        Me.ColorSwatch.Name = "ColorSwatch"
        Me.ColorSwatch.Size = New System.Drawing.Size(28, 21)
        Me.ColorSwatch.TabIndex = 50
        Me.ColorSwatch.TabStop = False
        '
        'ReinforceForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        MyBase.CancelButton = Me.CancelButton
        Me.ClientSize = New System.Drawing.Size(883, 606)
        Me.Controls.Add(Me.ColorSwatch)
        Me.Controls.Add(Me.PreviewTextBox)
        Me.Controls.Add(Me.HeaderPicture)
        Me.Controls.Add(Me.BackgroundPicture)
        Me.Controls.Add(Me.OptionCombo)
        Me.Controls.Add(Me.FlagCheckBox)
        Me.Controls.Add(Me.DescriptionTextBox)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.OkButton)
        Me.Controls.Add(Me.Value1TextBox)
        Me.Controls.Add(Me.Value2TextBox)
        Me.Controls.Add(Me.Value3TextBox)
        Me.Controls.Add(Me.Value4TextBox)
        Me.Controls.Add(Me.Value5TextBox)
        Me.Controls.Add(Me.Value6TextBox)
        Me.Controls.Add(Me.Value7TextBox)
        Me.Controls.Add(Me.Value8TextBox)
        Me.Controls.Add(Me.CalculateButton)
        Me.Controls.Add(Me.ResultTextBox)
        Me.Controls.Add(Me.RedrawButton)
        Me.Controls.Add(Me.AreaTextBox)
        Me.Controls.Add(Me.CreateReportButton)
        Me.Controls.Add(Me.AreaHintLabel)
        Me.Controls.Add(Me.AreaCaptionLabel)
        Me.Controls.Add(Me.AreaUnitLabel)
        Me.Controls.Add(Me.FlagHintLabel)
        Me.Controls.Add(Me.FlagUnitLabel)
        Me.Controls.Add(Me.ThirdUnitLabel)
        Me.Controls.Add(Me.ResultUnitLabel)
        Me.Controls.Add(Me.DescriptionCaptionLabel)
        Me.Controls.Add(Me.ResultCaptionLabel)
        Me.Controls.Add(Me.ValueUnitLabel1)
        Me.Controls.Add(Me.ValueUnitLabel2)
        Me.Controls.Add(Me.ValueUnitLabel3)
        Me.Controls.Add(Me.ValueUnitLabel4)
        Me.Controls.Add(Me.ValueUnitLabel5)
        Me.Controls.Add(Me.DescriptionLabel)
        Me.Controls.Add(Me.SecondDimensionLabel)
        Me.Controls.Add(Me.FirstDimensionLabel)
        Me.Controls.Add(Me.CountLabel)
        Me.Controls.Add(Me.TitleLabel)
        Me.Controls.Add(Me.ThirdCaptionLabel)
        Me.Controls.Add(Me.ColorCaptionLabel)
        Me.Controls.Add(Me.SeventhUnitLabel)
        Me.Controls.Add(Me.ObjectLabel)
        Me.Controls.Add(Me.FifthCaptionLabel)
        Me.Controls.Add(Me.FourthCaptionLabel)
        Me.Controls.Add(Me.SixthCaptionLabel)
        Me.Controls.Add(Me.SeventhCaptionLabel)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Location = New System.Drawing.Point(3, 25)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ReinforceForm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "3018"
        Me.Text = "PUNZONAMENTO"
        CType(Me.HeaderPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BackgroundPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ColorSwatch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
