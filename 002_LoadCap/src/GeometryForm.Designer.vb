<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class GeometryForm
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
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
    Public WithEvents ShapeImageLower As System.Windows.Forms.PictureBox
    Public WithEvents ShapeImageFirst As System.Windows.Forms.PictureBox
    Public WithEvents ShapeImageSecond As System.Windows.Forms.PictureBox
    Public WithEvents ShapeImageFourth As System.Windows.Forms.PictureBox
    Public WithEvents ShapeImageThird As System.Windows.Forms.PictureBox
    Public WithEvents GeometryGroup As System.Windows.Forms.GroupBox
    Public WithEvents ButtonSmall As System.Windows.Forms.Button
    Public WithEvents ButtonHelp As System.Windows.Forms.Button
    Public WithEvents ShapeLabel As Label
    Public WithEvents ShapePanel As System.Windows.Forms.Panel
    Public WithEvents SizeMarkerOne As System.Windows.Forms.PictureBox
    Public WithEvents SizeMarkerTwo As System.Windows.Forms.PictureBox
    Public WithEvents SizeMarkerThree As System.Windows.Forms.PictureBox
    Public WithEvents SizeMarkerFour As System.Windows.Forms.PictureBox
    Public WithEvents SizeMarkerFive As System.Windows.Forms.PictureBox
    Public WithEvents SizeMarkerSix As System.Windows.Forms.PictureBox
    Public WithEvents SizeMarkerGroup As System.Windows.Forms.GroupBox
    Public WithEvents ButtonCancel As System.Windows.Forms.Button
    Public WithEvents ButtonOk As System.Windows.Forms.Button
    Public WithEvents HiddenTextBox As System.Windows.Forms.TextBox
    Public WithEvents MagazineGroup As System.Windows.Forms.GroupBox
    Public WithEvents DimensionsGroup As System.Windows.Forms.GroupBox
    Public WithEvents ButtonApply As System.Windows.Forms.Button
    Public WithEvents IconPicture As System.Windows.Forms.PictureBox
    Public WithEvents StatusLabel As System.Windows.Forms.Label
    Public WithEvents StatusTextLabel As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(GeometryForm))
        Me.FieldLabel7 = New System.Windows.Forms.Label()
        Me.GeometryGroup = New System.Windows.Forms.GroupBox()
        Me.BackgroundColourPicture = New System.Windows.Forms.PictureBox()
        Me.ValueBoxOne = New System.Windows.Forms.TextBox()
        Me.ValueBoxTwo = New System.Windows.Forms.TextBox()
        Me.ValueBoxThree = New System.Windows.Forms.TextBox()
        Me.ValueBoxFour = New System.Windows.Forms.TextBox()
        Me.ValueBoxFive = New System.Windows.Forms.TextBox()
        Me.ValueBoxSix = New System.Windows.Forms.TextBox()
        Me.ValueBoxSeven = New System.Windows.Forms.TextBox()
        Me.ValueBoxEight = New System.Windows.Forms.TextBox()
        Me.ValueBoxNine = New System.Windows.Forms.TextBox()
        Me.ShapeTypeCombo = New System.Windows.Forms.ComboBox()
        Me.OptionCheckBox = New System.Windows.Forms.CheckBox()
        Me.FieldLabel1 = New System.Windows.Forms.Label()
        Me.FieldLabel2 = New System.Windows.Forms.Label()
        Me.FieldLabel3 = New System.Windows.Forms.Label()
        Me.FieldLabel4 = New System.Windows.Forms.Label()
        Me.FieldLabel5 = New System.Windows.Forms.Label()
        Me.FieldLabel6 = New System.Windows.Forms.Label()
        Me.FieldLabel8 = New System.Windows.Forms.Label()
        Me.FieldLabel9 = New System.Windows.Forms.Label()
        Me.FieldLabel10 = New System.Windows.Forms.Label()
        Me.FieldLabel11 = New System.Windows.Forms.Label()
        Me.FieldLabel12 = New System.Windows.Forms.Label()
        Me.FieldLabel13 = New System.Windows.Forms.Label()
        Me.FieldLabel14 = New System.Windows.Forms.Label()
        Me.FieldLabel15 = New System.Windows.Forms.Label()
        Me.FieldLabel16 = New System.Windows.Forms.Label()
        Me.FieldLabel17 = New System.Windows.Forms.Label()
        Me.FieldLabel18 = New System.Windows.Forms.Label()
        Me.FieldLabel19 = New System.Windows.Forms.Label()
        Me.FieldLabel20 = New System.Windows.Forms.Label()
        Me.FieldLabel21 = New System.Windows.Forms.Label()
        Me.FieldLabel22 = New System.Windows.Forms.Label()
        Me.FieldLabel23 = New System.Windows.Forms.Label()
        Me.FieldLabel24 = New System.Windows.Forms.Label()
        Me.FieldLabel25 = New System.Windows.Forms.Label()
        Me.FieldLabel26 = New System.Windows.Forms.Label()
        Me.FieldLabel27 = New System.Windows.Forms.Label()
        Me.FieldLabel28 = New System.Windows.Forms.Label()
        Me.ButtonSmall = New System.Windows.Forms.Button()
        Me.ButtonHelp = New System.Windows.Forms.Button()
        Me.ShapePanel = New System.Windows.Forms.Panel()
        Me.ShapeLabel = New System.Windows.Forms.Label()
        Me.SizeMarkerGroup = New System.Windows.Forms.GroupBox()
        Me.SizeMarkerOne = New System.Windows.Forms.PictureBox()
        Me.SizeMarkerTwo = New System.Windows.Forms.PictureBox()
        Me.SizeMarkerThree = New System.Windows.Forms.PictureBox()
        Me.SizeMarkerFour = New System.Windows.Forms.PictureBox()
        Me.SizeMarkerFive = New System.Windows.Forms.PictureBox()
        Me.SizeMarkerSix = New System.Windows.Forms.PictureBox()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.ButtonOk = New System.Windows.Forms.Button()
        Me.HiddenTextBox = New System.Windows.Forms.TextBox()
        Me.MagazineGroup = New System.Windows.Forms.GroupBox()
        Me.MagazineColourPicture = New System.Windows.Forms.PictureBox()
        Me.MagazineValueOne = New System.Windows.Forms.TextBox()
        Me.MagazineValueTwo = New System.Windows.Forms.TextBox()
        Me.MagazineLabel1 = New System.Windows.Forms.Label()
        Me.MagazineLabel2 = New System.Windows.Forms.Label()
        Me.DimensionsGroup = New System.Windows.Forms.GroupBox()
        Me.DimCheck = New System.Windows.Forms.CheckBox()
        Me.DimValueOne = New System.Windows.Forms.TextBox()
        Me.DimValueTwo = New System.Windows.Forms.TextBox()
        Me.DimValueThree = New System.Windows.Forms.TextBox()
        Me.DimValueFour = New System.Windows.Forms.TextBox()
        Me.DimValueFive = New System.Windows.Forms.TextBox()
        Me.DimValueSix = New System.Windows.Forms.TextBox()
        Me.DimValueSeven = New System.Windows.Forms.TextBox()
        Me.DimLabel1 = New System.Windows.Forms.Label()
        Me.DimLabel2 = New System.Windows.Forms.Label()
        Me.DimLabel3 = New System.Windows.Forms.Label()
        Me.DimLabel4 = New System.Windows.Forms.Label()
        Me.DimLabel5 = New System.Windows.Forms.Label()
        Me.DimLabel6 = New System.Windows.Forms.Label()
        Me.DimLabel7 = New System.Windows.Forms.Label()
        Me.DimLabel8 = New System.Windows.Forms.Label()
        Me.DimLabel9 = New System.Windows.Forms.Label()
        Me.DimLabel10 = New System.Windows.Forms.Label()
        Me.DimLabel11 = New System.Windows.Forms.Label()
        Me.DimLabel12 = New System.Windows.Forms.Label()
        Me.DimLabel13 = New System.Windows.Forms.Label()
        Me.DimLabel14 = New System.Windows.Forms.Label()
        Me.ButtonApply = New System.Windows.Forms.Button()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.StatusTextLabel = New System.Windows.Forms.Label()
        Me.ShapeImageLower = New System.Windows.Forms.PictureBox()
        Me.ShapeImageFirst = New System.Windows.Forms.PictureBox()
        Me.ShapeImageSecond = New System.Windows.Forms.PictureBox()
        Me.ShapeImageFourth = New System.Windows.Forms.PictureBox()
        Me.ShapeImageThird = New System.Windows.Forms.PictureBox()
        Me.IconPicture = New System.Windows.Forms.PictureBox()
        Me.GeometryGroup.SuspendLayout()
        CType(Me.BackgroundColourPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ShapePanel.SuspendLayout()
        Me.SizeMarkerGroup.SuspendLayout()
        CType(Me.SizeMarkerOne, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SizeMarkerTwo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SizeMarkerThree, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SizeMarkerFour, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SizeMarkerFive, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SizeMarkerSix, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MagazineGroup.SuspendLayout()
        CType(Me.MagazineColourPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DimensionsGroup.SuspendLayout()
        CType(Me.ShapeImageLower, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ShapeImageFirst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ShapeImageSecond, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ShapeImageFourth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ShapeImageThird, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IconPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FieldLabel7
        '
        Me.FieldLabel7.AutoSize = True
        Me.FieldLabel7.BackColor = System.Drawing.SystemColors.Control
        Me.FieldLabel7.Font = New System.Drawing.Font(StringTable.erp(2797), 8.25!)
        Me.FieldLabel7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FieldLabel7.Location = New System.Drawing.Point(14, 252)
        Me.FieldLabel7.Name = StringTable.erp(2714)
        Me.FieldLabel7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FieldLabel7.Size = New System.Drawing.Size(97, 13)
        Me.FieldLabel7.TabIndex = 89
        Me.FieldLabel7.Tag = StringTable.erp(2695)
        Me.FieldLabel7.Text = StringTable.erp(2749)
        '
        'GeometryGroup
        '
        Me.GeometryGroup.BackColor = System.Drawing.SystemColors.Control
        Me.GeometryGroup.Controls.Add(Me.BackgroundColourPicture)
        Me.GeometryGroup.Controls.Add(Me.ValueBoxOne)
        Me.GeometryGroup.Controls.Add(Me.ValueBoxTwo)
        Me.GeometryGroup.Controls.Add(Me.ValueBoxThree)
        Me.GeometryGroup.Controls.Add(Me.ValueBoxFour)
        Me.GeometryGroup.Controls.Add(Me.ValueBoxFive)
        Me.GeometryGroup.Controls.Add(Me.ValueBoxSix)
        Me.GeometryGroup.Controls.Add(Me.ValueBoxSeven)
        Me.GeometryGroup.Controls.Add(Me.ValueBoxEight)
        Me.GeometryGroup.Controls.Add(Me.ValueBoxNine)
        Me.GeometryGroup.Controls.Add(Me.ShapeTypeCombo)
        Me.GeometryGroup.Controls.Add(Me.OptionCheckBox)
        Me.GeometryGroup.Controls.Add(Me.FieldLabel1)
        Me.GeometryGroup.Controls.Add(Me.FieldLabel2)
        Me.GeometryGroup.Controls.Add(Me.FieldLabel3)
        Me.GeometryGroup.Controls.Add(Me.FieldLabel4)
        Me.GeometryGroup.Controls.Add(Me.FieldLabel5)
        Me.GeometryGroup.Controls.Add(Me.FieldLabel6)
        Me.GeometryGroup.Controls.Add(Me.FieldLabel7)
        Me.GeometryGroup.Controls.Add(Me.FieldLabel8)
        Me.GeometryGroup.Controls.Add(Me.FieldLabel9)
        Me.GeometryGroup.Controls.Add(Me.FieldLabel10)
        Me.GeometryGroup.Controls.Add(Me.FieldLabel11)
        Me.GeometryGroup.Controls.Add(Me.FieldLabel12)
        Me.GeometryGroup.Controls.Add(Me.FieldLabel13)
        Me.GeometryGroup.Controls.Add(Me.FieldLabel14)
        Me.GeometryGroup.Controls.Add(Me.FieldLabel15)
        Me.GeometryGroup.Controls.Add(Me.FieldLabel16)
        Me.GeometryGroup.Controls.Add(Me.FieldLabel17)
        Me.GeometryGroup.Controls.Add(Me.FieldLabel18)
        Me.GeometryGroup.Controls.Add(Me.FieldLabel19)
        Me.GeometryGroup.Controls.Add(Me.FieldLabel20)
        Me.GeometryGroup.Controls.Add(Me.FieldLabel21)
        Me.GeometryGroup.Controls.Add(Me.FieldLabel22)
        Me.GeometryGroup.Controls.Add(Me.FieldLabel23)
        Me.GeometryGroup.Controls.Add(Me.FieldLabel24)
        Me.GeometryGroup.Controls.Add(Me.FieldLabel25)
        Me.GeometryGroup.Controls.Add(Me.FieldLabel26)
        Me.GeometryGroup.Controls.Add(Me.FieldLabel27)
        Me.GeometryGroup.Controls.Add(Me.FieldLabel28)
        Me.GeometryGroup.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GeometryGroup.Font = New System.Drawing.Font(StringTable.erp(2797), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GeometryGroup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GeometryGroup.Location = New System.Drawing.Point(10, 150)
        Me.GeometryGroup.Name = StringTable.erp(2883)
        Me.GeometryGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.GeometryGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GeometryGroup.Size = New System.Drawing.Size(401, 335)
        Me.GeometryGroup.TabIndex = 3
        Me.GeometryGroup.TabStop = False
        Me.GeometryGroup.Tag = StringTable.erp(2884)
        Me.GeometryGroup.Text = StringTable.erp(2916)
        '
        'BackgroundColourPicture
        '
        Me.BackgroundColourPicture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BackgroundColourPicture.Location = New System.Drawing.Point(358, 27)
        Me.BackgroundColourPicture.Name = StringTable.erp(2832)
        Me.BackgroundColourPicture.Size = New System.Drawing.Size(20, 20)
        Me.BackgroundColourPicture.TabIndex = 96
        Me.BackgroundColourPicture.TabStop = False
        '
        'ValueBoxOne
        '
        Me.ValueBoxOne.AcceptsReturn = True
        Me.ValueBoxOne.BackColor = System.Drawing.Color.White
        Me.ValueBoxOne.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ValueBoxOne.Font = New System.Drawing.Font(StringTable.erp(2797), 8.25!)
        Me.ValueBoxOne.ForeColor = System.Drawing.Color.Black
        Me.ValueBoxOne.Location = New System.Drawing.Point(297, 58)
        Me.ValueBoxOne.MaxLength = 0
        Me.ValueBoxOne.Name = StringTable.erp(2867)
        Me.ValueBoxOne.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ValueBoxOne.Size = New System.Drawing.Size(49, 21)
        Me.ValueBoxOne.TabIndex = 59
        Me.ValueBoxOne.Tag = StringTable.erp(3024)
        Me.ValueBoxOne.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ValueBoxTwo
        '
        Me.ValueBoxTwo.AcceptsReturn = True
        Me.ValueBoxTwo.BackColor = System.Drawing.Color.White
        Me.ValueBoxTwo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ValueBoxTwo.Font = New System.Drawing.Font(StringTable.erp(2797), 8.25!)
        Me.ValueBoxTwo.ForeColor = System.Drawing.Color.Black
        Me.ValueBoxTwo.Location = New System.Drawing.Point(297, 92)
        Me.ValueBoxTwo.MaxLength = 0
        Me.ValueBoxTwo.Name = StringTable.erp(3032)
        Me.ValueBoxTwo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ValueBoxTwo.Size = New System.Drawing.Size(49, 21)
        Me.ValueBoxTwo.TabIndex = 60
        Me.ValueBoxTwo.Tag = StringTable.erp(3008)
        Me.ValueBoxTwo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ValueBoxThree
        '
        Me.ValueBoxThree.AcceptsReturn = True
        Me.ValueBoxThree.BackColor = System.Drawing.Color.White
        Me.ValueBoxThree.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ValueBoxThree.Font = New System.Drawing.Font(StringTable.erp(2797), 8.25!)
        Me.ValueBoxThree.ForeColor = System.Drawing.Color.Black
        Me.ValueBoxThree.Location = New System.Drawing.Point(297, 222)
        Me.ValueBoxThree.MaxLength = 0
        Me.ValueBoxThree.Name = StringTable.erp(3022)
        Me.ValueBoxThree.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ValueBoxThree.Size = New System.Drawing.Size(49, 21)
        Me.ValueBoxThree.TabIndex = 65
        Me.ValueBoxThree.Tag = StringTable.erp(14007)
        Me.ValueBoxThree.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ValueBoxFour
        '
        Me.ValueBoxFour.AcceptsReturn = True
        Me.ValueBoxFour.BackColor = System.Drawing.Color.White
        Me.ValueBoxFour.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ValueBoxFour.Font = New System.Drawing.Font(StringTable.erp(2797), 8.25!)
        Me.ValueBoxFour.ForeColor = System.Drawing.Color.Black
        Me.ValueBoxFour.Location = New System.Drawing.Point(297, 270)
        Me.ValueBoxFour.MaxLength = 0
        Me.ValueBoxFour.Name = StringTable.erp(13988)
        Me.ValueBoxFour.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ValueBoxFour.Size = New System.Drawing.Size(49, 21)
        Me.ValueBoxFour.TabIndex = 69
        Me.ValueBoxFour.Tag = StringTable.erp(14164)
        Me.ValueBoxFour.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ValueBoxFive
        '
        Me.ValueBoxFive.AcceptsReturn = True
        Me.ValueBoxFive.BackColor = System.Drawing.Color.White
        Me.ValueBoxFive.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ValueBoxFive.Font = New System.Drawing.Font(StringTable.erp(2797), 8.25!)
        Me.ValueBoxFive.ForeColor = System.Drawing.Color.Black
        Me.ValueBoxFive.Location = New System.Drawing.Point(297, 164)
        Me.ValueBoxFive.MaxLength = 0
        Me.ValueBoxFive.Name = StringTable.erp(14204)
        Me.ValueBoxFive.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ValueBoxFive.Size = New System.Drawing.Size(49, 21)
        Me.ValueBoxFive.TabIndex = 63
        Me.ValueBoxFive.Tag = StringTable.erp(14255)
        Me.ValueBoxFive.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ValueBoxSix
        '
        Me.ValueBoxSix.AcceptsReturn = True
        Me.ValueBoxSix.BackColor = System.Drawing.Color.White
        Me.ValueBoxSix.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ValueBoxSix.Font = New System.Drawing.Font(StringTable.erp(2797), 8.25!)
        Me.ValueBoxSix.ForeColor = System.Drawing.Color.Black
        Me.ValueBoxSix.Location = New System.Drawing.Point(297, 246)
        Me.ValueBoxSix.MaxLength = 0
        Me.ValueBoxSix.Name = StringTable.erp(12833)
        Me.ValueBoxSix.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ValueBoxSix.Size = New System.Drawing.Size(49, 21)
        Me.ValueBoxSix.TabIndex = 67
        Me.ValueBoxSix.Tag = StringTable.erp(13011)
        Me.ValueBoxSix.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ValueBoxSeven
        '
        Me.ValueBoxSeven.AcceptsReturn = True
        Me.ValueBoxSeven.BackColor = System.Drawing.Color.White
        Me.ValueBoxSeven.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ValueBoxSeven.Font = New System.Drawing.Font(StringTable.erp(2797), 8.25!)
        Me.ValueBoxSeven.ForeColor = System.Drawing.Color.Black
        Me.ValueBoxSeven.Location = New System.Drawing.Point(297, 188)
        Me.ValueBoxSeven.MaxLength = 0
        Me.ValueBoxSeven.Name = StringTable.erp(13018)
        Me.ValueBoxSeven.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ValueBoxSeven.Size = New System.Drawing.Size(49, 21)
        Me.ValueBoxSeven.TabIndex = 64
        Me.ValueBoxSeven.Tag = StringTable.erp(13281)
        Me.ValueBoxSeven.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ValueBoxEight
        '
        Me.ValueBoxEight.AcceptsReturn = True
        Me.ValueBoxEight.BackColor = System.Drawing.Color.White
        Me.ValueBoxEight.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ValueBoxEight.Font = New System.Drawing.Font(StringTable.erp(2797), 8.25!)
        Me.ValueBoxEight.ForeColor = System.Drawing.Color.Black
        Me.ValueBoxEight.Location = New System.Drawing.Point(297, 116)
        Me.ValueBoxEight.MaxLength = 0
        Me.ValueBoxEight.Name = StringTable.erp(13197)
        Me.ValueBoxEight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ValueBoxEight.Size = New System.Drawing.Size(49, 21)
        Me.ValueBoxEight.TabIndex = 61
        Me.ValueBoxEight.Tag = StringTable.erp(13220)
        Me.ValueBoxEight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ValueBoxNine
        '
        Me.ValueBoxNine.AcceptsReturn = True
        Me.ValueBoxNine.BackColor = System.Drawing.Color.White
        Me.ValueBoxNine.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ValueBoxNine.Font = New System.Drawing.Font(StringTable.erp(2797), 8.25!)
        Me.ValueBoxNine.ForeColor = System.Drawing.Color.Black
        Me.ValueBoxNine.Location = New System.Drawing.Point(297, 140)
        Me.ValueBoxNine.MaxLength = 0
        Me.ValueBoxNine.Name = StringTable.erp(12363)
        Me.ValueBoxNine.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ValueBoxNine.Size = New System.Drawing.Size(49, 21)
        Me.ValueBoxNine.TabIndex = 62
        Me.ValueBoxNine.Tag = StringTable.erp(12411)
        Me.ValueBoxNine.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ShapeTypeCombo
        '
        Me.ShapeTypeCombo.BackColor = System.Drawing.SystemColors.Window
        Me.ShapeTypeCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ShapeTypeCombo.Font = New System.Drawing.Font(StringTable.erp(2797), 8.25!)
        Me.ShapeTypeCombo.ForeColor = System.Drawing.Color.Black
        Me.ShapeTypeCombo.Location = New System.Drawing.Point(214, 26)
        Me.ShapeTypeCombo.Name = StringTable.erp(12413)
        Me.ShapeTypeCombo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShapeTypeCombo.Size = New System.Drawing.Size(132, 21)
        Me.ShapeTypeCombo.TabIndex = 58
        '
        'OptionCheckBox
        '
        Me.OptionCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me.OptionCheckBox.Font = New System.Drawing.Font(StringTable.erp(2797), 8.25!)
        Me.OptionCheckBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionCheckBox.Location = New System.Drawing.Point(13, 300)
        Me.OptionCheckBox.Name = StringTable.erp(12312)
        Me.OptionCheckBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionCheckBox.Size = New System.Drawing.Size(301, 19)
        Me.OptionCheckBox.TabIndex = 57
        Me.OptionCheckBox.Tag = StringTable.erp(16180)
        Me.OptionCheckBox.Text = StringTable.erp(15089)
        Me.OptionCheckBox.UseVisualStyleBackColor = False
        '
        'FieldLabel1
        '
        Me.FieldLabel1.AutoSize = True
        Me.FieldLabel1.BackColor = System.Drawing.SystemColors.Control
        Me.FieldLabel1.Font = New System.Drawing.Font(StringTable.erp(2797), 8.25!)
        Me.FieldLabel1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FieldLabel1.Location = New System.Drawing.Point(271, 64)
        Me.FieldLabel1.Name = StringTable.erp(15033)
        Me.FieldLabel1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FieldLabel1.Size = New System.Drawing.Size(20, 13)
        Me.FieldLabel1.TabIndex = 95
        Me.FieldLabel1.Text = StringTable.erp(15324)
        '
        'FieldLabel2
        '
        Me.FieldLabel2.AutoSize = True
        Me.FieldLabel2.BackColor = System.Drawing.SystemColors.Control
        Me.FieldLabel2.Font = New System.Drawing.Font(StringTable.erp(2797), 8.25!)
        Me.FieldLabel2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FieldLabel2.Location = New System.Drawing.Point(14, 64)
        Me.FieldLabel2.Name = StringTable.erp(10010)
        Me.FieldLabel2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FieldLabel2.Size = New System.Drawing.Size(117, 13)
        Me.FieldLabel2.TabIndex = 94
        Me.FieldLabel2.Tag = StringTable.erp(9264)
        Me.FieldLabel2.Text = StringTable.erp(9250)
        '
        'FieldLabel3
        '
        Me.FieldLabel3.AutoSize = True
        Me.FieldLabel3.BackColor = System.Drawing.SystemColors.Control
        Me.FieldLabel3.Font = New System.Drawing.Font(StringTable.erp(2797), 8.25!)
        Me.FieldLabel3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FieldLabel3.Location = New System.Drawing.Point(14, 98)
        Me.FieldLabel3.Name = StringTable.erp(9409)
        Me.FieldLabel3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FieldLabel3.Size = New System.Drawing.Size(115, 13)
        Me.FieldLabel3.TabIndex = 93
        Me.FieldLabel3.Tag = StringTable.erp(9422)
        Me.FieldLabel3.Text = StringTable.erp(9470)
        '
        'FieldLabel4
        '
        Me.FieldLabel4.AutoSize = True
        Me.FieldLabel4.BackColor = System.Drawing.SystemColors.Control
        Me.FieldLabel4.Font = New System.Drawing.Font(StringTable.erp(2797), 8.25!)
        Me.FieldLabel4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FieldLabel4.Location = New System.Drawing.Point(14, 228)
        Me.FieldLabel4.Name = StringTable.erp(9345)
        Me.FieldLabel4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FieldLabel4.Size = New System.Drawing.Size(128, 13)
        Me.FieldLabel4.TabIndex = 92
        Me.FieldLabel4.Tag = StringTable.erp(9394)
        Me.FieldLabel4.Text = StringTable.erp(9093)
        '
        'FieldLabel5
        '
        Me.FieldLabel5.AutoSize = True
        Me.FieldLabel5.BackColor = System.Drawing.SystemColors.Control
        Me.FieldLabel5.Font = New System.Drawing.Font(StringTable.erp(2797), 8.25!)
        Me.FieldLabel5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FieldLabel5.Location = New System.Drawing.Point(14, 276)
        Me.FieldLabel5.Name = StringTable.erp(8274)
        Me.FieldLabel5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FieldLabel5.Size = New System.Drawing.Size(132, 13)
        Me.FieldLabel5.TabIndex = 91
        Me.FieldLabel5.Tag = StringTable.erp(8264)
        Me.FieldLabel5.Text = StringTable.erp(8251)
        '
        'FieldLabel6
        '
        Me.FieldLabel6.AutoSize = True
        Me.FieldLabel6.BackColor = System.Drawing.SystemColors.Control
        Me.FieldLabel6.Font = New System.Drawing.Font(StringTable.erp(2797), 8.25!)
        Me.FieldLabel6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FieldLabel6.Location = New System.Drawing.Point(14, 170)
        Me.FieldLabel6.Name = StringTable.erp(8438)
        Me.FieldLabel6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FieldLabel6.Size = New System.Drawing.Size(147, 13)
        Me.FieldLabel6.TabIndex = 90
        Me.FieldLabel6.Tag = StringTable.erp(8336)
        Me.FieldLabel6.Text = StringTable.erp(8331)
        '
        'FieldLabel8
        '
        Me.FieldLabel8.AutoSize = True
        Me.FieldLabel8.BackColor = System.Drawing.SystemColors.Control
        Me.FieldLabel8.Font = New System.Drawing.Font(StringTable.erp(2797), 8.25!)
        Me.FieldLabel8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FieldLabel8.Location = New System.Drawing.Point(14, 194)
        Me.FieldLabel8.Name = StringTable.erp(8538)
        Me.FieldLabel8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FieldLabel8.Size = New System.Drawing.Size(152, 13)
        Me.FieldLabel8.TabIndex = 88
        Me.FieldLabel8.Tag = StringTable.erp(8520)
        Me.FieldLabel8.Text = StringTable.erp(8547)
        '
        'FieldLabel9
        '
        Me.FieldLabel9.AutoSize = True
        Me.FieldLabel9.BackColor = System.Drawing.SystemColors.Control
        Me.FieldLabel9.Font = New System.Drawing.Font(StringTable.erp(2797), 8.25!)
        Me.FieldLabel9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FieldLabel9.Location = New System.Drawing.Point(14, 122)
        Me.FieldLabel9.Name = StringTable.erp(8500)
        Me.FieldLabel9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FieldLabel9.Size = New System.Drawing.Size(132, 13)
        Me.FieldLabel9.TabIndex = 87
        Me.FieldLabel9.Tag = StringTable.erp(8492)
        Me.FieldLabel9.Text = StringTable.erp(8579)
        '
        'FieldLabel10
        '
        Me.FieldLabel10.AutoSize = True
        Me.FieldLabel10.BackColor = System.Drawing.SystemColors.Control
        Me.FieldLabel10.Font = New System.Drawing.Font(StringTable.erp(2797), 8.25!)
        Me.FieldLabel10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FieldLabel10.Location = New System.Drawing.Point(14, 146)
        Me.FieldLabel10.Name = StringTable.erp(11891)
        Me.FieldLabel10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FieldLabel10.Size = New System.Drawing.Size(132, 13)
        Me.FieldLabel10.TabIndex = 86
        Me.FieldLabel10.Tag = StringTable.erp(11884)
        Me.FieldLabel10.Text = StringTable.erp(11637)
        '
        'FieldLabel11
        '
        Me.FieldLabel11.AutoSize = True
        Me.FieldLabel11.BackColor = System.Drawing.SystemColors.Control
        Me.FieldLabel11.Font = New System.Drawing.Font(StringTable.erp(2797), 8.25!)
        Me.FieldLabel11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FieldLabel11.Location = New System.Drawing.Point(14, 34)
        Me.FieldLabel11.Name = StringTable.erp(11521)
        Me.FieldLabel11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FieldLabel11.Size = New System.Drawing.Size(94, 13)
        Me.FieldLabel11.TabIndex = 85
        Me.FieldLabel11.Tag = StringTable.erp(11578)
        Me.FieldLabel11.Text = StringTable.erp(11552)
        '
        'FieldLabel12
        '
        Me.FieldLabel12.AutoSize = True
        Me.FieldLabel12.BackColor = System.Drawing.SystemColors.Control
        Me.FieldLabel12.Font = New System.Drawing.Font(StringTable.erp(2797), 8.25!)
        Me.FieldLabel12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FieldLabel12.Location = New System.Drawing.Point(358, 248)
        Me.FieldLabel12.Name = StringTable.erp(10961)
        Me.FieldLabel12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FieldLabel12.Size = New System.Drawing.Size(23, 13)
        Me.FieldLabel12.TabIndex = 84
        Me.FieldLabel12.Text = StringTable.erp(23582)
        '
        'FieldLabel13
        '
        Me.FieldLabel13.AutoSize = True
        Me.FieldLabel13.BackColor = System.Drawing.SystemColors.Control
        Me.FieldLabel13.Font = New System.Drawing.Font(StringTable.erp(2797), 8.25!)
        Me.FieldLabel13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FieldLabel13.Location = New System.Drawing.Point(358, 224)
        Me.FieldLabel13.Name = StringTable.erp(23567)
        Me.FieldLabel13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FieldLabel13.Size = New System.Drawing.Size(23, 13)
        Me.FieldLabel13.TabIndex = 83
        Me.FieldLabel13.Text = StringTable.erp(23582)
        '
        'FieldLabel14
        '
        Me.FieldLabel14.AutoSize = True
        Me.FieldLabel14.BackColor = System.Drawing.SystemColors.Control
        Me.FieldLabel14.Font = New System.Drawing.Font(StringTable.erp(2797), 8.25!)
        Me.FieldLabel14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FieldLabel14.Location = New System.Drawing.Point(358, 190)
        Me.FieldLabel14.Name = StringTable.erp(23599)
        Me.FieldLabel14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FieldLabel14.Size = New System.Drawing.Size(23, 13)
        Me.FieldLabel14.TabIndex = 82
        Me.FieldLabel14.Text = StringTable.erp(23582)
        '
        'FieldLabel15
        '
        Me.FieldLabel15.AutoSize = True
        Me.FieldLabel15.BackColor = System.Drawing.SystemColors.Control
        Me.FieldLabel15.Font = New System.Drawing.Font(StringTable.erp(2797), 8.25!)
        Me.FieldLabel15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FieldLabel15.Location = New System.Drawing.Point(358, 166)
        Me.FieldLabel15.Name = StringTable.erp(23751)
        Me.FieldLabel15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FieldLabel15.Size = New System.Drawing.Size(23, 13)
        Me.FieldLabel15.TabIndex = 81
        Me.FieldLabel15.Text = StringTable.erp(23582)
        '
        'FieldLabel16
        '
        Me.FieldLabel16.AutoSize = True
        Me.FieldLabel16.BackColor = System.Drawing.SystemColors.Control
        Me.FieldLabel16.Font = New System.Drawing.Font(StringTable.erp(2797), 8.25!)
        Me.FieldLabel16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FieldLabel16.Location = New System.Drawing.Point(358, 142)
        Me.FieldLabel16.Name = StringTable.erp(23713)
        Me.FieldLabel16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FieldLabel16.Size = New System.Drawing.Size(23, 13)
        Me.FieldLabel16.TabIndex = 80
        Me.FieldLabel16.Text = StringTable.erp(23582)
        '
        'FieldLabel17
        '
        Me.FieldLabel17.AutoSize = True
        Me.FieldLabel17.BackColor = System.Drawing.SystemColors.Control
        Me.FieldLabel17.Font = New System.Drawing.Font(StringTable.erp(2797), 8.25!)
        Me.FieldLabel17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FieldLabel17.Location = New System.Drawing.Point(358, 118)
        Me.FieldLabel17.Name = StringTable.erp(29442)
        Me.FieldLabel17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FieldLabel17.Size = New System.Drawing.Size(23, 13)
        Me.FieldLabel17.TabIndex = 79
        Me.FieldLabel17.Text = StringTable.erp(23582)
        '
        'FieldLabel18
        '
        Me.FieldLabel18.AutoSize = True
        Me.FieldLabel18.BackColor = System.Drawing.SystemColors.Control
        Me.FieldLabel18.Font = New System.Drawing.Font(StringTable.erp(2797), 8.25!)
        Me.FieldLabel18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FieldLabel18.Location = New System.Drawing.Point(358, 94)
        Me.FieldLabel18.Name = StringTable.erp(29501)
        Me.FieldLabel18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FieldLabel18.Size = New System.Drawing.Size(23, 13)
        Me.FieldLabel18.TabIndex = 78
        Me.FieldLabel18.Text = StringTable.erp(23582)
        '
        'FieldLabel19
        '
        Me.FieldLabel19.AutoSize = True
        Me.FieldLabel19.BackColor = System.Drawing.SystemColors.Control
        Me.FieldLabel19.Font = New System.Drawing.Font(StringTable.erp(2797), 8.25!)
        Me.FieldLabel19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FieldLabel19.Location = New System.Drawing.Point(358, 60)
        Me.FieldLabel19.Name = StringTable.erp(29691)
        Me.FieldLabel19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FieldLabel19.Size = New System.Drawing.Size(23, 13)
        Me.FieldLabel19.TabIndex = 77
        Me.FieldLabel19.Text = StringTable.erp(23582)
        '
        'FieldLabel20
        '
        Me.FieldLabel20.AutoSize = True
        Me.FieldLabel20.BackColor = System.Drawing.SystemColors.Control
        Me.FieldLabel20.Font = New System.Drawing.Font(StringTable.erp(2797), 8.25!)
        Me.FieldLabel20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FieldLabel20.Location = New System.Drawing.Point(358, 272)
        Me.FieldLabel20.Name = StringTable.erp(28780)
        Me.FieldLabel20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FieldLabel20.Size = New System.Drawing.Size(15, 13)
        Me.FieldLabel20.TabIndex = 76
        Me.FieldLabel20.Text = StringTable.erp(28702)
        '
        'FieldLabel21
        '
        Me.FieldLabel21.AutoSize = True
        Me.FieldLabel21.BackColor = System.Drawing.SystemColors.Control
        Me.FieldLabel21.Font = New System.Drawing.Font(StringTable.erp(2797), 8.25!)
        Me.FieldLabel21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FieldLabel21.Location = New System.Drawing.Point(271, 146)
        Me.FieldLabel21.Name = StringTable.erp(28682)
        Me.FieldLabel21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FieldLabel21.Size = New System.Drawing.Size(26, 13)
        Me.FieldLabel21.TabIndex = 75
        Me.FieldLabel21.Text = StringTable.erp(28859)
        '
        'FieldLabel22
        '
        Me.FieldLabel22.AutoSize = True
        Me.FieldLabel22.BackColor = System.Drawing.SystemColors.Control
        Me.FieldLabel22.Font = New System.Drawing.Font(StringTable.erp(2797), 8.25!)
        Me.FieldLabel22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FieldLabel22.Location = New System.Drawing.Point(271, 98)
        Me.FieldLabel22.Name = StringTable.erp(29097)
        Me.FieldLabel22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FieldLabel22.Size = New System.Drawing.Size(21, 13)
        Me.FieldLabel22.TabIndex = 74
        Me.FieldLabel22.Text = StringTable.erp(32323)
        '
        'FieldLabel23
        '
        Me.FieldLabel23.AutoSize = True
        Me.FieldLabel23.BackColor = System.Drawing.SystemColors.Control
        Me.FieldLabel23.Font = New System.Drawing.Font(StringTable.erp(2797), 8.25!)
        Me.FieldLabel23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FieldLabel23.Location = New System.Drawing.Point(271, 122)
        Me.FieldLabel23.Name = StringTable.erp(32373)
        Me.FieldLabel23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FieldLabel23.Size = New System.Drawing.Size(28, 13)
        Me.FieldLabel23.TabIndex = 73
        Me.FieldLabel23.Text = StringTable.erp(32283)
        '
        'FieldLabel24
        '
        Me.FieldLabel24.AutoSize = True
        Me.FieldLabel24.BackColor = System.Drawing.SystemColors.Control
        Me.FieldLabel24.Font = New System.Drawing.Font(StringTable.erp(2797), 8.25!)
        Me.FieldLabel24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FieldLabel24.Location = New System.Drawing.Point(271, 170)
        Me.FieldLabel24.Name = StringTable.erp(32263)
        Me.FieldLabel24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FieldLabel24.Size = New System.Drawing.Size(26, 13)
        Me.FieldLabel24.TabIndex = 72
        Me.FieldLabel24.Text = StringTable.erp(32308)
        '
        'FieldLabel25
        '
        Me.FieldLabel25.AutoSize = True
        Me.FieldLabel25.BackColor = System.Drawing.SystemColors.Control
        Me.FieldLabel25.Font = New System.Drawing.Font(StringTable.erp(2797), 8.25!)
        Me.FieldLabel25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FieldLabel25.Location = New System.Drawing.Point(271, 194)
        Me.FieldLabel25.Name = StringTable.erp(32312)
        Me.FieldLabel25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FieldLabel25.Size = New System.Drawing.Size(28, 13)
        Me.FieldLabel25.TabIndex = 71
        Me.FieldLabel25.Text = StringTable.erp(31754)
        '
        'FieldLabel26
        '
        Me.FieldLabel26.AutoSize = True
        Me.FieldLabel26.BackColor = System.Drawing.SystemColors.Control
        Me.FieldLabel26.Font = New System.Drawing.Font(StringTable.erp(2797), 8.25!)
        Me.FieldLabel26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FieldLabel26.Location = New System.Drawing.Point(271, 228)
        Me.FieldLabel26.Name = StringTable.erp(31558)
        Me.FieldLabel26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FieldLabel26.Size = New System.Drawing.Size(22, 13)
        Me.FieldLabel26.TabIndex = 70
        Me.FieldLabel26.Text = StringTable.erp(31588)
        '
        'FieldLabel27
        '
        Me.FieldLabel27.AutoSize = True
        Me.FieldLabel27.BackColor = System.Drawing.SystemColors.Control
        Me.FieldLabel27.Font = New System.Drawing.Font(StringTable.erp(2797), 8.25!)
        Me.FieldLabel27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FieldLabel27.Location = New System.Drawing.Point(271, 252)
        Me.FieldLabel27.Name = StringTable.erp(31490)
        Me.FieldLabel27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FieldLabel27.Size = New System.Drawing.Size(28, 13)
        Me.FieldLabel27.TabIndex = 68
        Me.FieldLabel27.Text = StringTable.erp(31503)
        '
        'FieldLabel28
        '
        Me.FieldLabel28.AutoSize = True
        Me.FieldLabel28.BackColor = System.Drawing.SystemColors.Control
        Me.FieldLabel28.Font = New System.Drawing.Font(StringTable.erp(2797), 8.25!)
        Me.FieldLabel28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FieldLabel28.Location = New System.Drawing.Point(271, 276)
        Me.FieldLabel28.Name = StringTable.erp(31705)
        Me.FieldLabel28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FieldLabel28.Size = New System.Drawing.Size(25, 13)
        Me.FieldLabel28.TabIndex = 66
        Me.FieldLabel28.Text = StringTable.erp(28066)
        '
        'ButtonSmall
        '
        Me.ButtonSmall.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonSmall.Font = New System.Drawing.Font(StringTable.erp(2797), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonSmall.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonSmall.Location = New System.Drawing.Point(1190, 790)
        Me.ButtonSmall.Name = StringTable.erp(27227)
        Me.ButtonSmall.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ButtonSmall.Size = New System.Drawing.Size(25, 21)
        Me.ButtonSmall.TabIndex = 7
        Me.ButtonSmall.Text = StringTable.erp(27227)
        Me.ButtonSmall.UseVisualStyleBackColor = False
        '
        'ButtonHelp
        '
        Me.ButtonHelp.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonHelp.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonHelp.Font = New System.Drawing.Font(StringTable.erp(2797), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonHelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonHelp.Location = New System.Drawing.Point(752, 493)
        Me.ButtonHelp.Name = StringTable.erp(27236)
        Me.ButtonHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ButtonHelp.Size = New System.Drawing.Size(40, 24)
        Me.ButtonHelp.TabIndex = 82
        Me.ButtonHelp.Text = StringTable.erp(27160)
        Me.ButtonHelp.UseVisualStyleBackColor = False
        '
        'ShapePanel
        '
        Me.ShapePanel.BackColor = System.Drawing.Color.White
        Me.ShapePanel.Controls.Add(Me.ShapeLabel)
        Me.ShapePanel.Font = New System.Drawing.Font(StringTable.erp(2797), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShapePanel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ShapePanel.Location = New System.Drawing.Point(0, 0)
        Me.ShapePanel.Name = StringTable.erp(27175)
        Me.ShapePanel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShapePanel.Size = New System.Drawing.Size(807, 140)
        Me.ShapePanel.TabIndex = 6
        Me.ShapePanel.TabStop = True
        '
        'ShapeLabel
        '
        Me.ShapeLabel.BackColor = System.Drawing.SystemColors.Window
        Me.ShapeLabel.Font = New System.Drawing.Font(StringTable.erp(2797), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShapeLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ShapeLabel.Location = New System.Drawing.Point(30, 20)
        Me.ShapeLabel.Name = StringTable.erp(27352)
        Me.ShapeLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShapeLabel.Size = New System.Drawing.Size(122, 88)
        Me.ShapeLabel.TabIndex = 88
        Me.ShapeLabel.Tag = StringTable.erp(27277)
        Me.ShapeLabel.Text = StringTable.erp(27312)
        '
        'SizeMarkerGroup
        '
        Me.SizeMarkerGroup.BackColor = System.Drawing.SystemColors.Control
        Me.SizeMarkerGroup.Controls.Add(Me.SizeMarkerOne)
        Me.SizeMarkerGroup.Controls.Add(Me.SizeMarkerTwo)
        Me.SizeMarkerGroup.Controls.Add(Me.SizeMarkerThree)
        Me.SizeMarkerGroup.Controls.Add(Me.SizeMarkerFour)
        Me.SizeMarkerGroup.Controls.Add(Me.SizeMarkerFive)
        Me.SizeMarkerGroup.Controls.Add(Me.SizeMarkerSix)
        Me.SizeMarkerGroup.Font = New System.Drawing.Font(StringTable.erp(2797), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SizeMarkerGroup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SizeMarkerGroup.Location = New System.Drawing.Point(1310, 525)
        Me.SizeMarkerGroup.Name = StringTable.erp(27489)
        Me.SizeMarkerGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.SizeMarkerGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SizeMarkerGroup.Size = New System.Drawing.Size(52, 274)
        Me.SizeMarkerGroup.TabIndex = 4
        Me.SizeMarkerGroup.TabStop = False
        '
        'SizeMarkerOne
        '
        Me.SizeMarkerOne.BackColor = System.Drawing.SystemColors.Menu
        Me.SizeMarkerOne.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SizeMarkerOne.Font = New System.Drawing.Font(StringTable.erp(2797), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SizeMarkerOne.ForeColor = System.Drawing.SystemColors.WindowText
        Me.SizeMarkerOne.Location = New System.Drawing.Point(12, 180)
        Me.SizeMarkerOne.Name = StringTable.erp(27501)
        Me.SizeMarkerOne.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SizeMarkerOne.Size = New System.Drawing.Size(27, 27)
        Me.SizeMarkerOne.TabIndex = 5
        Me.SizeMarkerOne.TabStop = False
        '
        'SizeMarkerTwo
        '
        Me.SizeMarkerTwo.Location = New System.Drawing.Point(12, 81)
        Me.SizeMarkerTwo.Name = StringTable.erp(27393)
        Me.SizeMarkerTwo.Size = New System.Drawing.Size(27, 27)
        Me.SizeMarkerTwo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.SizeMarkerTwo.TabIndex = 6
        Me.SizeMarkerTwo.TabStop = False
        '
        'SizeMarkerThree
        '
        Me.SizeMarkerThree.Location = New System.Drawing.Point(12, 114)
        Me.SizeMarkerThree.Name = StringTable.erp(27440)
        Me.SizeMarkerThree.Size = New System.Drawing.Size(27, 27)
        Me.SizeMarkerThree.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.SizeMarkerThree.TabIndex = 7
        Me.SizeMarkerThree.TabStop = False
        '
        'SizeMarkerFour
        '
        Me.SizeMarkerFour.Location = New System.Drawing.Point(12, 147)
        Me.SizeMarkerFour.Name = StringTable.erp(27591)
        Me.SizeMarkerFour.Size = New System.Drawing.Size(27, 27)
        Me.SizeMarkerFour.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.SizeMarkerFour.TabIndex = 8
        Me.SizeMarkerFour.TabStop = False
        '
        'SizeMarkerFive
        '
        Me.SizeMarkerFive.Location = New System.Drawing.Point(12, 48)
        Me.SizeMarkerFive.Name = StringTable.erp(27646)
        Me.SizeMarkerFive.Size = New System.Drawing.Size(27, 27)
        Me.SizeMarkerFive.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.SizeMarkerFive.TabIndex = 9
        Me.SizeMarkerFive.TabStop = False
        '
        'SizeMarkerSix
        '
        Me.SizeMarkerSix.Location = New System.Drawing.Point(12, 15)
        Me.SizeMarkerSix.Name = StringTable.erp(27620)
        Me.SizeMarkerSix.Size = New System.Drawing.Size(27, 27)
        Me.SizeMarkerSix.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.SizeMarkerSix.TabIndex = 10
        Me.SizeMarkerSix.TabStop = False
        '
        'ButtonCancel
        '
        Me.ButtonCancel.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonCancel.Font = New System.Drawing.Font(StringTable.erp(2797), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonCancel.Location = New System.Drawing.Point(686, 493)
        Me.ButtonCancel.Name = StringTable.erp(27567)
        Me.ButtonCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ButtonCancel.Size = New System.Drawing.Size(61, 24)
        Me.ButtonCancel.TabIndex = 81
        Me.ButtonCancel.Tag = StringTable.erp(26692)
        Me.ButtonCancel.Text = StringTable.erp(26745)
        Me.ButtonCancel.UseVisualStyleBackColor = False
        '
        'ButtonOk
        '
        Me.ButtonOk.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonOk.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonOk.Font = New System.Drawing.Font(StringTable.erp(2797), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonOk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonOk.Location = New System.Drawing.Point(620, 493)
        Me.ButtonOk.Name = StringTable.erp(26647)
        Me.ButtonOk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ButtonOk.Size = New System.Drawing.Size(61, 24)
        Me.ButtonOk.TabIndex = 80
        Me.ButtonOk.Tag = StringTable.erp(26638)
        Me.ButtonOk.Text = StringTable.erp(26664)
        Me.ButtonOk.UseVisualStyleBackColor = False
        '
        'HiddenTextBox
        '
        Me.HiddenTextBox.AcceptsReturn = True
        Me.HiddenTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.HiddenTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.HiddenTextBox.Font = New System.Drawing.Font(StringTable.erp(2797), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HiddenTextBox.ForeColor = System.Drawing.Color.Black
        Me.HiddenTextBox.Location = New System.Drawing.Point(632, 744)
        Me.HiddenTextBox.MaxLength = 0
        Me.HiddenTextBox.Name = StringTable.erp(26825)
        Me.HiddenTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HiddenTextBox.Size = New System.Drawing.Size(49, 20)
        Me.HiddenTextBox.TabIndex = 0
        Me.HiddenTextBox.Visible = False
        '
        'MagazineGroup
        '
        Me.MagazineGroup.BackColor = System.Drawing.SystemColors.Control
        Me.MagazineGroup.Controls.Add(Me.MagazineColourPicture)
        Me.MagazineGroup.Controls.Add(Me.MagazineValueOne)
        Me.MagazineGroup.Controls.Add(Me.MagazineValueTwo)
        Me.MagazineGroup.Controls.Add(Me.MagazineLabel1)
        Me.MagazineGroup.Controls.Add(Me.MagazineLabel2)
        Me.MagazineGroup.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.MagazineGroup.Font = New System.Drawing.Font(StringTable.erp(2797), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MagazineGroup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MagazineGroup.Location = New System.Drawing.Point(426, 320)
        Me.MagazineGroup.Name = StringTable.erp(26768)
        Me.MagazineGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.MagazineGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MagazineGroup.Size = New System.Drawing.Size(366, 59)
        Me.MagazineGroup.TabIndex = 71
        Me.MagazineGroup.TabStop = False
        Me.MagazineGroup.Tag = StringTable.erp(26956)
        Me.MagazineGroup.Text = StringTable.erp(27007)
        '
        'MagazineColourPicture
        '
        Me.MagazineColourPicture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MagazineColourPicture.Location = New System.Drawing.Point(332, 24)
        Me.MagazineColourPicture.Name = StringTable.erp(26899)
        Me.MagazineColourPicture.Size = New System.Drawing.Size(20, 20)
        Me.MagazineColourPicture.TabIndex = 97
        Me.MagazineColourPicture.TabStop = False
        '
        'MagazineValueOne
        '
        Me.MagazineValueOne.AcceptsReturn = True
        Me.MagazineValueOne.BackColor = System.Drawing.Color.White
        Me.MagazineValueOne.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.MagazineValueOne.Font = New System.Drawing.Font(StringTable.erp(2797), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MagazineValueOne.ForeColor = System.Drawing.Color.Black
        Me.MagazineValueOne.Location = New System.Drawing.Point(190, 24)
        Me.MagazineValueOne.MaxLength = 0
        Me.MagazineValueOne.Name = StringTable.erp(27101)
        Me.MagazineValueOne.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MagazineValueOne.Size = New System.Drawing.Size(49, 20)
        Me.MagazineValueOne.TabIndex = 75
        Me.MagazineValueOne.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'MagazineValueTwo
        '
        Me.MagazineValueTwo.AcceptsReturn = True
        Me.MagazineValueTwo.BackColor = System.Drawing.Color.White
        Me.MagazineValueTwo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.MagazineValueTwo.Font = New System.Drawing.Font(StringTable.erp(2797), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MagazineValueTwo.ForeColor = System.Drawing.Color.Black
        Me.MagazineValueTwo.Location = New System.Drawing.Point(245, 23)
        Me.MagazineValueTwo.MaxLength = 0
        Me.MagazineValueTwo.Name = StringTable.erp(38523)
        Me.MagazineValueTwo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MagazineValueTwo.Size = New System.Drawing.Size(49, 20)
        Me.MagazineValueTwo.TabIndex = 76
        Me.MagazineValueTwo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'MagazineLabel1
        '
        Me.MagazineLabel1.AutoSize = True
        Me.MagazineLabel1.BackColor = System.Drawing.SystemColors.Control
        Me.MagazineLabel1.Font = New System.Drawing.Font(StringTable.erp(2797), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MagazineLabel1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MagazineLabel1.Location = New System.Drawing.Point(17, 27)
        Me.MagazineLabel1.Name = StringTable.erp(38416)
        Me.MagazineLabel1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MagazineLabel1.Size = New System.Drawing.Size(109, 13)
        Me.MagazineLabel1.TabIndex = 78
        Me.MagazineLabel1.Tag = StringTable.erp(38409)
        Me.MagazineLabel1.Text = StringTable.erp(38603)
        '
        'MagazineLabel2
        '
        Me.MagazineLabel2.AutoSize = True
        Me.MagazineLabel2.BackColor = System.Drawing.SystemColors.Control
        Me.MagazineLabel2.Font = New System.Drawing.Font(StringTable.erp(2797), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MagazineLabel2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MagazineLabel2.Location = New System.Drawing.Point(303, 26)
        Me.MagazineLabel2.Name = StringTable.erp(37378)
        Me.MagazineLabel2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MagazineLabel2.Size = New System.Drawing.Size(23, 13)
        Me.MagazineLabel2.TabIndex = 77
        Me.MagazineLabel2.Text = StringTable.erp(23582)
        '
        'DimensionsGroup
        '
        Me.DimensionsGroup.BackColor = System.Drawing.SystemColors.Control
        Me.DimensionsGroup.Controls.Add(Me.DimCheck)
        Me.DimensionsGroup.Controls.Add(Me.DimValueOne)
        Me.DimensionsGroup.Controls.Add(Me.DimValueTwo)
        Me.DimensionsGroup.Controls.Add(Me.DimValueThree)
        Me.DimensionsGroup.Controls.Add(Me.DimValueFour)
        Me.DimensionsGroup.Controls.Add(Me.DimValueFive)
        Me.DimensionsGroup.Controls.Add(Me.DimValueSix)
        Me.DimensionsGroup.Controls.Add(Me.DimValueSeven)
        Me.DimensionsGroup.Controls.Add(Me.DimLabel1)
        Me.DimensionsGroup.Controls.Add(Me.DimLabel2)
        Me.DimensionsGroup.Controls.Add(Me.DimLabel3)
        Me.DimensionsGroup.Controls.Add(Me.DimLabel4)
        Me.DimensionsGroup.Controls.Add(Me.DimLabel5)
        Me.DimensionsGroup.Controls.Add(Me.DimLabel6)
        Me.DimensionsGroup.Controls.Add(Me.DimLabel7)
        Me.DimensionsGroup.Controls.Add(Me.DimLabel8)
        Me.DimensionsGroup.Controls.Add(Me.DimLabel9)
        Me.DimensionsGroup.Controls.Add(Me.DimLabel10)
        Me.DimensionsGroup.Controls.Add(Me.DimLabel11)
        Me.DimensionsGroup.Controls.Add(Me.DimLabel12)
        Me.DimensionsGroup.Controls.Add(Me.DimLabel13)
        Me.DimensionsGroup.Controls.Add(Me.DimLabel14)
        Me.DimensionsGroup.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.DimensionsGroup.Font = New System.Drawing.Font(StringTable.erp(2797), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DimensionsGroup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DimensionsGroup.Location = New System.Drawing.Point(426, 156)
        Me.DimensionsGroup.Name = StringTable.erp(37596)
        Me.DimensionsGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.DimensionsGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DimensionsGroup.Size = New System.Drawing.Size(366, 155)
        Me.DimensionsGroup.TabIndex = 57
        Me.DimensionsGroup.TabStop = False
        Me.DimensionsGroup.Tag = StringTable.erp(37620)
        Me.DimensionsGroup.Text = StringTable.erp(35983)
        '
        'DimCheck
        '
        Me.DimCheck.AutoSize = True
        Me.DimCheck.Font = New System.Drawing.Font(StringTable.erp(2797), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DimCheck.Location = New System.Drawing.Point(17, 126)
        Me.DimCheck.Name = StringTable.erp(36168)
        Me.DimCheck.Size = New System.Drawing.Size(182, 17)
        Me.DimCheck.TabIndex = 150
        Me.DimCheck.Tag = StringTable.erp(36205)
        Me.DimCheck.Text = StringTable.erp(36106)
        Me.DimCheck.UseVisualStyleBackColor = True
        '
        'DimValueOne
        '
        Me.DimValueOne.AcceptsReturn = True
        Me.DimValueOne.BackColor = System.Drawing.Color.White
        Me.DimValueOne.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.DimValueOne.Font = New System.Drawing.Font(StringTable.erp(2797), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DimValueOne.ForeColor = System.Drawing.Color.Black
        Me.DimValueOne.Location = New System.Drawing.Point(275, 97)
        Me.DimValueOne.MaxLength = 0
        Me.DimValueOne.Name = StringTable.erp(36319)
        Me.DimValueOne.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DimValueOne.Size = New System.Drawing.Size(23, 21)
        Me.DimValueOne.TabIndex = 81
        Me.DimValueOne.Tag = StringTable.erp(36347)
        Me.DimValueOne.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'DimValueTwo
        '
        Me.DimValueTwo.AcceptsReturn = True
        Me.DimValueTwo.BackColor = System.Drawing.Color.White
        Me.DimValueTwo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.DimValueTwo.Font = New System.Drawing.Font(StringTable.erp(2797), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DimValueTwo.ForeColor = System.Drawing.Color.Black
        Me.DimValueTwo.Location = New System.Drawing.Point(275, 73)
        Me.DimValueTwo.MaxLength = 0
        Me.DimValueTwo.Name = StringTable.erp(36250)
        Me.DimValueTwo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DimValueTwo.Size = New System.Drawing.Size(23, 21)
        Me.DimValueTwo.TabIndex = 79
        Me.DimValueTwo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'DimValueThree
        '
        Me.DimValueThree.AcceptsReturn = True
        Me.DimValueThree.BackColor = System.Drawing.Color.White
        Me.DimValueThree.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.DimValueThree.Font = New System.Drawing.Font(StringTable.erp(2797), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DimValueThree.ForeColor = System.Drawing.Color.Black
        Me.DimValueThree.Location = New System.Drawing.Point(275, 121)
        Me.DimValueThree.MaxLength = 0
        Me.DimValueThree.Name = StringTable.erp(36270)
        Me.DimValueThree.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DimValueThree.Size = New System.Drawing.Size(49, 21)
        Me.DimValueThree.TabIndex = 83
        Me.DimValueThree.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'DimValueFour
        '
        Me.DimValueFour.AcceptsReturn = True
        Me.DimValueFour.BackColor = System.Drawing.Color.White
        Me.DimValueFour.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.DimValueFour.Font = New System.Drawing.Font(StringTable.erp(2797), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DimValueFour.ForeColor = System.Drawing.Color.Black
        Me.DimValueFour.Location = New System.Drawing.Point(301, 97)
        Me.DimValueFour.MaxLength = 0
        Me.DimValueFour.Name = StringTable.erp(35399)
        Me.DimValueFour.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DimValueFour.Size = New System.Drawing.Size(23, 21)
        Me.DimValueFour.TabIndex = 82
        Me.DimValueFour.Tag = StringTable.erp(35453)
        Me.DimValueFour.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'DimValueFive
        '
        Me.DimValueFive.AcceptsReturn = True
        Me.DimValueFive.BackColor = System.Drawing.Color.White
        Me.DimValueFive.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.DimValueFive.Font = New System.Drawing.Font(StringTable.erp(2797), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DimValueFive.ForeColor = System.Drawing.Color.Black
        Me.DimValueFive.Location = New System.Drawing.Point(301, 73)
        Me.DimValueFive.MaxLength = 0
        Me.DimValueFive.Name = StringTable.erp(35342)
        Me.DimValueFive.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DimValueFive.Size = New System.Drawing.Size(23, 21)
        Me.DimValueFive.TabIndex = 80
        Me.DimValueFive.Tag = StringTable.erp(35386)
        Me.DimValueFive.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'DimValueSix
        '
        Me.DimValueSix.AcceptsReturn = True
        Me.DimValueSix.BackColor = System.Drawing.Color.White
        Me.DimValueSix.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.DimValueSix.Font = New System.Drawing.Font(StringTable.erp(2797), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DimValueSix.ForeColor = System.Drawing.Color.Black
        Me.DimValueSix.Location = New System.Drawing.Point(275, 49)
        Me.DimValueSix.MaxLength = 0
        Me.DimValueSix.Name = StringTable.erp(35547)
        Me.DimValueSix.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DimValueSix.Size = New System.Drawing.Size(49, 21)
        Me.DimValueSix.TabIndex = 78
        Me.DimValueSix.Tag = StringTable.erp(35505)
        Me.DimValueSix.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'DimValueSeven
        '
        Me.DimValueSeven.AcceptsReturn = True
        Me.DimValueSeven.BackColor = System.Drawing.Color.White
        Me.DimValueSeven.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.DimValueSeven.Font = New System.Drawing.Font(StringTable.erp(2797), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DimValueSeven.ForeColor = System.Drawing.Color.Black
        Me.DimValueSeven.Location = New System.Drawing.Point(275, 25)
        Me.DimValueSeven.MaxLength = 0
        Me.DimValueSeven.Name = StringTable.erp(35592)
        Me.DimValueSeven.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DimValueSeven.Size = New System.Drawing.Size(49, 21)
        Me.DimValueSeven.TabIndex = 77
        Me.DimValueSeven.Tag = StringTable.erp(35644)
        Me.DimValueSeven.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'DimLabel1
        '
        Me.DimLabel1.AutoSize = True
        Me.DimLabel1.BackColor = System.Drawing.SystemColors.Control
        Me.DimLabel1.Font = New System.Drawing.Font(StringTable.erp(2797), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DimLabel1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DimLabel1.Location = New System.Drawing.Point(333, 121)
        Me.DimLabel1.Name = StringTable.erp(35833)
        Me.DimLabel1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DimLabel1.Size = New System.Drawing.Size(23, 13)
        Me.DimLabel1.TabIndex = 98
        Me.DimLabel1.Text = StringTable.erp(23582)
        '
        'DimLabel2
        '
        Me.DimLabel2.AutoSize = True
        Me.DimLabel2.BackColor = System.Drawing.SystemColors.Control
        Me.DimLabel2.Font = New System.Drawing.Font(StringTable.erp(2797), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DimLabel2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DimLabel2.Location = New System.Drawing.Point(17, 126)
        Me.DimLabel2.Name = StringTable.erp(35759)
        Me.DimLabel2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DimLabel2.Size = New System.Drawing.Size(0, 13)
        Me.DimLabel2.TabIndex = 97
        Me.DimLabel2.Tag = StringTable.erp(34930)
        '
        'DimLabel3
        '
        Me.DimLabel3.AutoSize = True
        Me.DimLabel3.BackColor = System.Drawing.SystemColors.Control
        Me.DimLabel3.Font = New System.Drawing.Font(StringTable.erp(2797), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DimLabel3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DimLabel3.Location = New System.Drawing.Point(17, 101)
        Me.DimLabel3.Name = StringTable.erp(35172)
        Me.DimLabel3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DimLabel3.Size = New System.Drawing.Size(159, 13)
        Me.DimLabel3.TabIndex = 96
        Me.DimLabel3.Tag = StringTable.erp(46734)
        Me.DimLabel3.Text = StringTable.erp(46772)
        '
        'DimLabel4
        '
        Me.DimLabel4.AutoSize = True
        Me.DimLabel4.BackColor = System.Drawing.SystemColors.Control
        Me.DimLabel4.Font = New System.Drawing.Font(StringTable.erp(2797), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DimLabel4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DimLabel4.Location = New System.Drawing.Point(17, 77)
        Me.DimLabel4.Name = StringTable.erp(47069)
        Me.DimLabel4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DimLabel4.Size = New System.Drawing.Size(101, 13)
        Me.DimLabel4.TabIndex = 95
        Me.DimLabel4.Tag = StringTable.erp(47084)
        Me.DimLabel4.Text = StringTable.erp(46992)
        '
        'DimLabel5
        '
        Me.DimLabel5.AutoSize = True
        Me.DimLabel5.BackColor = System.Drawing.SystemColors.Control
        Me.DimLabel5.Font = New System.Drawing.Font(StringTable.erp(2797), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DimLabel5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DimLabel5.Location = New System.Drawing.Point(333, 99)
        Me.DimLabel5.Name = StringTable.erp(47032)
        Me.DimLabel5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DimLabel5.Size = New System.Drawing.Size(23, 13)
        Me.DimLabel5.TabIndex = 94
        Me.DimLabel5.Text = StringTable.erp(23582)
        '
        'DimLabel6
        '
        Me.DimLabel6.AutoSize = True
        Me.DimLabel6.BackColor = System.Drawing.SystemColors.Control
        Me.DimLabel6.Font = New System.Drawing.Font(StringTable.erp(2797), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DimLabel6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DimLabel6.Location = New System.Drawing.Point(333, 75)
        Me.DimLabel6.Name = StringTable.erp(47018)
        Me.DimLabel6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DimLabel6.Size = New System.Drawing.Size(20, 13)
        Me.DimLabel6.TabIndex = 93
        Me.DimLabel6.Text = StringTable.erp(46308)
        '
        'DimLabel7
        '
        Me.DimLabel7.AutoSize = True
        Me.DimLabel7.BackColor = System.Drawing.SystemColors.Control
        Me.DimLabel7.Font = New System.Drawing.Font(StringTable.erp(2797), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DimLabel7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DimLabel7.Location = New System.Drawing.Point(249, 79)
        Me.DimLabel7.Name = StringTable.erp(46427)
        Me.DimLabel7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DimLabel7.Size = New System.Drawing.Size(25, 13)
        Me.DimLabel7.TabIndex = 92
        Me.DimLabel7.Text = StringTable.erp(46363)
        '
        'DimLabel8
        '
        Me.DimLabel8.AutoSize = True
        Me.DimLabel8.BackColor = System.Drawing.SystemColors.Control
        Me.DimLabel8.Font = New System.Drawing.Font(StringTable.erp(2797), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DimLabel8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DimLabel8.Location = New System.Drawing.Point(249, 103)
        Me.DimLabel8.Name = StringTable.erp(46392)
        Me.DimLabel8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DimLabel8.Size = New System.Drawing.Size(28, 13)
        Me.DimLabel8.TabIndex = 91
        Me.DimLabel8.Text = StringTable.erp(46582)
        '
        'DimLabel9
        '
        Me.DimLabel9.AutoSize = True
        Me.DimLabel9.BackColor = System.Drawing.SystemColors.Control
        Me.DimLabel9.Font = New System.Drawing.Font(StringTable.erp(2797), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DimLabel9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DimLabel9.Location = New System.Drawing.Point(249, 31)
        Me.DimLabel9.Name = StringTable.erp(46467)
        Me.DimLabel9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DimLabel9.Size = New System.Drawing.Size(26, 13)
        Me.DimLabel9.TabIndex = 90
        Me.DimLabel9.Text = StringTable.erp(46524)
        '
        'DimLabel10
        '
        Me.DimLabel10.AutoSize = True
        Me.DimLabel10.BackColor = System.Drawing.SystemColors.Control
        Me.DimLabel10.Font = New System.Drawing.Font(StringTable.erp(2797), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DimLabel10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DimLabel10.Location = New System.Drawing.Point(249, 55)
        Me.DimLabel10.Name = StringTable.erp(44495)
        Me.DimLabel10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DimLabel10.Size = New System.Drawing.Size(28, 13)
        Me.DimLabel10.TabIndex = 89
        Me.DimLabel10.Text = StringTable.erp(43142)
        '
        'DimLabel11
        '
        Me.DimLabel11.AutoSize = True
        Me.DimLabel11.BackColor = System.Drawing.SystemColors.Control
        Me.DimLabel11.Font = New System.Drawing.Font(StringTable.erp(2797), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DimLabel11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DimLabel11.Location = New System.Drawing.Point(333, 51)
        Me.DimLabel11.Name = StringTable.erp(55071)
        Me.DimLabel11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DimLabel11.Size = New System.Drawing.Size(23, 13)
        Me.DimLabel11.TabIndex = 88
        Me.DimLabel11.Text = StringTable.erp(23582)
        '
        'DimLabel12
        '
        Me.DimLabel12.AutoSize = True
        Me.DimLabel12.BackColor = System.Drawing.SystemColors.Control
        Me.DimLabel12.Font = New System.Drawing.Font(StringTable.erp(2797), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DimLabel12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DimLabel12.Location = New System.Drawing.Point(333, 27)
        Me.DimLabel12.Name = StringTable.erp(54776)
        Me.DimLabel12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DimLabel12.Size = New System.Drawing.Size(23, 13)
        Me.DimLabel12.TabIndex = 87
        Me.DimLabel12.Text = StringTable.erp(23582)
        '
        'DimLabel13
        '
        Me.DimLabel13.AutoSize = True
        Me.DimLabel13.BackColor = System.Drawing.SystemColors.Control
        Me.DimLabel13.Font = New System.Drawing.Font(StringTable.erp(2797), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DimLabel13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DimLabel13.Location = New System.Drawing.Point(17, 53)
        Me.DimLabel13.Name = StringTable.erp(53975)
        Me.DimLabel13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DimLabel13.Size = New System.Drawing.Size(144, 13)
        Me.DimLabel13.TabIndex = 86
        Me.DimLabel13.Tag = StringTable.erp(53996)
        Me.DimLabel13.Text = StringTable.erp(49801)
        '
        'DimLabel14
        '
        Me.DimLabel14.AutoSize = True
        Me.DimLabel14.BackColor = System.Drawing.SystemColors.Control
        Me.DimLabel14.Font = New System.Drawing.Font(StringTable.erp(2797), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DimLabel14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DimLabel14.Location = New System.Drawing.Point(17, 29)
        Me.DimLabel14.Name = StringTable.erp(49937)
        Me.DimLabel14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DimLabel14.Size = New System.Drawing.Size(147, 13)
        Me.DimLabel14.TabIndex = 85
        Me.DimLabel14.Tag = StringTable.erp(49949)
        Me.DimLabel14.Text = StringTable.erp(49927)
        '
        'ButtonApply
        '
        Me.ButtonApply.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonApply.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonApply.Font = New System.Drawing.Font(StringTable.erp(2797), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonApply.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonApply.Location = New System.Drawing.Point(539, 493)
        Me.ButtonApply.Name = StringTable.erp(50160)
        Me.ButtonApply.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ButtonApply.Size = New System.Drawing.Size(61, 24)
        Me.ButtonApply.TabIndex = 79
        Me.ButtonApply.Tag = StringTable.erp(50159)
        Me.ButtonApply.Text = StringTable.erp(59133)
        Me.ButtonApply.UseVisualStyleBackColor = False
        '
        'StatusLabel
        '
        Me.StatusLabel.AutoSize = True
        Me.StatusLabel.BackColor = System.Drawing.SystemColors.Control
        Me.StatusLabel.Font = New System.Drawing.Font(StringTable.erp(2797), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.StatusLabel.Location = New System.Drawing.Point(464, 724)
        Me.StatusLabel.Name = StringTable.erp(59046)
        Me.StatusLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StatusLabel.Size = New System.Drawing.Size(98, 13)
        Me.StatusLabel.TabIndex = 2
        Me.StatusLabel.Text = StringTable.erp(59278)
        Me.StatusLabel.Visible = False
        '
        'StatusTextLabel
        '
        Me.StatusTextLabel.AutoSize = True
        Me.StatusTextLabel.BackColor = System.Drawing.SystemColors.Control
        Me.StatusTextLabel.Font = New System.Drawing.Font(StringTable.erp(2797), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusTextLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.StatusTextLabel.Location = New System.Drawing.Point(464, 748)
        Me.StatusTextLabel.Name = StringTable.erp(58556)
        Me.StatusTextLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StatusTextLabel.Size = New System.Drawing.Size(0, 13)
        Me.StatusTextLabel.TabIndex = 1
        Me.StatusTextLabel.Tag = StringTable.erp(58632)
        Me.StatusTextLabel.Visible = False
        '
        'ShapeImageLower
        '
        Me.ShapeImageLower.BackColor = System.Drawing.SystemColors.Window
        Me.ShapeImageLower.Font = New System.Drawing.Font(StringTable.erp(2797), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShapeImageLower.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ShapeImageLower.Image = CType(resources.GetObject(StringTable.erp(58659)), System.Drawing.Image)
        Me.ShapeImageLower.Location = New System.Drawing.Point(945, 550)
        Me.ShapeImageLower.Name = StringTable.erp(58874)
        Me.ShapeImageLower.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShapeImageLower.Size = New System.Drawing.Size(337, 122)
        Me.ShapeImageLower.TabIndex = 89
        Me.ShapeImageLower.TabStop = False
        '
        'ShapeImageFirst
        '
        Me.ShapeImageFirst.BackColor = System.Drawing.SystemColors.Window
        Me.ShapeImageFirst.Cursor = System.Windows.Forms.Cursors.Cross
        Me.ShapeImageFirst.Font = New System.Drawing.Font(StringTable.erp(2797), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShapeImageFirst.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ShapeImageFirst.Image = CType(resources.GetObject(StringTable.erp(58814)), System.Drawing.Image)
        Me.ShapeImageFirst.Location = New System.Drawing.Point(945, 12)
        Me.ShapeImageFirst.Name = StringTable.erp(57975)
        Me.ShapeImageFirst.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShapeImageFirst.Size = New System.Drawing.Size(337, 122)
        Me.ShapeImageFirst.TabIndex = 87
        Me.ShapeImageFirst.TabStop = False
        '
        'ShapeImageSecond
        '
        Me.ShapeImageSecond.BackColor = System.Drawing.SystemColors.Window
        Me.ShapeImageSecond.Font = New System.Drawing.Font(StringTable.erp(2797), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShapeImageSecond.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ShapeImageSecond.Image = CType(resources.GetObject(StringTable.erp(57875)), System.Drawing.Image)
        Me.ShapeImageSecond.Location = New System.Drawing.Point(945, 415)
        Me.ShapeImageSecond.Name = StringTable.erp(57862)
        Me.ShapeImageSecond.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShapeImageSecond.Size = New System.Drawing.Size(337, 122)
        Me.ShapeImageSecond.TabIndex = 86
        Me.ShapeImageSecond.TabStop = False
        '
        'ShapeImageFourth
        '
        Me.ShapeImageFourth.BackColor = System.Drawing.SystemColors.Window
        Me.ShapeImageFourth.Font = New System.Drawing.Font(StringTable.erp(2797), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShapeImageFourth.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ShapeImageFourth.Image = CType(resources.GetObject(StringTable.erp(58069)), System.Drawing.Image)
        Me.ShapeImageFourth.Location = New System.Drawing.Point(945, 150)
        Me.ShapeImageFourth.Name = StringTable.erp(58102)
        Me.ShapeImageFourth.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShapeImageFourth.Size = New System.Drawing.Size(337, 122)
        Me.ShapeImageFourth.TabIndex = 85
        Me.ShapeImageFourth.TabStop = False
        '
        'ShapeImageThird
        '
        Me.ShapeImageThird.BackColor = System.Drawing.SystemColors.Window
        Me.ShapeImageThird.Font = New System.Drawing.Font(StringTable.erp(2797), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShapeImageThird.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ShapeImageThird.Image = CType(resources.GetObject(StringTable.erp(58007)), System.Drawing.Image)
        Me.ShapeImageThird.Location = New System.Drawing.Point(945, 280)
        Me.ShapeImageThird.Name = StringTable.erp(57996)
        Me.ShapeImageThird.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShapeImageThird.Size = New System.Drawing.Size(337, 122)
        Me.ShapeImageThird.TabIndex = 84
        Me.ShapeImageThird.TabStop = False
        '
        'IconPicture
        '
        Me.IconPicture.Image = CType(resources.GetObject(StringTable.erp(58041)), System.Drawing.Image)
        Me.IconPicture.Location = New System.Drawing.Point(1030, 785)
        Me.IconPicture.Name = StringTable.erp(58194)
        Me.IconPicture.Size = New System.Drawing.Size(16, 16)
        Me.IconPicture.TabIndex = 90
        Me.IconPicture.TabStop = False
        '
        'GeometryForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(800, 539)
        Me.Controls.Add(Me.ShapeImageLower)
        Me.Controls.Add(Me.ShapeImageFirst)
        Me.Controls.Add(Me.ShapeImageSecond)
        Me.Controls.Add(Me.ShapeImageFourth)
        Me.Controls.Add(Me.ShapeImageThird)
        Me.Controls.Add(Me.GeometryGroup)
        Me.Controls.Add(Me.ButtonSmall)
        Me.Controls.Add(Me.ButtonHelp)
        Me.Controls.Add(Me.ShapePanel)
        Me.Controls.Add(Me.SizeMarkerGroup)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOk)
        Me.Controls.Add(Me.HiddenTextBox)
        Me.Controls.Add(Me.MagazineGroup)
        Me.Controls.Add(Me.DimensionsGroup)
        Me.Controls.Add(Me.ButtonApply)
        Me.Controls.Add(Me.IconPicture)
        Me.Controls.Add(Me.StatusLabel)
        Me.Controls.Add(Me.StatusTextLabel)
        Me.Font = New System.Drawing.Font(StringTable.erp(2797), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(385, 295)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = StringTable.erp(60640)
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = StringTable.erp(60559)
        Me.Text = StringTable.erp(60141)
        Me.GeometryGroup.ResumeLayout(False)
        Me.GeometryGroup.PerformLayout()
        CType(Me.BackgroundColourPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ShapePanel.ResumeLayout(False)
        Me.SizeMarkerGroup.ResumeLayout(False)
        CType(Me.SizeMarkerOne, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SizeMarkerTwo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SizeMarkerThree, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SizeMarkerFour, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SizeMarkerFive, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SizeMarkerSix, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MagazineGroup.ResumeLayout(False)
        Me.MagazineGroup.PerformLayout()
        CType(Me.MagazineColourPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DimensionsGroup.ResumeLayout(False)
        Me.DimensionsGroup.PerformLayout()
        CType(Me.ShapeImageLower, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ShapeImageFirst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ShapeImageSecond, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ShapeImageFourth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ShapeImageThird, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IconPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents ValueBoxOne As System.Windows.Forms.TextBox
    Public WithEvents ValueBoxTwo As System.Windows.Forms.TextBox
    Public WithEvents ValueBoxThree As System.Windows.Forms.TextBox
    Public WithEvents ValueBoxFour As System.Windows.Forms.TextBox
    Public WithEvents ValueBoxFive As System.Windows.Forms.TextBox
    Public WithEvents ValueBoxSix As System.Windows.Forms.TextBox
    Public WithEvents ValueBoxSeven As System.Windows.Forms.TextBox
    Public WithEvents ValueBoxEight As System.Windows.Forms.TextBox
    Public WithEvents ValueBoxNine As System.Windows.Forms.TextBox
    Public WithEvents ShapeTypeCombo As System.Windows.Forms.ComboBox
    Public WithEvents OptionCheckBox As System.Windows.Forms.CheckBox
    Public WithEvents FieldLabel1 As System.Windows.Forms.Label
    Public WithEvents FieldLabel2 As System.Windows.Forms.Label
    Public WithEvents FieldLabel3 As System.Windows.Forms.Label
    Public WithEvents FieldLabel4 As System.Windows.Forms.Label
    Public WithEvents FieldLabel5 As System.Windows.Forms.Label
    Public WithEvents FieldLabel6 As System.Windows.Forms.Label
    Public WithEvents FieldLabel7 As System.Windows.Forms.Label
    Public WithEvents FieldLabel8 As System.Windows.Forms.Label
    Public WithEvents FieldLabel9 As System.Windows.Forms.Label
    Public WithEvents FieldLabel10 As System.Windows.Forms.Label
    Public WithEvents FieldLabel11 As System.Windows.Forms.Label
    Public WithEvents FieldLabel12 As System.Windows.Forms.Label
    Public WithEvents FieldLabel13 As System.Windows.Forms.Label
    Public WithEvents FieldLabel14 As System.Windows.Forms.Label
    Public WithEvents FieldLabel15 As System.Windows.Forms.Label
    Public WithEvents FieldLabel16 As System.Windows.Forms.Label
    Public WithEvents FieldLabel17 As System.Windows.Forms.Label
    Public WithEvents FieldLabel18 As System.Windows.Forms.Label
    Public WithEvents FieldLabel19 As System.Windows.Forms.Label
    Public WithEvents FieldLabel20 As System.Windows.Forms.Label
    Public WithEvents FieldLabel21 As System.Windows.Forms.Label
    Public WithEvents FieldLabel22 As System.Windows.Forms.Label
    Public WithEvents FieldLabel23 As System.Windows.Forms.Label
    Public WithEvents FieldLabel24 As System.Windows.Forms.Label
    Public WithEvents FieldLabel25 As System.Windows.Forms.Label
    Public WithEvents FieldLabel26 As System.Windows.Forms.Label
    Public WithEvents FieldLabel27 As System.Windows.Forms.Label
    Public WithEvents FieldLabel28 As System.Windows.Forms.Label
    Public WithEvents MagazineValueOne As System.Windows.Forms.TextBox
    Public WithEvents MagazineValueTwo As System.Windows.Forms.TextBox
    Public WithEvents MagazineLabel1 As System.Windows.Forms.Label
    Public WithEvents MagazineLabel2 As System.Windows.Forms.Label
    Public WithEvents DimValueOne As System.Windows.Forms.TextBox
    Public WithEvents DimCheck As System.Windows.Forms.CheckBox
    Public WithEvents DimValueTwo As System.Windows.Forms.TextBox
    Public WithEvents DimValueThree As System.Windows.Forms.TextBox
    Public WithEvents DimValueFour As System.Windows.Forms.TextBox
    Public WithEvents DimValueFive As System.Windows.Forms.TextBox
    Public WithEvents DimValueSix As System.Windows.Forms.TextBox
    Public WithEvents DimValueSeven As System.Windows.Forms.TextBox
    Public WithEvents DimLabel1 As System.Windows.Forms.Label
    Public WithEvents DimLabel2 As System.Windows.Forms.Label
    Public WithEvents DimLabel3 As System.Windows.Forms.Label
    Public WithEvents DimLabel4 As System.Windows.Forms.Label
    Public WithEvents DimLabel5 As System.Windows.Forms.Label
    Public WithEvents DimLabel6 As System.Windows.Forms.Label
    Public WithEvents DimLabel7 As System.Windows.Forms.Label
    Public WithEvents DimLabel8 As System.Windows.Forms.Label
    Public WithEvents DimLabel9 As System.Windows.Forms.Label
    Public WithEvents DimLabel10 As System.Windows.Forms.Label
    Public WithEvents DimLabel11 As System.Windows.Forms.Label
    Public WithEvents DimLabel12 As System.Windows.Forms.Label
    Public WithEvents DimLabel13 As System.Windows.Forms.Label
    Public WithEvents DimLabel14 As System.Windows.Forms.Label
    Friend WithEvents BackgroundColourPicture As PictureBox
    Friend WithEvents MagazineColourPicture As PictureBox
#End Region
End Class
