<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GraphForm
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
        Dim elementSize1 As C1.Chart.ElementSize = New C1.Chart.ElementSize()
        Me.ChartView2 = New C1.Win.Chart.FlexChart()
        Me.LoadCombo2 = New System.Windows.Forms.ComboBox()
        Me.BaseCombo2 = New System.Windows.Forms.ComboBox()
        Me.SeriesLabel2 = New System.Windows.Forms.Label()
        Me.LeftLabel2 = New System.Windows.Forms.Label()
        Me.CenterLabel2 = New System.Windows.Forms.Label()
        Me.UnitLabelA2 = New System.Windows.Forms.Label()
        Me.UnitLabelB2 = New System.Windows.Forms.Label()
        CType(Me.ChartView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ChartView2
        '
        Me.ChartView2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.ChartView2.AnimationLoad.Direction = Global.C1.Chart.AnimationDirection.Y
        Me.ChartView2.AnimationLoad.Duration = 400
        Me.ChartView2.AnimationLoad.Easing = Global.C1.Chart.Easing.Linear
        Me.ChartView2.AnimationLoad.Type = Global.C1.Chart.AnimationType.All
        Me.ChartView2.AnimationSettings = Global.C1.Chart.AnimationSettings.None
        '
        '
        '
        Me.ChartView2.AnimationUpdate.Duration = 400
        Me.ChartView2.AnimationUpdate.Easing = Global.C1.Chart.Easing.Linear
        Me.ChartView2.AnimationUpdate.Type = Global.C1.Chart.AnimationType.All
        '
        '
        '
        Me.ChartView2.AxisX.AxisLine = True
        Me.ChartView2.AxisX.Chart = Me.ChartView2
        Me.ChartView2.AxisX.DataSource = Nothing
        Me.ChartView2.AxisX.Formatter = Nothing
        Me.ChartView2.AxisX.GroupProvider = Nothing
        Me.ChartView2.AxisX.GroupSeparator = Global.C1.Chart.AxisGroupSeparator.None
        Me.ChartView2.AxisX.GroupTitleAlignment = Global.C1.Chart.AxisLabelAlignment.Center
        Me.ChartView2.AxisX.GroupVisibilityLevel = 0
        Me.ChartView2.AxisX.PlotAreaName = Nothing
        Me.ChartView2.AxisX.TimeUnit = Global.C1.Chart.TimeUnits.Day
        '
        '
        '
        Me.ChartView2.AxisY.AxisLine = False
        Me.ChartView2.AxisY.Chart = Me.ChartView2
        Me.ChartView2.AxisY.DataSource = Nothing
        Me.ChartView2.AxisY.Formatter = Nothing
        Me.ChartView2.AxisY.GroupProvider = Nothing
        Me.ChartView2.AxisY.GroupSeparator = Global.C1.Chart.AxisGroupSeparator.None
        Me.ChartView2.AxisY.GroupTitleAlignment = Global.C1.Chart.AxisLabelAlignment.Center
        Me.ChartView2.AxisY.GroupVisibilityLevel = 0
        Me.ChartView2.AxisY.PlotAreaName = Nothing
        Me.ChartView2.AxisY.TimeUnit = Global.C1.Chart.TimeUnits.Day
        Me.ChartView2.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ChartView2.DataLabel.Angle = 0
        Me.ChartView2.DataLabel.Border = False
        Me.ChartView2.DataLabel.ConnectingLine = False
        Me.ChartView2.DataLabel.Content = Nothing
        Me.ChartView2.DataLabel.ContentOptions = Global.C1.Chart.ContentOptions.WordWrap
        Me.ChartView2.DataLabel.MaxAutoLabels = 100
        Me.ChartView2.DataLabel.MaxLines = 0
        Me.ChartView2.DataLabel.MaxWidth = 0
        Me.ChartView2.DataLabel.Offset = 0
        Me.ChartView2.DataLabel.Overlapping = Global.C1.Chart.LabelOverlapping.Hide
        Me.ChartView2.DataLabel.OverlappingOptions = Global.C1.Chart.LabelOverlappingOptions.OutsidePlotArea
        Me.ChartView2.DataLabel.Position = Global.C1.Chart.LabelPosition.None
        Me.ChartView2.Font = New System.Drawing.Font(StringTable.erp(2423), 8.25!)
        '
        '
        '
        Me.ChartView2.Legend.ItemMaxWidth = 0
        Me.ChartView2.Legend.Orientation = Global.C1.Chart.Orientation.Auto
        Me.ChartView2.Legend.Position = Global.C1.Chart.Position.Left
        Me.ChartView2.Legend.Reversed = False
        Me.ChartView2.Legend.ScrollBars = Global.C1.Chart.LegendScrollBars.None
        Me.ChartView2.Legend.TextWrapping = Global.C1.Chart.TextWrapping.None
        Me.ChartView2.Legend.Title = Nothing
        Me.ChartView2.Location = New System.Drawing.Point(10, 46)
        Me.ChartView2.Margin = New System.Windows.Forms.Padding(10)
        Me.ChartView2.Name = StringTable.erp(2545)
        '
        '
        '
        Me.ChartView2.Options.Chart = Me.ChartView2
        elementSize1.SizeType = Global.C1.Chart.ElementSizeType.Percentage
        elementSize1.Value = 70.0R
        Me.ChartView2.Options.ClusterSize = elementSize1
        Me.ChartView2.PlotMargin = New System.Windows.Forms.Padding(0)
        Me.ChartView2.SelectedSeries = Nothing
        Me.ChartView2.Size = New System.Drawing.Size(636, 422)
        Me.ChartView2.TabIndex = 27
        Me.ChartView2.ToolTip.Content = ""
        '
        'LoadCombo2
        '
        Me.LoadCombo2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.LoadCombo2.FormattingEnabled = True
        Me.LoadCombo2.Location = New System.Drawing.Point(366, 12)
        Me.LoadCombo2.Name = StringTable.erp(13313)
        Me.LoadCombo2.Size = New System.Drawing.Size(135, 21)
        Me.LoadCombo2.TabIndex = 26
        '
        'BaseCombo2
        '
        Me.BaseCombo2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.BaseCombo2.FormattingEnabled = True
        Me.BaseCombo2.Location = New System.Drawing.Point(51, 12)
        Me.BaseCombo2.Name = StringTable.erp(13322)
        Me.BaseCombo2.Size = New System.Drawing.Size(143, 21)
        Me.BaseCombo2.TabIndex = 25
        '
        'SeriesLabel2
        '
        Me.SeriesLabel2.AutoSize = True
        Me.SeriesLabel2.Location = New System.Drawing.Point(577, 15)
        Me.SeriesLabel2.Name = StringTable.erp(13528)
        Me.SeriesLabel2.Size = New System.Drawing.Size(38, 13)
        Me.SeriesLabel2.TabIndex = 28
        Me.SeriesLabel2.Text = StringTable.erp(13528)
        '
        'LeftLabel2
        '
        Me.LeftLabel2.AutoSize = True
        Me.LeftLabel2.Location = New System.Drawing.Point(15, 15)
        Me.LeftLabel2.Name = StringTable.erp(13781)
        Me.LeftLabel2.Size = New System.Drawing.Size(30, 13)
        Me.LeftLabel2.TabIndex = 29
        Me.LeftLabel2.Tag = StringTable.erp(13763)
        Me.LeftLabel2.Text = StringTable.erp(13767)
        '
        'CenterLabel2
        '
        Me.CenterLabel2.AutoSize = True
        Me.CenterLabel2.Location = New System.Drawing.Point(302, 15)
        Me.CenterLabel2.Name = StringTable.erp(13770)
        Me.CenterLabel2.Size = New System.Drawing.Size(58, 13)
        Me.CenterLabel2.TabIndex = 30
        Me.CenterLabel2.Tag = StringTable.erp(13823)
        Me.CenterLabel2.Text = StringTable.erp(13803)
        '
        'UnitLabelA2
        '
        Me.UnitLabelA2.AutoSize = True
        Me.UnitLabelA2.Location = New System.Drawing.Point(200, 15)
        Me.UnitLabelA2.Name = StringTable.erp(12585)
        Me.UnitLabelA2.Size = New System.Drawing.Size(15, 13)
        Me.UnitLabelA2.TabIndex = 31
        Me.UnitLabelA2.Tag = StringTable.erp(13763)
        Me.UnitLabelA2.Text = StringTable.erp(12754)
        '
        'UnitLabelB2
        '
        Me.UnitLabelB2.AutoSize = True
        Me.UnitLabelB2.Location = New System.Drawing.Point(507, 15)
        Me.UnitLabelB2.Name = StringTable.erp(12767)
        Me.UnitLabelB2.Size = New System.Drawing.Size(15, 13)
        Me.UnitLabelB2.TabIndex = 32
        Me.UnitLabelB2.Tag = StringTable.erp(13763)
        Me.UnitLabelB2.Text = StringTable.erp(12754)
        '
        'GraphForm
        '
        Me.ClientSize = New System.Drawing.Size(658, 495)
        Me.Controls.Add(Me.UnitLabelB2)
        Me.Controls.Add(Me.UnitLabelA2)
        Me.Controls.Add(Me.LeftLabel2)
        Me.Controls.Add(Me.ChartView2)
        Me.Controls.Add(Me.LoadCombo2)
        Me.Controls.Add(Me.SeriesLabel2)
        Me.Controls.Add(Me.BaseCombo2)
        Me.Controls.Add(Me.CenterLabel2)
        Me.Font = New System.Drawing.Font(StringTable.erp(2423), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = StringTable.erp(12798)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me.ChartView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ChartView2 As C1.Win.Chart.FlexChart
    Friend WithEvents LoadCombo2 As System.Windows.Forms.ComboBox
    Friend WithEvents BaseCombo2 As System.Windows.Forms.ComboBox
    Friend WithEvents SeriesLabel2 As System.Windows.Forms.Label
    Friend WithEvents LeftLabel2 As System.Windows.Forms.Label
    Friend WithEvents CenterLabel2 As System.Windows.Forms.Label
    Friend WithEvents UnitLabelA2 As System.Windows.Forms.Label
    Friend WithEvents UnitLabelB2 As System.Windows.Forms.Label
End Class
