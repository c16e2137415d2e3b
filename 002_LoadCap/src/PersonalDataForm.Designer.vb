<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PersonalDataForm
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public Tooltips As System.Windows.Forms.ToolTip
    Public WithEvents InputField01 As System.Windows.Forms.TextBox
    Public WithEvents InputField02 As System.Windows.Forms.TextBox
    Public WithEvents InputField03 As System.Windows.Forms.TextBox
    Public WithEvents InputField04 As System.Windows.Forms.TextBox
    Public WithEvents InputField05 As System.Windows.Forms.TextBox
    Public WithEvents InputField06 As System.Windows.Forms.TextBox
    Public WithEvents InputField07 As System.Windows.Forms.TextBox
    Public WithEvents InputField08 As System.Windows.Forms.TextBox
    Public WithEvents InputField09 As System.Windows.Forms.TextBox
    Public WithEvents InputField10 As System.Windows.Forms.TextBox
    Public WithEvents InputField11 As System.Windows.Forms.TextBox
    Public WithEvents InputField12 As System.Windows.Forms.TextBox
    Public WithEvents InputField13 As System.Windows.Forms.TextBox
    Public WithEvents InputField14 As System.Windows.Forms.TextBox
    Public WithEvents InputField15 As System.Windows.Forms.TextBox
    Public WithEvents InputField16 As System.Windows.Forms.TextBox
    Public WithEvents InputField17 As System.Windows.Forms.TextBox
    Public WithEvents InputField18 As System.Windows.Forms.TextBox
    Public WithEvents InputField19 As System.Windows.Forms.TextBox
    Public WithEvents SectionHeader As System.Windows.Forms.Label
    Public WithEvents TitleLabel As System.Windows.Forms.Label
    Public WithEvents LogoPicture As System.Windows.Forms.PictureBox
    Public WithEvents FieldLabel01 As System.Windows.Forms.Label
    Public WithEvents FieldLabel02 As System.Windows.Forms.Label
    Public WithEvents FieldLabel03 As System.Windows.Forms.Label
    Public WithEvents FieldLabel04 As System.Windows.Forms.Label
    Public WithEvents FieldLabel05 As System.Windows.Forms.Label
    Public WithEvents FieldLabel06 As System.Windows.Forms.Label
    Public WithEvents FieldLabel07 As System.Windows.Forms.Label
    Public WithEvents FieldLabel08 As System.Windows.Forms.Label
    Public WithEvents FieldLabel09 As System.Windows.Forms.Label
    Public WithEvents FieldLabel10 As System.Windows.Forms.Label
    Public WithEvents FieldLabel11 As System.Windows.Forms.Label
    Public WithEvents FieldLabel12 As System.Windows.Forms.Label
    Public WithEvents PhotoPicture As System.Windows.Forms.PictureBox
    Public WithEvents FieldLabel13 As System.Windows.Forms.Label
    Public WithEvents FieldLabel14 As System.Windows.Forms.Label
    Public WithEvents FieldLabel15 As System.Windows.Forms.Label
    Public WithEvents FieldLabel16 As System.Windows.Forms.Label
    Public WithEvents FieldLabel17 As System.Windows.Forms.Label
    Public WithEvents FieldLabel18 As System.Windows.Forms.Label
    Public WithEvents FieldLabel19 As System.Windows.Forms.Label
    Public WithEvents DataPanel As System.Windows.Forms.Panel
    Public WithEvents OkButton As System.Windows.Forms.Button
    Public Shadows WithEvents CancelButton As System.Windows.Forms.Button
    Public WithEvents PrintButton As System.Windows.Forms.Button
    Public WithEvents PrintOutputBox As System.Windows.Forms.TextBox
    Public ImageDialog As System.Windows.Forms.OpenFileDialog
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PersonalDataForm))
        Me.Tooltips = New System.Windows.Forms.ToolTip(Me.components)
        Me.DataPanel = New System.Windows.Forms.Panel
        Me.InputField01 = New System.Windows.Forms.TextBox
        Me.InputField02 = New System.Windows.Forms.TextBox
        Me.InputField03 = New System.Windows.Forms.TextBox
        Me.InputField04 = New System.Windows.Forms.TextBox
        Me.InputField05 = New System.Windows.Forms.TextBox
        Me.InputField06 = New System.Windows.Forms.TextBox
        Me.InputField07 = New System.Windows.Forms.TextBox
        Me.InputField08 = New System.Windows.Forms.TextBox
        Me.InputField09 = New System.Windows.Forms.TextBox
        Me.InputField10 = New System.Windows.Forms.TextBox
        Me.InputField11 = New System.Windows.Forms.TextBox
        Me.InputField12 = New System.Windows.Forms.TextBox
        Me.InputField13 = New System.Windows.Forms.TextBox
        Me.InputField14 = New System.Windows.Forms.TextBox
        Me.InputField15 = New System.Windows.Forms.TextBox
        Me.InputField16 = New System.Windows.Forms.TextBox
        Me.InputField17 = New System.Windows.Forms.TextBox
        Me.InputField18 = New System.Windows.Forms.TextBox
        Me.InputField19 = New System.Windows.Forms.TextBox
        Me.SectionHeader = New System.Windows.Forms.Label
        Me.TitleLabel = New System.Windows.Forms.Label
        Me.LogoPicture = New System.Windows.Forms.PictureBox
        Me.FieldLabel01 = New System.Windows.Forms.Label
        Me.FieldLabel02 = New System.Windows.Forms.Label
        Me.FieldLabel03 = New System.Windows.Forms.Label
        Me.FieldLabel04 = New System.Windows.Forms.Label
        Me.FieldLabel05 = New System.Windows.Forms.Label
        Me.FieldLabel06 = New System.Windows.Forms.Label
        Me.FieldLabel07 = New System.Windows.Forms.Label
        Me.FieldLabel08 = New System.Windows.Forms.Label
        Me.FieldLabel09 = New System.Windows.Forms.Label
        Me.FieldLabel10 = New System.Windows.Forms.Label
        Me.FieldLabel11 = New System.Windows.Forms.Label
        Me.FieldLabel12 = New System.Windows.Forms.Label
        Me.PhotoPicture = New System.Windows.Forms.PictureBox
        Me.FieldLabel13 = New System.Windows.Forms.Label
        Me.FieldLabel14 = New System.Windows.Forms.Label
        Me.FieldLabel15 = New System.Windows.Forms.Label
        Me.FieldLabel16 = New System.Windows.Forms.Label
        Me.FieldLabel17 = New System.Windows.Forms.Label
        Me.FieldLabel18 = New System.Windows.Forms.Label
        Me.FieldLabel19 = New System.Windows.Forms.Label
        Me.OkButton = New System.Windows.Forms.Button
        Me.CancelButton = New System.Windows.Forms.Button
        Me.PrintButton = New System.Windows.Forms.Button
        Me.PrintOutputBox = New System.Windows.Forms.TextBox
        Me.ImageDialog = New System.Windows.Forms.OpenFileDialog
        Me.DataPanel.SuspendLayout()
        CType(Me.LogoPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PhotoPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataPanel
        '
        Me.DataPanel.BackColor = System.Drawing.Color.White
        Me.DataPanel.Controls.Add(Me.InputField01)
        Me.DataPanel.Controls.Add(Me.InputField02)
        Me.DataPanel.Controls.Add(Me.InputField03)
        Me.DataPanel.Controls.Add(Me.InputField04)
        Me.DataPanel.Controls.Add(Me.InputField05)
        Me.DataPanel.Controls.Add(Me.InputField06)
        Me.DataPanel.Controls.Add(Me.InputField07)
        Me.DataPanel.Controls.Add(Me.InputField08)
        Me.DataPanel.Controls.Add(Me.InputField09)
        Me.DataPanel.Controls.Add(Me.InputField10)
        Me.DataPanel.Controls.Add(Me.InputField11)
        Me.DataPanel.Controls.Add(Me.InputField12)
        Me.DataPanel.Controls.Add(Me.InputField13)
        Me.DataPanel.Controls.Add(Me.InputField14)
        Me.DataPanel.Controls.Add(Me.InputField15)
        Me.DataPanel.Controls.Add(Me.InputField16)
        Me.DataPanel.Controls.Add(Me.InputField17)
        Me.DataPanel.Controls.Add(Me.InputField18)
        Me.DataPanel.Controls.Add(Me.InputField19)
        Me.DataPanel.Controls.Add(Me.SectionHeader)
        Me.DataPanel.Controls.Add(Me.TitleLabel)
        Me.DataPanel.Controls.Add(Me.LogoPicture)
        Me.DataPanel.Controls.Add(Me.FieldLabel01)
        Me.DataPanel.Controls.Add(Me.FieldLabel02)
        Me.DataPanel.Controls.Add(Me.FieldLabel03)
        Me.DataPanel.Controls.Add(Me.FieldLabel04)
        Me.DataPanel.Controls.Add(Me.FieldLabel05)
        Me.DataPanel.Controls.Add(Me.FieldLabel06)
        Me.DataPanel.Controls.Add(Me.FieldLabel07)
        Me.DataPanel.Controls.Add(Me.FieldLabel08)
        Me.DataPanel.Controls.Add(Me.FieldLabel09)
        Me.DataPanel.Controls.Add(Me.FieldLabel10)
        Me.DataPanel.Controls.Add(Me.FieldLabel11)
        Me.DataPanel.Controls.Add(Me.FieldLabel12)
        Me.DataPanel.Controls.Add(Me.PhotoPicture)
        Me.DataPanel.Controls.Add(Me.FieldLabel13)
        Me.DataPanel.Controls.Add(Me.FieldLabel14)
        Me.DataPanel.Controls.Add(Me.FieldLabel15)
        Me.DataPanel.Controls.Add(Me.FieldLabel16)
        Me.DataPanel.Controls.Add(Me.FieldLabel17)
        Me.DataPanel.Controls.Add(Me.FieldLabel18)
        Me.DataPanel.Controls.Add(Me.FieldLabel19)
        Me.DataPanel.Cursor = System.Windows.Forms.Cursors.Default
        Me.DataPanel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataPanel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DataPanel.Location = New System.Drawing.Point(13, 10)
        Me.DataPanel.Name = "PanelMain"
        Me.DataPanel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DataPanel.Size = New System.Drawing.Size(808, 509)
        Me.DataPanel.TabIndex = 0
        Me.DataPanel.TabStop = True
        '
        'InputField01
        '
        Me.InputField01.AcceptsReturn = True
        Me.InputField01.BackColor = System.Drawing.SystemColors.Window
        Me.InputField01.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.InputField01.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputField01.ForeColor = System.Drawing.Color.Black
        Me.InputField01.Location = New System.Drawing.Point(192, 94)
        Me.InputField01.MaxLength = 0
        Me.InputField01.Name = "txtDenContribuente"
        Me.InputField01.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.InputField01.Size = New System.Drawing.Size(408, 22)
        Me.InputField01.TabIndex = 8
        Me.InputField01.Text = ""
        '
        'InputField02
        '
        Me.InputField02.AcceptsReturn = True
        Me.InputField02.BackColor = System.Drawing.SystemColors.Window
        Me.InputField02.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.InputField02.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputField02.ForeColor = System.Drawing.Color.Black
        Me.InputField02.Location = New System.Drawing.Point(126, 122)
        Me.InputField02.MaxLength = 0
        Me.InputField02.Name = "txtLocalita"
        Me.InputField02.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.InputField02.Size = New System.Drawing.Size(474, 22)
        Me.InputField02.TabIndex = 9
        Me.InputField02.Text = ""
        '
        'InputField03
        '
        Me.InputField03.AcceptsReturn = True
        Me.InputField03.BackColor = System.Drawing.SystemColors.Window
        Me.InputField03.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.InputField03.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputField03.ForeColor = System.Drawing.Color.Black
        Me.InputField03.Location = New System.Drawing.Point(126, 150)
        Me.InputField03.MaxLength = 0
        Me.InputField03.Name = "txtIndirizzo"
        Me.InputField03.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.InputField03.Size = New System.Drawing.Size(92, 22)
        Me.InputField03.TabIndex = 10
        Me.InputField03.Text = ""
        '
        'InputField04
        '
        Me.InputField04.AcceptsReturn = True
        Me.InputField04.BackColor = System.Drawing.SystemColors.Window
        Me.InputField04.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.InputField04.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputField04.ForeColor = System.Drawing.Color.Black
        Me.InputField04.Location = New System.Drawing.Point(273, 150)
        Me.InputField04.MaxLength = 0
        Me.InputField04.Name = "txtCodComune"
        Me.InputField04.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.InputField04.Size = New System.Drawing.Size(327, 22)
        Me.InputField04.TabIndex = 11
        Me.InputField04.Text = ""
        '
        'InputField05
        '
        Me.InputField05.AcceptsReturn = True
        Me.InputField05.BackColor = System.Drawing.SystemColors.Window
        Me.InputField05.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.InputField05.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputField05.ForeColor = System.Drawing.Color.Black
        Me.InputField05.Location = New System.Drawing.Point(126, 179)
        Me.InputField05.MaxLength = 0
        Me.InputField05.Name = "txtProv"
        Me.InputField05.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.InputField05.Size = New System.Drawing.Size(661, 22)
        Me.InputField05.TabIndex = 12
        Me.InputField05.Text = ""
        '
        'InputField06
        '
        Me.InputField06.AcceptsReturn = True
        Me.InputField06.BackColor = System.Drawing.SystemColors.Window
        Me.InputField06.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.InputField06.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputField06.ForeColor = System.Drawing.Color.Black
        Me.InputField06.Location = New System.Drawing.Point(126, 207)
        Me.InputField06.MaxLength = 0
        Me.InputField06.Name = "txtComune"
        Me.InputField06.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.InputField06.Size = New System.Drawing.Size(352, 22)
        Me.InputField06.TabIndex = 13
        Me.InputField06.Text = ""
        '
        'InputField07
        '
        Me.InputField07.AcceptsReturn = True
        Me.InputField07.BackColor = System.Drawing.SystemColors.Window
        Me.InputField07.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.InputField07.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputField07.ForeColor = System.Drawing.Color.Black
        Me.InputField07.Location = New System.Drawing.Point(578, 206)
        Me.InputField07.MaxLength = 0
        Me.InputField07.Name = "txtRegione"
        Me.InputField07.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.InputField07.Size = New System.Drawing.Size(42, 22)
        Me.InputField07.TabIndex = 14
        Me.InputField07.Text = ""
        '
        'InputField08
        '
        Me.InputField08.AcceptsReturn = True
        Me.InputField08.BackColor = System.Drawing.SystemColors.Window
        Me.InputField08.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.InputField08.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputField08.ForeColor = System.Drawing.Color.Black
        Me.InputField08.Location = New System.Drawing.Point(703, 206)
        Me.InputField08.MaxLength = 0
        Me.InputField08.Name = "txtNazione"
        Me.InputField08.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.InputField08.Size = New System.Drawing.Size(83, 22)
        Me.InputField08.TabIndex = 15
        Me.InputField08.Text = ""
        '
        'InputField09
        '
        Me.InputField09.AcceptsReturn = True
        Me.InputField09.BackColor = System.Drawing.SystemColors.Window
        Me.InputField09.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.InputField09.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputField09.ForeColor = System.Drawing.Color.Black
        Me.InputField09.Location = New System.Drawing.Point(126, 234)
        Me.InputField09.MaxLength = 0
        Me.InputField09.Name = "txtCodFiscIn"
        Me.InputField09.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.InputField09.Size = New System.Drawing.Size(185, 22)
        Me.InputField09.TabIndex = 16
        Me.InputField09.Text = ""
        '
        'InputField10
        '
        Me.InputField10.AcceptsReturn = True
        Me.InputField10.BackColor = System.Drawing.SystemColors.Window
        Me.InputField10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.InputField10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputField10.ForeColor = System.Drawing.Color.Black
        Me.InputField10.Location = New System.Drawing.Point(374, 234)
        Me.InputField10.MaxLength = 0
        Me.InputField10.Name = "txtCodFiscOut"
        Me.InputField10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.InputField10.Size = New System.Drawing.Size(104, 22)
        Me.InputField10.TabIndex = 17
        Me.InputField10.Text = ""
        '
        'InputField11
        '
        Me.InputField11.AcceptsReturn = True
        Me.InputField11.BackColor = System.Drawing.SystemColors.Window
        Me.InputField11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.InputField11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputField11.ForeColor = System.Drawing.Color.Black
        Me.InputField11.Location = New System.Drawing.Point(562, 233)
        Me.InputField11.MaxLength = 0
        Me.InputField11.Name = "txtPaIvaIn"
        Me.InputField11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.InputField11.Size = New System.Drawing.Size(225, 22)
        Me.InputField11.TabIndex = 18
        Me.InputField11.Text = ""
        '
        'InputField12
        '
        Me.InputField12.AcceptsReturn = True
        Me.InputField12.BackColor = System.Drawing.SystemColors.Window
        Me.InputField12.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.InputField12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputField12.ForeColor = System.Drawing.Color.Black
        Me.InputField12.Location = New System.Drawing.Point(126, 262)
        Me.InputField12.MaxLength = 0
        Me.InputField12.Name = "txtPaIvaOut"
        Me.InputField12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.InputField12.Size = New System.Drawing.Size(352, 22)
        Me.InputField12.TabIndex = 19
        Me.InputField12.Text = ""
        '
        'InputField13
        '
        Me.InputField13.AcceptsReturn = True
        Me.InputField13.BackColor = System.Drawing.SystemColors.Window
        Me.InputField13.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.InputField13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputField13.ForeColor = System.Drawing.Color.Black
        Me.InputField13.Location = New System.Drawing.Point(562, 261)
        Me.InputField13.MaxLength = 0
        Me.InputField13.Name = "txtNoteIn"
        Me.InputField13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.InputField13.Size = New System.Drawing.Size(225, 22)
        Me.InputField13.TabIndex = 20
        Me.InputField13.Text = ""
        '
        'InputField14
        '
        Me.InputField14.AcceptsReturn = True
        Me.InputField14.BackColor = System.Drawing.SystemColors.Window
        Me.InputField14.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.InputField14.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputField14.ForeColor = System.Drawing.Color.Black
        Me.InputField14.Location = New System.Drawing.Point(126, 291)
        Me.InputField14.MaxLength = 0
        Me.InputField14.Name = "txtNoteOut"
        Me.InputField14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.InputField14.Size = New System.Drawing.Size(352, 22)
        Me.InputField14.TabIndex = 21
        Me.InputField14.Text = ""
        '
        'InputField15
        '
        Me.InputField15.AcceptsReturn = True
        Me.InputField15.BackColor = System.Drawing.SystemColors.Window
        Me.InputField15.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.InputField15.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputField15.ForeColor = System.Drawing.Color.Black
        Me.InputField15.Location = New System.Drawing.Point(562, 290)
        Me.InputField15.MaxLength = 0
        Me.InputField15.Name = "txtNumIscrizOut"
        Me.InputField15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.InputField15.Size = New System.Drawing.Size(225, 20)
        Me.InputField15.TabIndex = 22
        Me.InputField15.Text = ""
        '
        'InputField16
        '
        Me.InputField16.AcceptsReturn = True
        Me.InputField16.BackColor = System.Drawing.SystemColors.Window
        Me.InputField16.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.InputField16.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputField16.ForeColor = System.Drawing.Color.Black
        Me.InputField16.Location = New System.Drawing.Point(126, 319)
        Me.InputField16.MaxLength = 0
        Me.InputField16.Name = "txtTel1In"
        Me.InputField16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.InputField16.Size = New System.Drawing.Size(661, 22)
        Me.InputField16.TabIndex = 23
        Me.InputField16.Text = ""
        '
        'InputField17
        '
        Me.InputField17.AcceptsReturn = True
        Me.InputField17.BackColor = System.Drawing.SystemColors.Window
        Me.InputField17.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.InputField17.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputField17.ForeColor = System.Drawing.Color.Black
        Me.InputField17.Location = New System.Drawing.Point(126, 347)
        Me.InputField17.MaxLength = 0
        Me.InputField17.Name = "txtTel1Out"
        Me.InputField17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.InputField17.Size = New System.Drawing.Size(661, 22)
        Me.InputField17.TabIndex = 24
        Me.InputField17.Text = ""
        '
        'InputField18
        '
        Me.InputField18.AcceptsReturn = True
        Me.InputField18.BackColor = System.Drawing.SystemColors.Window
        Me.InputField18.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.InputField18.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputField18.ForeColor = System.Drawing.Color.Black
        Me.InputField18.Location = New System.Drawing.Point(126, 377)
        Me.InputField18.MaxLength = 0
        Me.InputField18.Name = "txtTel2In"
        Me.InputField18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.InputField18.Size = New System.Drawing.Size(661, 22)
        Me.InputField18.TabIndex = 25
        Me.InputField18.Text = ""
        '
        'InputField19
        '
        Me.InputField19.AcceptsReturn = True
        Me.InputField19.BackColor = System.Drawing.SystemColors.Window
        Me.InputField19.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.InputField19.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputField19.ForeColor = System.Drawing.Color.Black
        Me.InputField19.Location = New System.Drawing.Point(126, 406)
        Me.InputField19.MaxLength = 0
        Me.InputField19.Name = "txtTel2Out"
        Me.InputField19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.InputField19.Size = New System.Drawing.Size(661, 22)
        Me.InputField19.TabIndex = 26
        Me.InputField19.Text = ""
        '
        'SectionHeader
        '
        Me.SectionHeader.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.SectionHeader.Cursor = System.Windows.Forms.Cursors.Default
        Me.SectionHeader.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SectionHeader.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.SectionHeader.Location = New System.Drawing.Point(1, 51)
        Me.SectionHeader.Name = "lblFRmRes"
        Me.SectionHeader.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SectionHeader.Size = New System.Drawing.Size(967, 24)
        Me.SectionHeader.TabIndex = 40
        Me.SectionHeader.Tag = "993"
        Me.SectionHeader.Text = "15001"
        '
        'TitleLabel
        '
        Me.TitleLabel.BackColor = System.Drawing.Color.Transparent
        Me.TitleLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.TitleLabel.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleLabel.ForeColor = System.Drawing.SystemColors.Highlight
        Me.TitleLabel.Location = New System.Drawing.Point(57, 13)
        Me.TitleLabel.Name = "lblFrmMessage"
        Me.TitleLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TitleLabel.Size = New System.Drawing.Size(291, 25)
        Me.TitleLabel.TabIndex = 39
        Me.TitleLabel.Tag = "834"
        Me.TitleLabel.Text = "Anagrafica Studio Tecnico"
        '
        'LogoPicture
        '
        Me.LogoPicture.Cursor = System.Windows.Forms.Cursors.Default
        Me.LogoPicture.Image = CType(resources.GetObject("Image1.Image"), System.Drawing.Image)
        Me.LogoPicture.Location = New System.Drawing.Point(18, 8)
        Me.LogoPicture.Name = "Image1"
        Me.LogoPicture.Size = New System.Drawing.Size(32, 32)
        Me.LogoPicture.TabIndex = 41
        Me.LogoPicture.TabStop = False
        '
        'FieldLabel01
        '
        Me.FieldLabel01.AutoSize = True
        Me.FieldLabel01.BackColor = System.Drawing.Color.Transparent
        Me.FieldLabel01.Cursor = System.Windows.Forms.Cursors.Default
        Me.FieldLabel01.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FieldLabel01.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FieldLabel01.Location = New System.Drawing.Point(23, 298)
        Me.FieldLabel01.Name = "lblNazioneOut"
        Me.FieldLabel01.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FieldLabel01.Size = New System.Drawing.Size(95, 14)
        Me.FieldLabel01.TabIndex = 38
        Me.FieldLabel01.Tag = "907"
        Me.FieldLabel01.Text = "Comune:"
        '
        'FieldLabel02
        '
        Me.FieldLabel02.AutoSize = True
        Me.FieldLabel02.BackColor = System.Drawing.Color.Transparent
        Me.FieldLabel02.Cursor = System.Windows.Forms.Cursors.Default
        Me.FieldLabel02.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FieldLabel02.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FieldLabel02.Location = New System.Drawing.Point(628, 210)
        Me.FieldLabel02.Name = "lblCAPOut"
        Me.FieldLabel02.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FieldLabel02.Size = New System.Drawing.Size(53, 14)
        Me.FieldLabel02.TabIndex = 37
        Me.FieldLabel02.Tag = "909"
        Me.FieldLabel02.Text = "Nazione:"
        '
        'FieldLabel03
        '
        Me.FieldLabel03.AutoSize = True
        Me.FieldLabel03.BackColor = System.Drawing.Color.Transparent
        Me.FieldLabel03.Cursor = System.Windows.Forms.Cursors.Default
        Me.FieldLabel03.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FieldLabel03.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FieldLabel03.Location = New System.Drawing.Point(492, 213)
        Me.FieldLabel03.Name = "lblPaeseOut"
        Me.FieldLabel03.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FieldLabel03.Size = New System.Drawing.Size(69, 14)
        Me.FieldLabel03.TabIndex = 36
        Me.FieldLabel03.Tag = "911"
        Me.FieldLabel03.Text = "Regione "
        '
        'FieldLabel04
        '
        Me.FieldLabel04.AutoSize = True
        Me.FieldLabel04.BackColor = System.Drawing.Color.Transparent
        Me.FieldLabel04.Cursor = System.Windows.Forms.Cursors.Default
        Me.FieldLabel04.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FieldLabel04.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FieldLabel04.Location = New System.Drawing.Point(492, 294)
        Me.FieldLabel04.Name = "lblRegioneOut"
        Me.FieldLabel04.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FieldLabel04.Size = New System.Drawing.Size(50, 14)
        Me.FieldLabel04.TabIndex = 35
        Me.FieldLabel04.Tag = "924"
        Me.FieldLabel04.Text = "Altro :"
        '
        'FieldLabel05
        '
        Me.FieldLabel05.AutoSize = True
        Me.FieldLabel05.BackColor = System.Drawing.Color.Transparent
        Me.FieldLabel05.Cursor = System.Windows.Forms.Cursors.Default
        Me.FieldLabel05.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FieldLabel05.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FieldLabel05.Location = New System.Drawing.Point(23, 354)
        Me.FieldLabel05.Name = "lblProvOut"
        Me.FieldLabel05.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FieldLabel05.Size = New System.Drawing.Size(40, 14)
        Me.FieldLabel05.TabIndex = 34
        Me.FieldLabel05.Tag = "926"
        Me.FieldLabel05.Text = "E-Mail:"
        '
        'FieldLabel06
        '
        Me.FieldLabel06.AutoSize = True
        Me.FieldLabel06.BackColor = System.Drawing.Color.Transparent
        Me.FieldLabel06.Cursor = System.Windows.Forms.Cursors.Default
        Me.FieldLabel06.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FieldLabel06.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FieldLabel06.Location = New System.Drawing.Point(23, 241)
        Me.FieldLabel06.Name = "lblCodiceCatastaleOut"
        Me.FieldLabel06.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FieldLabel06.Size = New System.Drawing.Size(56, 14)
        Me.FieldLabel06.TabIndex = 33
        Me.FieldLabel06.Tag = "1021"
        Me.FieldLabel06.Text = "Nr. Note:"
        '
        'FieldLabel07
        '
        Me.FieldLabel07.AutoSize = True
        Me.FieldLabel07.BackColor = System.Drawing.Color.Transparent
        Me.FieldLabel07.Cursor = System.Windows.Forms.Cursors.Default
        Me.FieldLabel07.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FieldLabel07.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FieldLabel07.Location = New System.Drawing.Point(322, 240)
        Me.FieldLabel07.Name = "lblComuneOut"
        Me.FieldLabel07.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FieldLabel07.Size = New System.Drawing.Size(51, 14)
        Me.FieldLabel07.TabIndex = 32
        Me.FieldLabel07.Tag = "1022"
        Me.FieldLabel07.Text = "Data :"
        '
        'FieldLabel08
        '
        Me.FieldLabel08.AutoSize = True
        Me.FieldLabel08.BackColor = System.Drawing.Color.Transparent
        Me.FieldLabel08.Cursor = System.Windows.Forms.Cursors.Default
        Me.FieldLabel08.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FieldLabel08.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FieldLabel08.Location = New System.Drawing.Point(492, 268)
        Me.FieldLabel08.Name = "lblLocalitaOut"
        Me.FieldLabel08.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FieldLabel08.Size = New System.Drawing.Size(50, 14)
        Me.FieldLabel08.TabIndex = 31
        Me.FieldLabel08.Tag = "924"
        Me.FieldLabel08.Text = "Altro :"
        '
        'FieldLabel09
        '
        Me.FieldLabel09.AutoSize = True
        Me.FieldLabel09.BackColor = System.Drawing.Color.Transparent
        Me.FieldLabel09.Cursor = System.Windows.Forms.Cursors.Default
        Me.FieldLabel09.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FieldLabel09.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FieldLabel09.Location = New System.Drawing.Point(224, 157)
        Me.FieldLabel09.Name = "lblDocumentoOut"
        Me.FieldLabel09.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FieldLabel09.Size = New System.Drawing.Size(44, 14)
        Me.FieldLabel09.TabIndex = 30
        Me.FieldLabel09.Tag = "1158"
        Me.FieldLabel09.Text = "Grafico :"
        '
        'FieldLabel10
        '
        Me.FieldLabel10.AutoSize = True
        Me.FieldLabel10.BackColor = System.Drawing.Color.Transparent
        Me.FieldLabel10.Cursor = System.Windows.Forms.Cursors.Default
        Me.FieldLabel10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FieldLabel10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FieldLabel10.Location = New System.Drawing.Point(23, 186)
        Me.FieldLabel10.Name = "lblDirigenteOut"
        Me.FieldLabel10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FieldLabel10.Size = New System.Drawing.Size(50, 14)
        Me.FieldLabel10.TabIndex = 29
        Me.FieldLabel10.Tag = "1171"
        Me.FieldLabel10.Text = "Numero:"
        '
        'FieldLabel11
        '
        Me.FieldLabel11.AutoSize = True
        Me.FieldLabel11.BackColor = System.Drawing.Color.Transparent
        Me.FieldLabel11.Cursor = System.Windows.Forms.Cursors.Default
        Me.FieldLabel11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FieldLabel11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FieldLabel11.Location = New System.Drawing.Point(492, 240)
        Me.FieldLabel11.Name = "lblPaIvaOut"
        Me.FieldLabel11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FieldLabel11.Size = New System.Drawing.Size(25, 14)
        Me.FieldLabel11.TabIndex = 28
        Me.FieldLabel11.Tag = "956"
        Me.FieldLabel11.Text = "Cod.:"
        '
        'FieldLabel12
        '
        Me.FieldLabel12.AutoSize = True
        Me.FieldLabel12.BackColor = System.Drawing.Color.Transparent
        Me.FieldLabel12.Cursor = System.Windows.Forms.Cursors.Default
        Me.FieldLabel12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FieldLabel12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FieldLabel12.Location = New System.Drawing.Point(23, 101)
        Me.FieldLabel12.Name = "lblCodFiscOut"
        Me.FieldLabel12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FieldLabel12.Size = New System.Drawing.Size(155, 14)
        Me.FieldLabel12.TabIndex = 27
        Me.FieldLabel12.Tag = "915"
        Me.FieldLabel12.Text = "Denominazione cliente"
        '
        'PhotoPicture
        '
        Me.PhotoPicture.Cursor = System.Windows.Forms.Cursors.Default
        Me.PhotoPicture.Image = CType(resources.GetObject("lblLogo.Image"), System.Drawing.Image)
        Me.PhotoPicture.Location = New System.Drawing.Point(642, 99)
        Me.PhotoPicture.Name = "lblLogo"
        Me.PhotoPicture.Size = New System.Drawing.Size(64, 64)
        Me.PhotoPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PhotoPicture.TabIndex = 42
        Me.PhotoPicture.TabStop = False
        '
        'FieldLabel13
        '
        Me.FieldLabel13.AutoSize = True
        Me.FieldLabel13.BackColor = System.Drawing.Color.Transparent
        Me.FieldLabel13.Cursor = System.Windows.Forms.Cursors.Default
        Me.FieldLabel13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FieldLabel13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FieldLabel13.Location = New System.Drawing.Point(23, 384)
        Me.FieldLabel13.Name = "lblNomeOut"
        Me.FieldLabel13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FieldLabel13.Size = New System.Drawing.Size(58, 14)
        Me.FieldLabel13.TabIndex = 7
        Me.FieldLabel13.Tag = "926"
        Me.FieldLabel13.Text = "Telefono:"
        '
        'FieldLabel14
        '
        Me.FieldLabel14.AutoSize = True
        Me.FieldLabel14.BackColor = System.Drawing.Color.Transparent
        Me.FieldLabel14.Cursor = System.Windows.Forms.Cursors.Default
        Me.FieldLabel14.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FieldLabel14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FieldLabel14.Location = New System.Drawing.Point(23, 326)
        Me.FieldLabel14.Name = "Label1Out"
        Me.FieldLabel14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FieldLabel14.Size = New System.Drawing.Size(34, 14)
        Me.FieldLabel14.TabIndex = 6
        Me.FieldLabel14.Tag = "91"
        Me.FieldLabel14.Text = "Note:"
        '
        'FieldLabel15
        '
        Me.FieldLabel15.AutoSize = True
        Me.FieldLabel15.BackColor = System.Drawing.Color.Transparent
        Me.FieldLabel15.Cursor = System.Windows.Forms.Cursors.Default
        Me.FieldLabel15.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FieldLabel15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FieldLabel15.Location = New System.Drawing.Point(23, 406)
        Me.FieldLabel15.Name = "lblDesintestazioneOut"
        Me.FieldLabel15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FieldLabel15.Size = New System.Drawing.Size(34, 14)
        Me.FieldLabel15.TabIndex = 5
        Me.FieldLabel15.Tag = "1127"
        Me.FieldLabel15.Text = "WebSite:"
        '
        'FieldLabel16
        '
        Me.FieldLabel16.AutoSize = True
        Me.FieldLabel16.BackColor = System.Drawing.Color.Transparent
        Me.FieldLabel16.Cursor = System.Windows.Forms.Cursors.Default
        Me.FieldLabel16.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FieldLabel16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FieldLabel16.Location = New System.Drawing.Point(23, 157)
        Me.FieldLabel16.Name = "lblCodiceCatastaleIn"
        Me.FieldLabel16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FieldLabel16.Size = New System.Drawing.Size(38, 14)
        Me.FieldLabel16.TabIndex = 4
        Me.FieldLabel16.Tag = "978"
        Me.FieldLabel16.Text = "DataT.:"
        '
        'FieldLabel17
        '
        Me.FieldLabel17.AutoSize = True
        Me.FieldLabel17.BackColor = System.Drawing.Color.Transparent
        Me.FieldLabel17.Cursor = System.Windows.Forms.Cursors.Default
        Me.FieldLabel17.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FieldLabel17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FieldLabel17.Location = New System.Drawing.Point(23, 214)
        Me.FieldLabel17.Name = "lblRegioneIn"
        Me.FieldLabel17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FieldLabel17.Size = New System.Drawing.Size(32, 14)
        Me.FieldLabel17.TabIndex = 3
        Me.FieldLabel17.Tag = "1223"
        Me.FieldLabel17.Text = "Piano:"
        '
        'FieldLabel18
        '
        Me.FieldLabel18.AutoSize = True
        Me.FieldLabel18.BackColor = System.Drawing.Color.Transparent
        Me.FieldLabel18.Cursor = System.Windows.Forms.Cursors.Default
        Me.FieldLabel18.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FieldLabel18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FieldLabel18.Location = New System.Drawing.Point(23, 129)
        Me.FieldLabel18.Name = "lblProvIn"
        Me.FieldLabel18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FieldLabel18.Size = New System.Drawing.Size(39, 14)
        Me.FieldLabel18.TabIndex = 2
        Me.FieldLabel18.Tag = "1003"
        Me.FieldLabel18.Text = "Cliente:"
        '
        'FieldLabel19
        '
        Me.FieldLabel19.AutoSize = True
        Me.FieldLabel19.BackColor = System.Drawing.Color.Transparent
        Me.FieldLabel19.Cursor = System.Windows.Forms.Cursors.Default
        Me.FieldLabel19.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FieldLabel19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FieldLabel19.Location = New System.Drawing.Point(23, 269)
        Me.FieldLabel19.Name = "lblNazioneIn"
        Me.FieldLabel19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FieldLabel19.Size = New System.Drawing.Size(31, 14)
        Me.FieldLabel19.TabIndex = 1
        Me.FieldLabel19.Tag = "934"
        Me.FieldLabel19.Text = "Paese:"
        '
        'OkButton
        '
        Me.OkButton.BackColor = System.Drawing.SystemColors.Control
        Me.OkButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.OkButton.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OkButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OkButton.Location = New System.Drawing.Point(653, 532)
        Me.OkButton.Name = "PushButtonOk"
        Me.OkButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OkButton.Size = New System.Drawing.Size(71, 25)
        Me.OkButton.TabIndex = 41
        Me.OkButton.Text = "Ok"
        Me.OkButton.UseVisualStyleBackColor = False
        '
        'CancelButton
        '
        Me.CancelButton.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.CancelButton.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancelButton.Location = New System.Drawing.Point(729, 532)
        Me.CancelButton.Name = "PushButtonAnnulla"
        Me.CancelButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CancelButton.Size = New System.Drawing.Size(71, 25)
        Me.CancelButton.TabIndex = 42
        Me.CancelButton.Tag = "157"
        Me.CancelButton.Text = "Annulla"
        Me.CancelButton.UseVisualStyleBackColor = False
        '
        'PrintButton
        '
        Me.PrintButton.BackColor = System.Drawing.SystemColors.Control
        Me.PrintButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.PrintButton.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrintButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PrintButton.Location = New System.Drawing.Point(13, 530)
        Me.PrintButton.Name = "PushButtonStampa"
        Me.PrintButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PrintButton.Size = New System.Drawing.Size(71, 25)
        Me.PrintButton.TabIndex = 43
        Me.PrintButton.Tag = "1197"
        Me.PrintButton.Text = "Stampa"
        Me.PrintButton.UseVisualStyleBackColor = False
        Me.PrintButton.Visible = False
        '
        'PrintOutputBox
        '
        Me.PrintOutputBox.AcceptsReturn = True
        Me.PrintOutputBox.BackColor = System.Drawing.SystemColors.Window
        Me.PrintOutputBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.PrintOutputBox.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrintOutputBox.ForeColor = System.Drawing.Color.Black
        Me.PrintOutputBox.Location = New System.Drawing.Point(3, 572)
        Me.PrintOutputBox.MaxLength = 0
        Me.PrintOutputBox.Multiline = True
        Me.PrintOutputBox.Name = ""
        Me.PrintOutputBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PrintOutputBox.Size = New System.Drawing.Size(743, 127)
        Me.PrintOutputBox.TabIndex = 44
        Me.PrintOutputBox.Text = ""
        '
        'PersonalDataForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(834, 569)
        Me.Controls.Add(Me.DataPanel)
        Me.Controls.Add(Me.OkButton)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.PrintButton)
        Me.Controls.Add(Me.PrintOutputBox)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(3, 25)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRM_ANAGRAFICA"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "834"
        Me.Text = "Anagrafica Studio Tecnico"
        Me.DataPanel.ResumeLayout(False)
        Me.DataPanel.PerformLayout()
        CType(Me.LogoPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PhotoPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
