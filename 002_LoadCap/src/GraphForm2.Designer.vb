<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GraphForm2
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
        Dim ElementSize1 As C1.Chart.ElementSize = New C1.Chart.ElementSize()
        Me.ScaleBox = New System.Windows.Forms.ComboBox()
        Me.Chart = New C1.Win.Chart.FlexChart()
        Me.TitleLabel = New System.Windows.Forms.Label()
        CType(Me.Chart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ScaleBox
        '
        Me.ScaleBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ScaleBox.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScaleBox.FormattingEnabled = True
        Me.ScaleBox.Location = New System.Drawing.Point(133, 9)
        Me.ScaleBox.Name = "CmbL"
        Me.ScaleBox.Size = New System.Drawing.Size(214, 21)
        Me.ScaleBox.TabIndex = 1
        '
        'Chart
        '
        Me.Chart.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Chart.AnimationLoad.Direction = C1.Chart.AnimationDirection.Y
        Me.Chart.AnimationLoad.Duration = 400
        Me.Chart.AnimationLoad.Easing = C1.Chart.Easing.Linear
        Me.Chart.AnimationLoad.Type = C1.Chart.AnimationType.All
        Me.Chart.AnimationSettings = C1.Chart.AnimationSettings.None
        Me.Chart.AnimationUpdate.Duration = 400
        Me.Chart.AnimationUpdate.Easing = C1.Chart.Easing.Linear
        Me.Chart.AnimationUpdate.Type = C1.Chart.AnimationType.All
        Me.Chart.AxisX.AxisLine = True
        Me.Chart.AxisX.Chart = Me.Chart
        Me.Chart.AxisX.DataSource = Nothing
        Me.Chart.AxisX.Formatter = Nothing
        Me.Chart.AxisX.GroupProvider = Nothing
        Me.Chart.AxisX.GroupSeparator = C1.Chart.AxisGroupSeparator.None
        Me.Chart.AxisX.GroupTitleAlignment = C1.Chart.AxisLabelAlignment.Center
        Me.Chart.AxisX.GroupVisibilityLevel = 0
        Me.Chart.AxisX.PlotAreaName = Nothing
        Me.Chart.AxisX.TimeUnit = C1.Chart.TimeUnits.Day
        Me.Chart.AxisY.AxisLine = False
        Me.Chart.AxisY.Chart = Me.Chart
        Me.Chart.AxisY.DataSource = Nothing
        Me.Chart.AxisY.Formatter = Nothing
        Me.Chart.AxisY.GroupProvider = Nothing
        Me.Chart.AxisY.GroupSeparator = C1.Chart.AxisGroupSeparator.None
        Me.Chart.AxisY.GroupTitleAlignment = C1.Chart.AxisLabelAlignment.Center
        Me.Chart.AxisY.GroupVisibilityLevel = 0
        Me.Chart.AxisY.PlotAreaName = Nothing
        Me.Chart.AxisY.TimeUnit = C1.Chart.TimeUnits.Day
        Me.Chart.BackColor = System.Drawing.Color.White
        Me.Chart.DataLabel.Angle = 0
        Me.Chart.DataLabel.Border = False
        Me.Chart.DataLabel.ConnectingLine = False
        Me.Chart.DataLabel.Content = Nothing
        Me.Chart.DataLabel.ContentOptions = C1.Chart.ContentOptions.WordWrap
        Me.Chart.DataLabel.MaxAutoLabels = 100
        Me.Chart.DataLabel.MaxLines = 0
        Me.Chart.DataLabel.MaxWidth = 0
        Me.Chart.DataLabel.Offset = 0
        Me.Chart.DataLabel.Overlapping = C1.Chart.LabelOverlapping.Hide
        Me.Chart.DataLabel.OverlappingOptions = C1.Chart.LabelOverlappingOptions.OutsidePlotArea
        Me.Chart.DataLabel.Position = C1.Chart.LabelPosition.None
        Me.Chart.Font = New System.Drawing.Font("Arial Narrow", 9.0!)
        Me.Chart.Legend.ItemMaxWidth = 0
        Me.Chart.Legend.Orientation = C1.Chart.Orientation.Auto
        Me.Chart.Legend.Position = C1.Chart.Position.Left
        Me.Chart.Legend.Reversed = False
        Me.Chart.Legend.ScrollBars = C1.Chart.LegendScrollBars.None
        Me.Chart.Legend.TextWrapping = C1.Chart.TextWrapping.None
        Me.Chart.Legend.Title = Nothing
        Me.Chart.Location = New System.Drawing.Point(1, 39)
        Me.Chart.Margin = New System.Windows.Forms.Padding(10)
        Me.Chart.Name = "ChartControl"
        Me.Chart.Options.Chart = Me.Chart
        ElementSize1.SizeType = C1.Chart.ElementSizeType.Percentage
        ElementSize1.Value = 70.0R
        Me.Chart.Options.ClusterSize = ElementSize1
        Me.Chart.PlotMargin = New System.Windows.Forms.Padding(0)
        Me.Chart.SelectedSeries = Nothing
        Me.Chart.Size = New System.Drawing.Size(844, 446)
        Me.Chart.TabIndex = 24
        Me.Chart.ToolTip.Content = ""
        '
        'TitleLabel
        '
        Me.TitleLabel.AutoSize = True
        Me.TitleLabel.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleLabel.Location = New System.Drawing.Point(12, 12)
        Me.TitleLabel.Name = "lblCurrentText"
        Me.TitleLabel.Size = New System.Drawing.Size(58, 13)
        Me.TitleLabel.TabIndex = 25
        Me.TitleLabel.Tag = "311"
        Me.TitleLabel.Text = "Y vs. FSI"
        '
        'GraphForm2
        '
        Me.ClientSize = New System.Drawing.Size(868, 497)
        Me.Controls.Add(Me.TitleLabel)
        Me.Controls.Add(Me.Chart)
        Me.Controls.Add(Me.ScaleBox)
        Me.Name = "frm_Grafico2"
        CType(Me.Chart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ScaleBox As System.Windows.Forms.ComboBox
    Friend WithEvents Chart As C1.Win.Chart.FlexChart
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
End Class
