<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class OptionsPanel
    Inherits System.Windows.Forms.UserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione componenti
    Private components As System.ComponentModel.IContainer

    Public WithEvents ModeRadio1 As System.Windows.Forms.RadioButton
    Public WithEvents ModeRadio2 As System.Windows.Forms.RadioButton
    Public WithEvents ModeRadio3 As System.Windows.Forms.RadioButton
    Public WithEvents ModeGroup As System.Windows.Forms.GroupBox
    Public WithEvents CheckOption1 As System.Windows.Forms.CheckBox
    Public WithEvents CheckOption2 As System.Windows.Forms.CheckBox
    Public WithEvents CheckOption3 As System.Windows.Forms.CheckBox
    Public WithEvents CheckOption4 As System.Windows.Forms.CheckBox
    Public WithEvents CheckOption5 As System.Windows.Forms.CheckBox
    Public WithEvents CheckOption6 As System.Windows.Forms.CheckBox
    Public WithEvents CheckOption7 As System.Windows.Forms.CheckBox
    Public WithEvents CheckOption8 As System.Windows.Forms.CheckBox
    Public WithEvents CheckOption9 As System.Windows.Forms.CheckBox
    Public WithEvents ChecksGroup As System.Windows.Forms.GroupBox
    Public WithEvents StyleRadio3 As System.Windows.Forms.RadioButton
    Public WithEvents StyleRadio1 As System.Windows.Forms.RadioButton
    Public WithEvents StyleRadio2 As System.Windows.Forms.RadioButton
    Public WithEvents StyleGroup As System.Windows.Forms.GroupBox
    Public WithEvents OptionsGroup As System.Windows.Forms.GroupBox
    Public WithEvents ConfirmButton As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.OptionsGroup = New System.Windows.Forms.GroupBox()
        Me.ModeGroup = New System.Windows.Forms.GroupBox()
        Me.ModeRadio1 = New System.Windows.Forms.RadioButton()
        Me.ModeRadio2 = New System.Windows.Forms.RadioButton()
        Me.ModeRadio3 = New System.Windows.Forms.RadioButton()
        Me.ChecksGroup = New System.Windows.Forms.GroupBox()
        Me.CheckOption1 = New System.Windows.Forms.CheckBox()
        Me.CheckOption2 = New System.Windows.Forms.CheckBox()
        Me.CheckOption3 = New System.Windows.Forms.CheckBox()
        Me.CheckOption4 = New System.Windows.Forms.CheckBox()
        Me.CheckOption5 = New System.Windows.Forms.CheckBox()
        Me.CheckOption6 = New System.Windows.Forms.CheckBox()
        Me.CheckOption7 = New System.Windows.Forms.CheckBox()
        Me.CheckOption8 = New System.Windows.Forms.CheckBox()
        Me.CheckOption9 = New System.Windows.Forms.CheckBox()
        Me.StyleGroup = New System.Windows.Forms.GroupBox()
        Me.StyleRadio3 = New System.Windows.Forms.RadioButton()
        Me.StyleRadio1 = New System.Windows.Forms.RadioButton()
        Me.StyleRadio2 = New System.Windows.Forms.RadioButton()
        Me.ConfirmButton = New System.Windows.Forms.Button()
        Me.OptionsGroup.SuspendLayout()
        Me.ModeGroup.SuspendLayout()
        Me.ChecksGroup.SuspendLayout()
        Me.StyleGroup.SuspendLayout()
        Me.SuspendLayout()
        Me.OptionsGroup.BackColor = System.Drawing.SystemColors.Control
        Me.OptionsGroup.Controls.Add(Me.StyleGroup)
        Me.OptionsGroup.Controls.Add(Me.ChecksGroup)
        Me.OptionsGroup.Controls.Add(Me.ModeGroup)
        Me.OptionsGroup.Font = New System.Drawing.Font(StringTable.erp(38529), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionsGroup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionsGroup.Location = New System.Drawing.Point(5, 10)
        Me.OptionsGroup.Name = StringTable.erp(38671)
        Me.OptionsGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.OptionsGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionsGroup.Size = New System.Drawing.Size(330, 415)
        Me.OptionsGroup.TabIndex = 1
        Me.OptionsGroup.TabStop = False
        Me.OptionsGroup.Tag = StringTable.erp(38704)
        Me.OptionsGroup.Text = StringTable.erp(38868)
        Me.ModeGroup.BackColor = System.Drawing.SystemColors.Control
        Me.ModeGroup.Controls.Add(Me.ModeRadio1)
        Me.ModeGroup.Controls.Add(Me.ModeRadio2)
        Me.ModeGroup.Controls.Add(Me.ModeRadio3)
        Me.ModeGroup.Font = New System.Drawing.Font(StringTable.erp(38529), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ModeGroup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ModeGroup.Location = New System.Drawing.Point(23, 252)
        Me.ModeGroup.Name = StringTable.erp(38853)
        Me.ModeGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.ModeGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ModeGroup.Size = New System.Drawing.Size(294, 87)
        Me.ModeGroup.TabIndex = 13
        Me.ModeGroup.TabStop = False
        Me.ModeGroup.Tag = StringTable.erp(38896)
        Me.ModeGroup.Text = StringTable.erp(38888)
        Me.ModeRadio1.AutoSize = True
        Me.ModeRadio1.BackColor = System.Drawing.SystemColors.Control
        Me.ModeRadio1.Cursor = System.Windows.Forms.Cursors.Default
        Me.ModeRadio1.Font = New System.Drawing.Font(StringTable.erp(38529), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ModeRadio1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ModeRadio1.Location = New System.Drawing.Point(10, 20)
        Me.ModeRadio1.Name = StringTable.erp(37821)
        Me.ModeRadio1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ModeRadio1.Size = New System.Drawing.Size(155, 17)
        Me.ModeRadio1.TabIndex = 20
        Me.ModeRadio1.TabStop = True
        Me.ModeRadio1.Tag = StringTable.erp(40047)
        Me.ModeRadio1.Text = StringTable.erp(39941)
        Me.ModeRadio1.UseVisualStyleBackColor = False
        Me.ModeRadio2.AutoSize = True
        Me.ModeRadio2.BackColor = System.Drawing.SystemColors.Control
        Me.ModeRadio2.Cursor = System.Windows.Forms.Cursors.Default
        Me.ModeRadio2.Font = New System.Drawing.Font(StringTable.erp(38529), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ModeRadio2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ModeRadio2.Location = New System.Drawing.Point(10, 40)
        Me.ModeRadio2.Name = StringTable.erp(40153)
        Me.ModeRadio2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ModeRadio2.Size = New System.Drawing.Size(106, 17)
        Me.ModeRadio2.TabIndex = 21
        Me.ModeRadio2.TabStop = True
        Me.ModeRadio2.Tag = StringTable.erp(40177)
        Me.ModeRadio2.Text = StringTable.erp(39655)
        Me.ModeRadio2.UseVisualStyleBackColor = False
        Me.ModeRadio3.AutoSize = True
        Me.ModeRadio3.BackColor = System.Drawing.SystemColors.Control
        Me.ModeRadio3.Cursor = System.Windows.Forms.Cursors.Default
        Me.ModeRadio3.Font = New System.Drawing.Font(StringTable.erp(38529), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ModeRadio3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ModeRadio3.Location = New System.Drawing.Point(10, 60)
        Me.ModeRadio3.Name = StringTable.erp(39559)
        Me.ModeRadio3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ModeRadio3.Size = New System.Drawing.Size(150, 17)
        Me.ModeRadio3.TabIndex = 22
        Me.ModeRadio3.TabStop = True
        Me.ModeRadio3.Tag = StringTable.erp(39565)
        Me.ModeRadio3.Text = StringTable.erp(39590)
        Me.ModeRadio3.UseVisualStyleBackColor = False
        Me.ChecksGroup.BackColor = System.Drawing.SystemColors.Control
        Me.ChecksGroup.Controls.Add(Me.CheckOption1)
        Me.ChecksGroup.Controls.Add(Me.CheckOption2)
        Me.ChecksGroup.Controls.Add(Me.CheckOption3)
        Me.ChecksGroup.Controls.Add(Me.CheckOption4)
        Me.ChecksGroup.Controls.Add(Me.CheckOption5)
        Me.ChecksGroup.Controls.Add(Me.CheckOption6)
        Me.ChecksGroup.Controls.Add(Me.CheckOption7)
        Me.ChecksGroup.Controls.Add(Me.CheckOption8)
        Me.ChecksGroup.Controls.Add(Me.CheckOption9)
        Me.ChecksGroup.Font = New System.Drawing.Font(StringTable.erp(38529), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChecksGroup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChecksGroup.Location = New System.Drawing.Point(23, 17)
        Me.ChecksGroup.Name = StringTable.erp(39800)
        Me.ChecksGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.ChecksGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChecksGroup.Size = New System.Drawing.Size(294, 229)
        Me.ChecksGroup.TabIndex = 3
        Me.ChecksGroup.TabStop = False
        Me.ChecksGroup.Tag = StringTable.erp(38939)
        Me.ChecksGroup.Text = StringTable.erp(38915)
        Me.CheckOption1.AutoSize = True
        Me.CheckOption1.BackColor = System.Drawing.SystemColors.Control
        Me.CheckOption1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckOption1.Font = New System.Drawing.Font(StringTable.erp(38529), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckOption1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckOption1.Location = New System.Drawing.Point(10, 196)
        Me.CheckOption1.Name = StringTable.erp(38964)
        Me.CheckOption1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckOption1.Size = New System.Drawing.Size(132, 17)
        Me.CheckOption1.TabIndex = 12
        Me.CheckOption1.Tag = StringTable.erp(38949)
        Me.CheckOption1.Text = StringTable.erp(38957)
        Me.CheckOption1.UseVisualStyleBackColor = False
        Me.CheckOption2.AutoSize = True
        Me.CheckOption2.BackColor = System.Drawing.SystemColors.Control
        Me.CheckOption2.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckOption2.Font = New System.Drawing.Font(StringTable.erp(38529), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckOption2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckOption2.Location = New System.Drawing.Point(10, 174)
        Me.CheckOption2.Name = StringTable.erp(39152)
        Me.CheckOption2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckOption2.Size = New System.Drawing.Size(112, 17)
        Me.CheckOption2.TabIndex = 11
        Me.CheckOption2.Tag = StringTable.erp(39143)
        Me.CheckOption2.Text = StringTable.erp(39064)
        Me.CheckOption2.UseVisualStyleBackColor = False
        Me.CheckOption3.AutoSize = True
        Me.CheckOption3.BackColor = System.Drawing.SystemColors.Control
        Me.CheckOption3.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckOption3.Font = New System.Drawing.Font(StringTable.erp(38529), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckOption3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckOption3.Location = New System.Drawing.Point(10, 152)
        Me.CheckOption3.Name = StringTable.erp(39094)
        Me.CheckOption3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckOption3.Size = New System.Drawing.Size(110, 17)
        Me.CheckOption3.TabIndex = 10
        Me.CheckOption3.Tag = StringTable.erp(39251)
        Me.CheckOption3.Text = StringTable.erp(39255)
        Me.CheckOption3.UseVisualStyleBackColor = False
        Me.CheckOption4.AutoSize = True
        Me.CheckOption4.BackColor = System.Drawing.SystemColors.Control
        Me.CheckOption4.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckOption4.Font = New System.Drawing.Font(StringTable.erp(38529), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckOption4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckOption4.Location = New System.Drawing.Point(10, 108)
        Me.CheckOption4.Name = StringTable.erp(39237)
        Me.CheckOption4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckOption4.Size = New System.Drawing.Size(99, 17)
        Me.CheckOption4.TabIndex = 9
        Me.CheckOption4.Tag = StringTable.erp(34719)
        Me.CheckOption4.Text = StringTable.erp(34744)
        Me.CheckOption4.UseVisualStyleBackColor = False
        Me.CheckOption5.AutoSize = True
        Me.CheckOption5.BackColor = System.Drawing.SystemColors.Control
        Me.CheckOption5.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckOption5.Font = New System.Drawing.Font(StringTable.erp(38529), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckOption5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckOption5.Location = New System.Drawing.Point(10, 130)
        Me.CheckOption5.Name = StringTable.erp(33861)
        Me.CheckOption5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckOption5.Size = New System.Drawing.Size(116, 17)
        Me.CheckOption5.TabIndex = 8
        Me.CheckOption5.Tag = StringTable.erp(33889)
        Me.CheckOption5.Text = StringTable.erp(33897)
        Me.CheckOption5.UseVisualStyleBackColor = False
        Me.CheckOption6.AutoSize = True
        Me.CheckOption6.BackColor = System.Drawing.SystemColors.Control
        Me.CheckOption6.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckOption6.Font = New System.Drawing.Font(StringTable.erp(38529), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckOption6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckOption6.Location = New System.Drawing.Point(11, 64)
        Me.CheckOption6.Name = StringTable.erp(33793)
        Me.CheckOption6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckOption6.Size = New System.Drawing.Size(107, 17)
        Me.CheckOption6.TabIndex = 7
        Me.CheckOption6.Tag = StringTable.erp(33848)
        Me.CheckOption6.Text = StringTable.erp(33824)
        Me.CheckOption6.UseVisualStyleBackColor = False
        Me.CheckOption7.AutoSize = True
        Me.CheckOption7.BackColor = System.Drawing.SystemColors.Control
        Me.CheckOption7.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckOption7.Font = New System.Drawing.Font(StringTable.erp(38529), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckOption7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckOption7.Location = New System.Drawing.Point(10, 86)
        Me.CheckOption7.Name = StringTable.erp(33995)
        Me.CheckOption7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckOption7.Size = New System.Drawing.Size(70, 17)
        Me.CheckOption7.TabIndex = 6
        Me.CheckOption7.Tag = StringTable.erp(34017)
        Me.CheckOption7.Text = StringTable.erp(33940)
        Me.CheckOption7.UseVisualStyleBackColor = False
        Me.CheckOption8.AutoSize = True
        Me.CheckOption8.BackColor = System.Drawing.SystemColors.Control
        Me.CheckOption8.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckOption8.Font = New System.Drawing.Font(StringTable.erp(38529), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckOption8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckOption8.Location = New System.Drawing.Point(10, 42)
        Me.CheckOption8.Name = StringTable.erp(33927)
        Me.CheckOption8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckOption8.Size = New System.Drawing.Size(159, 17)
        Me.CheckOption8.TabIndex = 5
        Me.CheckOption8.Tag = StringTable.erp(33977)
        Me.CheckOption8.Text = StringTable.erp(33981)
        Me.CheckOption8.UseVisualStyleBackColor = False
        Me.CheckOption9.AutoSize = True
        Me.CheckOption9.BackColor = System.Drawing.SystemColors.Control
        Me.CheckOption9.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckOption9.Font = New System.Drawing.Font(StringTable.erp(38529), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckOption9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckOption9.Location = New System.Drawing.Point(10, 20)
        Me.CheckOption9.Name = StringTable.erp(34113)
        Me.CheckOption9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckOption9.Size = New System.Drawing.Size(124, 17)
        Me.CheckOption9.TabIndex = 4
        Me.CheckOption9.Tag = StringTable.erp(34163)
        Me.CheckOption9.Text = StringTable.erp(32853)
        Me.CheckOption9.UseVisualStyleBackColor = False
        Me.StyleGroup.BackColor = System.Drawing.SystemColors.Control
        Me.StyleGroup.Controls.Add(Me.StyleRadio3)
        Me.StyleGroup.Controls.Add(Me.StyleRadio1)
        Me.StyleGroup.Controls.Add(Me.StyleRadio2)
        Me.StyleGroup.Font = New System.Drawing.Font(StringTable.erp(38529), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleGroup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.StyleGroup.Location = New System.Drawing.Point(23, 345)
        Me.StyleGroup.Name = StringTable.erp(32882)
        Me.StyleGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.StyleGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StyleGroup.Size = New System.Drawing.Size(294, 49)
        Me.StyleGroup.TabIndex = 16
        Me.StyleGroup.TabStop = False
        Me.StyleGroup.Tag = StringTable.erp(32871)
        Me.StyleGroup.Text = StringTable.erp(32819)
        Me.StyleRadio3.BackColor = System.Drawing.SystemColors.Control
        Me.StyleRadio3.Cursor = System.Windows.Forms.Cursors.Default
        Me.StyleRadio3.Font = New System.Drawing.Font(StringTable.erp(38529), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleRadio3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.StyleRadio3.Location = New System.Drawing.Point(156, 20)
        Me.StyleRadio3.Name = StringTable.erp(33240)
        Me.StyleRadio3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StyleRadio3.Size = New System.Drawing.Size(78, 17)
        Me.StyleRadio3.TabIndex = 17
        Me.StyleRadio3.TabStop = True
        Me.StyleRadio3.Tag = StringTable.erp(33276)
        Me.StyleRadio3.Text = StringTable.erp(36425)
        Me.StyleRadio3.UseVisualStyleBackColor = False
        Me.StyleRadio3.Visible = False
        Me.StyleRadio1.BackColor = System.Drawing.SystemColors.Control
        Me.StyleRadio1.Cursor = System.Windows.Forms.Cursors.Default
        Me.StyleRadio1.Font = New System.Drawing.Font(StringTable.erp(38529), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleRadio1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.StyleRadio1.Location = New System.Drawing.Point(10, 20)
        Me.StyleRadio1.Name = StringTable.erp(36335)
        Me.StyleRadio1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StyleRadio1.Size = New System.Drawing.Size(70, 17)
        Me.StyleRadio1.TabIndex = 18
        Me.StyleRadio1.TabStop = True
        Me.StyleRadio1.Tag = StringTable.erp(35186)
        Me.StyleRadio1.Text = StringTable.erp(35190)
        Me.StyleRadio1.UseVisualStyleBackColor = False
        Me.StyleRadio2.BackColor = System.Drawing.SystemColors.Control
        Me.StyleRadio2.Cursor = System.Windows.Forms.Cursors.Default
        Me.StyleRadio2.Font = New System.Drawing.Font(StringTable.erp(38529), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleRadio2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.StyleRadio2.Location = New System.Drawing.Point(81, 20)
        Me.StyleRadio2.Name = StringTable.erp(35090)
        Me.StyleRadio2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StyleRadio2.Size = New System.Drawing.Size(76, 17)
        Me.StyleRadio2.TabIndex = 19
        Me.StyleRadio2.TabStop = True
        Me.StyleRadio2.Tag = StringTable.erp(46367)
        Me.StyleRadio2.Text = StringTable.erp(46346)
        Me.StyleRadio2.UseVisualStyleBackColor = False
        Me.ConfirmButton.BackColor = System.Drawing.SystemColors.Control
        Me.ConfirmButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ConfirmButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ConfirmButton.Font = New System.Drawing.Font(StringTable.erp(38529), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConfirmButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ConfirmButton.Location = New System.Drawing.Point(250, 431)
        Me.ConfirmButton.Name = StringTable.erp(46385)
        Me.ConfirmButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ConfirmButton.Size = New System.Drawing.Size(72, 24)
        Me.ConfirmButton.TabIndex = 14
        Me.ConfirmButton.Tag = StringTable.erp(46373)
        Me.ConfirmButton.Text = StringTable.erp(46544)
        Me.ConfirmButton.UseVisualStyleBackColor = False
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.OptionsGroup)
        Me.Controls.Add(Me.ConfirmButton)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font(StringTable.erp(38529), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = StringTable.erp(46559)
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Size = New System.Drawing.Size(350, 474)
        Me.OptionsGroup.ResumeLayout(False)
        Me.ModeGroup.ResumeLayout(False)
        Me.ModeGroup.PerformLayout()
        Me.ChecksGroup.ResumeLayout(False)
        Me.ChecksGroup.PerformLayout()
        Me.StyleGroup.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub
End Class
