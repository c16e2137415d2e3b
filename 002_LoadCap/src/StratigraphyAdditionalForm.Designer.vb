<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StratigraphyAdditionalForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents txtValue5 As System.Windows.Forms.TextBox
    Public WithEvents txtValue4 As System.Windows.Forms.TextBox
    Public WithEvents txtValue3 As System.Windows.Forms.TextBox
    Public WithEvents txtValue2 As System.Windows.Forms.TextBox
    Public WithEvents txtValue1 As System.Windows.Forms.TextBox
    Public WithEvents txtValue6 As System.Windows.Forms.TextBox
    Public WithEvents txtValue7 As System.Windows.Forms.TextBox
    Public WithEvents cmbAutore As System.Windows.Forms.ComboBox
    Public WithEvents lblAuthorNote As System.Windows.Forms.Label
    Public WithEvents lblAuthor As System.Windows.Forms.Label
    Public WithEvents lblUnit7 As System.Windows.Forms.Label
    Public WithEvents lblSymbol7 As System.Windows.Forms.Label
    Public WithEvents lblValue7 As System.Windows.Forms.Label
    Public WithEvents lblSymbol6 As System.Windows.Forms.Label
    Public WithEvents lblValue6 As System.Windows.Forms.Label
    Public WithEvents lblUnit2 As System.Windows.Forms.Label
    Public WithEvents lblUnit1 As System.Windows.Forms.Label
    Public WithEvents lblValue5 As System.Windows.Forms.Label
    Public WithEvents lblSymbol5 As System.Windows.Forms.Label
    Public WithEvents lblUnit3 As System.Windows.Forms.Label
    Public WithEvents lblSymbol4 As System.Windows.Forms.Label
    Public WithEvents lblValue4 As System.Windows.Forms.Label
    Public WithEvents lblSymbol3 As System.Windows.Forms.Label
    Public WithEvents lblValue3 As System.Windows.Forms.Label
    Public WithEvents lblSymbol2 As System.Windows.Forms.Label
    Public WithEvents lblValue2 As System.Windows.Forms.Label
    Public WithEvents lblSymbol1 As System.Windows.Forms.Label
    Public WithEvents lblValue1 As System.Windows.Forms.Label
    Public WithEvents grpSoilData As System.Windows.Forms.GroupBox
    Public WithEvents cmbExtra As System.Windows.Forms.ComboBox
    Public WithEvents cmbRif As System.Windows.Forms.ComboBox
    Public WithEvents txtRef4 As System.Windows.Forms.TextBox
    Public WithEvents txtRef3 As System.Windows.Forms.TextBox
    Public WithEvents txtRef2 As System.Windows.Forms.TextBox
    Public WithEvents txtRef1 As System.Windows.Forms.TextBox
    Public WithEvents lblRef4 As System.Windows.Forms.Label
    Public WithEvents lblRef3 As System.Windows.Forms.Label
    Public WithEvents lblRif As System.Windows.Forms.Label
    Public WithEvents lblRef2 As System.Windows.Forms.Label
    Public WithEvents lblRef1 As System.Windows.Forms.Label
    Public WithEvents grpReference As System.Windows.Forms.GroupBox
    Public WithEvents txtValue0 As System.Windows.Forms.TextBox
    Public WithEvents lblSymbol0 As System.Windows.Forms.Label
    Public WithEvents lblValue0 As System.Windows.Forms.Label
    Public WithEvents lblExtra As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.grpSoilData = New System.Windows.Forms.GroupBox()
        Me.txtValue5 = New System.Windows.Forms.TextBox()
        Me.txtValue4 = New System.Windows.Forms.TextBox()
        Me.txtValue3 = New System.Windows.Forms.TextBox()
        Me.txtValue2 = New System.Windows.Forms.TextBox()
        Me.txtValue1 = New System.Windows.Forms.TextBox()
        Me.txtValue6 = New System.Windows.Forms.TextBox()
        Me.txtValue7 = New System.Windows.Forms.TextBox()
        Me.cmbAutore = New System.Windows.Forms.ComboBox()
        Me.lblAuthorNote = New System.Windows.Forms.Label()
        Me.lblAuthor = New System.Windows.Forms.Label()
        Me.lblUnit7 = New System.Windows.Forms.Label()
        Me.lblSymbol7 = New System.Windows.Forms.Label()
        Me.lblValue7 = New System.Windows.Forms.Label()
        Me.lblSymbol6 = New System.Windows.Forms.Label()
        Me.lblValue6 = New System.Windows.Forms.Label()
        Me.lblUnit2 = New System.Windows.Forms.Label()
        Me.lblUnit1 = New System.Windows.Forms.Label()
        Me.lblValue5 = New System.Windows.Forms.Label()
        Me.lblSymbol5 = New System.Windows.Forms.Label()
        Me.lblUnit3 = New System.Windows.Forms.Label()
        Me.lblSymbol4 = New System.Windows.Forms.Label()
        Me.lblValue4 = New System.Windows.Forms.Label()
        Me.lblSymbol3 = New System.Windows.Forms.Label()
        Me.lblValue3 = New System.Windows.Forms.Label()
        Me.lblSymbol2 = New System.Windows.Forms.Label()
        Me.lblValue2 = New System.Windows.Forms.Label()
        Me.lblSymbol1 = New System.Windows.Forms.Label()
        Me.lblValue1 = New System.Windows.Forms.Label()
        Me.cmbExtra = New System.Windows.Forms.ComboBox()
        Me.grpReference = New System.Windows.Forms.GroupBox()
        Me.cmbRif = New System.Windows.Forms.ComboBox()
        Me.txtRef4 = New System.Windows.Forms.TextBox()
        Me.txtRef3 = New System.Windows.Forms.TextBox()
        Me.txtRef2 = New System.Windows.Forms.TextBox()
        Me.txtRef1 = New System.Windows.Forms.TextBox()
        Me.lblRef4 = New System.Windows.Forms.Label()
        Me.lblRef3 = New System.Windows.Forms.Label()
        Me.lblRif = New System.Windows.Forms.Label()
        Me.lblRef2 = New System.Windows.Forms.Label()
        Me.lblRef1 = New System.Windows.Forms.Label()
        Me.txtValue0 = New System.Windows.Forms.TextBox()
        Me.lblSymbol0 = New System.Windows.Forms.Label()
        Me.lblValue0 = New System.Windows.Forms.Label()
        Me.lblExtra = New System.Windows.Forms.Label()
        Me.grpSoilData.SuspendLayout()
        Me.grpReference.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdCancel.Font = New System.Drawing.Font(StringTable.erp(30943), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(317, 513)
        Me.cmdCancel.Name = StringTable.erp(30956)
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(61, 24)
        Me.cmdCancel.TabIndex = 21
        Me.cmdCancel.Tag = StringTable.erp(31126)
        Me.cmdCancel.Text = StringTable.erp(26183)
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdOK.Font = New System.Drawing.Font(StringTable.erp(30943), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(250, 513)
        Me.cmdOK.Name = StringTable.erp(26229)
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(61, 24)
        Me.cmdOK.TabIndex = 19
        Me.cmdOK.Tag = StringTable.erp(25313)
        Me.cmdOK.Text = StringTable.erp(25242)
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'grpSoilData
        '
        Me.grpSoilData.BackColor = System.Drawing.SystemColors.Control
        Me.grpSoilData.Controls.Add(Me.txtValue5)
        Me.grpSoilData.Controls.Add(Me.txtValue4)
        Me.grpSoilData.Controls.Add(Me.txtValue3)
        Me.grpSoilData.Controls.Add(Me.txtValue2)
        Me.grpSoilData.Controls.Add(Me.txtValue1)
        Me.grpSoilData.Controls.Add(Me.txtValue6)
        Me.grpSoilData.Controls.Add(Me.txtValue7)
        Me.grpSoilData.Controls.Add(Me.cmbAutore)
        Me.grpSoilData.Controls.Add(Me.lblAuthorNote)
        Me.grpSoilData.Controls.Add(Me.lblAuthor)
        Me.grpSoilData.Controls.Add(Me.lblUnit7)
        Me.grpSoilData.Controls.Add(Me.lblSymbol7)
        Me.grpSoilData.Controls.Add(Me.lblValue7)
        Me.grpSoilData.Controls.Add(Me.lblSymbol6)
        Me.grpSoilData.Controls.Add(Me.lblValue6)
        Me.grpSoilData.Controls.Add(Me.lblUnit2)
        Me.grpSoilData.Controls.Add(Me.lblUnit1)
        Me.grpSoilData.Controls.Add(Me.lblValue5)
        Me.grpSoilData.Controls.Add(Me.lblSymbol5)
        Me.grpSoilData.Controls.Add(Me.lblUnit3)
        Me.grpSoilData.Controls.Add(Me.lblSymbol4)
        Me.grpSoilData.Controls.Add(Me.lblValue4)
        Me.grpSoilData.Controls.Add(Me.lblSymbol3)
        Me.grpSoilData.Controls.Add(Me.lblValue3)
        Me.grpSoilData.Controls.Add(Me.lblSymbol2)
        Me.grpSoilData.Controls.Add(Me.lblValue2)
        Me.grpSoilData.Controls.Add(Me.lblSymbol1)
        Me.grpSoilData.Controls.Add(Me.lblValue1)
        Me.grpSoilData.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpSoilData.Font = New System.Drawing.Font(StringTable.erp(30943), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpSoilData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grpSoilData.Location = New System.Drawing.Point(13, 212)
        Me.grpSoilData.Name = StringTable.erp(25269)
        Me.grpSoilData.Padding = New System.Windows.Forms.Padding(0)
        Me.grpSoilData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grpSoilData.Size = New System.Drawing.Size(365, 295)
        Me.grpSoilData.TabIndex = 25
        Me.grpSoilData.TabStop = False
        Me.grpSoilData.Tag = StringTable.erp(25263)
        Me.grpSoilData.Text = StringTable.erp(25427)
        '
        'txtValue5
        '
        Me.txtValue5.AcceptsReturn = True
        Me.txtValue5.BackColor = System.Drawing.Color.White
        Me.txtValue5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtValue5.Font = New System.Drawing.Font(StringTable.erp(30943), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValue5.ForeColor = System.Drawing.Color.Black
        Me.txtValue5.Location = New System.Drawing.Point(258, 125)
        Me.txtValue5.MaxLength = 0
        Me.txtValue5.Name = StringTable.erp(25345)
        Me.txtValue5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtValue5.Size = New System.Drawing.Size(55, 21)
        Me.txtValue5.TabIndex = 11
        Me.txtValue5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtValue4
        '
        Me.txtValue4.AcceptsReturn = True
        Me.txtValue4.BackColor = System.Drawing.Color.White
        Me.txtValue4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtValue4.Font = New System.Drawing.Font(StringTable.erp(30943), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValue4.ForeColor = System.Drawing.Color.Black
        Me.txtValue4.Location = New System.Drawing.Point(258, 99)
        Me.txtValue4.MaxLength = 0
        Me.txtValue4.Name = StringTable.erp(25357)
        Me.txtValue4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtValue4.Size = New System.Drawing.Size(55, 21)
        Me.txtValue4.TabIndex = 10
        Me.txtValue4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtValue3
        '
        Me.txtValue3.AcceptsReturn = True
        Me.txtValue3.BackColor = System.Drawing.Color.White
        Me.txtValue3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtValue3.Font = New System.Drawing.Font(StringTable.erp(30943), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValue3.ForeColor = System.Drawing.Color.Black
        Me.txtValue3.Location = New System.Drawing.Point(258, 73)
        Me.txtValue3.MaxLength = 0
        Me.txtValue3.Name = StringTable.erp(25397)
        Me.txtValue3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtValue3.Size = New System.Drawing.Size(55, 21)
        Me.txtValue3.TabIndex = 9
        Me.txtValue3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtValue2
        '
        Me.txtValue2.AcceptsReturn = True
        Me.txtValue2.BackColor = System.Drawing.Color.White
        Me.txtValue2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtValue2.Font = New System.Drawing.Font(StringTable.erp(30943), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValue2.ForeColor = System.Drawing.Color.Black
        Me.txtValue2.Location = New System.Drawing.Point(258, 45)
        Me.txtValue2.MaxLength = 0
        Me.txtValue2.Name = StringTable.erp(25552)
        Me.txtValue2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtValue2.Size = New System.Drawing.Size(55, 21)
        Me.txtValue2.TabIndex = 8
        Me.txtValue2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtValue1
        '
        Me.txtValue1.AcceptsReturn = True
        Me.txtValue1.BackColor = System.Drawing.Color.White
        Me.txtValue1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtValue1.Font = New System.Drawing.Font(StringTable.erp(30943), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValue1.ForeColor = System.Drawing.Color.Black
        Me.txtValue1.Location = New System.Drawing.Point(258, 17)
        Me.txtValue1.MaxLength = 0
        Me.txtValue1.Name = StringTable.erp(28517)
        Me.txtValue1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtValue1.Size = New System.Drawing.Size(55, 21)
        Me.txtValue1.TabIndex = 7
        Me.txtValue1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtValue6
        '
        Me.txtValue6.AcceptsReturn = True
        Me.txtValue6.BackColor = System.Drawing.Color.White
        Me.txtValue6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtValue6.Font = New System.Drawing.Font(StringTable.erp(30943), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValue6.ForeColor = System.Drawing.Color.Black
        Me.txtValue6.Location = New System.Drawing.Point(257, 191)
        Me.txtValue6.MaxLength = 0
        Me.txtValue6.Name = StringTable.erp(36414)
        Me.txtValue6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtValue6.Size = New System.Drawing.Size(55, 21)
        Me.txtValue6.TabIndex = 12
        Me.txtValue6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtValue7
        '
        Me.txtValue7.AcceptsReturn = True
        Me.txtValue7.BackColor = System.Drawing.Color.White
        Me.txtValue7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtValue7.Font = New System.Drawing.Font(StringTable.erp(30943), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValue7.ForeColor = System.Drawing.Color.Black
        Me.txtValue7.Location = New System.Drawing.Point(257, 216)
        Me.txtValue7.MaxLength = 0
        Me.txtValue7.Name = StringTable.erp(36565)
        Me.txtValue7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtValue7.Size = New System.Drawing.Size(55, 21)
        Me.txtValue7.TabIndex = 13
        Me.txtValue7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmbAutore
        '
        Me.cmbAutore.BackColor = System.Drawing.Color.White
        Me.cmbAutore.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbAutore.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAutore.Font = New System.Drawing.Font(StringTable.erp(30943), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAutore.ForeColor = System.Drawing.Color.Black
        Me.cmbAutore.Location = New System.Drawing.Point(191, 161)
        Me.cmbAutore.Name = StringTable.erp(36575)
        Me.cmbAutore.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbAutore.Size = New System.Drawing.Size(121, 21)
        Me.cmbAutore.TabIndex = 45
        '
        'lblAuthorNote
        '
        Me.lblAuthorNote.BackColor = System.Drawing.SystemColors.Control
        Me.lblAuthorNote.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAuthorNote.Font = New System.Drawing.Font(StringTable.erp(30943), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAuthorNote.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAuthorNote.Location = New System.Drawing.Point(16, 257)
        Me.lblAuthorNote.Name = StringTable.erp(36552)
        Me.lblAuthorNote.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAuthorNote.Size = New System.Drawing.Size(286, 26)
        Me.lblAuthorNote.TabIndex = 46
        Me.lblAuthorNote.Text = StringTable.erp(36552)
        '
        'lblAuthor
        '
        Me.lblAuthor.AutoSize = True
        Me.lblAuthor.BackColor = System.Drawing.SystemColors.Control
        Me.lblAuthor.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAuthor.Font = New System.Drawing.Font(StringTable.erp(30943), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAuthor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAuthor.Location = New System.Drawing.Point(16, 168)
        Me.lblAuthor.Name = StringTable.erp(36582)
        Me.lblAuthor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAuthor.Size = New System.Drawing.Size(43, 13)
        Me.lblAuthor.TabIndex = 44
        Me.lblAuthor.Tag = StringTable.erp(36710)
        Me.lblAuthor.Text = StringTable.erp(35580)
        '
        'lblUnit7
        '
        Me.lblUnit7.AutoSize = True
        Me.lblUnit7.BackColor = System.Drawing.SystemColors.Control
        Me.lblUnit7.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUnit7.Font = New System.Drawing.Font(StringTable.erp(30943), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUnit7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUnit7.Location = New System.Drawing.Point(318, 221)
        Me.lblUnit7.Name = StringTable.erp(35480)
        Me.lblUnit7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUnit7.Size = New System.Drawing.Size(36, 13)
        Me.lblUnit7.TabIndex = 43
        Me.lblUnit7.Text = StringTable.erp(35643)
        '
        'lblSymbol7
        '
        Me.lblSymbol7.AutoSize = True
        Me.lblSymbol7.BackColor = System.Drawing.SystemColors.Control
        Me.lblSymbol7.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSymbol7.Font = New System.Drawing.Font(StringTable.erp(30943), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSymbol7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSymbol7.Location = New System.Drawing.Point(231, 222)
        Me.lblSymbol7.Name = StringTable.erp(35624)
        Me.lblSymbol7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSymbol7.Size = New System.Drawing.Size(26, 13)
        Me.lblSymbol7.TabIndex = 42
        Me.lblSymbol7.Text = StringTable.erp(34944)
        Me.lblSymbol7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblValue7
        '
        Me.lblValue7.AutoSize = True
        Me.lblValue7.BackColor = System.Drawing.SystemColors.Control
        Me.lblValue7.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblValue7.Font = New System.Drawing.Font(StringTable.erp(30943), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValue7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblValue7.Location = New System.Drawing.Point(16, 221)
        Me.lblValue7.Name = StringTable.erp(34955)
        Me.lblValue7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblValue7.Size = New System.Drawing.Size(101, 13)
        Me.lblValue7.TabIndex = 41
        Me.lblValue7.Tag = StringTable.erp(35004)
        Me.lblValue7.Text = StringTable.erp(34983)
        '
        'lblSymbol6
        '
        Me.lblSymbol6.AutoSize = True
        Me.lblSymbol6.BackColor = System.Drawing.SystemColors.Control
        Me.lblSymbol6.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSymbol6.Font = New System.Drawing.Font(StringTable.erp(30943), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSymbol6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSymbol6.Location = New System.Drawing.Point(217, 197)
        Me.lblSymbol6.Name = StringTable.erp(35137)
        Me.lblSymbol6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSymbol6.Size = New System.Drawing.Size(40, 13)
        Me.lblSymbol6.TabIndex = 40
        Me.lblSymbol6.Text = StringTable.erp(35145)
        Me.lblSymbol6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblValue6
        '
        Me.lblValue6.AutoSize = True
        Me.lblValue6.BackColor = System.Drawing.SystemColors.Control
        Me.lblValue6.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblValue6.Font = New System.Drawing.Font(StringTable.erp(30943), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValue6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblValue6.Location = New System.Drawing.Point(16, 196)
        Me.lblValue6.Name = StringTable.erp(35198)
        Me.lblValue6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblValue6.Size = New System.Drawing.Size(134, 13)
        Me.lblValue6.TabIndex = 39
        Me.lblValue6.Text = StringTable.erp(35101)
        '
        'lblUnit2
        '
        Me.lblUnit2.AutoSize = True
        Me.lblUnit2.BackColor = System.Drawing.SystemColors.Control
        Me.lblUnit2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUnit2.Font = New System.Drawing.Font(StringTable.erp(30943), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUnit2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUnit2.Location = New System.Drawing.Point(319, 49)
        Me.lblUnit2.Name = StringTable.erp(35111)
        Me.lblUnit2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUnit2.Size = New System.Drawing.Size(18, 13)
        Me.lblUnit2.TabIndex = 38
        Me.lblUnit2.Text = StringTable.erp(49067)
        '
        'lblUnit1
        '
        Me.lblUnit1.AutoSize = True
        Me.lblUnit1.BackColor = System.Drawing.SystemColors.Control
        Me.lblUnit1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUnit1.Font = New System.Drawing.Font(StringTable.erp(30943), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUnit1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUnit1.Location = New System.Drawing.Point(319, 21)
        Me.lblUnit1.Name = StringTable.erp(47940)
        Me.lblUnit1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUnit1.Size = New System.Drawing.Size(18, 13)
        Me.lblUnit1.TabIndex = 37
        Me.lblUnit1.Text = StringTable.erp(49067)
        '
        'lblValue5
        '
        Me.lblValue5.AutoSize = True
        Me.lblValue5.BackColor = System.Drawing.SystemColors.Control
        Me.lblValue5.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblValue5.Font = New System.Drawing.Font(StringTable.erp(30943), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValue5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblValue5.Location = New System.Drawing.Point(16, 130)
        Me.lblValue5.Name = StringTable.erp(48069)
        Me.lblValue5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblValue5.Size = New System.Drawing.Size(129, 13)
        Me.lblValue5.TabIndex = 36
        Me.lblValue5.Tag = StringTable.erp(48123)
        Me.lblValue5.Text = StringTable.erp(48105)
        '
        'lblSymbol5
        '
        Me.lblSymbol5.AutoSize = True
        Me.lblSymbol5.BackColor = System.Drawing.SystemColors.Control
        Me.lblSymbol5.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSymbol5.Font = New System.Drawing.Font(StringTable.erp(30943), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSymbol5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSymbol5.Location = New System.Drawing.Point(210, 131)
        Me.lblSymbol5.Name = StringTable.erp(48052)
        Me.lblSymbol5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSymbol5.Size = New System.Drawing.Size(47, 13)
        Me.lblSymbol5.TabIndex = 35
        Me.lblSymbol5.Text = StringTable.erp(48041)
        Me.lblSymbol5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblUnit3
        '
        Me.lblUnit3.AutoSize = True
        Me.lblUnit3.BackColor = System.Drawing.SystemColors.Control
        Me.lblUnit3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUnit3.Font = New System.Drawing.Font(StringTable.erp(30943), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUnit3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUnit3.Location = New System.Drawing.Point(318, 77)
        Me.lblUnit3.Name = StringTable.erp(47197)
        Me.lblUnit3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUnit3.Size = New System.Drawing.Size(36, 13)
        Me.lblUnit3.TabIndex = 34
        Me.lblUnit3.Text = StringTable.erp(35643)
        '
        'lblSymbol4
        '
        Me.lblSymbol4.AutoSize = True
        Me.lblSymbol4.BackColor = System.Drawing.SystemColors.Control
        Me.lblSymbol4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSymbol4.Font = New System.Drawing.Font(StringTable.erp(30943), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSymbol4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSymbol4.Location = New System.Drawing.Point(230, 105)
        Me.lblSymbol4.Name = StringTable.erp(47226)
        Me.lblSymbol4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSymbol4.Size = New System.Drawing.Size(27, 13)
        Me.lblSymbol4.TabIndex = 33
        Me.lblSymbol4.Text = StringTable.erp(47160)
        Me.lblSymbol4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblValue4
        '
        Me.lblValue4.AutoSize = True
        Me.lblValue4.BackColor = System.Drawing.SystemColors.Control
        Me.lblValue4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblValue4.Font = New System.Drawing.Font(StringTable.erp(30943), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValue4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblValue4.Location = New System.Drawing.Point(16, 102)
        Me.lblValue4.Name = StringTable.erp(47324)
        Me.lblValue4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblValue4.Size = New System.Drawing.Size(107, 13)
        Me.lblValue4.TabIndex = 32
        Me.lblValue4.Tag = StringTable.erp(47340)
        Me.lblValue4.Text = StringTable.erp(47238)
        '
        'lblSymbol3
        '
        Me.lblSymbol3.AutoSize = True
        Me.lblSymbol3.BackColor = System.Drawing.SystemColors.Control
        Me.lblSymbol3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSymbol3.Font = New System.Drawing.Font(StringTable.erp(30943), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSymbol3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSymbol3.Location = New System.Drawing.Point(235, 79)
        Me.lblSymbol3.Name = StringTable.erp(41075)
        Me.lblSymbol3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSymbol3.Size = New System.Drawing.Size(22, 13)
        Me.lblSymbol3.TabIndex = 31
        Me.lblSymbol3.Text = StringTable.erp(41204)
        Me.lblSymbol3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblValue3
        '
        Me.lblValue3.AutoSize = True
        Me.lblValue3.BackColor = System.Drawing.SystemColors.Control
        Me.lblValue3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblValue3.Font = New System.Drawing.Font(StringTable.erp(30943), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValue3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblValue3.Location = New System.Drawing.Point(16, 78)
        Me.lblValue3.Name = StringTable.erp(41282)
        Me.lblValue3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblValue3.Size = New System.Drawing.Size(73, 13)
        Me.lblValue3.TabIndex = 30
        Me.lblValue3.Tag = StringTable.erp(44262)
        Me.lblValue3.Text = StringTable.erp(44266)
        '
        'lblSymbol2
        '
        Me.lblSymbol2.AutoSize = True
        Me.lblSymbol2.BackColor = System.Drawing.SystemColors.Control
        Me.lblSymbol2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSymbol2.Font = New System.Drawing.Font(StringTable.erp(30943), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSymbol2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSymbol2.Location = New System.Drawing.Point(227, 51)
        Me.lblSymbol2.Name = StringTable.erp(44189)
        Me.lblSymbol2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSymbol2.Size = New System.Drawing.Size(30, 13)
        Me.lblSymbol2.TabIndex = 29
        Me.lblSymbol2.Text = StringTable.erp(44170)
        Me.lblSymbol2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblValue2
        '
        Me.lblValue2.AutoSize = True
        Me.lblValue2.BackColor = System.Drawing.SystemColors.Control
        Me.lblValue2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblValue2.Font = New System.Drawing.Font(StringTable.erp(30943), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValue2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblValue2.Location = New System.Drawing.Point(16, 50)
        Me.lblValue2.Name = StringTable.erp(44220)
        Me.lblValue2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblValue2.Size = New System.Drawing.Size(81, 13)
        Me.lblValue2.TabIndex = 28
        Me.lblValue2.Tag = StringTable.erp(44203)
        Me.lblValue2.Text = StringTable.erp(44401)
        '
        'lblSymbol1
        '
        Me.lblSymbol1.AutoSize = True
        Me.lblSymbol1.BackColor = System.Drawing.SystemColors.Control
        Me.lblSymbol1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSymbol1.Font = New System.Drawing.Font(StringTable.erp(30943), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSymbol1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSymbol1.Location = New System.Drawing.Point(230, 23)
        Me.lblSymbol1.Name = StringTable.erp(44306)
        Me.lblSymbol1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSymbol1.Size = New System.Drawing.Size(27, 13)
        Me.lblSymbol1.TabIndex = 27
        Me.lblSymbol1.Text = StringTable.erp(44315)
        Me.lblSymbol1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblValue1
        '
        Me.lblValue1.AutoSize = True
        Me.lblValue1.BackColor = System.Drawing.SystemColors.Control
        Me.lblValue1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblValue1.Font = New System.Drawing.Font(StringTable.erp(30943), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValue1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblValue1.Location = New System.Drawing.Point(16, 22)
        Me.lblValue1.Name = StringTable.erp(44289)
        Me.lblValue1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblValue1.Size = New System.Drawing.Size(63, 13)
        Me.lblValue1.TabIndex = 26
        Me.lblValue1.Tag = StringTable.erp(44298)
        Me.lblValue1.Text = StringTable.erp(44347)
        '
        'cmbExtra
        '
        Me.cmbExtra.BackColor = System.Drawing.SystemColors.Window
        Me.cmbExtra.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbExtra.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbExtra.Font = New System.Drawing.Font(StringTable.erp(30943), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbExtra.ForeColor = System.Drawing.Color.Black
        Me.cmbExtra.Location = New System.Drawing.Point(468, 184)
        Me.cmbExtra.Name = StringTable.erp(43112)
        Me.cmbExtra.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbExtra.Size = New System.Drawing.Size(145, 21)
        Me.cmbExtra.TabIndex = 5
        '
        'grpReference
        '
        Me.grpReference.BackColor = System.Drawing.SystemColors.Control
        Me.grpReference.Controls.Add(Me.cmbRif)
        Me.grpReference.Controls.Add(Me.txtRef4)
        Me.grpReference.Controls.Add(Me.txtRef3)
        Me.grpReference.Controls.Add(Me.txtRef2)
        Me.grpReference.Controls.Add(Me.txtRef1)
        Me.grpReference.Controls.Add(Me.lblRef4)
        Me.grpReference.Controls.Add(Me.lblRef3)
        Me.grpReference.Controls.Add(Me.lblRif)
        Me.grpReference.Controls.Add(Me.lblRef2)
        Me.grpReference.Controls.Add(Me.lblRef1)
        Me.grpReference.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpReference.Font = New System.Drawing.Font(StringTable.erp(30943), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpReference.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grpReference.Location = New System.Drawing.Point(13, 45)
        Me.grpReference.Name = StringTable.erp(43010)
        Me.grpReference.Padding = New System.Windows.Forms.Padding(0)
        Me.grpReference.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grpReference.Size = New System.Drawing.Size(365, 161)
        Me.grpReference.TabIndex = 14
        Me.grpReference.TabStop = False
        Me.grpReference.Tag = StringTable.erp(55112)
        Me.grpReference.Text = StringTable.erp(55156)
        '
        'cmbRif
        '
        Me.cmbRif.BackColor = System.Drawing.SystemColors.Window
        Me.cmbRif.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbRif.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRif.Font = New System.Drawing.Font(StringTable.erp(30943), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbRif.ForeColor = System.Drawing.Color.Black
        Me.cmbRif.Location = New System.Drawing.Point(166, 20)
        Me.cmbRif.Name = StringTable.erp(55044)
        Me.cmbRif.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbRif.Size = New System.Drawing.Size(147, 21)
        Me.cmbRif.TabIndex = 1
        '
        'txtRef4
        '
        Me.txtRef4.AcceptsReturn = True
        Me.txtRef4.BackColor = System.Drawing.Color.White
        Me.txtRef4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRef4.Font = New System.Drawing.Font(StringTable.erp(30943), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRef4.ForeColor = System.Drawing.Color.Black
        Me.txtRef4.Location = New System.Drawing.Point(258, 128)
        Me.txtRef4.MaxLength = 0
        Me.txtRef4.Name = StringTable.erp(55053)
        Me.txtRef4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRef4.Size = New System.Drawing.Size(55, 21)
        Me.txtRef4.TabIndex = 6
        Me.txtRef4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRef3
        '
        Me.txtRef3.AcceptsReturn = True
        Me.txtRef3.BackColor = System.Drawing.Color.White
        Me.txtRef3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRef3.Font = New System.Drawing.Font(StringTable.erp(30943), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRef3.ForeColor = System.Drawing.Color.Black
        Me.txtRef3.Location = New System.Drawing.Point(258, 102)
        Me.txtRef3.MaxLength = 0
        Me.txtRef3.Name = StringTable.erp(55239)
        Me.txtRef3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRef3.Size = New System.Drawing.Size(55, 21)
        Me.txtRef3.TabIndex = 4
        Me.txtRef3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRef2
        '
        Me.txtRef2.AcceptsReturn = True
        Me.txtRef2.BackColor = System.Drawing.Color.White
        Me.txtRef2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRef2.Font = New System.Drawing.Font(StringTable.erp(30943), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRef2.ForeColor = System.Drawing.Color.Black
        Me.txtRef2.Location = New System.Drawing.Point(258, 76)
        Me.txtRef2.MaxLength = 0
        Me.txtRef2.Name = StringTable.erp(55286)
        Me.txtRef2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRef2.Size = New System.Drawing.Size(55, 21)
        Me.txtRef2.TabIndex = 3
        Me.txtRef2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRef1
        '
        Me.txtRef1.AcceptsReturn = True
        Me.txtRef1.BackColor = System.Drawing.Color.White
        Me.txtRef1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRef1.Font = New System.Drawing.Font(StringTable.erp(30943), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRef1.ForeColor = System.Drawing.Color.Black
        Me.txtRef1.Location = New System.Drawing.Point(258, 50)
        Me.txtRef1.MaxLength = 0
        Me.txtRef1.Name = StringTable.erp(54469)
        Me.txtRef1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRef1.Size = New System.Drawing.Size(55, 21)
        Me.txtRef1.TabIndex = 2
        Me.txtRef1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblRef4
        '
        Me.lblRef4.AutoSize = True
        Me.lblRef4.BackColor = System.Drawing.SystemColors.Control
        Me.lblRef4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRef4.Font = New System.Drawing.Font(StringTable.erp(30943), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRef4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRef4.Location = New System.Drawing.Point(16, 135)
        Me.lblRef4.Name = StringTable.erp(54410)
        Me.lblRef4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRef4.Size = New System.Drawing.Size(132, 13)
        Me.lblRef4.TabIndex = 20
        Me.lblRef4.Tag = StringTable.erp(54623)
        Me.lblRef4.Text = StringTable.erp(54644)
        '
        'lblRef3
        '
        Me.lblRef3.AutoSize = True
        Me.lblRef3.BackColor = System.Drawing.SystemColors.Control
        Me.lblRef3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRef3.Font = New System.Drawing.Font(StringTable.erp(30943), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRef3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRef3.Location = New System.Drawing.Point(16, 110)
        Me.lblRef3.Name = StringTable.erp(53311)
        Me.lblRef3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRef3.Size = New System.Drawing.Size(131, 13)
        Me.lblRef3.TabIndex = 18
        Me.lblRef3.Tag = StringTable.erp(53469)
        Me.lblRef3.Text = StringTable.erp(53496)
        '
        'lblRif
        '
        Me.lblRif.AutoSize = True
        Me.lblRif.BackColor = System.Drawing.SystemColors.Control
        Me.lblRif.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRif.Font = New System.Drawing.Font(StringTable.erp(30943), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRif.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRif.Location = New System.Drawing.Point(16, 28)
        Me.lblRif.Name = StringTable.erp(53391)
        Me.lblRif.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRif.Size = New System.Drawing.Size(75, 13)
        Me.lblRif.TabIndex = 17
        Me.lblRif.Tag = StringTable.erp(53424)
        Me.lblRif.Text = StringTable.erp(53625)
        '
        'lblRef2
        '
        Me.lblRef2.AutoSize = True
        Me.lblRef2.BackColor = System.Drawing.SystemColors.Control
        Me.lblRef2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRef2.Font = New System.Drawing.Font(StringTable.erp(30943), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRef2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRef2.Location = New System.Drawing.Point(16, 82)
        Me.lblRef2.Name = StringTable.erp(56375)
        Me.lblRef2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRef2.Size = New System.Drawing.Size(189, 13)
        Me.lblRef2.TabIndex = 16
        Me.lblRef2.Tag = StringTable.erp(56355)
        Me.lblRef2.Text = StringTable.erp(56357)
        '
        'lblRef1
        '
        Me.lblRef1.AutoSize = True
        Me.lblRef1.BackColor = System.Drawing.SystemColors.Control
        Me.lblRef1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRef1.Font = New System.Drawing.Font(StringTable.erp(30943), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRef1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRef1.Location = New System.Drawing.Point(16, 56)
        Me.lblRef1.Name = StringTable.erp(56678)
        Me.lblRef1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRef1.Size = New System.Drawing.Size(180, 13)
        Me.lblRef1.TabIndex = 15
        Me.lblRef1.Tag = StringTable.erp(56583)
        Me.lblRef1.Text = StringTable.erp(56639)
        '
        'txtValue0
        '
        Me.txtValue0.AcceptsReturn = True
        Me.txtValue0.BackColor = System.Drawing.Color.White
        Me.txtValue0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtValue0.Font = New System.Drawing.Font(StringTable.erp(30943), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValue0.ForeColor = System.Drawing.Color.Black
        Me.txtValue0.Location = New System.Drawing.Point(270, 12)
        Me.txtValue0.MaxLength = 0
        Me.txtValue0.Name = StringTable.erp(50747)
        Me.txtValue0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtValue0.Size = New System.Drawing.Size(55, 21)
        Me.txtValue0.TabIndex = 0
        Me.txtValue0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSymbol0
        '
        Me.lblSymbol0.AutoSize = True
        Me.lblSymbol0.BackColor = System.Drawing.SystemColors.Control
        Me.lblSymbol0.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSymbol0.Font = New System.Drawing.Font(StringTable.erp(30943), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSymbol0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSymbol0.Location = New System.Drawing.Point(227, 16)
        Me.lblSymbol0.Name = StringTable.erp(50748)
        Me.lblSymbol0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSymbol0.Size = New System.Drawing.Size(37, 13)
        Me.lblSymbol0.TabIndex = 24
        Me.lblSymbol0.Text = StringTable.erp(50725)
        '
        'lblValue0
        '
        Me.lblValue0.AutoSize = True
        Me.lblValue0.BackColor = System.Drawing.SystemColors.Control
        Me.lblValue0.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblValue0.Font = New System.Drawing.Font(StringTable.erp(30943), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValue0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblValue0.Location = New System.Drawing.Point(29, 20)
        Me.lblValue0.Name = StringTable.erp(50909)
        Me.lblValue0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblValue0.Size = New System.Drawing.Size(135, 13)
        Me.lblValue0.TabIndex = 23
        Me.lblValue0.Tag = StringTable.erp(50889)
        Me.lblValue0.Text = StringTable.erp(50920)
        '
        'lblExtra
        '
        Me.lblExtra.BackColor = System.Drawing.SystemColors.Control
        Me.lblExtra.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblExtra.Font = New System.Drawing.Font(StringTable.erp(30943), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExtra.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblExtra.Location = New System.Drawing.Point(468, 164)
        Me.lblExtra.Name = StringTable.erp(50865)
        Me.lblExtra.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblExtra.Size = New System.Drawing.Size(105, 13)
        Me.lblExtra.TabIndex = 22
        Me.lblExtra.Tag = StringTable.erp(51016)
        Me.lblExtra.Text = StringTable.erp(51020)
        '
        'StratigraphyAdditionalForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(391, 549)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.grpSoilData)
        Me.Controls.Add(Me.cmbExtra)
        Me.Controls.Add(Me.grpReference)
        Me.Controls.Add(Me.txtValue0)
        Me.Controls.Add(Me.lblSymbol0)
        Me.Controls.Add(Me.lblValue0)
        Me.Controls.Add(Me.lblExtra)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font(StringTable.erp(30943), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(10, 52)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = StringTable.erp(50950)
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Tag = StringTable.erp(50981)
        Me.Text = StringTable.erp(51145)
        Me.grpSoilData.ResumeLayout(False)
        Me.grpSoilData.PerformLayout()
        Me.grpReference.ResumeLayout(False)
        Me.grpReference.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
