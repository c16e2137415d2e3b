<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FontColorSettingsControl
    Inherits System.Windows.Forms.UserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Public WithEvents SettingsGroup As System.Windows.Forms.GroupBox
    Public WithEvents ApplyButton As System.Windows.Forms.Button
    Public WithEvents DefaultButton As System.Windows.Forms.Button

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SettingsGroup = New System.Windows.Forms.GroupBox()
        Me.ThirdColorGroup = New System.Windows.Forms.GroupBox()
        Me.ThirdValueLabel = New System.Windows.Forms.Label()
        Me.ThirdValueCombo = New System.Windows.Forms.ComboBox()
        Me.ThirdColorBox = New System.Windows.Forms.PictureBox()
        Me.ThirdColorLabel = New System.Windows.Forms.Label()
        Me.SecondColorGroup = New System.Windows.Forms.GroupBox()
        Me.SecondValueLabel = New System.Windows.Forms.Label()
        Me.SecondValueCombo = New System.Windows.Forms.ComboBox()
        Me.SecondColorBox = New System.Windows.Forms.PictureBox()
        Me.SecondColorLabel = New System.Windows.Forms.Label()
        Me.FontComboBox = New System.Windows.Forms.ComboBox()
        Me.FontLabel = New System.Windows.Forms.Label()
        Me.FirstColorGroup = New System.Windows.Forms.GroupBox()
        Me.FirstValueLabel = New System.Windows.Forms.Label()
        Me.FirstValueCombo = New System.Windows.Forms.ComboBox()
        Me.FirstColorBox = New System.Windows.Forms.PictureBox()
        Me.FirstColorLabel = New System.Windows.Forms.Label()
        Me.ApplyButton = New System.Windows.Forms.Button()
        Me.DefaultButton = New System.Windows.Forms.Button()
        Me.SettingsGroup.SuspendLayout()
        Me.ThirdColorGroup.SuspendLayout()
        CType(Me.ThirdColorBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SecondColorGroup.SuspendLayout()
        CType(Me.SecondColorBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FirstColorGroup.SuspendLayout()
        CType(Me.FirstColorBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SettingsGroup
        '
        Me.SettingsGroup.BackColor = System.Drawing.SystemColors.Control
        Me.SettingsGroup.Controls.Add(Me.ThirdColorGroup)
        Me.SettingsGroup.Controls.Add(Me.SecondColorGroup)
        Me.SettingsGroup.Controls.Add(Me.FontComboBox)
        Me.SettingsGroup.Controls.Add(Me.FontLabel)
        Me.SettingsGroup.Controls.Add(Me.FirstColorGroup)
        Me.SettingsGroup.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SettingsGroup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SettingsGroup.Location = New System.Drawing.Point(13, 9)
        Me.SettingsGroup.Name = "CmdSezioni"
        Me.SettingsGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.SettingsGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SettingsGroup.Size = New System.Drawing.Size(324, 367)
        Me.SettingsGroup.TabIndex = 3
        Me.SettingsGroup.TabStop = False
        Me.SettingsGroup.Tag = "20280"
        Me.SettingsGroup.Text = "Style"
        '
        'ThirdColorGroup
        '
        Me.ThirdColorGroup.Controls.Add(Me.ThirdValueLabel)
        Me.ThirdColorGroup.Controls.Add(Me.ThirdValueCombo)
        Me.ThirdColorGroup.Controls.Add(Me.ThirdColorBox)
        Me.ThirdColorGroup.Controls.Add(Me.ThirdColorLabel)
        Me.ThirdColorGroup.Location = New System.Drawing.Point(19, 257)
        Me.ThirdColorGroup.Name = "GroupBox5"
        Me.ThirdColorGroup.Size = New System.Drawing.Size(290, 88)
        Me.ThirdColorGroup.TabIndex = 9
        Me.ThirdColorGroup.TabStop = False
        Me.ThirdColorGroup.Tag = "13809"
        Me.ThirdColorGroup.Text = "Stress Root"
        '
        'ThirdValueLabel
        '
        Me.ThirdValueLabel.AutoSize = True
        Me.ThirdValueLabel.Location = New System.Drawing.Point(20, 58)
        Me.ThirdValueLabel.Name = "Label12"
        Me.ThirdValueLabel.Size = New System.Drawing.Size(42, 13)
        Me.ThirdValueLabel.TabIndex = 7
        Me.ThirdValueLabel.Tag = "1171"
        Me.ThirdValueLabel.Text = "Height"
        '
        'ThirdValueCombo
        '
        Me.ThirdValueCombo.FormattingEnabled = True
        Me.ThirdValueCombo.Items.AddRange(New Object() {"1", "4", "8", "10", "12", "14", "16", "16", "16"})
        Me.ThirdValueCombo.Location = New System.Drawing.Point(177, 50)
        Me.ThirdValueCombo.Name = "CBLQ"
        Me.ThirdValueCombo.Size = New System.Drawing.Size(92, 21)
        Me.ThirdValueCombo.TabIndex = 6
        '
        'ThirdColorBox
        '
        Me.ThirdColorBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ThirdColorBox.Location = New System.Drawing.Point(239, 20)
        Me.ThirdColorBox.Name = "pbLQ"
        Me.ThirdColorBox.Size = New System.Drawing.Size(30, 24)
        Me.ThirdColorBox.TabIndex = 4
        Me.ThirdColorBox.TabStop = False
        '
        'ThirdColorLabel
        '
        Me.ThirdColorLabel.AutoSize = True
        Me.ThirdColorLabel.Location = New System.Drawing.Point(20, 30)
        Me.ThirdColorLabel.Name = "Label13"
        Me.ThirdColorLabel.Size = New System.Drawing.Size(38, 13)
        Me.ThirdColorLabel.TabIndex = 2
        Me.ThirdColorLabel.Tag = "1061"
        Me.ThirdColorLabel.Text = "Colors"
        '
        'SecondColorGroup
        '
        Me.SecondColorGroup.Controls.Add(Me.SecondValueLabel)
        Me.SecondColorGroup.Controls.Add(Me.SecondValueCombo)
        Me.SecondColorGroup.Controls.Add(Me.SecondColorBox)
        Me.SecondColorGroup.Controls.Add(Me.SecondColorLabel)
        Me.SecondColorGroup.Location = New System.Drawing.Point(19, 157)
        Me.SecondColorGroup.Name = "GroupBox4"
        Me.SecondColorGroup.Size = New System.Drawing.Size(290, 85)
        Me.SecondColorGroup.TabIndex = 8
        Me.SecondColorGroup.TabStop = False
        Me.SecondColorGroup.Tag = "13849"
        Me.SecondColorGroup.Text = "Tendon Root"
        '
        'SecondValueLabel
        '
        Me.SecondValueLabel.AutoSize = True
        Me.SecondValueLabel.Location = New System.Drawing.Point(20, 58)
        Me.SecondValueLabel.Name = "Label10"
        Me.SecondValueLabel.Size = New System.Drawing.Size(42, 13)
        Me.SecondValueLabel.TabIndex = 7
        Me.SecondValueLabel.Tag = "1171"
        Me.SecondValueLabel.Text = "Height"
        '
        'SecondValueCombo
        '
        Me.SecondValueCombo.FormattingEnabled = True
        Me.SecondValueCombo.Items.AddRange(New Object() {"1", "4", "8", "10", "12", "14", "16", "16", "16"})
        Me.SecondValueCombo.Location = New System.Drawing.Point(177, 50)
        Me.SecondValueCombo.Name = "cbTQ"
        Me.SecondValueCombo.Size = New System.Drawing.Size(92, 21)
        Me.SecondValueCombo.TabIndex = 6
        '
        'SecondColorBox
        '
        Me.SecondColorBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SecondColorBox.Location = New System.Drawing.Point(239, 20)
        Me.SecondColorBox.Name = "pbTQ"
        Me.SecondColorBox.Size = New System.Drawing.Size(30, 24)
        Me.SecondColorBox.TabIndex = 4
        Me.SecondColorBox.TabStop = False
        '
        'SecondColorLabel
        '
        Me.SecondColorLabel.AutoSize = True
        Me.SecondColorLabel.Location = New System.Drawing.Point(20, 30)
        Me.SecondColorLabel.Name = "Label11"
        Me.SecondColorLabel.Size = New System.Drawing.Size(38, 13)
        Me.SecondColorLabel.TabIndex = 2
        Me.SecondColorLabel.Tag = "1061"
        Me.SecondColorLabel.Text = "Colors"
        '
        'FontComboBox
        '
        Me.FontComboBox.FormattingEnabled = True
        Me.FontComboBox.Items.AddRange(New Object() {"1", "4", "8", "10", "12", "14", "16", "16", "16"})
        Me.FontComboBox.Location = New System.Drawing.Point(136, 28)
        Me.FontComboBox.Name = "cbFont"
        Me.FontComboBox.Size = New System.Drawing.Size(152, 21)
        Me.FontComboBox.TabIndex = 7
        '
        'FontLabel
        '
        Me.FontLabel.AutoSize = True
        Me.FontLabel.Location = New System.Drawing.Point(39, 36)
        Me.FontLabel.Name = "Label9"
        Me.FontLabel.Size = New System.Drawing.Size(29, 13)
        Me.FontLabel.TabIndex = 1
        Me.FontLabel.Text = "Font"
        '
        'FirstColorGroup
        '
        Me.FirstColorGroup.Controls.Add(Me.FirstValueLabel)
        Me.FirstColorGroup.Controls.Add(Me.FirstValueCombo)
        Me.FirstColorGroup.Controls.Add(Me.FirstColorBox)
        Me.FirstColorGroup.Controls.Add(Me.FirstColorLabel)
        Me.FirstColorGroup.Location = New System.Drawing.Point(19, 65)
        Me.FirstColorGroup.Name = "GroupBox2"
        Me.FirstColorGroup.Size = New System.Drawing.Size(290, 86)
        Me.FirstColorGroup.TabIndex = 0
        Me.FirstColorGroup.TabStop = False
        Me.FirstColorGroup.Tag = "900"
        Me.FirstColorGroup.Text = "Pestine"
        '
        'FirstValueLabel
        '
        Me.FirstValueLabel.AutoSize = True
        Me.FirstValueLabel.Location = New System.Drawing.Point(20, 58)
        Me.FirstValueLabel.Name = "Label1"
        Me.FirstValueLabel.Size = New System.Drawing.Size(42, 13)
        Me.FirstValueLabel.TabIndex = 7
        Me.FirstValueLabel.Tag = "1171"
        Me.FirstValueLabel.Text = "Height"
        '
        'FirstValueCombo
        '
        Me.FirstValueCombo.FormattingEnabled = True
        Me.FirstValueCombo.Items.AddRange(New Object() {"1", "4", "8", "10", "12", "14", "16", "16", "16"})
        Me.FirstValueCombo.Location = New System.Drawing.Point(177, 50)
        Me.FirstValueCombo.Name = "cbLab"
        Me.FirstValueCombo.Size = New System.Drawing.Size(92, 21)
        Me.FirstValueCombo.TabIndex = 6
        '
        'FirstColorBox
        '
        Me.FirstColorBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FirstColorBox.Location = New System.Drawing.Point(239, 20)
        Me.FirstColorBox.Name = "pbLab"
        Me.FirstColorBox.Size = New System.Drawing.Size(30, 24)
        Me.FirstColorBox.TabIndex = 4
        Me.FirstColorBox.TabStop = False
        '
        'FirstColorLabel
        '
        Me.FirstColorLabel.AutoSize = True
        Me.FirstColorLabel.Location = New System.Drawing.Point(20, 30)
        Me.FirstColorLabel.Name = "Label3"
        Me.FirstColorLabel.Size = New System.Drawing.Size(38, 13)
        Me.FirstColorLabel.TabIndex = 2
        Me.FirstColorLabel.Tag = "1061"
        Me.FirstColorLabel.Text = "Colors"
        '
        'ApplyButton
        '
        Me.ApplyButton.BackColor = System.Drawing.SystemColors.Control
        Me.ApplyButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ApplyButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ApplyButton.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ApplyButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ApplyButton.Location = New System.Drawing.Point(242, 382)
        Me.ApplyButton.Name = "cmdApplica"
        Me.ApplyButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ApplyButton.Size = New System.Drawing.Size(72, 24)
        Me.ApplyButton.TabIndex = 10
        Me.ApplyButton.Tag = "10026"
        Me.ApplyButton.Text = "Apply"
        Me.ApplyButton.UseVisualStyleBackColor = False
        '
        'DefaultButton
        '
        Me.DefaultButton.BackColor = System.Drawing.SystemColors.Control
        Me.DefaultButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.DefaultButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.DefaultButton.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DefaultButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DefaultButton.Location = New System.Drawing.Point(164, 382)
        Me.DefaultButton.Name = "PushDefault"
        Me.DefaultButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DefaultButton.Size = New System.Drawing.Size(72, 24)
        Me.DefaultButton.TabIndex = 9
        Me.DefaultButton.Text = "Default"
        Me.DefaultButton.UseVisualStyleBackColor = False
        '
        'FontColorSettingsControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.SettingsGroup)
        Me.Controls.Add(Me.ApplyButton)
        Me.Controls.Add(Me.DefaultButton)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "FontColorSettingsControl"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Size = New System.Drawing.Size(350, 421)
        Me.Tag = "2888"
        Me.SettingsGroup.ResumeLayout(False)
        Me.SettingsGroup.PerformLayout()
        Me.ThirdColorGroup.ResumeLayout(False)
        Me.ThirdColorGroup.PerformLayout()
        CType(Me.ThirdColorBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SecondColorGroup.ResumeLayout(False)
        Me.SecondColorGroup.PerformLayout()
        CType(Me.SecondColorBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FirstColorGroup.ResumeLayout(False)
        Me.FirstColorGroup.PerformLayout()
        CType(Me.FirstColorBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents FontComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents FontLabel As System.Windows.Forms.Label
    Friend WithEvents FirstColorGroup As System.Windows.Forms.GroupBox
    Friend WithEvents FirstColorBox As System.Windows.Forms.PictureBox
    Friend WithEvents FirstColorLabel As System.Windows.Forms.Label
    Friend WithEvents SecondColorGroup As System.Windows.Forms.GroupBox
    Friend WithEvents SecondValueLabel As System.Windows.Forms.Label
    Friend WithEvents SecondValueCombo As System.Windows.Forms.ComboBox
    Friend WithEvents SecondColorBox As System.Windows.Forms.PictureBox
    Friend WithEvents SecondColorLabel As System.Windows.Forms.Label
    Friend WithEvents ThirdColorGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ThirdValueLabel As System.Windows.Forms.Label
    Friend WithEvents ThirdValueCombo As System.Windows.Forms.ComboBox
    Friend WithEvents ThirdColorBox As System.Windows.Forms.PictureBox
    Friend WithEvents ThirdColorLabel As System.Windows.Forms.Label
    Friend WithEvents FirstValueLabel As System.Windows.Forms.Label
    Friend WithEvents FirstValueCombo As System.Windows.Forms.ComboBox

End Class
