<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class LiquefactionForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public _toolTip As System.Windows.Forms.ToolTip
    Public WithEvents DescriptionBox As System.Windows.Forms.TextBox
    Public WithEvents IconBox As System.Windows.Forms.PictureBox
    Public WithEvents HeaderPanel As System.Windows.Forms.Panel
    Public WithEvents OkButton As System.Windows.Forms.Button 'pulsante OK dati
    Public Shadows WithEvents HelpButton As System.Windows.Forms.Button 'pulsante Aiuto (o Help)
    Public WithEvents TitleLabel As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LiquefactionForm))
        Me._toolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.HeaderPanel = New System.Windows.Forms.Panel()
        Me.DescriptionBox = New System.Windows.Forms.TextBox()
        Me.IconBox = New System.Windows.Forms.PictureBox()
        Me.OkButton = New System.Windows.Forms.Button()
        Me.HelpButton = New System.Windows.Forms.Button()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.ResultGrid = New C1.Win.FlexGrid.C1FlexGrid()
        Me.ThemeController = New C1.Win.Themes.C1ThemeController()
        Me.HeaderPanel.SuspendLayout()
        CType(Me.IconBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ResultGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ThemeController, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'HeaderPanel
        '
        Me.HeaderPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HeaderPanel.BackColor = System.Drawing.Color.White
        Me.HeaderPanel.Controls.Add(Me.DescriptionBox)
        Me.HeaderPanel.Controls.Add(Me.IconBox)
        Me.HeaderPanel.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(68) & Global.Microsoft.VisualBasic.ChrW(83) & Global.Microsoft.VisualBasic.ChrW(45) & Global.Microsoft.VisualBasic.ChrW(77) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(103) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(105), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderPanel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.HeaderPanel.Location = New System.Drawing.Point(0, 0)
        Me.HeaderPanel.Name = "Panel2"
        Me.HeaderPanel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HeaderPanel.Size = New System.Drawing.Size(636, 45)
        Me.HeaderPanel.TabIndex = 4
        Me.HeaderPanel.TabStop = True
        '
        'DescriptionBox
        '
        Me.DescriptionBox.AcceptsReturn = True
        Me.DescriptionBox.BackColor = System.Drawing.Color.White
        Me.DescriptionBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DescriptionBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.DescriptionBox.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(68) & Global.Microsoft.VisualBasic.ChrW(83) & Global.Microsoft.VisualBasic.ChrW(45) & Global.Microsoft.VisualBasic.ChrW(77) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(103) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(105), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DescriptionBox.ForeColor = System.Drawing.Color.Black
        Me.DescriptionBox.Location = New System.Drawing.Point(46, 4)
        Me.DescriptionBox.MaxLength = 0
        Me.DescriptionBox.Multiline = True
        Me.DescriptionBox.Name = "Text1"
        Me.DescriptionBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DescriptionBox.Size = New System.Drawing.Size(581, 37)
        Me.DescriptionBox.TabIndex = 5
        '
        'IconBox
        '
        Me.IconBox.Image = CType(resources.GetObject("LogoDormeTo.Image"), System.Drawing.Image)
        Me.IconBox.Location = New System.Drawing.Point(5, 6)
        Me.IconBox.Name = "LogoDormeTo"
        Me.IconBox.Size = New System.Drawing.Size(32, 32)
        Me.IconBox.TabIndex = 6
        Me.IconBox.TabStop = False
        '
        'OkButton
        '
        Me.OkButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OkButton.BackColor = System.Drawing.SystemColors.Control
        Me.OkButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.OkButton.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(68) & Global.Microsoft.VisualBasic.ChrW(83) & Global.Microsoft.VisualBasic.ChrW(45) & Global.Microsoft.VisualBasic.ChrW(77) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(103) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(105), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OkButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OkButton.Location = New System.Drawing.Point(522, 293)
        Me.OkButton.Name = "Command1"
        Me.OkButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OkButton.Size = New System.Drawing.Size(61, 24)
        Me.OkButton.TabIndex = 0
        Me.OkButton.Text = "OK"
        Me.OkButton.UseVisualStyleBackColor = False
        '
        'HelpButton
        '
        Me.HelpButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HelpButton.BackColor = System.Drawing.SystemColors.Control
        Me.HelpButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.HelpButton.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(68) & Global.Microsoft.VisualBasic.ChrW(83) & Global.Microsoft.VisualBasic.ChrW(45) & Global.Microsoft.VisualBasic.ChrW(77) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(103) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(105), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.HelpButton.Location = New System.Drawing.Point(590, 293)
        Me.HelpButton.Name = "Command2"
        Me.HelpButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HelpButton.Size = New System.Drawing.Size(40, 24)
        Me.HelpButton.TabIndex = 1
        Me.HelpButton.Text = "?"
        Me.HelpButton.UseVisualStyleBackColor = False
        '
        'TitleLabel
        '
        Me.TitleLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TitleLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(156, Byte), Integer), CType(CType(189, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.TitleLabel.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(68) & Global.Microsoft.VisualBasic.ChrW(83) & Global.Microsoft.VisualBasic.ChrW(45) & Global.Microsoft.VisualBasic.ChrW(77) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(103) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(105), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleLabel.ForeColor = System.Drawing.Color.White
        Me.TitleLabel.Location = New System.Drawing.Point(5, 52)
        Me.TitleLabel.Name = "Label1"
        Me.TitleLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TitleLabel.Size = New System.Drawing.Size(631, 17)
        Me.TitleLabel.TabIndex = 3
        Me.TitleLabel.Tag = "1252"
        Me.TitleLabel.Text = "Liquefazione"
        '
        'ResultGrid
        '
        Me.ResultGrid.AllowResizing = C1.Win.FlexGrid.AllowResizingEnum.ColumnsUniform
        Me.ResultGrid.AllowSorting = C1.Win.FlexGrid.AllowSortingEnum.None
        Me.ResultGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ResultGrid.AutoResize = True
        Me.ResultGrid.BackColor = System.Drawing.Color.White
        Me.ResultGrid.BorderStyle = C1.Win.FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.ResultGrid.ColumnInfo = "11,1,0,0,0,105,Columns:0{Width:139;AllowResizing:False;}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.ResultGrid.ExtendLastCol = True
        Me.ResultGrid.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.ResultGrid.Location = New System.Drawing.Point(5, 86)
        Me.ResultGrid.Name = "fxc"
        Me.ResultGrid.Rows.DefaultSize = 19
        Me.ResultGrid.Size = New System.Drawing.Size(631, 200)
        Me.ResultGrid.StyleInfo = resources.GetString("fxc.StyleInfo")
        Me.ResultGrid.TabIndex = 5
        Me.ThemeController.SetTheme(Me.ResultGrid, "ControlDefault")
        Me.ResultGrid.Tree.LineColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        '
        'LiquefactionForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(639, 322)
        Me.Controls.Add(Me.ResultGrid)
        Me.Controls.Add(Me.HeaderPanel)
        Me.Controls.Add(Me.OkButton)
        Me.Controls.Add(Me.HelpButton)
        Me.Controls.Add(Me.TitleLabel)
        Me.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(68) & Global.Microsoft.VisualBasic.ChrW(83) & Global.Microsoft.VisualBasic.ChrW(45) & Global.Microsoft.VisualBasic.ChrW(77) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(103) & Global.Microsoft.VisualBasic.ChrW(97) & Global.Microsoft.VisualBasic.ChrW(110) & Global.Microsoft.VisualBasic.ChrW(105), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "bp"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "3010"
        Me.Text = "Meccanismo Instabilita"
        Me.HeaderPanel.ResumeLayout(False)
        Me.HeaderPanel.PerformLayout()
        CType(Me.IconBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ResultGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ThemeController, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ResultGrid As C1.Win.FlexGrid.C1FlexGrid
    Friend WithEvents ThemeController As C1.Win.Themes.C1ThemeController
End Class
