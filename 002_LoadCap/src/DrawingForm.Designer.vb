<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class DrawingForm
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.DockingTab = New C1.Win.Command.C1DockingTab()
        Me.PageOne = New C1.Win.Command.C1DockingTabPage()
        Me.PageTwo = New C1.Win.Command.C1DockingTabPage()
        Me.PageThree = New C1.Win.Command.C1DockingTabPage()
        Me.PageFour = New C1.Win.Command.C1DockingTabPage()
        Me.PageFive = New C1.Win.Command.C1DockingTabPage()
        Me.PageSix = New C1.Win.Command.C1DockingTabPage()
        Me.PageSeven = New C1.Win.Command.C1DockingTabPage()
        Me.DrawingCanvas = New VectorDraw.Professional.Control.VectorDrawBaseControl()
        Me.LayoutTable = New System.Windows.Forms.TableLayoutPanel()
        CType(Me.DockingTab, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DockingTab.SuspendLayout()
        Me.LayoutTable.SuspendLayout()
        Me.SuspendLayout()
        '
        'DockingTab
        '
        Me.DockingTab.AutoHiding = True
        Me.DockingTab.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DockingTab.CanAutoHide = True
        Me.DockingTab.Controls.Add(Me.PageOne)
        Me.DockingTab.Controls.Add(Me.PageTwo)
        Me.DockingTab.Controls.Add(Me.PageThree)
        Me.DockingTab.Controls.Add(Me.PageFour)
        Me.DockingTab.Controls.Add(Me.PageFive)
        Me.DockingTab.Controls.Add(Me.PageSix)
        Me.DockingTab.Controls.Add(Me.PageSeven)
        Me.DockingTab.Font = New System.Drawing.Font(StringTable.erp(1843), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DockingTab.HotTrack = True
        Me.DockingTab.Location = New System.Drawing.Point(122, 3)
        Me.DockingTab.Name = StringTable.erp(1837)
        Me.LayoutTable.SetRowSpan(Me.DockingTab, 2)
        Me.DockingTab.SelectedIndex = 3
        Me.DockingTab.SelectedTabBold = True
        Me.DockingTab.ShowTabList = True
        Me.DockingTab.ShowToolTips = True
        Me.DockingTab.Size = New System.Drawing.Size(366, 29)
        Me.DockingTab.TabIndex = 24
        Me.DockingTab.TabsSpacing = 5
        '
        'PageOne
        '
        Me.PageOne.Location = New System.Drawing.Point(0, 25)
        Me.PageOne.Name = StringTable.erp(1987)
        Me.PageOne.Size = New System.Drawing.Size(366, 4)
        Me.PageOne.TabIndex = 0
        Me.PageOne.Text = StringTable.erp(2033)
        '
        'PageTwo
        '
        Me.PageTwo.Location = New System.Drawing.Point(0, 25)
        Me.PageTwo.Name = StringTable.erp(2043)
        Me.PageTwo.Size = New System.Drawing.Size(366, 4)
        Me.PageTwo.TabIndex = 1
        Me.PageTwo.Text = StringTable.erp(2025)
        '
        'PageThree
        '
        Me.PageThree.Location = New System.Drawing.Point(0, 25)
        Me.PageThree.Name = StringTable.erp(1939)
        Me.PageThree.Size = New System.Drawing.Size(366, 4)
        Me.PageThree.TabIndex = 2
        Me.PageThree.Text = StringTable.erp(1935)
        '
        'PageFour
        '
        Me.PageFour.Location = New System.Drawing.Point(0, 25)
        Me.PageFour.Name = StringTable.erp(922)
        Me.PageFour.Size = New System.Drawing.Size(366, 4)
        Me.PageFour.TabIndex = 3
        Me.PageFour.Text = StringTable.erp(946)
        '
        'PageFive
        '
        Me.PageFive.Location = New System.Drawing.Point(0, 25)
        Me.PageFive.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.PageFive.Name = StringTable.erp(948)
        Me.PageFive.Size = New System.Drawing.Size(366, 4)
        Me.PageFive.TabIndex = 4
        Me.PageFive.Text = StringTable.erp(81)
        '
        'PageSix
        '
        Me.PageSix.Location = New System.Drawing.Point(0, 25)
        Me.PageSix.Name = StringTable.erp(4000)
        Me.PageSix.Size = New System.Drawing.Size(366, 4)
        Me.PageSix.TabIndex = 5
        Me.PageSix.Text = StringTable.erp(4000)
        '
        'PageSeven
        '
        Me.PageSeven.Location = New System.Drawing.Point(0, 25)
        Me.PageSeven.Name = StringTable.erp(3161)
        Me.PageSeven.Size = New System.Drawing.Size(366, 4)
        Me.PageSeven.TabIndex = 6
        Me.PageSeven.Text = StringTable.erp(3182)
        '
        'DrawingCanvas
        '
        Me.DrawingCanvas.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.DrawingCanvas.AllowDrop = True
        Me.DrawingCanvas.Location = New System.Drawing.Point(3, 3)
        Me.DrawingCanvas.Name = StringTable.erp(2154)
        Me.LayoutTable.SetRowSpan(Me.DrawingCanvas, 2)
        Me.DrawingCanvas.Size = New System.Drawing.Size(113, 29)
        Me.DrawingCanvas.TabIndex = 23
        '
        'LayoutTable
        '
        Me.LayoutTable.ColumnCount = 2
        Me.LayoutTable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.LayoutTable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 377.0!))
        Me.LayoutTable.Controls.Add(Me.DockingTab, 1, 0)
        Me.LayoutTable.Controls.Add(Me.DrawingCanvas, 0, 0)
        Me.LayoutTable.Location = New System.Drawing.Point(22, 12)
        Me.LayoutTable.Name = StringTable.erp(2159)
        Me.LayoutTable.RowCount = 2
        Me.LayoutTable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 68.42105!))
        Me.LayoutTable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 31.578947!))
        Me.LayoutTable.Size = New System.Drawing.Size(496, 35)
        Me.LayoutTable.TabIndex = 24
        '
        'DrawingForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(646, 673)
        Me.ControlBox = False
        Me.Controls.Add(Me.LayoutTable)
        Me.Font = New System.Drawing.Font(StringTable.erp(1843), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(97, 69)
        Me.Name = StringTable.erp(2077)
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me.DockingTab, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DockingTab.ResumeLayout(False)
        Me.LayoutTable.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DockingTab As C1.Win.Command.C1DockingTab
    Friend WithEvents PageOne As C1.Win.Command.C1DockingTabPage
    Friend WithEvents PageTwo As C1.Win.Command.C1DockingTabPage
    Friend WithEvents PageThree As C1.Win.Command.C1DockingTabPage
    Friend WithEvents PageFour As C1.Win.Command.C1DockingTabPage
    Friend WithEvents PageFive As C1.Win.Command.C1DockingTabPage
    Friend WithEvents PageSix As C1.Win.Command.C1DockingTabPage
    Friend WithEvents LayoutTable As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents DrawingCanvas As VectorDraw.Professional.Control.VectorDrawBaseControl
    Friend WithEvents PageSeven As C1.Win.Command.C1DockingTabPage

End Class
