<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_PREFERENZE
	Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		Try
			If disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(disposing)
		End Try
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.CmdHelp = New System.Windows.Forms.Button()
		Me.CmdCancel = New System.Windows.Forms.Button()
		Me.CmdOk = New System.Windows.Forms.Button()
		Me.CmdApply = New System.Windows.Forms.Button()
		Me.Preferences = New LoadCap.USC_PREFER()
		Me.SuspendLayout()
		'
		'CmdHelp
		'
		Me.CmdHelp.BackColor = System.Drawing.SystemColors.Control
		Me.CmdHelp.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.CmdHelp.Font = New System.Drawing.Font(FONTE_STANDARD, 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmdHelp.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdHelp.Location = New System.Drawing.Point(843, 624)
		Me.CmdHelp.Name = "CmdHelp"
		Me.CmdHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdHelp.Size = New System.Drawing.Size(40, 24)
		Me.CmdHelp.TabIndex = 86
		Me.CmdHelp.Text = "?"
		Me.CmdHelp.UseVisualStyleBackColor = False
		Me.CmdHelp.Visible = False
		'
		'CmdCancel
		'
		Me.CmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.CmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.CmdCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.CmdCancel.Font = New System.Drawing.Font(FONTE_STANDARD, 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdCancel.Location = New System.Drawing.Point(776, 624)
		Me.CmdCancel.Name = "CmdCancel"
		Me.CmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdCancel.Size = New System.Drawing.Size(61, 24)
		Me.CmdCancel.TabIndex = 85
		Me.CmdCancel.Tag = "FRM_OPTION|4"
		Me.CmdCancel.Text = "Cancel"
		Me.CmdCancel.UseVisualStyleBackColor = False
		'
		'CmdOk
		'
		Me.CmdOk.BackColor = System.Drawing.SystemColors.Control
		Me.CmdOk.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.CmdOk.Font = New System.Drawing.Font(FONTE_STANDARD, 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmdOk.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdOk.Location = New System.Drawing.Point(710, 624)
		Me.CmdOk.Name = "CmdOk"
		Me.CmdOk.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdOk.Size = New System.Drawing.Size(61, 24)
		Me.CmdOk.TabIndex = 84
		Me.CmdOk.Tag = "FRM_OPTION|3"
		Me.CmdOk.Text = "OK"
		Me.CmdOk.UseVisualStyleBackColor = False
		'
		'CmdApply
		'
		Me.CmdApply.BackColor = System.Drawing.SystemColors.Control
		Me.CmdApply.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.CmdApply.Font = New System.Drawing.Font(FONTE_STANDARD, 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmdApply.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdApply.Location = New System.Drawing.Point(629, 624)
		Me.CmdApply.Name = "CmdApply"
		Me.CmdApply.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdApply.Size = New System.Drawing.Size(61, 24)
		Me.CmdApply.TabIndex = 83
		Me.CmdApply.Tag = "PREFERENZE|12285"
		Me.CmdApply.Text = "&Apply"
		Me.CmdApply.UseVisualStyleBackColor = False
		Me.CmdApply.Visible = False
		'
		'Preferences
		'
		Me.Preferences.Autorizzazione = ""
		Me.Preferences.DatiSRow1 = "DatiSRow1"
		Me.Preferences.DatiSRow2 = ""
		Me.Preferences.DatiSRow3 = ""
		Me.Preferences.DatiSRow4 = ""
		Me.Preferences.EscsludiConnessioniInternet = False
		Me.Preferences.Firma1 = ""
		Me.Preferences.Firma2 = ""
		Me.Preferences.Font = New System.Drawing.Font(FONTE_STANDARD, 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Preferences.GraficaDimAsseCursone = 30!
		Me.Preferences.HelpLocale = False
		Me.Preferences.HelpOnline = False
		Me.Preferences.Location = New System.Drawing.Point(12, 12)
		Me.Preferences.Logo = ""
		Me.Preferences.LogoAut = ""
		Me.Preferences.Name = "Preferences"
		Me.Preferences.ReportInclusioneTeoria = False
		Me.Preferences.ReportIntestazione = ""
		Me.Preferences.ReportMargineDestro = 0!
		Me.Preferences.ReportMargineInferiore = 0!
		Me.Preferences.ReportMargineSinistro = 0!
		Me.Preferences.ReportMargineSuperiore = 0!
		Me.Preferences.ReportTabelleBordo = False
		Me.Preferences.ReportTabelleColoreIntestazione = System.Drawing.SystemColors.Window
		Me.Preferences.ReportTabelleColoreSfondo = System.Drawing.SystemColors.Window
		Me.Preferences.Size = New System.Drawing.Size(899, 607)
		Me.Preferences.TabIndex = 0
		Me.Preferences.TextureAltri = ""
		Me.Preferences.TextureCoesivi = ""
		Me.Preferences.TextureEditor = ""
		Me.Preferences.TextureHatchPatterns = ""
		Me.Preferences.TextureIncoerenti = ""
		Me.Preferences.TextureRocce = ""
		Me.Preferences.UmImperiale = False
		Me.Preferences.UmMKS = False
		Me.Preferences.UmSI = False
		'
		'FRM_PREFERENZE
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(909, 660)
		Me.Controls.Add(Me.CmdHelp)
		Me.Controls.Add(Me.CmdCancel)
		Me.Controls.Add(Me.CmdOk)
		Me.Controls.Add(Me.CmdApply)
		Me.Controls.Add(Me.Preferences)
		Me.Font = New System.Drawing.Font(FONTE_STANDARD, 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.Name = "FRM_PREFERENZE"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Preferences"
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents Preferences As LoadCap.USC_PREFER
	Public WithEvents CmdHelp As System.Windows.Forms.Button
	Public WithEvents CmdCancel As System.Windows.Forms.Button
	Public WithEvents CmdOk As System.Windows.Forms.Button
	Public WithEvents CmdApply As System.Windows.Forms.Button
End Class
