<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class TextStylePanel
    Inherits System.Windows.Forms.UserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Public WithEvents HeightBox As TextBox
    Public WithEvents WidthBox As TextBox
    Public WithEvents SampleTextBox As TextBox
    Public WithEvents RightUnitLabel As Label
    Public WithEvents LeftUnitLabel As Label

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.HeightBox = New System.Windows.Forms.TextBox()
        Me.WidthBox = New System.Windows.Forms.TextBox()
        Me.SampleTextBox = New System.Windows.Forms.TextBox()
        Me.RightUnitLabel = New System.Windows.Forms.Label()
        Me.LeftUnitLabel = New System.Windows.Forms.Label()
        Me.FontCombo = New System.Windows.Forms.ComboBox()
        Me.SizeCombo = New System.Windows.Forms.ComboBox()
        Me.ColorPreview = New System.Windows.Forms.PictureBox()
        Me.YBox = New System.Windows.Forms.TextBox()
        Me.XBox = New System.Windows.Forms.TextBox()
        Me.SeparatorLabel = New System.Windows.Forms.Label()
        Me.LeadingLabel = New System.Windows.Forms.Label()
        CType(Me.ColorPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'HeightBox
        '
        Me.HeightBox.AcceptsReturn = True
        Me.HeightBox.BackColor = System.Drawing.Color.White
        Me.HeightBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.HeightBox.Font = New System.Drawing.Font(StringTable.erp(27884), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeightBox.ForeColor = System.Drawing.Color.Black
        Me.HeightBox.Location = New System.Drawing.Point(281, 297)
        Me.HeightBox.MaxLength = 0
        Me.HeightBox.Name = StringTable.erp(27826)
        Me.HeightBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HeightBox.Size = New System.Drawing.Size(55, 21)
        Me.HeightBox.TabIndex = 8
        Me.HeightBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'WidthBox
        '
        Me.WidthBox.AcceptsReturn = True
        Me.WidthBox.BackColor = System.Drawing.Color.White
        Me.WidthBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.WidthBox.Font = New System.Drawing.Font(StringTable.erp(27884), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WidthBox.ForeColor = System.Drawing.Color.Black
        Me.WidthBox.Location = New System.Drawing.Point(200, 297)
        Me.WidthBox.MaxLength = 0
        Me.WidthBox.Name = StringTable.erp(27814)
        Me.WidthBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.WidthBox.Size = New System.Drawing.Size(55, 21)
        Me.WidthBox.TabIndex = 7
        Me.WidthBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'SampleTextBox
        '
        Me.SampleTextBox.AcceptsReturn = True
        Me.SampleTextBox.BackColor = System.Drawing.Color.White
        Me.SampleTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.SampleTextBox.Font = New System.Drawing.Font(StringTable.erp(27884), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SampleTextBox.ForeColor = System.Drawing.Color.Black
        Me.SampleTextBox.Location = New System.Drawing.Point(12, 40)
        Me.SampleTextBox.MaxLength = 0
        Me.SampleTextBox.Multiline = True
        Me.SampleTextBox.Name = StringTable.erp(27985)
        Me.SampleTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SampleTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.SampleTextBox.Size = New System.Drawing.Size(324, 248)
        Me.SampleTextBox.TabIndex = 1
        '
        'RightUnitLabel
        '
        Me.RightUnitLabel.AutoSize = True
        Me.RightUnitLabel.BackColor = System.Drawing.SystemColors.Control
        Me.RightUnitLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.RightUnitLabel.Font = New System.Drawing.Font(StringTable.erp(27884), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RightUnitLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RightUnitLabel.Location = New System.Drawing.Point(261, 300)
        Me.RightUnitLabel.Name = StringTable.erp(27971)
        Me.RightUnitLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RightUnitLabel.Size = New System.Drawing.Size(14, 13)
        Me.RightUnitLabel.TabIndex = 10
        Me.RightUnitLabel.Tag = ""
        Me.RightUnitLabel.Text = StringTable.erp(28029)
        '
        'LeftUnitLabel
        '
        Me.LeftUnitLabel.AutoSize = True
        Me.LeftUnitLabel.BackColor = System.Drawing.SystemColors.Control
        Me.LeftUnitLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.LeftUnitLabel.Font = New System.Drawing.Font(StringTable.erp(27884), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeftUnitLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LeftUnitLabel.Location = New System.Drawing.Point(177, 300)
        Me.LeftUnitLabel.Name = StringTable.erp(27909)
        Me.LeftUnitLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LeftUnitLabel.Size = New System.Drawing.Size(17, 13)
        Me.LeftUnitLabel.TabIndex = 9
        Me.LeftUnitLabel.Tag = ""
        Me.LeftUnitLabel.Text = StringTable.erp(27965)
        '
        'FontCombo
        '
        Me.FontCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FontCombo.Font = New System.Drawing.Font(StringTable.erp(27884), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FontCombo.FormattingEnabled = True
        Me.FontCombo.Location = New System.Drawing.Point(12, 12)
        Me.FontCombo.Name = StringTable.erp(27941)
        Me.FontCombo.Size = New System.Drawing.Size(183, 21)
        Me.FontCombo.TabIndex = 11
        '
        'SizeCombo
        '
        Me.SizeCombo.Font = New System.Drawing.Font(StringTable.erp(27884), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SizeCombo.FormattingEnabled = True
        Me.SizeCombo.Location = New System.Drawing.Point(201, 12)
        Me.SizeCombo.Name = StringTable.erp(27949)
        Me.SizeCombo.Size = New System.Drawing.Size(90, 21)
        Me.SizeCombo.TabIndex = 12
        '
        'ColorPreview
        '
        Me.ColorPreview.BackColor = System.Drawing.Color.Black
        Me.ColorPreview.Location = New System.Drawing.Point(297, 12)
        Me.ColorPreview.Name = StringTable.erp(28145)
        Me.ColorPreview.Size = New System.Drawing.Size(39, 22)
        Me.ColorPreview.TabIndex = 13
        Me.ColorPreview.TabStop = False
        '
        'YBox
        '
        Me.YBox.AcceptsReturn = True
        Me.YBox.BackColor = System.Drawing.Color.White
        Me.YBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.YBox.Font = New System.Drawing.Font(StringTable.erp(27884), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.YBox.ForeColor = System.Drawing.Color.Black
        Me.YBox.Location = New System.Drawing.Point(108, 297)
        Me.YBox.MaxLength = 0
        Me.YBox.Name = StringTable.erp(27141)
        Me.YBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.YBox.Size = New System.Drawing.Size(42, 21)
        Me.YBox.TabIndex = 15
        Me.YBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'XBox
        '
        Me.XBox.AcceptsReturn = True
        Me.XBox.BackColor = System.Drawing.Color.White
        Me.XBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.XBox.Font = New System.Drawing.Font(StringTable.erp(27884), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XBox.ForeColor = System.Drawing.Color.Black
        Me.XBox.Location = New System.Drawing.Point(36, 297)
        Me.XBox.MaxLength = 0
        Me.XBox.Name = StringTable.erp(27171)
        Me.XBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.XBox.Size = New System.Drawing.Size(42, 21)
        Me.XBox.TabIndex = 14
        Me.XBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'SeparatorLabel
        '
        Me.SeparatorLabel.AutoSize = True
        Me.SeparatorLabel.BackColor = System.Drawing.SystemColors.Control
        Me.SeparatorLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.SeparatorLabel.Font = New System.Drawing.Font(StringTable.erp(27884), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SeparatorLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SeparatorLabel.Location = New System.Drawing.Point(88, 300)
        Me.SeparatorLabel.Name = StringTable.erp(27182)
        Me.SeparatorLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SeparatorLabel.Size = New System.Drawing.Size(13, 13)
        Me.SeparatorLabel.TabIndex = 17
        Me.SeparatorLabel.Tag = ""
        Me.SeparatorLabel.Text = StringTable.erp(27354)
        '
        'LeadingLabel
        '
        Me.LeadingLabel.AutoSize = True
        Me.LeadingLabel.BackColor = System.Drawing.SystemColors.Control
        Me.LeadingLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.LeadingLabel.Font = New System.Drawing.Font(StringTable.erp(27884), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeadingLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LeadingLabel.Location = New System.Drawing.Point(13, 300)
        Me.LeadingLabel.Name = StringTable.erp(27329)
        Me.LeadingLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LeadingLabel.Size = New System.Drawing.Size(13, 13)
        Me.LeadingLabel.TabIndex = 16
        Me.LeadingLabel.Tag = ""
        Me.LeadingLabel.Text = StringTable.erp(27279)
        '
        'TextStylePanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.YBox)
        Me.Controls.Add(Me.XBox)
        Me.Controls.Add(Me.SeparatorLabel)
        Me.Controls.Add(Me.LeadingLabel)
        Me.Controls.Add(Me.ColorPreview)
        Me.Controls.Add(Me.SizeCombo)
        Me.Controls.Add(Me.FontCombo)
        Me.Controls.Add(Me.HeightBox)
        Me.Controls.Add(Me.WidthBox)
        Me.Controls.Add(Me.SampleTextBox)
        Me.Controls.Add(Me.RightUnitLabel)
        Me.Controls.Add(Me.LeftUnitLabel)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font(StringTable.erp(27884), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = StringTable.erp(27464)
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Size = New System.Drawing.Size(350, 340)
        Me.Tag = StringTable.erp(27511)
        CType(Me.ColorPreview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents FontCombo As System.Windows.Forms.ComboBox
    Friend WithEvents SizeCombo As System.Windows.Forms.ComboBox
    Friend WithEvents ColorPreview As System.Windows.Forms.PictureBox
    Public WithEvents YBox As TextBox
    Public WithEvents XBox As TextBox
    Public WithEvents SeparatorLabel As Label
    Public WithEvents LeadingLabel As Label
End Class
