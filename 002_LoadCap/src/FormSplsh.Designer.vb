<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSplsh
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormSplsh))
        Me.LabelStatus = New System.Windows.Forms.Label()
        Me.LabelTitle = New System.Windows.Forms.Label()
        Me.IconImages = New System.Windows.Forms.ImageList(Me.components)
        Me.PictureLogo = New System.Windows.Forms.PictureBox()
        Me.LabelAuthor = New System.Windows.Forms.Label()
        Me.LabelDescription = New System.Windows.Forms.Label()
        Me.LabelHeading = New System.Windows.Forms.Label()
        Me.LabelFootnote = New System.Windows.Forms.Label()
        CType(Me.PictureLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelStatus
        '
        Me.LabelStatus.AutoSize = True
        Me.LabelStatus.BackColor = System.Drawing.Color.Transparent
        Me.LabelStatus.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelStatus.ForeColor = System.Drawing.Color.White
        Me.LabelStatus.Location = New System.Drawing.Point(191, 9)
        Me.LabelStatus.Name = "Label7"
        Me.LabelStatus.Size = New System.Drawing.Size(43, 13)
        Me.LabelStatus.TabIndex = 17
        Me.LabelStatus.Text = "Version"
        Me.LabelStatus.Visible = False
        '
        'LabelTitle
        '
        Me.LabelTitle.BackColor = System.Drawing.Color.Transparent
        Me.LabelTitle.Font = New System.Drawing.Font("Segoe UI", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTitle.ForeColor = System.Drawing.Color.White
        Me.LabelTitle.Location = New System.Drawing.Point(8, 87)
        Me.LabelTitle.Name = "Label9"
        Me.LabelTitle.Size = New System.Drawing.Size(500, 33)
        Me.LabelTitle.TabIndex = 16
        Me.LabelTitle.Text = "Loadcap"
        Me.LabelTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'IconImages
        '
        Me.IconImages.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.IconImages.ImageSize = New System.Drawing.Size(16, 16)
        Me.IconImages.TransparentColor = System.Drawing.Color.Transparent
        '
        'PictureLogo
        '
        Me.PictureLogo.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureLogo.Location = New System.Drawing.Point(14, 25)
        Me.PictureLogo.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureLogo.Name = "PictureBox1"
        Me.PictureLogo.Size = New System.Drawing.Size(161, 50)
        Me.PictureLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureLogo.TabIndex = 24
        Me.PictureLogo.TabStop = False
        '
        'LabelAuthor
        '
        Me.LabelAuthor.BackColor = System.Drawing.Color.Transparent
        Me.LabelAuthor.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAuthor.ForeColor = System.Drawing.Color.DarkGray
        Me.LabelAuthor.Location = New System.Drawing.Point(340, 9)
        Me.LabelAuthor.MaximumSize = New System.Drawing.Size(340, 100)
        Me.LabelAuthor.Name = "Label4"
        Me.LabelAuthor.Size = New System.Drawing.Size(162, 21)
        Me.LabelAuthor.TabIndex = 25
        Me.LabelAuthor.Text = "Copyright © Dormeto S.r.l."
        Me.LabelAuthor.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelDescription
        '
        Me.LabelDescription.ForeColor = System.Drawing.Color.White
        Me.LabelDescription.Location = New System.Drawing.Point(11, 177)
        Me.LabelDescription.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LabelDescription.Name = "lblProg"
        Me.LabelDescription.Size = New System.Drawing.Size(491, 35)
        Me.LabelDescription.TabIndex = 26
        Me.LabelDescription.Text = "Loading..."
        '
        'LabelHeading
        '
        Me.LabelHeading.BackColor = System.Drawing.Color.Transparent
        Me.LabelHeading.Font = New System.Drawing.Font("Segoe UI", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelHeading.ForeColor = System.Drawing.Color.White
        Me.LabelHeading.Location = New System.Drawing.Point(-3, 129)
        Me.LabelHeading.Name = "Label5"
        Me.LabelHeading.Size = New System.Drawing.Size(519, 33)
        Me.LabelHeading.TabIndex = 28
        Me.LabelHeading.Text = "Seismic Data Compiler"
        Me.LabelHeading.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelFootnote
        '
        Me.LabelFootnote.AutoSize = True
        Me.LabelFootnote.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelFootnote.ForeColor = System.Drawing.Color.DarkGray
        Me.LabelFootnote.Location = New System.Drawing.Point(12, 234)
        Me.LabelFootnote.Name = "Label10"
        Me.LabelFootnote.Size = New System.Drawing.Size(118, 13)
        Me.LabelFootnote.TabIndex = 29
        Me.LabelFootnote.Text = "Validity license 31/03/2023"
        '
        'FormSplsh
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(115, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(514, 259)
        Me.ControlBox = False
        Me.Controls.Add(Me.LabelFootnote)
        Me.Controls.Add(Me.LabelHeading)
        Me.Controls.Add(Me.LabelDescription)
        Me.Controls.Add(Me.LabelAuthor)
        Me.Controls.Add(Me.PictureLogo)
        Me.Controls.Add(Me.LabelStatus)
        Me.Controls.Add(Me.LabelTitle)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "FormSplsh"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TopMost = True
        CType(Me.PictureLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LabelStatus As Label
    Friend WithEvents LabelTitle As Label
    Friend WithEvents IconImages As ImageList
    Friend WithEvents PictureLogo As PictureBox
    Friend WithEvents LabelAuthor As Label
    Friend WithEvents LabelDescription As Label
    Friend WithEvents LabelHeading As Label
    Friend WithEvents LabelFootnote As Label
End Class
