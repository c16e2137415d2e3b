<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class ColorPairSettingsPanel
    Inherits System.Windows.Forms.UserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer


    Public WithEvents SecondaryNameBox As System.Windows.Forms.TextBox
    Public WithEvents SecondarySecondColorButton As System.Windows.Forms.Button
    Public WithEvents SecondaryValueBox2 As System.Windows.Forms.TextBox
    Public WithEvents SecondaryValueBox1 As System.Windows.Forms.TextBox
    Public WithEvents SecondaryValueBox7 As System.Windows.Forms.TextBox
    Public WithEvents SecondaryValueBox6 As System.Windows.Forms.TextBox
    Public WithEvents SecondaryValueBox4 As System.Windows.Forms.TextBox
    Public WithEvents SecondaryValueBox3 As System.Windows.Forms.TextBox
    Public WithEvents SecondaryValueBox5 As System.Windows.Forms.TextBox
    Public WithEvents SecondaryFirstColorButton As System.Windows.Forms.Button
    Public WithEvents SecondaryReadout5 As System.Windows.Forms.Label
    Public WithEvents SecondaryReadout7 As System.Windows.Forms.Label
    Public WithEvents SecondaryReadout6 As System.Windows.Forms.Label
    Public WithEvents SecondaryReadout8 As System.Windows.Forms.Label
    Public WithEvents SecondaryReadout1 As System.Windows.Forms.Label
    Public WithEvents SecondaryReadout3 As System.Windows.Forms.Label
    Public WithEvents SecondaryReadout2 As System.Windows.Forms.Label
    Public WithEvents SecondaryReadout4 As System.Windows.Forms.Label
    Public WithEvents SecondaryHeaderLabel As System.Windows.Forms.Label
    Public WithEvents SecondaryCaption2 As System.Windows.Forms.Label
    Public WithEvents SecondaryCaption1 As System.Windows.Forms.Label
    Public WithEvents SecondaryCaption7 As System.Windows.Forms.Label
    Public WithEvents SecondaryCaption6 As System.Windows.Forms.Label
    Public WithEvents SecondaryCaption4 As System.Windows.Forms.Label
    Public WithEvents SecondaryCaption3 As System.Windows.Forms.Label
    Public WithEvents SecondaryCaption5 As System.Windows.Forms.Label
    Public WithEvents SecondaryCaption8 As System.Windows.Forms.Label
    Public WithEvents SecondaryGroup As System.Windows.Forms.GroupBox
    Public WithEvents ApplyButton As System.Windows.Forms.Button
    Public WithEvents PrimaryNameBox As System.Windows.Forms.TextBox
    Public WithEvents PrimaryFirstColorButton As System.Windows.Forms.Button
    Public WithEvents PrimaryValueBox5 As System.Windows.Forms.TextBox
    Public WithEvents PrimaryValueBox3 As System.Windows.Forms.TextBox
    Public WithEvents PrimaryValueBox4 As System.Windows.Forms.TextBox
    Public WithEvents PrimaryValueBox6 As System.Windows.Forms.TextBox
    Public WithEvents PrimaryValueBox7 As System.Windows.Forms.TextBox
    Public WithEvents PrimaryValueBox1 As System.Windows.Forms.TextBox
    Public WithEvents PrimaryValueBox2 As System.Windows.Forms.TextBox
    Public WithEvents PrimarySecondColorButton As System.Windows.Forms.Button
    Public WithEvents PrimaryReadout5 As System.Windows.Forms.Label
    Public WithEvents PrimaryReadout7 As System.Windows.Forms.Label
    Public WithEvents PrimaryReadout6 As System.Windows.Forms.Label
    Public WithEvents PrimaryReadout1 As System.Windows.Forms.Label
    Public WithEvents PrimaryReadout3 As System.Windows.Forms.Label
    Public WithEvents PrimaryReadout2 As System.Windows.Forms.Label
    Public WithEvents PrimaryReadout4 As System.Windows.Forms.Label
    Public WithEvents PrimaryHeaderLabel As System.Windows.Forms.Label
    Public WithEvents PrimaryCaption8 As System.Windows.Forms.Label
    Public WithEvents PrimaryCaption5 As System.Windows.Forms.Label
    Public WithEvents PrimaryCaption3 As System.Windows.Forms.Label
    Public WithEvents PrimaryCaption4 As System.Windows.Forms.Label
    Public WithEvents PrimaryCaption6 As System.Windows.Forms.Label
    Public WithEvents PrimaryCaption7 As System.Windows.Forms.Label
    Public WithEvents PrimaryCaption1 As System.Windows.Forms.Label
    Public WithEvents PrimaryCaption2 As System.Windows.Forms.Label
    Public WithEvents PrimaryGroup As System.Windows.Forms.GroupBox

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SecondaryGroup = New System.Windows.Forms.GroupBox()
        Me.SecondaryNameBox = New System.Windows.Forms.TextBox()
        Me.SecondarySecondColorButton = New System.Windows.Forms.Button()
        Me.SecondaryValueBox2 = New System.Windows.Forms.TextBox()
        Me.SecondaryValueBox1 = New System.Windows.Forms.TextBox()
        Me.SecondaryValueBox7 = New System.Windows.Forms.TextBox()
        Me.SecondaryValueBox6 = New System.Windows.Forms.TextBox()
        Me.SecondaryValueBox4 = New System.Windows.Forms.TextBox()
        Me.SecondaryValueBox3 = New System.Windows.Forms.TextBox()
        Me.SecondaryValueBox5 = New System.Windows.Forms.TextBox()
        Me.SecondaryFirstColorButton = New System.Windows.Forms.Button()
        Me.SecondaryReadout5 = New System.Windows.Forms.Label()
        Me.SecondaryReadout7 = New System.Windows.Forms.Label()
        Me.SecondaryReadout6 = New System.Windows.Forms.Label()
        Me.SecondaryReadout8 = New System.Windows.Forms.Label()
        Me.SecondaryReadout1 = New System.Windows.Forms.Label()
        Me.SecondaryReadout3 = New System.Windows.Forms.Label()
        Me.SecondaryReadout2 = New System.Windows.Forms.Label()
        Me.SecondaryReadout4 = New System.Windows.Forms.Label()
        Me.SecondaryHeaderLabel = New System.Windows.Forms.Label()
        Me.SecondaryCaption2 = New System.Windows.Forms.Label()
        Me.SecondaryCaption1 = New System.Windows.Forms.Label()
        Me.SecondaryCaption7 = New System.Windows.Forms.Label()
        Me.SecondaryCaption6 = New System.Windows.Forms.Label()
        Me.SecondaryCaption4 = New System.Windows.Forms.Label()
        Me.SecondaryCaption3 = New System.Windows.Forms.Label()
        Me.SecondaryCaption5 = New System.Windows.Forms.Label()
        Me.SecondaryCaption8 = New System.Windows.Forms.Label()
        Me.ApplyButton = New System.Windows.Forms.Button()
        Me.PrimaryGroup = New System.Windows.Forms.GroupBox()
        Me.PrimaryNameBox = New System.Windows.Forms.TextBox()
        Me.PrimaryFirstColorButton = New System.Windows.Forms.Button()
        Me.PrimaryValueBox5 = New System.Windows.Forms.TextBox()
        Me.PrimaryValueBox3 = New System.Windows.Forms.TextBox()
        Me.PrimaryValueBox4 = New System.Windows.Forms.TextBox()
        Me.PrimaryValueBox6 = New System.Windows.Forms.TextBox()
        Me.PrimaryValueBox7 = New System.Windows.Forms.TextBox()
        Me.PrimaryValueBox1 = New System.Windows.Forms.TextBox()
        Me.PrimaryValueBox2 = New System.Windows.Forms.TextBox()
        Me.PrimarySecondColorButton = New System.Windows.Forms.Button()
        Me.PrimaryReadout5 = New System.Windows.Forms.Label()
        Me.PrimaryReadout7 = New System.Windows.Forms.Label()
        Me.PrimaryReadout6 = New System.Windows.Forms.Label()
        Me.PrimaryReadout1 = New System.Windows.Forms.Label()
        Me.PrimaryReadout3 = New System.Windows.Forms.Label()
        Me.PrimaryReadout2 = New System.Windows.Forms.Label()
        Me.PrimaryReadout4 = New System.Windows.Forms.Label()
        Me.PrimaryHeaderLabel = New System.Windows.Forms.Label()
        Me.PrimaryCaption8 = New System.Windows.Forms.Label()
        Me.PrimaryCaption5 = New System.Windows.Forms.Label()
        Me.PrimaryCaption3 = New System.Windows.Forms.Label()
        Me.PrimaryCaption4 = New System.Windows.Forms.Label()
        Me.PrimaryCaption6 = New System.Windows.Forms.Label()
        Me.PrimaryCaption7 = New System.Windows.Forms.Label()
        Me.PrimaryCaption1 = New System.Windows.Forms.Label()
        Me.PrimaryCaption2 = New System.Windows.Forms.Label()
        Me.SecondaryGroup.SuspendLayout()
        Me.PrimaryGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'SecondaryGroup
        '
        Me.SecondaryGroup.BackColor = System.Drawing.SystemColors.Control
        Me.SecondaryGroup.Controls.Add(Me.SecondaryNameBox)
        Me.SecondaryGroup.Controls.Add(Me.SecondarySecondColorButton)
        Me.SecondaryGroup.Controls.Add(Me.SecondaryValueBox2)
        Me.SecondaryGroup.Controls.Add(Me.SecondaryValueBox1)
        Me.SecondaryGroup.Controls.Add(Me.SecondaryValueBox7)
        Me.SecondaryGroup.Controls.Add(Me.SecondaryValueBox6)
        Me.SecondaryGroup.Controls.Add(Me.SecondaryValueBox4)
        Me.SecondaryGroup.Controls.Add(Me.SecondaryValueBox3)
        Me.SecondaryGroup.Controls.Add(Me.SecondaryValueBox5)
        Me.SecondaryGroup.Controls.Add(Me.SecondaryFirstColorButton)
        Me.SecondaryGroup.Controls.Add(Me.SecondaryReadout5)
        Me.SecondaryGroup.Controls.Add(Me.SecondaryReadout7)
        Me.SecondaryGroup.Controls.Add(Me.SecondaryReadout6)
        Me.SecondaryGroup.Controls.Add(Me.SecondaryReadout8)
        Me.SecondaryGroup.Controls.Add(Me.SecondaryReadout1)
        Me.SecondaryGroup.Controls.Add(Me.SecondaryReadout3)
        Me.SecondaryGroup.Controls.Add(Me.SecondaryReadout2)
        Me.SecondaryGroup.Controls.Add(Me.SecondaryReadout4)
        Me.SecondaryGroup.Controls.Add(Me.SecondaryHeaderLabel)
        Me.SecondaryGroup.Controls.Add(Me.SecondaryCaption2)
        Me.SecondaryGroup.Controls.Add(Me.SecondaryCaption1)
        Me.SecondaryGroup.Controls.Add(Me.SecondaryCaption7)
        Me.SecondaryGroup.Controls.Add(Me.SecondaryCaption6)
        Me.SecondaryGroup.Controls.Add(Me.SecondaryCaption4)
        Me.SecondaryGroup.Controls.Add(Me.SecondaryCaption3)
        Me.SecondaryGroup.Controls.Add(Me.SecondaryCaption5)
        Me.SecondaryGroup.Controls.Add(Me.SecondaryCaption8)
        Me.SecondaryGroup.Font = New System.Drawing.Font(StringTable.GetString(37516), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondaryGroup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SecondaryGroup.Location = New System.Drawing.Point(10, 244)
        Me.SecondaryGroup.Name = StringTable.GetString(37557)
        Me.SecondaryGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.SecondaryGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SecondaryGroup.Size = New System.Drawing.Size(322, 237)
        Me.SecondaryGroup.TabIndex = 19
        Me.SecondaryGroup.TabStop = False
        Me.SecondaryGroup.Tag = StringTable.GetString(37544)
        Me.SecondaryGroup.Text = StringTable.GetString(37717)
        '
        'SecondaryNameBox
        '
        Me.SecondaryNameBox.AcceptsReturn = True
        Me.SecondaryNameBox.BackColor = System.Drawing.Color.White
        Me.SecondaryNameBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.SecondaryNameBox.Font = New System.Drawing.Font(StringTable.GetString(37516), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondaryNameBox.ForeColor = System.Drawing.Color.Black
        Me.SecondaryNameBox.Location = New System.Drawing.Point(122, 25)
        Me.SecondaryNameBox.MaxLength = 0
        Me.SecondaryNameBox.Name = StringTable.GetString(37709)
        Me.SecondaryNameBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SecondaryNameBox.Size = New System.Drawing.Size(142, 21)
        Me.SecondaryNameBox.TabIndex = 39
        Me.SecondaryNameBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'SecondarySecondColorButton
        '
        Me.SecondarySecondColorButton.BackColor = System.Drawing.SystemColors.Control
        Me.SecondarySecondColorButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SecondarySecondColorButton.Font = New System.Drawing.Font(StringTable.GetString(37516), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondarySecondColorButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SecondarySecondColorButton.Location = New System.Drawing.Point(242, 208)
        Me.SecondarySecondColorButton.Name = StringTable.GetString(37650)
        Me.SecondarySecondColorButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SecondarySecondColorButton.Size = New System.Drawing.Size(22, 20)
        Me.SecondarySecondColorButton.TabIndex = 28
        Me.SecondarySecondColorButton.UseVisualStyleBackColor = False
        '
        'SecondaryValueBox2
        '
        Me.SecondaryValueBox2.AcceptsReturn = True
        Me.SecondaryValueBox2.BackColor = System.Drawing.Color.White
        Me.SecondaryValueBox2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.SecondaryValueBox2.Font = New System.Drawing.Font(StringTable.GetString(37516), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondaryValueBox2.ForeColor = System.Drawing.Color.Black
        Me.SecondaryValueBox2.Location = New System.Drawing.Point(215, 71)
        Me.SecondaryValueBox2.MaxLength = 0
        Me.SecondaryValueBox2.Name = StringTable.GetString(37656)
        Me.SecondaryValueBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SecondaryValueBox2.Size = New System.Drawing.Size(49, 21)
        Me.SecondaryValueBox2.TabIndex = 27
        Me.SecondaryValueBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'SecondaryValueBox1
        '
        Me.SecondaryValueBox1.AcceptsReturn = True
        Me.SecondaryValueBox1.BackColor = System.Drawing.Color.White
        Me.SecondaryValueBox1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.SecondaryValueBox1.Font = New System.Drawing.Font(StringTable.GetString(37516), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondaryValueBox1.ForeColor = System.Drawing.Color.Black
        Me.SecondaryValueBox1.Location = New System.Drawing.Point(215, 49)
        Me.SecondaryValueBox1.MaxLength = 0
        Me.SecondaryValueBox1.Name = StringTable.GetString(37642)
        Me.SecondaryValueBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SecondaryValueBox1.Size = New System.Drawing.Size(49, 21)
        Me.SecondaryValueBox1.TabIndex = 26
        Me.SecondaryValueBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'SecondaryValueBox7
        '
        Me.SecondaryValueBox7.AcceptsReturn = True
        Me.SecondaryValueBox7.BackColor = System.Drawing.Color.White
        Me.SecondaryValueBox7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.SecondaryValueBox7.Font = New System.Drawing.Font(StringTable.GetString(37516), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondaryValueBox7.ForeColor = System.Drawing.Color.Black
        Me.SecondaryValueBox7.Location = New System.Drawing.Point(215, 181)
        Me.SecondaryValueBox7.MaxLength = 0
        Me.SecondaryValueBox7.Name = StringTable.GetString(37682)
        Me.SecondaryValueBox7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SecondaryValueBox7.Size = New System.Drawing.Size(49, 21)
        Me.SecondaryValueBox7.TabIndex = 25
        Me.SecondaryValueBox7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'SecondaryValueBox6
        '
        Me.SecondaryValueBox6.AcceptsReturn = True
        Me.SecondaryValueBox6.BackColor = System.Drawing.Color.White
        Me.SecondaryValueBox6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.SecondaryValueBox6.Font = New System.Drawing.Font(StringTable.GetString(37516), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondaryValueBox6.ForeColor = System.Drawing.Color.Black
        Me.SecondaryValueBox6.Location = New System.Drawing.Point(215, 159)
        Me.SecondaryValueBox6.MaxLength = 0
        Me.SecondaryValueBox6.Name = StringTable.GetString(37690)
        Me.SecondaryValueBox6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SecondaryValueBox6.Size = New System.Drawing.Size(49, 21)
        Me.SecondaryValueBox6.TabIndex = 24
        Me.SecondaryValueBox6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'SecondaryValueBox4
        '
        Me.SecondaryValueBox4.AcceptsReturn = True
        Me.SecondaryValueBox4.BackColor = System.Drawing.Color.White
        Me.SecondaryValueBox4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.SecondaryValueBox4.Font = New System.Drawing.Font(StringTable.GetString(37516), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondaryValueBox4.ForeColor = System.Drawing.Color.Black
        Me.SecondaryValueBox4.Location = New System.Drawing.Point(215, 115)
        Me.SecondaryValueBox4.MaxLength = 0
        Me.SecondaryValueBox4.Name = StringTable.GetString(40244)
        Me.SecondaryValueBox4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SecondaryValueBox4.Size = New System.Drawing.Size(49, 21)
        Me.SecondaryValueBox4.TabIndex = 23
        Me.SecondaryValueBox4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'SecondaryValueBox3
        '
        Me.SecondaryValueBox3.AcceptsReturn = True
        Me.SecondaryValueBox3.BackColor = System.Drawing.Color.White
        Me.SecondaryValueBox3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.SecondaryValueBox3.Font = New System.Drawing.Font(StringTable.GetString(37516), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondaryValueBox3.ForeColor = System.Drawing.Color.Black
        Me.SecondaryValueBox3.Location = New System.Drawing.Point(215, 93)
        Me.SecondaryValueBox3.MaxLength = 0
        Me.SecondaryValueBox3.Name = StringTable.GetString(40412)
        Me.SecondaryValueBox3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SecondaryValueBox3.Size = New System.Drawing.Size(49, 21)
        Me.SecondaryValueBox3.TabIndex = 22
        Me.SecondaryValueBox3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'SecondaryValueBox5
        '
        Me.SecondaryValueBox5.AcceptsReturn = True
        Me.SecondaryValueBox5.BackColor = System.Drawing.Color.White
        Me.SecondaryValueBox5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.SecondaryValueBox5.Font = New System.Drawing.Font(StringTable.GetString(37516), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondaryValueBox5.ForeColor = System.Drawing.Color.Black
        Me.SecondaryValueBox5.Location = New System.Drawing.Point(215, 137)
        Me.SecondaryValueBox5.MaxLength = 0
        Me.SecondaryValueBox5.Name = StringTable.GetString(39477)
        Me.SecondaryValueBox5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SecondaryValueBox5.Size = New System.Drawing.Size(49, 21)
        Me.SecondaryValueBox5.TabIndex = 21
        Me.SecondaryValueBox5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'SecondaryFirstColorButton
        '
        Me.SecondaryFirstColorButton.BackColor = System.Drawing.SystemColors.Control
        Me.SecondaryFirstColorButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SecondaryFirstColorButton.Font = New System.Drawing.Font(StringTable.GetString(37516), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondaryFirstColorButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SecondaryFirstColorButton.Location = New System.Drawing.Point(215, 208)
        Me.SecondaryFirstColorButton.Name = StringTable.GetString(39462)
        Me.SecondaryFirstColorButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SecondaryFirstColorButton.Size = New System.Drawing.Size(22, 20)
        Me.SecondaryFirstColorButton.TabIndex = 20
        Me.SecondaryFirstColorButton.UseVisualStyleBackColor = False
        '
        'SecondaryReadout5
        '
        Me.SecondaryReadout5.AutoSize = True
        Me.SecondaryReadout5.BackColor = System.Drawing.SystemColors.Control
        Me.SecondaryReadout5.Font = New System.Drawing.Font(StringTable.GetString(37516), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondaryReadout5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SecondaryReadout5.Location = New System.Drawing.Point(270, 143)
        Me.SecondaryReadout5.Name = StringTable.GetString(39633)
        Me.SecondaryReadout5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SecondaryReadout5.Size = New System.Drawing.Size(44, 13)
        Me.SecondaryReadout5.TabIndex = 48
        Me.SecondaryReadout5.Text = StringTable.GetString(39644)
        '
        'SecondaryReadout7
        '
        Me.SecondaryReadout7.AutoSize = True
        Me.SecondaryReadout7.BackColor = System.Drawing.SystemColors.Control
        Me.SecondaryReadout7.Font = New System.Drawing.Font(StringTable.GetString(37516), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondaryReadout7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SecondaryReadout7.Location = New System.Drawing.Point(270, 187)
        Me.SecondaryReadout7.Name = StringTable.GetString(39745)
        Me.SecondaryReadout7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SecondaryReadout7.Size = New System.Drawing.Size(23, 13)
        Me.SecondaryReadout7.TabIndex = 47
        Me.SecondaryReadout7.Text = StringTable.GetString(34310)
        '
        'SecondaryReadout6
        '
        Me.SecondaryReadout6.AutoSize = True
        Me.SecondaryReadout6.BackColor = System.Drawing.SystemColors.Control
        Me.SecondaryReadout6.Font = New System.Drawing.Font(StringTable.GetString(37516), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondaryReadout6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SecondaryReadout6.Location = New System.Drawing.Point(270, 165)
        Me.SecondaryReadout6.Name = StringTable.GetString(34354)
        Me.SecondaryReadout6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SecondaryReadout6.Size = New System.Drawing.Size(23, 13)
        Me.SecondaryReadout6.TabIndex = 46
        Me.SecondaryReadout6.Text = StringTable.GetString(34310)
        '
        'SecondaryReadout8
        '
        Me.SecondaryReadout8.AutoSize = True
        Me.SecondaryReadout8.BackColor = System.Drawing.SystemColors.Control
        Me.SecondaryReadout8.Font = New System.Drawing.Font(StringTable.GetString(37516), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondaryReadout8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SecondaryReadout8.Location = New System.Drawing.Point(270, 211)
        Me.SecondaryReadout8.Name = StringTable.GetString(34344)
        Me.SecondaryReadout8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SecondaryReadout8.Size = New System.Drawing.Size(0, 13)
        Me.SecondaryReadout8.TabIndex = 45
        '
        'SecondaryReadout1
        '
        Me.SecondaryReadout1.AutoSize = True
        Me.SecondaryReadout1.BackColor = System.Drawing.SystemColors.Control
        Me.SecondaryReadout1.Font = New System.Drawing.Font(StringTable.GetString(37516), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondaryReadout1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SecondaryReadout1.Location = New System.Drawing.Point(270, 55)
        Me.SecondaryReadout1.Name = StringTable.GetString(34526)
        Me.SecondaryReadout1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SecondaryReadout1.Size = New System.Drawing.Size(23, 13)
        Me.SecondaryReadout1.TabIndex = 44
        Me.SecondaryReadout1.Text = StringTable.GetString(34310)
        '
        'SecondaryReadout3
        '
        Me.SecondaryReadout3.AutoSize = True
        Me.SecondaryReadout3.BackColor = System.Drawing.SystemColors.Control
        Me.SecondaryReadout3.Font = New System.Drawing.Font(StringTable.GetString(37516), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondaryReadout3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SecondaryReadout3.Location = New System.Drawing.Point(270, 99)
        Me.SecondaryReadout3.Name = StringTable.GetString(34528)
        Me.SecondaryReadout3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SecondaryReadout3.Size = New System.Drawing.Size(23, 13)
        Me.SecondaryReadout3.TabIndex = 43
        Me.SecondaryReadout3.Text = StringTable.GetString(34310)
        '
        'SecondaryReadout2
        '
        Me.SecondaryReadout2.AutoSize = True
        Me.SecondaryReadout2.BackColor = System.Drawing.SystemColors.Control
        Me.SecondaryReadout2.Font = New System.Drawing.Font(StringTable.GetString(37516), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondaryReadout2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SecondaryReadout2.Location = New System.Drawing.Point(270, 77)
        Me.SecondaryReadout2.Name = StringTable.GetString(34461)
        Me.SecondaryReadout2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SecondaryReadout2.Size = New System.Drawing.Size(23, 13)
        Me.SecondaryReadout2.TabIndex = 42
        Me.SecondaryReadout2.Text = StringTable.GetString(34310)
        '
        'SecondaryReadout4
        '
        Me.SecondaryReadout4.AutoSize = True
        Me.SecondaryReadout4.BackColor = System.Drawing.SystemColors.Control
        Me.SecondaryReadout4.Font = New System.Drawing.Font(StringTable.GetString(37516), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondaryReadout4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SecondaryReadout4.Location = New System.Drawing.Point(270, 121)
        Me.SecondaryReadout4.Name = StringTable.GetString(34284)
        Me.SecondaryReadout4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SecondaryReadout4.Size = New System.Drawing.Size(23, 13)
        Me.SecondaryReadout4.TabIndex = 41
        Me.SecondaryReadout4.Text = StringTable.GetString(34310)
        '
        'SecondaryHeaderLabel
        '
        Me.SecondaryHeaderLabel.BackColor = System.Drawing.SystemColors.Control
        Me.SecondaryHeaderLabel.Font = New System.Drawing.Font(StringTable.GetString(37516), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondaryHeaderLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SecondaryHeaderLabel.Location = New System.Drawing.Point(13, 25)
        Me.SecondaryHeaderLabel.Name = StringTable.GetString(33595)
        Me.SecondaryHeaderLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SecondaryHeaderLabel.Size = New System.Drawing.Size(76, 16)
        Me.SecondaryHeaderLabel.TabIndex = 40
        Me.SecondaryHeaderLabel.Tag = StringTable.GetString(33753)
        Me.SecondaryHeaderLabel.Text = StringTable.GetString(33729)
        '
        'SecondaryCaption2
        '
        Me.SecondaryCaption2.AutoSize = True
        Me.SecondaryCaption2.BackColor = System.Drawing.SystemColors.Control
        Me.SecondaryCaption2.Font = New System.Drawing.Font(StringTable.GetString(37516), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondaryCaption2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SecondaryCaption2.Location = New System.Drawing.Point(13, 74)
        Me.SecondaryCaption2.Name = StringTable.GetString(33741)
        Me.SecondaryCaption2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SecondaryCaption2.Size = New System.Drawing.Size(61, 13)
        Me.SecondaryCaption2.TabIndex = 36
        Me.SecondaryCaption2.Tag = StringTable.GetString(33787)
        Me.SecondaryCaption2.Text = StringTable.GetString(33791)
        '
        'SecondaryCaption1
        '
        Me.SecondaryCaption1.AutoSize = True
        Me.SecondaryCaption1.BackColor = System.Drawing.SystemColors.Control
        Me.SecondaryCaption1.Font = New System.Drawing.Font(StringTable.GetString(37516), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondaryCaption1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SecondaryCaption1.Location = New System.Drawing.Point(13, 52)
        Me.SecondaryCaption1.Name = StringTable.GetString(33764)
        Me.SecondaryCaption1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SecondaryCaption1.Size = New System.Drawing.Size(59, 13)
        Me.SecondaryCaption1.TabIndex = 35
        Me.SecondaryCaption1.Tag = StringTable.GetString(33682)
        Me.SecondaryCaption1.Text = StringTable.GetString(33691)
        '
        'SecondaryCaption7
        '
        Me.SecondaryCaption7.AutoSize = True
        Me.SecondaryCaption7.BackColor = System.Drawing.SystemColors.Control
        Me.SecondaryCaption7.Font = New System.Drawing.Font(StringTable.GetString(37516), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondaryCaption7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SecondaryCaption7.Location = New System.Drawing.Point(13, 184)
        Me.SecondaryCaption7.Name = StringTable.GetString(36489)
        Me.SecondaryCaption7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SecondaryCaption7.Size = New System.Drawing.Size(116, 13)
        Me.SecondaryCaption7.TabIndex = 34
        Me.SecondaryCaption7.Tag = StringTable.GetString(36696)
        Me.SecondaryCaption7.Text = StringTable.GetString(36678)
        '
        'SecondaryCaption6
        '
        Me.SecondaryCaption6.AutoSize = True
        Me.SecondaryCaption6.BackColor = System.Drawing.SystemColors.Control
        Me.SecondaryCaption6.Font = New System.Drawing.Font(StringTable.GetString(37516), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondaryCaption6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SecondaryCaption6.Location = New System.Drawing.Point(13, 162)
        Me.SecondaryCaption6.Name = StringTable.GetString(36625)
        Me.SecondaryCaption6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SecondaryCaption6.Size = New System.Drawing.Size(116, 13)
        Me.SecondaryCaption6.TabIndex = 33
        Me.SecondaryCaption6.Tag = StringTable.GetString(36614)
        Me.SecondaryCaption6.Text = StringTable.GetString(36805)
        '
        'SecondaryCaption4
        '
        Me.SecondaryCaption4.AutoSize = True
        Me.SecondaryCaption4.BackColor = System.Drawing.SystemColors.Control
        Me.SecondaryCaption4.Font = New System.Drawing.Font(StringTable.GetString(37516), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondaryCaption4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SecondaryCaption4.Location = New System.Drawing.Point(13, 118)
        Me.SecondaryCaption4.Name = StringTable.GetString(36833)
        Me.SecondaryCaption4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SecondaryCaption4.Size = New System.Drawing.Size(126, 13)
        Me.SecondaryCaption4.TabIndex = 32
        Me.SecondaryCaption4.Tag = StringTable.GetString(36763)
        Me.SecondaryCaption4.Text = StringTable.GetString(36744)
        '
        'SecondaryCaption3
        '
        Me.SecondaryCaption3.AutoSize = True
        Me.SecondaryCaption3.BackColor = System.Drawing.SystemColors.Control
        Me.SecondaryCaption3.Font = New System.Drawing.Font(StringTable.GetString(37516), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondaryCaption3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SecondaryCaption3.Location = New System.Drawing.Point(13, 96)
        Me.SecondaryCaption3.Name = StringTable.GetString(35909)
        Me.SecondaryCaption3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SecondaryCaption3.Size = New System.Drawing.Size(42, 13)
        Me.SecondaryCaption3.TabIndex = 31
        Me.SecondaryCaption3.Tag = StringTable.GetString(35947)
        Me.SecondaryCaption3.Text = StringTable.GetString(35859)
        '
        'SecondaryCaption5
        '
        Me.SecondaryCaption5.AutoSize = True
        Me.SecondaryCaption5.BackColor = System.Drawing.SystemColors.Control
        Me.SecondaryCaption5.Font = New System.Drawing.Font(StringTable.GetString(37516), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondaryCaption5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SecondaryCaption5.Location = New System.Drawing.Point(13, 140)
        Me.SecondaryCaption5.Name = StringTable.GetString(35847)
        Me.SecondaryCaption5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SecondaryCaption5.Size = New System.Drawing.Size(81, 13)
        Me.SecondaryCaption5.TabIndex = 30
        Me.SecondaryCaption5.Tag = StringTable.GetString(35898)
        Me.SecondaryCaption5.Text = StringTable.GetString(35882)
        '
        'SecondaryCaption8
        '
        Me.SecondaryCaption8.AutoSize = True
        Me.SecondaryCaption8.BackColor = System.Drawing.SystemColors.Control
        Me.SecondaryCaption8.Font = New System.Drawing.Font(StringTable.GetString(37516), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondaryCaption8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SecondaryCaption8.Location = New System.Drawing.Point(13, 212)
        Me.SecondaryCaption8.Name = StringTable.GetString(36041)
        Me.SecondaryCaption8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SecondaryCaption8.Size = New System.Drawing.Size(69, 13)
        Me.SecondaryCaption8.TabIndex = 29
        Me.SecondaryCaption8.Tag = StringTable.GetString(34941)
        Me.SecondaryCaption8.Text = StringTable.GetString(34926)
        '
        'ApplyButton
        '
        Me.ApplyButton.BackColor = System.Drawing.SystemColors.Control
        Me.ApplyButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ApplyButton.Font = New System.Drawing.Font(StringTable.GetString(37516), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ApplyButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ApplyButton.Location = New System.Drawing.Point(252, 487)
        Me.ApplyButton.Name = StringTable.GetString(34849)
        Me.ApplyButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ApplyButton.Size = New System.Drawing.Size(61, 24)
        Me.ApplyButton.TabIndex = 18
        Me.ApplyButton.Tag = StringTable.GetString(35038)
        Me.ApplyButton.Text = StringTable.GetString(46086)
        Me.ApplyButton.UseVisualStyleBackColor = False
        '
        'PrimaryGroup
        '
        Me.PrimaryGroup.BackColor = System.Drawing.SystemColors.Control
        Me.PrimaryGroup.Controls.Add(Me.PrimaryNameBox)
        Me.PrimaryGroup.Controls.Add(Me.PrimaryFirstColorButton)
        Me.PrimaryGroup.Controls.Add(Me.PrimaryValueBox5)
        Me.PrimaryGroup.Controls.Add(Me.PrimaryValueBox3)
        Me.PrimaryGroup.Controls.Add(Me.PrimaryValueBox4)
        Me.PrimaryGroup.Controls.Add(Me.PrimaryValueBox6)
        Me.PrimaryGroup.Controls.Add(Me.PrimaryValueBox7)
        Me.PrimaryGroup.Controls.Add(Me.PrimaryValueBox1)
        Me.PrimaryGroup.Controls.Add(Me.PrimaryValueBox2)
        Me.PrimaryGroup.Controls.Add(Me.PrimarySecondColorButton)
        Me.PrimaryGroup.Controls.Add(Me.PrimaryReadout5)
        Me.PrimaryGroup.Controls.Add(Me.PrimaryReadout7)
        Me.PrimaryGroup.Controls.Add(Me.PrimaryReadout6)
        Me.PrimaryGroup.Controls.Add(Me.PrimaryReadout1)
        Me.PrimaryGroup.Controls.Add(Me.PrimaryReadout3)
        Me.PrimaryGroup.Controls.Add(Me.PrimaryReadout2)
        Me.PrimaryGroup.Controls.Add(Me.PrimaryReadout4)
        Me.PrimaryGroup.Controls.Add(Me.PrimaryHeaderLabel)
        Me.PrimaryGroup.Controls.Add(Me.PrimaryCaption8)
        Me.PrimaryGroup.Controls.Add(Me.PrimaryCaption5)
        Me.PrimaryGroup.Controls.Add(Me.PrimaryCaption3)
        Me.PrimaryGroup.Controls.Add(Me.PrimaryCaption4)
        Me.PrimaryGroup.Controls.Add(Me.PrimaryCaption6)
        Me.PrimaryGroup.Controls.Add(Me.PrimaryCaption7)
        Me.PrimaryGroup.Controls.Add(Me.PrimaryCaption1)
        Me.PrimaryGroup.Controls.Add(Me.PrimaryCaption2)
        Me.PrimaryGroup.Font = New System.Drawing.Font(StringTable.GetString(37516), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrimaryGroup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PrimaryGroup.Location = New System.Drawing.Point(10, 5)
        Me.PrimaryGroup.Name = StringTable.GetString(46131)
        Me.PrimaryGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.PrimaryGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PrimaryGroup.Size = New System.Drawing.Size(322, 233)
        Me.PrimaryGroup.TabIndex = 0
        Me.PrimaryGroup.TabStop = False
        Me.PrimaryGroup.Tag = StringTable.GetString(48589)
        Me.PrimaryGroup.Text = StringTable.GetString(48615)
        '
        'PrimaryNameBox
        '
        Me.PrimaryNameBox.AcceptsReturn = True
        Me.PrimaryNameBox.BackColor = System.Drawing.Color.White
        Me.PrimaryNameBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.PrimaryNameBox.Font = New System.Drawing.Font(StringTable.GetString(37516), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrimaryNameBox.ForeColor = System.Drawing.Color.Black
        Me.PrimaryNameBox.Location = New System.Drawing.Point(122, 23)
        Me.PrimaryNameBox.MaxLength = 0
        Me.PrimaryNameBox.Name = StringTable.GetString(48572)
        Me.PrimaryNameBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PrimaryNameBox.Size = New System.Drawing.Size(142, 21)
        Me.PrimaryNameBox.TabIndex = 37
        Me.PrimaryNameBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'PrimaryFirstColorButton
        '
        Me.PrimaryFirstColorButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.PrimaryFirstColorButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PrimaryFirstColorButton.Font = New System.Drawing.Font(StringTable.GetString(37516), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrimaryFirstColorButton.ForeColor = System.Drawing.Color.Black
        Me.PrimaryFirstColorButton.Location = New System.Drawing.Point(215, 203)
        Me.PrimaryFirstColorButton.Name = StringTable.GetString(47698)
        Me.PrimaryFirstColorButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PrimaryFirstColorButton.Size = New System.Drawing.Size(22, 20)
        Me.PrimaryFirstColorButton.TabIndex = 8
        Me.PrimaryFirstColorButton.UseVisualStyleBackColor = False
        '
        'PrimaryValueBox5
        '
        Me.PrimaryValueBox5.AcceptsReturn = True
        Me.PrimaryValueBox5.BackColor = System.Drawing.Color.White
        Me.PrimaryValueBox5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.PrimaryValueBox5.Font = New System.Drawing.Font(StringTable.GetString(37516), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrimaryValueBox5.ForeColor = System.Drawing.Color.Black
        Me.PrimaryValueBox5.Location = New System.Drawing.Point(215, 135)
        Me.PrimaryValueBox5.MaxLength = 0
        Me.PrimaryValueBox5.Name = StringTable.GetString(47710)
        Me.PrimaryValueBox5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PrimaryValueBox5.Size = New System.Drawing.Size(49, 21)
        Me.PrimaryValueBox5.TabIndex = 5
        Me.PrimaryValueBox5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'PrimaryValueBox3
        '
        Me.PrimaryValueBox3.AcceptsReturn = True
        Me.PrimaryValueBox3.BackColor = System.Drawing.Color.White
        Me.PrimaryValueBox3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.PrimaryValueBox3.Font = New System.Drawing.Font(StringTable.GetString(37516), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrimaryValueBox3.ForeColor = System.Drawing.Color.Black
        Me.PrimaryValueBox3.Location = New System.Drawing.Point(215, 91)
        Me.PrimaryValueBox3.MaxLength = 0
        Me.PrimaryValueBox3.Name = StringTable.GetString(47679)
        Me.PrimaryValueBox3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PrimaryValueBox3.Size = New System.Drawing.Size(49, 21)
        Me.PrimaryValueBox3.TabIndex = 3
        Me.PrimaryValueBox3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'PrimaryValueBox4
        '
        Me.PrimaryValueBox4.AcceptsReturn = True
        Me.PrimaryValueBox4.BackColor = System.Drawing.Color.White
        Me.PrimaryValueBox4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.PrimaryValueBox4.Font = New System.Drawing.Font(StringTable.GetString(37516), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrimaryValueBox4.ForeColor = System.Drawing.Color.Black
        Me.PrimaryValueBox4.Location = New System.Drawing.Point(215, 113)
        Me.PrimaryValueBox4.MaxLength = 0
        Me.PrimaryValueBox4.Name = StringTable.GetString(47656)
        Me.PrimaryValueBox4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PrimaryValueBox4.Size = New System.Drawing.Size(49, 21)
        Me.PrimaryValueBox4.TabIndex = 4
        Me.PrimaryValueBox4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'PrimaryValueBox6
        '
        Me.PrimaryValueBox6.AcceptsReturn = True
        Me.PrimaryValueBox6.BackColor = System.Drawing.Color.White
        Me.PrimaryValueBox6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.PrimaryValueBox6.Font = New System.Drawing.Font(StringTable.GetString(37516), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrimaryValueBox6.ForeColor = System.Drawing.Color.Black
        Me.PrimaryValueBox6.Location = New System.Drawing.Point(215, 157)
        Me.PrimaryValueBox6.MaxLength = 0
        Me.PrimaryValueBox6.Name = StringTable.GetString(47869)
        Me.PrimaryValueBox6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PrimaryValueBox6.Size = New System.Drawing.Size(49, 21)
        Me.PrimaryValueBox6.TabIndex = 6
        Me.PrimaryValueBox6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'PrimaryValueBox7
        '
        Me.PrimaryValueBox7.AcceptsReturn = True
        Me.PrimaryValueBox7.BackColor = System.Drawing.Color.White
        Me.PrimaryValueBox7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.PrimaryValueBox7.Font = New System.Drawing.Font(StringTable.GetString(37516), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrimaryValueBox7.ForeColor = System.Drawing.Color.Black
        Me.PrimaryValueBox7.Location = New System.Drawing.Point(215, 179)
        Me.PrimaryValueBox7.MaxLength = 0
        Me.PrimaryValueBox7.Name = StringTable.GetString(47854)
        Me.PrimaryValueBox7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PrimaryValueBox7.Size = New System.Drawing.Size(49, 21)
        Me.PrimaryValueBox7.TabIndex = 7
        Me.PrimaryValueBox7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'PrimaryValueBox1
        '
        Me.PrimaryValueBox1.AcceptsReturn = True
        Me.PrimaryValueBox1.BackColor = System.Drawing.Color.White
        Me.PrimaryValueBox1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.PrimaryValueBox1.Font = New System.Drawing.Font(StringTable.GetString(37516), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrimaryValueBox1.ForeColor = System.Drawing.Color.Black
        Me.PrimaryValueBox1.Location = New System.Drawing.Point(215, 47)
        Me.PrimaryValueBox1.MaxLength = 0
        Me.PrimaryValueBox1.Name = StringTable.GetString(47949)
        Me.PrimaryValueBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PrimaryValueBox1.Size = New System.Drawing.Size(49, 21)
        Me.PrimaryValueBox1.TabIndex = 1
        Me.PrimaryValueBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'PrimaryValueBox2
        '
        Me.PrimaryValueBox2.AcceptsReturn = True
        Me.PrimaryValueBox2.BackColor = System.Drawing.Color.White
        Me.PrimaryValueBox2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.PrimaryValueBox2.Font = New System.Drawing.Font(StringTable.GetString(37516), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrimaryValueBox2.ForeColor = System.Drawing.Color.Black
        Me.PrimaryValueBox2.Location = New System.Drawing.Point(215, 69)
        Me.PrimaryValueBox2.MaxLength = 0
        Me.PrimaryValueBox2.Name = StringTable.GetString(47999)
        Me.PrimaryValueBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PrimaryValueBox2.Size = New System.Drawing.Size(49, 21)
        Me.PrimaryValueBox2.TabIndex = 2
        Me.PrimaryValueBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'PrimarySecondColorButton
        '
        Me.PrimarySecondColorButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.PrimarySecondColorButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PrimarySecondColorButton.Font = New System.Drawing.Font(StringTable.GetString(37516), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrimarySecondColorButton.ForeColor = System.Drawing.Color.Black
        Me.PrimarySecondColorButton.Location = New System.Drawing.Point(243, 203)
        Me.PrimarySecondColorButton.Name = StringTable.GetString(47888)
        Me.PrimarySecondColorButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PrimarySecondColorButton.Size = New System.Drawing.Size(21, 20)
        Me.PrimarySecondColorButton.TabIndex = 9
        Me.PrimarySecondColorButton.UseVisualStyleBackColor = False
        '
        'PrimaryReadout5
        '
        Me.PrimaryReadout5.AutoSize = True
        Me.PrimaryReadout5.BackColor = System.Drawing.SystemColors.Control
        Me.PrimaryReadout5.Font = New System.Drawing.Font(StringTable.GetString(37516), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrimaryReadout5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PrimaryReadout5.Location = New System.Drawing.Point(270, 140)
        Me.PrimaryReadout5.Name = StringTable.GetString(71418)
        Me.PrimaryReadout5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PrimaryReadout5.Size = New System.Drawing.Size(44, 13)
        Me.PrimaryReadout5.TabIndex = 55
        Me.PrimaryReadout5.Text = StringTable.GetString(39644)
        '
        'PrimaryReadout7
        '
        Me.PrimaryReadout7.AutoSize = True
        Me.PrimaryReadout7.BackColor = System.Drawing.SystemColors.Control
        Me.PrimaryReadout7.Font = New System.Drawing.Font(StringTable.GetString(37516), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrimaryReadout7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PrimaryReadout7.Location = New System.Drawing.Point(270, 184)
        Me.PrimaryReadout7.Name = StringTable.GetString(71514)
        Me.PrimaryReadout7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PrimaryReadout7.Size = New System.Drawing.Size(23, 13)
        Me.PrimaryReadout7.TabIndex = 54
        Me.PrimaryReadout7.Text = StringTable.GetString(34310)
        '
        'PrimaryReadout6
        '
        Me.PrimaryReadout6.AutoSize = True
        Me.PrimaryReadout6.BackColor = System.Drawing.SystemColors.Control
        Me.PrimaryReadout6.Font = New System.Drawing.Font(StringTable.GetString(37516), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrimaryReadout6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PrimaryReadout6.Location = New System.Drawing.Point(270, 162)
        Me.PrimaryReadout6.Name = StringTable.GetString(71438)
        Me.PrimaryReadout6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PrimaryReadout6.Size = New System.Drawing.Size(23, 13)
        Me.PrimaryReadout6.TabIndex = 53
        Me.PrimaryReadout6.Text = StringTable.GetString(34310)
        '
        'PrimaryReadout1
        '
        Me.PrimaryReadout1.AutoSize = True
        Me.PrimaryReadout1.BackColor = System.Drawing.SystemColors.Control
        Me.PrimaryReadout1.Font = New System.Drawing.Font(StringTable.GetString(37516), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrimaryReadout1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PrimaryReadout1.Location = New System.Drawing.Point(270, 52)
        Me.PrimaryReadout1.Name = StringTable.GetString(71482)
        Me.PrimaryReadout1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PrimaryReadout1.Size = New System.Drawing.Size(23, 13)
        Me.PrimaryReadout1.TabIndex = 52
        Me.PrimaryReadout1.Text = StringTable.GetString(34310)
        '
        'PrimaryReadout3
        '
        Me.PrimaryReadout3.AutoSize = True
        Me.PrimaryReadout3.BackColor = System.Drawing.SystemColors.Control
        Me.PrimaryReadout3.Font = New System.Drawing.Font(StringTable.GetString(37516), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrimaryReadout3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PrimaryReadout3.Location = New System.Drawing.Point(270, 96)
        Me.PrimaryReadout3.Name = StringTable.GetString(71637)
        Me.PrimaryReadout3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PrimaryReadout3.Size = New System.Drawing.Size(23, 13)
        Me.PrimaryReadout3.TabIndex = 51
        Me.PrimaryReadout3.Text = StringTable.GetString(34310)
        '
        'PrimaryReadout2
        '
        Me.PrimaryReadout2.AutoSize = True
        Me.PrimaryReadout2.BackColor = System.Drawing.SystemColors.Control
        Me.PrimaryReadout2.Font = New System.Drawing.Font(StringTable.GetString(37516), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrimaryReadout2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PrimaryReadout2.Location = New System.Drawing.Point(270, 74)
        Me.PrimaryReadout2.Name = StringTable.GetString(71570)
        Me.PrimaryReadout2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PrimaryReadout2.Size = New System.Drawing.Size(23, 13)
        Me.PrimaryReadout2.TabIndex = 50
        Me.PrimaryReadout2.Text = StringTable.GetString(34310)
        '
        'PrimaryReadout4
        '
        Me.PrimaryReadout4.AutoSize = True
        Me.PrimaryReadout4.BackColor = System.Drawing.SystemColors.Control
        Me.PrimaryReadout4.Font = New System.Drawing.Font(StringTable.GetString(37516), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrimaryReadout4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PrimaryReadout4.Location = New System.Drawing.Point(270, 118)
        Me.PrimaryReadout4.Name = StringTable.GetString(71161)
        Me.PrimaryReadout4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PrimaryReadout4.Size = New System.Drawing.Size(23, 13)
        Me.PrimaryReadout4.TabIndex = 49
        Me.PrimaryReadout4.Text = StringTable.GetString(34310)
        '
        'PrimaryHeaderLabel
        '
        Me.PrimaryHeaderLabel.BackColor = System.Drawing.SystemColors.Control
        Me.PrimaryHeaderLabel.Font = New System.Drawing.Font(StringTable.GetString(37516), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrimaryHeaderLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PrimaryHeaderLabel.Location = New System.Drawing.Point(13, 23)
        Me.PrimaryHeaderLabel.Name = StringTable.GetString(71058)
        Me.PrimaryHeaderLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PrimaryHeaderLabel.Size = New System.Drawing.Size(76, 16)
        Me.PrimaryHeaderLabel.TabIndex = 38
        Me.PrimaryHeaderLabel.Tag = StringTable.GetString(33753)
        Me.PrimaryHeaderLabel.Text = StringTable.GetString(33729)
        '
        'PrimaryCaption8
        '
        Me.PrimaryCaption8.AutoSize = True
        Me.PrimaryCaption8.BackColor = System.Drawing.SystemColors.Control
        Me.PrimaryCaption8.Font = New System.Drawing.Font(StringTable.GetString(37516), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrimaryCaption8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PrimaryCaption8.Location = New System.Drawing.Point(13, 207)
        Me.PrimaryCaption8.Name = StringTable.GetString(70214)
        Me.PrimaryCaption8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PrimaryCaption8.Size = New System.Drawing.Size(69, 13)
        Me.PrimaryCaption8.TabIndex = 17
        Me.PrimaryCaption8.Tag = StringTable.GetString(34941)
        Me.PrimaryCaption8.Text = StringTable.GetString(34926)
        '
        'PrimaryCaption5
        '
        Me.PrimaryCaption5.AutoSize = True
        Me.PrimaryCaption5.BackColor = System.Drawing.SystemColors.Control
        Me.PrimaryCaption5.Font = New System.Drawing.Font(StringTable.GetString(37516), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrimaryCaption5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PrimaryCaption5.Location = New System.Drawing.Point(13, 138)
        Me.PrimaryCaption5.Name = StringTable.GetString(73062)
        Me.PrimaryCaption5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PrimaryCaption5.Size = New System.Drawing.Size(81, 13)
        Me.PrimaryCaption5.TabIndex = 16
        Me.PrimaryCaption5.Tag = StringTable.GetString(35898)
        Me.PrimaryCaption5.Text = StringTable.GetString(35882)
        '
        'PrimaryCaption3
        '
        Me.PrimaryCaption3.AutoSize = True
        Me.PrimaryCaption3.BackColor = System.Drawing.SystemColors.Control
        Me.PrimaryCaption3.Font = New System.Drawing.Font(StringTable.GetString(37516), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrimaryCaption3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PrimaryCaption3.Location = New System.Drawing.Point(13, 94)
        Me.PrimaryCaption3.Name = StringTable.GetString(72534)
        Me.PrimaryCaption3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PrimaryCaption3.Size = New System.Drawing.Size(45, 13)
        Me.PrimaryCaption3.TabIndex = 15
        Me.PrimaryCaption3.Tag = StringTable.GetString(35947)
        Me.PrimaryCaption3.Text = StringTable.GetString(72553)
        '
        'PrimaryCaption4
        '
        Me.PrimaryCaption4.AutoSize = True
        Me.PrimaryCaption4.BackColor = System.Drawing.SystemColors.Control
        Me.PrimaryCaption4.Font = New System.Drawing.Font(StringTable.GetString(37516), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrimaryCaption4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PrimaryCaption4.Location = New System.Drawing.Point(13, 116)
        Me.PrimaryCaption4.Name = StringTable.GetString(72509)
        Me.PrimaryCaption4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PrimaryCaption4.Size = New System.Drawing.Size(126, 13)
        Me.PrimaryCaption4.TabIndex = 14
        Me.PrimaryCaption4.Tag = StringTable.GetString(36763)
        Me.PrimaryCaption4.Text = StringTable.GetString(36744)
        '
        'PrimaryCaption6
        '
        Me.PrimaryCaption6.AutoSize = True
        Me.PrimaryCaption6.BackColor = System.Drawing.SystemColors.Control
        Me.PrimaryCaption6.Font = New System.Drawing.Font(StringTable.GetString(37516), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrimaryCaption6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PrimaryCaption6.Location = New System.Drawing.Point(13, 160)
        Me.PrimaryCaption6.Name = StringTable.GetString(72654)
        Me.PrimaryCaption6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PrimaryCaption6.Size = New System.Drawing.Size(116, 13)
        Me.PrimaryCaption6.TabIndex = 13
        Me.PrimaryCaption6.Tag = StringTable.GetString(36614)
        Me.PrimaryCaption6.Text = StringTable.GetString(36805)
        '
        'PrimaryCaption7
        '
        Me.PrimaryCaption7.AutoSize = True
        Me.PrimaryCaption7.BackColor = System.Drawing.SystemColors.Control
        Me.PrimaryCaption7.Font = New System.Drawing.Font(StringTable.GetString(37516), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrimaryCaption7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PrimaryCaption7.Location = New System.Drawing.Point(13, 182)
        Me.PrimaryCaption7.Name = StringTable.GetString(71755)
        Me.PrimaryCaption7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PrimaryCaption7.Size = New System.Drawing.Size(116, 13)
        Me.PrimaryCaption7.TabIndex = 12
        Me.PrimaryCaption7.Tag = StringTable.GetString(36696)
        Me.PrimaryCaption7.Text = StringTable.GetString(36678)
        '
        'PrimaryCaption1
        '
        Me.PrimaryCaption1.AutoSize = True
        Me.PrimaryCaption1.BackColor = System.Drawing.SystemColors.Control
        Me.PrimaryCaption1.Font = New System.Drawing.Font(StringTable.GetString(37516), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrimaryCaption1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PrimaryCaption1.Location = New System.Drawing.Point(13, 50)
        Me.PrimaryCaption1.Name = StringTable.GetString(71832)
        Me.PrimaryCaption1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PrimaryCaption1.Size = New System.Drawing.Size(59, 13)
        Me.PrimaryCaption1.TabIndex = 11
        Me.PrimaryCaption1.Tag = StringTable.GetString(33682)
        Me.PrimaryCaption1.Text = StringTable.GetString(33691)
        '
        'PrimaryCaption2
        '
        Me.PrimaryCaption2.AutoSize = True
        Me.PrimaryCaption2.BackColor = System.Drawing.SystemColors.Control
        Me.PrimaryCaption2.Font = New System.Drawing.Font(StringTable.GetString(37516), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrimaryCaption2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PrimaryCaption2.Location = New System.Drawing.Point(13, 72)
        Me.PrimaryCaption2.Name = StringTable.GetString(72051)
        Me.PrimaryCaption2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PrimaryCaption2.Size = New System.Drawing.Size(61, 13)
        Me.PrimaryCaption2.TabIndex = 10
        Me.PrimaryCaption2.Tag = StringTable.GetString(33787)
        Me.PrimaryCaption2.Text = StringTable.GetString(33791)
        '
        'USC_SOVRACCARICHI
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.SecondaryGroup)
        Me.Controls.Add(Me.ApplyButton)
        Me.Controls.Add(Me.PrimaryGroup)
        Me.Font = New System.Drawing.Font(StringTable.GetString(37516), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = StringTable.GetString(72060)
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Size = New System.Drawing.Size(350, 531)
        Me.Tag = StringTable.GetString(71958)
        Me.SecondaryGroup.ResumeLayout(False)
        Me.SecondaryGroup.PerformLayout()
        Me.PrimaryGroup.ResumeLayout(False)
        Me.PrimaryGroup.PerformLayout()
        Me.ResumeLayout(False)

    End Sub


End Class
