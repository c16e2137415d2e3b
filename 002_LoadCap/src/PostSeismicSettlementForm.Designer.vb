<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PostSeismicSettlementForm
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PostSeismicSettlementForm))
        Me.MainMenu = New System.Windows.Forms.MenuStrip()
        Me.FileMenuRoot = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CalculateMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RecalculateMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.SaveMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ButtonPanel = New System.Windows.Forms.Panel()
        Me.OkButton = New System.Windows.Forms.Button()
        Me.CalculateButton = New System.Windows.Forms.Button()
        Me.ReportButton = New System.Windows.Forms.Button()
        Me.Grid = New C1.Win.FlexGrid.C1FlexGrid()
        Me.ThemeController = New C1.Win.Themes.C1ThemeController()
        Me.MainMenu.SuspendLayout()
        Me.ButtonPanel.SuspendLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ThemeController, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainMenu
        '
        Me.MainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenuRoot})
        Me.MainMenu.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu.Name = "MainMenu"
        Me.MainMenu.Size = New System.Drawing.Size(1281, 24)
        Me.MainMenu.TabIndex = 2
        '
        'FileMenuRoot
        '
        Me.FileMenuRoot.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyMenuItem, Me.CalculateMenuItem, Me.RecalculateMenuItem, Me.MenuSeparator, Me.SaveMenuItem})
        Me.FileMenuRoot.Name = "FileMenuRoot"
        Me.FileMenuRoot.Size = New System.Drawing.Size(35, 20)
        Me.FileMenuRoot.Text = "File"
        '
        'CopyMenuItem
        '
        Me.CopyMenuItem.Name = "CopyMenuItem"
        Me.CopyMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.CopyMenuItem.Text = "Copia"
        '
        'CalculateMenuItem
        '
        Me.CalculateMenuItem.Name = "CalculateMenuItem"
        Me.CalculateMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.CalculateMenuItem.Text = "Calcola"
        '
        'RecalculateMenuItem
        '
        Me.RecalculateMenuItem.Name = "RecalculateMenuItem"
        Me.RecalculateMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.RecalculateMenuItem.Text = "Ricalcola"
        '
        'MenuSeparator
        '
        Me.MenuSeparator.Name = "MenuSeparator"
        Me.MenuSeparator.Size = New System.Drawing.Size(139, 6)
        '
        'SaveMenuItem
        '
        Me.SaveMenuItem.Name = "SaveMenuItem"
        Me.SaveMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.SaveMenuItem.Text = "Salva"
        '
        'ButtonPanel
        '
        Me.ButtonPanel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonPanel.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonPanel.Controls.Add(Me.OkButton)
        Me.ButtonPanel.Controls.Add(Me.CalculateButton)
        Me.ButtonPanel.Controls.Add(Me.ReportButton)
        Me.ButtonPanel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonPanel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonPanel.Location = New System.Drawing.Point(972, 460)
        Me.ButtonPanel.Name = "ButtonPanel"
        Me.ButtonPanel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ButtonPanel.Size = New System.Drawing.Size(281, 36)
        Me.ButtonPanel.TabIndex = 1
        '
        'OkButton
        '
        Me.OkButton.BackColor = System.Drawing.SystemColors.Control
        Me.OkButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.OkButton.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OkButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OkButton.Location = New System.Drawing.Point(202, 5)
        Me.OkButton.Name = "OkButton"
        Me.OkButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OkButton.Size = New System.Drawing.Size(61, 24)
        Me.OkButton.TabIndex = 2
        Me.OkButton.Text = "OK"
        Me.OkButton.UseVisualStyleBackColor = False
        '
        'CalculateButton
        '
        Me.CalculateButton.BackColor = System.Drawing.SystemColors.Control
        Me.CalculateButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CalculateButton.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CalculateButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CalculateButton.Location = New System.Drawing.Point(104, 5)
        Me.CalculateButton.Name = "CalculateButton"
        Me.CalculateButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CalculateButton.Size = New System.Drawing.Size(97, 24)
        Me.CalculateButton.TabIndex = 3
        Me.CalculateButton.Tag = "981"
        Me.CalculateButton.Text = "Calcola"
        Me.CalculateButton.UseVisualStyleBackColor = False
        '
        'ReportButton
        '
        Me.ReportButton.BackColor = System.Drawing.SystemColors.Control
        Me.ReportButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ReportButton.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReportButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ReportButton.Location = New System.Drawing.Point(5, 5)
        Me.ReportButton.Name = "ReportButton"
        Me.ReportButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ReportButton.Size = New System.Drawing.Size(97, 24)
        Me.ReportButton.TabIndex = 4
        Me.ReportButton.Text = "Report"
        Me.ReportButton.UseVisualStyleBackColor = False
        '
        'Grid
        '
        Me.Grid.AllowEditing = False
        Me.Grid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Grid.BackColor = System.Drawing.Color.White
        Me.Grid.BorderStyle = C1.Win.FlexGrid.Util.BaseControls.BorderStyleEnum.Light3D
        Me.Grid.ColumnInfo = "16,1,0,0,0,85,Columns:"
        Me.Grid.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.Grid.Location = New System.Drawing.Point(12, 27)
        Me.Grid.Name = "Grid"
        Me.Grid.Rows.DefaultSize = 19
        Me.Grid.Size = New System.Drawing.Size(1257, 416)
        Me.Grid.StyleInfo = resources.GetString("Grid.StyleInfo")
        Me.Grid.TabIndex = 3
        Me.ThemeController.SetTheme(Me.Grid, "Office365White")
        Me.Grid.Tree.LineColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        '
        'PostSeismicSettlementForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1281, 506)
        Me.Controls.Add(Me.Grid)
        Me.Controls.Add(Me.ButtonPanel)
        Me.Controls.Add(Me.MainMenu)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Location = New System.Drawing.Point(8, 54)
        Me.Name = "PostSeismicSettlementForm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cedimento post sismico"
        Me.MainMenu.ResumeLayout(False)
        Me.MainMenu.PerformLayout()
        Me.ButtonPanel.ResumeLayout(False)
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ThemeController, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Public WithEvents CopyMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents CalculateMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents RecalculateMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuSeparator As System.Windows.Forms.ToolStripSeparator
    Public WithEvents SaveMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents FileMenuRoot As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu As System.Windows.Forms.MenuStrip
    Public WithEvents OkButton As System.Windows.Forms.Button
    Public WithEvents CalculateButton As System.Windows.Forms.Button
    Public WithEvents ReportButton As System.Windows.Forms.Button
    Public WithEvents ButtonPanel As System.Windows.Forms.Panel
    Friend WithEvents Grid As C1.Win.FlexGrid.C1FlexGrid
    Friend WithEvents ThemeController As C1.Win.Themes.C1ThemeController
End Class
