<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SismicaForm
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer
    Public HintToolTip As System.Windows.Forms.ToolTip
    Public WithEvents CopyMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents PasteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuSeparator As System.Windows.Forms.ToolStripSeparator
    Public WithEvents HelpMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents GridMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenuStrip As System.Windows.Forms.MenuStrip
    Public WithEvents CloseButton As System.Windows.Forms.Button
    Public WithEvents ExportButton As System.Windows.Forms.Button
    Public WithEvents HelpLinkButton As System.Windows.Forms.Button
    Public WithEvents CheckButton As System.Windows.Forms.Button
    Public WithEvents StatusLabel As System.Windows.Forms.Label

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SismicaForm))
        Me.DataGrid = New C1.Win.FlexGrid.C1FlexGrid()
        Me.SpacerPicture = New System.Windows.Forms.PictureBox()
        Me.ErrorIcon = New System.Windows.Forms.PictureBox()
        Me.OkIcon = New System.Windows.Forms.PictureBox()
        Me.ValidateButton = New System.Windows.Forms.Button()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.HelpButton = New System.Windows.Forms.Button()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.DescriptionLabel = New System.Windows.Forms.Label()
        Me.ThemeController = New C1.Win.Themes.C1ThemeController()
        CType(Me.DataGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SpacerPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OkIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ThemeController, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGrid
        '
        Me.DataGrid.BackColor = System.Drawing.Color.White
        Me.DataGrid.BorderStyle = C1.Win.FlexGrid.Util.BaseControls.BorderStyleEnum.[Single]
        Me.DataGrid.ColumnInfo = StringTable.erp(10763)
        Me.DataGrid.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.DataGrid.Location = New System.Drawing.Point(12, 21)
        Me.DataGrid.Name = StringTable.erp(18157)
        Me.DataGrid.Rows.DefaultSize = 20
        Me.DataGrid.Size = New System.Drawing.Size(985, 408)
        Me.DataGrid.StyleInfo = resources.GetString(StringTable.erp(18078))
        Me.DataGrid.TabIndex = 0
        Me.ThemeController.SetTheme(Me.DataGrid, StringTable.erp(18056))
        Me.DataGrid.Tree.LineColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        '
        'SpacerPicture
        '
        Me.SpacerPicture.Location = New System.Drawing.Point(608, 450)
        Me.SpacerPicture.Name = StringTable.erp(18108)
        Me.SpacerPicture.Size = New System.Drawing.Size(10, 19)
        Me.SpacerPicture.TabIndex = 3
        Me.SpacerPicture.TabStop = False
        '
        'ErrorIcon
        '
        Me.ErrorIcon.Location = New System.Drawing.Point(582, 450)
        Me.ErrorIcon.Name = StringTable.erp(18271)
        Me.ErrorIcon.Size = New System.Drawing.Size(20, 19)
        Me.ErrorIcon.TabIndex = 2
        Me.ErrorIcon.TabStop = False
        Me.ErrorIcon.Visible = False
        '
        'OkIcon
        '
        Me.OkIcon.Location = New System.Drawing.Point(555, 450)
        Me.OkIcon.Name = StringTable.erp(17491)
        Me.OkIcon.Size = New System.Drawing.Size(21, 19)
        Me.OkIcon.TabIndex = 1
        Me.OkIcon.TabStop = False
        Me.OkIcon.Visible = False
        '
        'ValidateButton
        '
        Me.ValidateButton.Location = New System.Drawing.Point(742, 446)
        Me.ValidateButton.Name = StringTable.erp(17524)
        Me.ValidateButton.Size = New System.Drawing.Size(75, 23)
        Me.ValidateButton.TabIndex = 4
        Me.ValidateButton.Text = StringTable.erp(17426)
        Me.ValidateButton.UseVisualStyleBackColor = True
        '
        'SaveButton
        '
        Me.SaveButton.Location = New System.Drawing.Point(636, 446)
        Me.SaveButton.Name = StringTable.erp(17280)
        Me.SaveButton.Size = New System.Drawing.Size(100, 23)
        Me.SaveButton.TabIndex = 5
        Me.SaveButton.Text = StringTable.erp(17288)
        Me.SaveButton.UseVisualStyleBackColor = True
        '
        'HelpButton
        '
        Me.HelpButton.Location = New System.Drawing.Point(904, 446)
        Me.HelpButton.Name = StringTable.erp(17324)
        Me.HelpButton.Size = New System.Drawing.Size(75, 23)
        Me.HelpButton.TabIndex = 6
        Me.HelpButton.Text = StringTable.erp(16474)
        Me.HelpButton.UseVisualStyleBackColor = True
        '
        'CancelButton
        '
        Me.CancelButton.Location = New System.Drawing.Point(823, 446)
        Me.CancelButton.Name = StringTable.erp(19559)
        Me.CancelButton.Size = New System.Drawing.Size(75, 23)
        Me.CancelButton.TabIndex = 7
        Me.CancelButton.Text = StringTable.erp(19064)
        Me.CancelButton.UseVisualStyleBackColor = True
        '
        'DescriptionLabel
        '
        Me.DescriptionLabel.Location = New System.Drawing.Point(26, 450)
        Me.DescriptionLabel.Name = StringTable.erp(19188)
        Me.DescriptionLabel.Size = New System.Drawing.Size(499, 48)
        Me.DescriptionLabel.TabIndex = 8
        Me.DescriptionLabel.Text = StringTable.erp(19170)
        '
        'SismicaForm
        '
        Me.ClientSize = New System.Drawing.Size(1007, 507)
        Me.Controls.Add(Me.DescriptionLabel)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.HelpButton)
        Me.Controls.Add(Me.SaveButton)
        Me.Controls.Add(Me.ValidateButton)
        Me.Controls.Add(Me.SpacerPicture)
        Me.Controls.Add(Me.ErrorIcon)
        Me.Controls.Add(Me.OkIcon)
        Me.Controls.Add(Me.DataGrid)
        Me.Font = New System.Drawing.Font(StringTable.erp(19106), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = StringTable.erp(19115)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = StringTable.erp(19272)
        CType(Me.DataGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SpacerPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OkIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ThemeController, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents DataGrid As C1.Win.FlexGrid.C1FlexGrid
    Friend WithEvents OkIcon As System.Windows.Forms.PictureBox
    Friend WithEvents ErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents SpacerPicture As System.Windows.Forms.PictureBox
    Friend WithEvents ValidateButton As System.Windows.Forms.Button
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents HelpButton As System.Windows.Forms.Button
    Friend WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents DescriptionLabel As System.Windows.Forms.Label
    Friend WithEvents ThemeController As C1.Win.Themes.C1ThemeController
End Class
