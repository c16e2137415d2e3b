<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TerrainListControl
    Inherits System.Windows.Forms.UserControl

    'Overrides sostituisce il metodo Dispose della classe base per pulire l'elenco dei componenti.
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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TerrainList = New System.Windows.Forms.ListBox()
        Me.IndexComboBox = New System.Windows.Forms.ComboBox()
        Me.IndexLabel = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'List1
        '
        Me.TerrainList.FormattingEnabled = True
        Me.TerrainList.Location = New System.Drawing.Point(10, 13)
        Me.TerrainList.Name = "List1"
        Me.TerrainList.Size = New System.Drawing.Size(305, 498)
        Me.TerrainList.TabIndex = 0
        '
        'ComboBox1
        '
        Me.IndexComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.IndexComboBox.FormattingEnabled = True
        Me.IndexComboBox.Location = New System.Drawing.Point(250, 517)
        Me.IndexComboBox.Name = "ComboBox1"
        Me.IndexComboBox.Size = New System.Drawing.Size(65, 21)
        Me.IndexComboBox.TabIndex = 1
        '
        'Label9
        '
        Me.IndexLabel.AutoSize = True
        Me.IndexLabel.Location = New System.Drawing.Point(226, 520)
        Me.IndexLabel.Name = "Label9"
        Me.IndexLabel.Size = New System.Drawing.Size(18, 13)
        Me.IndexLabel.TabIndex = 2
        Me.IndexLabel.Text = "N°"
        '
        'USC_TerreniLista
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.IndexLabel)
        Me.Controls.Add(Me.IndexComboBox)
        Me.Controls.Add(Me.TerrainList)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Location = New System.Drawing.Point(3, 22)
        Me.Name = "USC_TerreniLista"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Size = New System.Drawing.Size(329, 642)
        Me.Tag = "9500"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TerrainList As System.Windows.Forms.ListBox
    Friend WithEvents IndexComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents IndexLabel As System.Windows.Forms.Label

End Class
