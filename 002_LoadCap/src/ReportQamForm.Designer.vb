<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReportQamForm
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReportQamForm))
        Me.ReportGrid = New C1.Win.FlexGrid.C1FlexGrid()
        Me.ViewModeCombo = New System.Windows.Forms.ComboBox()
        Me.StepCombo = New System.Windows.Forms.ComboBox()
        Me.ThemeController = New C1.Win.Themes.C1ThemeController()
        CType(Me.ReportGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ThemeController, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ReportGrid
        '
        Me.ReportGrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ReportGrid.BackColor = System.Drawing.Color.White
        Me.ReportGrid.BorderStyle = C1.Win.FlexGrid.Util.BaseControls.BorderStyleEnum.Light3D
        Me.ReportGrid.ColumnInfo = StringTable.erp(12115)
        Me.ReportGrid.ExtendLastCol = True
        Me.ReportGrid.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.ReportGrid.Location = New System.Drawing.Point(12, 49)
        Me.ReportGrid.Name = StringTable.erp(12110)
        Me.ReportGrid.Rows.DefaultSize = 20
        Me.ReportGrid.Size = New System.Drawing.Size(960, 608)
        Me.ReportGrid.StyleInfo = resources.GetString(StringTable.erp(12153))
        Me.ReportGrid.TabIndex = 0
        Me.ThemeController.SetTheme(Me.ReportGrid, StringTable.erp(11185))
        Me.ReportGrid.Tree.LineColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        '
        'ViewModeCombo
        '
        Me.ViewModeCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ViewModeCombo.Font = New System.Drawing.Font(StringTable.erp(11168), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ViewModeCombo.FormattingEnabled = True
        Me.ViewModeCombo.Location = New System.Drawing.Point(92, 13)
        Me.ViewModeCombo.Name = StringTable.erp(10333)
        Me.ViewModeCombo.Size = New System.Drawing.Size(162, 21)
        Me.ViewModeCombo.TabIndex = 1
        '
        'StepCombo
        '
        Me.StepCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.StepCombo.Font = New System.Drawing.Font(StringTable.erp(11168), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StepCombo.FormattingEnabled = True
        Me.StepCombo.Location = New System.Drawing.Point(260, 13)
        Me.StepCombo.Name = StringTable.erp(22174)
        Me.StepCombo.Size = New System.Drawing.Size(290, 21)
        Me.StepCombo.TabIndex = 2
        '
        'ReportQamForm
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(984, 680)
        Me.Controls.Add(Me.StepCombo)
        Me.Controls.Add(Me.ViewModeCombo)
        Me.Controls.Add(Me.ReportGrid)
        Me.Font = New System.Drawing.Font(StringTable.erp(11168), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = StringTable.erp(22202)
        CType(Me.ReportGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ThemeController, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ReportGrid As C1.Win.FlexGrid.C1FlexGrid
    Friend WithEvents ViewModeCombo As System.Windows.Forms.ComboBox
    Friend WithEvents StepCombo As System.Windows.Forms.ComboBox
    Friend WithEvents ThemeController As C1.Win.Themes.C1ThemeController
End Class
