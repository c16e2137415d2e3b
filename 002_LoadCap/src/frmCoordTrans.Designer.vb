<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCoordTrans
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        cmdOK = New System.Windows.Forms.Button()
        cmdCancel = New System.Windows.Forms.Button()
        Panel2 = New System.Windows.Forms.Panel()
        GroupBox1 = New System.Windows.Forms.GroupBox()
        optLaT_Long = New System.Windows.Forms.RadioButton()
        optLat_Lon = New System.Windows.Forms.RadioButton()
        optDegrees = New System.Windows.Forms.RadioButton()
        optDegMinSec = New System.Windows.Forms.RadioButton()
        GroupBox3 = New System.Windows.Forms.GroupBox()
        txtY = New System.Windows.Forms.TextBox()
        UP_ = New System.Windows.Forms.Button()
        txtX = New System.Windows.Forms.TextBox()
        UP_1 = New System.Windows.Forms.Button()
        Panel2.SuspendLayout()
        GroupBox1.SuspendLayout()
        GroupBox3.SuspendLayout()
        SuspendLayout()
        ' 
        ' cmdOK
        ' 
        cmdOK.Dock = System.Windows.Forms.DockStyle.Left
        cmdOK.Location = New System.Drawing.Point(4, 4)
        cmdOK.Name = "cmdOK"
        cmdOK.Padding = New System.Windows.Forms.Padding(4)
        cmdOK.Size = New System.Drawing.Size(72, 23)
        cmdOK.TabIndex = 0
        cmdOK.Text = "OK"
        cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        ' 
        ' cmdCancel
        ' 
        cmdCancel.Dock = System.Windows.Forms.DockStyle.Right
        cmdCancel.Location = New System.Drawing.Point(297, 4)
        cmdCancel.Name = "cmdCancel"
        cmdCancel.Padding = New System.Windows.Forms.Padding(4)
        cmdCancel.Size = New System.Drawing.Size(72, 23)
        cmdCancel.TabIndex = 1
        cmdCancel.Text = "Cancel"
        ' 
        ' Panel2
        ' 
        Panel2.Controls.Add(cmdCancel)
        Panel2.Controls.Add(cmdOK)
        Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Panel2.Location = New System.Drawing.Point(0, 181)
        Panel2.Name = "Panel2"
        Panel2.Size = New System.Drawing.Size(373, 31)
        Panel2.TabIndex = 6
        ' 
        ' GroupBox1
        ' 
        GroupBox1.Controls.Add(optLaT_Long)
        GroupBox1.Controls.Add(optLat_Lon)
        GroupBox1.Controls.Add(optDegrees)
        GroupBox1.Controls.Add(optDegMinSec)
        GroupBox1.Dock = System.Windows.Forms.DockStyle.Left
        GroupBox1.Location = New System.Drawing.Point(0, 0)
        GroupBox1.Name = "GroupBox1"
        GroupBox1.Size = New System.Drawing.Size(182, 181)
        GroupBox1.TabIndex = 7
        GroupBox1.TabStop = False
        GroupBox1.Text = "Notation"
        ' 
        ' optLaT_Long
        ' 
        optLaT_Long.Location = New System.Drawing.Point(8, 16)
        optLaT_Long.Name = "optLaT_Long"
        optLaT_Long.Size = New System.Drawing.Size(168, 28)
        optLaT_Long.TabIndex = 3
        optLaT_Long.Text = "Latitude - Longitude"
        optLaT_Long.UseVisualStyleBackColor = True
        ' 
        ' optLat_Lon
        ' 
        optLat_Lon.Checked = True
        optLat_Lon.Location = New System.Drawing.Point(8, 48)
        optLat_Lon.Name = "optLat_Lon"
        optLat_Lon.Size = New System.Drawing.Size(168, 28)
        optLat_Lon.TabIndex = 2
        optLat_Lon.TabStop = True
        optLat_Lon.Text = "Lat - Lon"
        optLat_Lon.UseVisualStyleBackColor = True
        ' 
        ' optDegrees
        ' 
        optDegrees.Location = New System.Drawing.Point(8, 80)
        optDegrees.Name = "optDegrees"
        optDegrees.Size = New System.Drawing.Size(168, 48)
        optDegrees.TabIndex = 1
        optDegrees.Text = "Degrees"
        optDegrees.UseVisualStyleBackColor = True
        ' 
        ' optDegMinSec
        ' 
        optDegMinSec.Location = New System.Drawing.Point(8, 136)
        optDegMinSec.Name = "optDegMinSec"
        optDegMinSec.Size = New System.Drawing.Size(168, 36)
        optDegMinSec.TabIndex = 0
        optDegMinSec.Text = "Degree-Minutes && Seconds"
        optDegMinSec.UseVisualStyleBackColor = True
        ' 
        ' GroupBox3
        ' 
        GroupBox3.Controls.Add(txtY)
        GroupBox3.Controls.Add(UP_)
        GroupBox3.Controls.Add(txtX)
        GroupBox3.Controls.Add(UP_1)
        GroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
        GroupBox3.Location = New System.Drawing.Point(182, 0)
        GroupBox3.Name = "GroupBox3"
        GroupBox3.Size = New System.Drawing.Size(191, 181)
        GroupBox3.TabIndex = 8
        GroupBox3.TabStop = False
        GroupBox3.Text = "Origin Point at Point 1"
        ' 
        ' txtY
        ' 
        txtY.Location = New System.Drawing.Point(76, 48)
        txtY.Name = "txtY"
        txtY.Size = New System.Drawing.Size(108, 20)
        txtY.TabIndex = 2
        ' 
        ' UP_
        ' 
        UP_.Location = New System.Drawing.Point(4, 48)
        UP_.Name = "UP_"
        UP_.Size = New System.Drawing.Size(72, 20)
        UP_.TabIndex = 3
        UP_.Text = "UP"
        UP_.UseVisualStyleBackColor = True
        ' 
        ' txtX
        ' 
        txtX.Location = New System.Drawing.Point(76, 24)
        txtX.Name = "txtX"
        txtX.Size = New System.Drawing.Size(108, 20)
        txtX.TabIndex = 0
        ' 
        ' UP_1
        ' 
        UP_1.Location = New System.Drawing.Point(4, 24)
        UP_1.Name = "UP_1"
        UP_1.Size = New System.Drawing.Size(72, 20)
        UP_1.TabIndex = 1
        UP_1.Text = "UP"
        UP_1.UseVisualStyleBackColor = True
        ' 
        ' frmCoordTrans
        ' 
        AcceptButton = cmdOK
        CancelButton = cmdCancel
        ClientSize = New System.Drawing.Size(373, 212)
        Controls.Add(GroupBox3)
        Controls.Add(GroupBox1)
        Controls.Add(Panel2)
        Name = "frmCoordTrans"
        StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Text = "Coordinates transformation"
        Panel2.ResumeLayout(False)
        GroupBox1.ResumeLayout(False)
        GroupBox3.ResumeLayout(False)
        GroupBox3.PerformLayout()
        ResumeLayout(False)
    End Sub

    Friend WithEvents cmdOK As Button
    Friend WithEvents cmdCancel As Button
    Friend WithEvents Panel2 As Panel
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents optLaT_Long As RadioButton
    Friend WithEvents optLat_Lon As RadioButton
    Friend WithEvents optDegrees As RadioButton
    Friend WithEvents optDegMinSec As RadioButton
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents txtY As TextBox
    Friend WithEvents UP_ As Button
    Friend WithEvents txtX As TextBox
    Friend WithEvents UP_1 As Button
End Class
