<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TensionForm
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

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TensionForm))
        Me.FlexChart = New C1.Win.Chart.FlexChart()
        CType(Me.FlexChart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FlexChart
        '
        Me.FlexChart.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FlexChart.BackColor = System.Drawing.Color.White
        Me.FlexChart.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.FlexChart.ForeColor = System.Drawing.Color.Black
        Me.FlexChart.Location = New System.Drawing.Point(166, 82)
        Me.FlexChart.Name = "FlexChart"
        Me.FlexChart.Size = New System.Drawing.Size(635, 358)
        Me.FlexChart.TabIndex = 28
        '
        'TensionForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(992, 616)
        Me.Controls.Add(Me.FlexChart)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 43)
        Me.Name = "TensionForm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "Distribuzione delle tensioni nel terreno"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.FlexChart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents FlexChart As C1.Win.Chart.FlexChart
End Class
