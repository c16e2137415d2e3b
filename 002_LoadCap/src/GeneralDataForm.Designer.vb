<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GeneralDataForm
    Inherits System.Windows.Forms.Form

#Region "Codice generato da Progettazione Windows Form "
    'Form esegue l'override del metodo Dispose con la pulitura dell'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Public WithEvents ScaleFactorBox As System.Windows.Forms.TextBox
    Public WithEvents PeriodBox As System.Windows.Forms.TextBox
    Public WithEvents ResultsTextBox As System.Windows.Forms.TextBox
    Public WithEvents HeaderPicture As System.Windows.Forms.PictureBox
    Public WithEvents HeaderPanel As System.Windows.Forms.Panel
    Public WithEvents CorrectionCheckBox As System.Windows.Forms.CheckBox
    Public WithEvents FiCorrectionCheckBox As System.Windows.Forms.CheckBox
    Public WithEvents FirstOptionCheckBox As System.Windows.Forms.CheckBox
    Public WithEvents SecondOptionCheckBox As System.Windows.Forms.CheckBox
    Public WithEvents CorrectionGroupBox As System.Windows.Forms.GroupBox
    Public WithEvents SiteClassCombo As System.Windows.Forms.ComboBox
    Public WithEvents SiteClassLabel As System.Windows.Forms.Label
    Public WithEvents SiteClassGroupBox As System.Windows.Forms.GroupBox
    Public WithEvents ExtraCheckBox As System.Windows.Forms.CheckBox
    Public WithEvents HiddenNotesBox As System.Windows.Forms.TextBox
    Public WithEvents CloseButton As System.Windows.Forms.Button
    Public WithEvents ConfirmButton As System.Windows.Forms.Button
    Public WithEvents CommentBox As System.Windows.Forms.TextBox
    Public WithEvents DescriptionBox As System.Windows.Forms.TextBox
    Public WithEvents NotesBox As System.Windows.Forms.TextBox
    Public WithEvents SeismicNormCombo As System.Windows.Forms.ComboBox
    Public WithEvents NotesLabel As System.Windows.Forms.Label
    Public WithEvents DescriptionLabel As System.Windows.Forms.Label
    Public WithEvents CoordinatesLabel As System.Windows.Forms.Label
    Public WithEvents ValueLabel As System.Windows.Forms.Label
    Public WithEvents ZoneCodeLabel As System.Windows.Forms.Label
    Public WithEvents StandardGroupBox As System.Windows.Forms.GroupBox
    Public WithEvents LongitudeBox As System.Windows.Forms.TextBox
    Public WithEvents LatitudeBox As System.Windows.Forms.TextBox
    Public WithEvents ZoneLookupButton As System.Windows.Forms.Button
    Public WithEvents ZoneBox As System.Windows.Forms.TextBox
    Public WithEvents ZoneLabel As System.Windows.Forms.Label
    Public WithEvents WebSearchLabel As System.Windows.Forms.Label
    Public WithEvents LocationGroupBox As System.Windows.Forms.GroupBox
    Public WithEvents HiddenLabel As System.Windows.Forms.Label
    Public WithEvents HiddenGroupBox As System.Windows.Forms.GroupBox
    Public WithEvents HelpAnalysisButton As System.Windows.Forms.Button
    Public WithEvents ManualCheckBox As System.Windows.Forms.CheckBox
    Public WithEvents ReferenceValueBox As System.Windows.Forms.TextBox
    Public WithEvents ComputeButton As System.Windows.Forms.Button
    Public WithEvents ThirdFactorBox As System.Windows.Forms.TextBox
    Public WithEvents SecondFactorBox As System.Windows.Forms.TextBox
    Public WithEvents SpectrumLabel As System.Windows.Forms.Label
    Public WithEvents SeparatorLabel As System.Windows.Forms.Label
    Public WithEvents MaxAccelerationLabel As System.Windows.Forms.Label
    Public WithEvents UnitLabel As System.Windows.Forms.Label
    Public WithEvents CoordinatesGroupBox As System.Windows.Forms.GroupBox
    Public WithEvents AnalysisTypeCombo As System.Windows.Forms.ComboBox
    Public WithEvents LimitBox As System.Windows.Forms.TextBox
    Public WithEvents MenuButton As System.Windows.Forms.Button
    Public WithEvents MultiplierLabel As System.Windows.Forms.Label
    Public WithEvents DurationLabel As System.Windows.Forms.Label
    Public WithEvents SiteLabel As System.Windows.Forms.Label
    Public WithEvents ProjectLabel As System.Windows.Forms.Label
    Public WithEvents DirectionLabel As System.Windows.Forms.Label
    Public WithEvents AnalysisGroupBox As System.Windows.Forms.GroupBox
    Public WithEvents ProfileCombo As System.Windows.Forms.ComboBox
    Public WithEvents UseAccelerogramCheckBox As System.Windows.Forms.CheckBox
    Public WithEvents ConstraintLabel As System.Windows.Forms.Label
    Public WithEvents RangeLabel As System.Windows.Forms.Label
    Public WithEvents PercentLabel As System.Windows.Forms.Label
    Public WithEvents MeterLabel As System.Windows.Forms.Label
    Public WithEvents KilometerLabel As System.Windows.Forms.Label
    Public WithEvents TimeLabel As System.Windows.Forms.Label
    Public WithEvents HiddenMessageLabel As System.Windows.Forms.Label
    Friend WithEvents MapBrowser As Dormeto.WebBrowser.GSControlWebBrowser
    Friend WithEvents ValidityDatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents StandardCombo As System.Windows.Forms.ComboBox
    Public WithEvents OpenMapButton As System.Windows.Forms.Button

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GeneralDataForm))
        Me.HiddenNotesBox = New System.Windows.Forms.TextBox()
        Me.ScaleFactorBox = New System.Windows.Forms.TextBox()
        Me.PeriodBox = New System.Windows.Forms.TextBox()
        Me.HeaderPanel = New System.Windows.Forms.Panel()
        Me.ResultsTextBox = New System.Windows.Forms.TextBox()
        Me.HeaderPicture = New System.Windows.Forms.PictureBox()
        Me.CorrectionGroupBox = New System.Windows.Forms.GroupBox()
        Me.CorrectionCheckBox = New System.Windows.Forms.CheckBox()
        Me.FiCorrectionCheckBox = New System.Windows.Forms.CheckBox()
        Me.FirstOptionCheckBox = New System.Windows.Forms.CheckBox()
        Me.SecondOptionCheckBox = New System.Windows.Forms.CheckBox()
        Me.SiteClassGroupBox = New System.Windows.Forms.GroupBox()
        Me.SiteClassCombo = New System.Windows.Forms.ComboBox()
        Me.SiteClassLabel = New System.Windows.Forms.Label()
        Me.ExtraCheckBox = New System.Windows.Forms.CheckBox()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.ConfirmButton = New System.Windows.Forms.Button()
        Me.StandardGroupBox = New System.Windows.Forms.GroupBox()
        Me.StandardCombo = New System.Windows.Forms.ComboBox()
        Me.ValidityDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.CommentBox = New System.Windows.Forms.TextBox()
        Me.DescriptionBox = New System.Windows.Forms.TextBox()
        Me.NotesBox = New System.Windows.Forms.TextBox()
        Me.NotesLabel = New System.Windows.Forms.Label()
        Me.DescriptionLabel = New System.Windows.Forms.Label()
        Me.CoordinatesLabel = New System.Windows.Forms.Label()
        Me.ValueLabel = New System.Windows.Forms.Label()
        Me.ZoneCodeLabel = New System.Windows.Forms.Label()
        Me.SeismicNormCombo = New System.Windows.Forms.ComboBox()
        Me.LocationGroupBox = New System.Windows.Forms.GroupBox()
        Me.OpenMapButton = New System.Windows.Forms.Button()
        Me.LongitudeBox = New System.Windows.Forms.TextBox()
        Me.LatitudeBox = New System.Windows.Forms.TextBox()
        Me.ZoneLookupButton = New System.Windows.Forms.Button()
        Me.ZoneBox = New System.Windows.Forms.TextBox()
        Me.ZoneLabel = New System.Windows.Forms.Label()
        Me.WebSearchLabel = New System.Windows.Forms.Label()
        Me.MapBrowser = New Dormeto.WebBrowser.GSControlWebBrowser()
        Me.HiddenGroupBox = New System.Windows.Forms.GroupBox()
        Me.HiddenLabel = New System.Windows.Forms.Label()
        Me.HelpAnalysisButton = New System.Windows.Forms.Button()
        Me.AnalysisGroupBox = New System.Windows.Forms.GroupBox()
        Me.ManualCheckBox = New System.Windows.Forms.CheckBox()
        Me.ReferenceValueBox = New System.Windows.Forms.TextBox()
        Me.ComputeButton = New System.Windows.Forms.Button()
        Me.CoordinatesGroupBox = New System.Windows.Forms.GroupBox()
        Me.ThirdFactorBox = New System.Windows.Forms.TextBox()
        Me.SecondFactorBox = New System.Windows.Forms.TextBox()
        Me.SpectrumLabel = New System.Windows.Forms.Label()
        Me.SeparatorLabel = New System.Windows.Forms.Label()
        Me.MaxAccelerationLabel = New System.Windows.Forms.Label()
        Me.UnitLabel = New System.Windows.Forms.Label()
        Me.AnalysisTypeCombo = New System.Windows.Forms.ComboBox()
        Me.LimitBox = New System.Windows.Forms.TextBox()
        Me.MultiplierLabel = New System.Windows.Forms.Label()
        Me.DurationLabel = New System.Windows.Forms.Label()
        Me.SiteLabel = New System.Windows.Forms.Label()
        Me.ProjectLabel = New System.Windows.Forms.Label()
        Me.DirectionLabel = New System.Windows.Forms.Label()
        Me.MenuButton = New System.Windows.Forms.Button()
        Me.ProfileCombo = New System.Windows.Forms.ComboBox()
        Me.UseAccelerogramCheckBox = New System.Windows.Forms.CheckBox()
        Me.ConstraintLabel = New System.Windows.Forms.Label()
        Me.RangeLabel = New System.Windows.Forms.Label()
        Me.PercentLabel = New System.Windows.Forms.Label()
        Me.MeterLabel = New System.Windows.Forms.Label()
        Me.KilometerLabel = New System.Windows.Forms.Label()
        Me.TimeLabel = New System.Windows.Forms.Label()
        Me.HiddenMessageLabel = New System.Windows.Forms.Label()
        Me.HeaderPanel.SuspendLayout()
        CType(Me.HeaderPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CorrectionGroupBox.SuspendLayout()
        Me.SiteClassGroupBox.SuspendLayout()
        Me.StandardGroupBox.SuspendLayout()
        Me.LocationGroupBox.SuspendLayout()
        Me.HiddenGroupBox.SuspendLayout()
        Me.AnalysisGroupBox.SuspendLayout()
        Me.CoordinatesGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'HiddenNotesBox
        '
        Me.HiddenNotesBox.AcceptsReturn = True
        Me.HiddenNotesBox.BackColor = System.Drawing.SystemColors.Window
        Me.HiddenNotesBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.HiddenNotesBox.Font = New System.Drawing.Font(StringTable.erp(1122), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HiddenNotesBox.ForeColor = System.Drawing.Color.Black
        Me.HiddenNotesBox.Location = New System.Drawing.Point(64, 770)
        Me.HiddenNotesBox.MaxLength = 60
        Me.HiddenNotesBox.Multiline = True
        Me.HiddenNotesBox.Name = StringTable.erp(1039)
        Me.HiddenNotesBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HiddenNotesBox.Size = New System.Drawing.Size(273, 24)
        Me.HiddenNotesBox.TabIndex = 14
        Me.HiddenNotesBox.Visible = False
        '
        'ScaleFactorBox
        '
        Me.ScaleFactorBox.AcceptsReturn = True
        Me.ScaleFactorBox.BackColor = System.Drawing.SystemColors.Window
        Me.ScaleFactorBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ScaleFactorBox.Font = New System.Drawing.Font(StringTable.erp(1122), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScaleFactorBox.ForeColor = System.Drawing.Color.Black
        Me.ScaleFactorBox.Location = New System.Drawing.Point(801, 528)
        Me.ScaleFactorBox.MaxLength = 0
        Me.ScaleFactorBox.Name = StringTable.erp(1083)
        Me.ScaleFactorBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ScaleFactorBox.Size = New System.Drawing.Size(52, 22)
        Me.ScaleFactorBox.TabIndex = 40
        Me.ScaleFactorBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'PeriodBox
        '
        Me.PeriodBox.AcceptsReturn = True
        Me.PeriodBox.BackColor = System.Drawing.SystemColors.Window
        Me.PeriodBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.PeriodBox.Font = New System.Drawing.Font(StringTable.erp(1122), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PeriodBox.ForeColor = System.Drawing.Color.Black
        Me.PeriodBox.Location = New System.Drawing.Point(912, 278)
        Me.PeriodBox.MaxLength = 0
        Me.PeriodBox.Name = StringTable.erp(1056)
        Me.PeriodBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PeriodBox.Size = New System.Drawing.Size(51, 22)
        Me.PeriodBox.TabIndex = 39
        Me.PeriodBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'HeaderPanel
        '
        Me.HeaderPanel.BackColor = System.Drawing.SystemColors.Window
        Me.HeaderPanel.Controls.Add(Me.ResultsTextBox)
        Me.HeaderPanel.Controls.Add(Me.HeaderPicture)
        Me.HeaderPanel.Font = New System.Drawing.Font(StringTable.erp(1122), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderPanel.ForeColor = System.Drawing.SystemColors.WindowText
        Me.HeaderPanel.Location = New System.Drawing.Point(0, 0)
        Me.HeaderPanel.Name = StringTable.erp(1069)
        Me.HeaderPanel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HeaderPanel.Size = New System.Drawing.Size(753, 116)
        Me.HeaderPanel.TabIndex = 37
        Me.HeaderPanel.TabStop = True
        '
        'ResultsTextBox
        '
        Me.ResultsTextBox.AcceptsReturn = True
        Me.ResultsTextBox.BackColor = System.Drawing.Color.White
        Me.ResultsTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ResultsTextBox.Font = New System.Drawing.Font(StringTable.erp(1122), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResultsTextBox.ForeColor = System.Drawing.Color.FromArgb(68, 68, 68)
        Me.ResultsTextBox.Location = New System.Drawing.Point(60, 15)
        Me.ResultsTextBox.MaxLength = 0
        Me.ResultsTextBox.Multiline = True
        Me.ResultsTextBox.Name = StringTable.erp(1155)
        Me.ResultsTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ResultsTextBox.Size = New System.Drawing.Size(679, 78)
        Me.ResultsTextBox.TabIndex = 38
        '
        'HeaderPicture
        '
        Me.HeaderPicture.Image = CType(resources.GetObject(StringTable.erp(1166)), System.Drawing.Image)
        Me.HeaderPicture.Location = New System.Drawing.Point(15, 10)
        Me.HeaderPicture.Name = StringTable.erp(1193)
        Me.HeaderPicture.Size = New System.Drawing.Size(32, 32)
        Me.HeaderPicture.TabIndex = 39
        Me.HeaderPicture.TabStop = False
        '
        'CorrectionGroupBox
        '
        Me.CorrectionGroupBox.BackColor = System.Drawing.SystemColors.Control
        Me.CorrectionGroupBox.Controls.Add(Me.CorrectionCheckBox)
        Me.CorrectionGroupBox.Controls.Add(Me.FiCorrectionCheckBox)
        Me.CorrectionGroupBox.Controls.Add(Me.FirstOptionCheckBox)
        Me.CorrectionGroupBox.Controls.Add(Me.SecondOptionCheckBox)
        Me.CorrectionGroupBox.Font = New System.Drawing.Font(StringTable.erp(1122), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CorrectionGroupBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CorrectionGroupBox.Location = New System.Drawing.Point(340, 174)
        Me.CorrectionGroupBox.Name = StringTable.erp(1346)
        Me.CorrectionGroupBox.Padding = New System.Windows.Forms.Padding(0)
        Me.CorrectionGroupBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CorrectionGroupBox.Size = New System.Drawing.Size(399, 94)
        Me.CorrectionGroupBox.TabIndex = 23
        Me.CorrectionGroupBox.TabStop = False
        Me.CorrectionGroupBox.Tag = StringTable.erp(1406)
        Me.CorrectionGroupBox.Text = StringTable.erp(1378)
        '
        'CorrectionCheckBox
        '
        Me.CorrectionCheckBox.AutoSize = True
        Me.CorrectionCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me.CorrectionCheckBox.Font = New System.Drawing.Font(StringTable.erp(1122), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CorrectionCheckBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CorrectionCheckBox.Location = New System.Drawing.Point(12, 19)
        Me.CorrectionCheckBox.Name = StringTable.erp(1301)
        Me.CorrectionCheckBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CorrectionCheckBox.Size = New System.Drawing.Size(123, 17)
        Me.CorrectionCheckBox.TabIndex = 24
        Me.CorrectionCheckBox.Tag = StringTable.erp(1289)
        Me.CorrectionCheckBox.Text = StringTable.erp(1293)
        Me.CorrectionCheckBox.UseVisualStyleBackColor = False
        '
        'FiCorrectionCheckBox
        '
        Me.FiCorrectionCheckBox.AutoSize = True
        Me.FiCorrectionCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me.FiCorrectionCheckBox.Font = New System.Drawing.Font(StringTable.erp(1122), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FiCorrectionCheckBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FiCorrectionCheckBox.Location = New System.Drawing.Point(12, 37)
        Me.FiCorrectionCheckBox.Name = StringTable.erp(1313)
        Me.FiCorrectionCheckBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FiCorrectionCheckBox.Size = New System.Drawing.Size(160, 17)
        Me.FiCorrectionCheckBox.TabIndex = 25
        Me.FiCorrectionCheckBox.Tag = StringTable.erp(1475)
        Me.FiCorrectionCheckBox.Text = StringTable.erp(1476)
        Me.FiCorrectionCheckBox.UseVisualStyleBackColor = False
        '
        'FirstOptionCheckBox
        '
        Me.FirstOptionCheckBox.AutoSize = True
        Me.FirstOptionCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me.FirstOptionCheckBox.Font = New System.Drawing.Font(StringTable.erp(1122), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FirstOptionCheckBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FirstOptionCheckBox.Location = New System.Drawing.Point(12, 60)
        Me.FirstOptionCheckBox.Name = StringTable.erp(1427)
        Me.FirstOptionCheckBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FirstOptionCheckBox.Size = New System.Drawing.Size(138, 17)
        Me.FirstOptionCheckBox.TabIndex = 61
        Me.FirstOptionCheckBox.Text = StringTable.erp(1453)
        Me.FirstOptionCheckBox.UseVisualStyleBackColor = False
        '
        'SecondOptionCheckBox
        '
        Me.SecondOptionCheckBox.AutoSize = True
        Me.SecondOptionCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me.SecondOptionCheckBox.Font = New System.Drawing.Font(StringTable.erp(1122), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondOptionCheckBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SecondOptionCheckBox.Location = New System.Drawing.Point(210, 60)
        Me.SecondOptionCheckBox.Name = StringTable.erp(574)
        Me.SecondOptionCheckBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SecondOptionCheckBox.Size = New System.Drawing.Size(111, 17)
        Me.SecondOptionCheckBox.TabIndex = 62
        Me.SecondOptionCheckBox.Tag = StringTable.erp(728)
        Me.SecondOptionCheckBox.Text = StringTable.erp(712)
        Me.SecondOptionCheckBox.UseVisualStyleBackColor = False
        '
        'SiteClassGroupBox
        '
        Me.SiteClassGroupBox.BackColor = System.Drawing.SystemColors.Control
        Me.SiteClassGroupBox.Controls.Add(Me.SiteClassCombo)
        Me.SiteClassGroupBox.Controls.Add(Me.SiteClassLabel)
        Me.SiteClassGroupBox.Font = New System.Drawing.Font(StringTable.erp(1122), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SiteClassGroupBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SiteClassGroupBox.Location = New System.Drawing.Point(340, 122)
        Me.SiteClassGroupBox.Name = StringTable.erp(746)
        Me.SiteClassGroupBox.Padding = New System.Windows.Forms.Padding(0)
        Me.SiteClassGroupBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SiteClassGroupBox.Size = New System.Drawing.Size(399, 45)
        Me.SiteClassGroupBox.TabIndex = 22
        Me.SiteClassGroupBox.TabStop = False
        Me.SiteClassGroupBox.Tag = StringTable.erp(3157)
        Me.SiteClassGroupBox.Text = StringTable.erp(3149)
        '
        'SiteClassCombo
        '
        Me.SiteClassCombo.BackColor = System.Drawing.SystemColors.Window
        Me.SiteClassCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SiteClassCombo.Font = New System.Drawing.Font(StringTable.erp(1122), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SiteClassCombo.ForeColor = System.Drawing.Color.Black
        Me.SiteClassCombo.Location = New System.Drawing.Point(200, 15)
        Me.SiteClassCombo.Name = StringTable.erp(3096)
        Me.SiteClassCombo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SiteClassCombo.Size = New System.Drawing.Size(187, 21)
        Me.SiteClassCombo.TabIndex = 13
        '
        'SiteClassLabel
        '
        Me.SiteClassLabel.BackColor = System.Drawing.SystemColors.Control
        Me.SiteClassLabel.Font = New System.Drawing.Font(StringTable.erp(1122), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SiteClassLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SiteClassLabel.Location = New System.Drawing.Point(20, 20)
        Me.SiteClassLabel.Name = StringTable.erp(13505)
        Me.SiteClassLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SiteClassLabel.Size = New System.Drawing.Size(85, 13)
        Me.SiteClassLabel.TabIndex = 47
        Me.SiteClassLabel.Tag = StringTable.erp(13567)
        Me.SiteClassLabel.Text = StringTable.erp(3149)
        '
        'ExtraCheckBox
        '
        Me.ExtraCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me.ExtraCheckBox.Font = New System.Drawing.Font(StringTable.erp(1122), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExtraCheckBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ExtraCheckBox.Location = New System.Drawing.Point(368, 572)
        Me.ExtraCheckBox.Name = StringTable.erp(13458)
        Me.ExtraCheckBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ExtraCheckBox.Size = New System.Drawing.Size(169, 40)
        Me.ExtraCheckBox.TabIndex = 21
        Me.ExtraCheckBox.Tag = StringTable.erp(13499)
        Me.ExtraCheckBox.Text = StringTable.erp(13653)
        Me.ExtraCheckBox.UseVisualStyleBackColor = False
        Me.ExtraCheckBox.Visible = False
        '
        'CloseButton
        '
        Me.CloseButton.BackColor = System.Drawing.SystemColors.Control
        Me.CloseButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CloseButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CloseButton.Font = New System.Drawing.Font(StringTable.erp(1122), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CloseButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CloseButton.Location = New System.Drawing.Point(606, 695)
        Me.CloseButton.Name = StringTable.erp(13644)
        Me.CloseButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CloseButton.Size = New System.Drawing.Size(57, 24)
        Me.CloseButton.TabIndex = 57
        Me.CloseButton.Tag = StringTable.erp(13193)
        Me.CloseButton.Text = StringTable.erp(13237)
        Me.CloseButton.UseVisualStyleBackColor = False
        '
        'ConfirmButton
        '
        Me.ConfirmButton.BackColor = System.Drawing.SystemColors.Control
        Me.ConfirmButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ConfirmButton.Font = New System.Drawing.Font(StringTable.erp(1122), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConfirmButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ConfirmButton.Location = New System.Drawing.Point(541, 695)
        Me.ConfirmButton.Name = StringTable.erp(12341)
        Me.ConfirmButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ConfirmButton.Size = New System.Drawing.Size(61, 24)
        Me.ConfirmButton.TabIndex = 56
        Me.ConfirmButton.Tag = StringTable.erp(12496)
        Me.ConfirmButton.Text = StringTable.erp(12508)
        Me.ConfirmButton.UseVisualStyleBackColor = False
        '
        'StandardGroupBox
        '
        Me.StandardGroupBox.BackColor = System.Drawing.SystemColors.Control
        Me.StandardGroupBox.Controls.Add(Me.StandardCombo)
        Me.StandardGroupBox.Controls.Add(Me.ValidityDatePicker)
        Me.StandardGroupBox.Controls.Add(Me.CommentBox)
        Me.StandardGroupBox.Controls.Add(Me.DescriptionBox)
        Me.StandardGroupBox.Controls.Add(Me.NotesBox)
        Me.StandardGroupBox.Controls.Add(Me.NotesLabel)
        Me.StandardGroupBox.Controls.Add(Me.DescriptionLabel)
        Me.StandardGroupBox.Controls.Add(Me.CoordinatesLabel)
        Me.StandardGroupBox.Controls.Add(Me.ValueLabel)
        Me.StandardGroupBox.Controls.Add(Me.ZoneCodeLabel)
        Me.StandardGroupBox.Font = New System.Drawing.Font(StringTable.erp(1122), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StandardGroupBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.StandardGroupBox.Location = New System.Drawing.Point(7, 122)
        Me.StandardGroupBox.Name = StringTable.erp(12538)
        Me.StandardGroupBox.Padding = New System.Windows.Forms.Padding(0)
        Me.StandardGroupBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StandardGroupBox.Size = New System.Drawing.Size(319, 320)
        Me.StandardGroupBox.TabIndex = 1
        Me.StandardGroupBox.TabStop = False
        '
        'StandardCombo
        '
        Me.StandardCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.StandardCombo.FormattingEnabled = True
        Me.StandardCombo.Location = New System.Drawing.Point(95, 288)
        Me.StandardCombo.Name = StringTable.erp(15459)
        Me.StandardCombo.Size = New System.Drawing.Size(215, 21)
        Me.StandardCombo.TabIndex = 62
        '
        'ValidityDatePicker
        '
        Me.ValidityDatePicker.Font = New System.Drawing.Font(StringTable.erp(1122), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValidityDatePicker.Location = New System.Drawing.Point(12, 260)
        Me.ValidityDatePicker.Name = StringTable.erp(15376)
        Me.ValidityDatePicker.Size = New System.Drawing.Size(298, 21)
        Me.ValidityDatePicker.TabIndex = 61
        '
        'CommentBox
        '
        Me.CommentBox.AcceptsReturn = True
        Me.CommentBox.BackColor = System.Drawing.Color.White
        Me.CommentBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.CommentBox.Font = New System.Drawing.Font(StringTable.erp(1122), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommentBox.ForeColor = System.Drawing.Color.Black
        Me.CommentBox.Location = New System.Drawing.Point(12, 32)
        Me.CommentBox.MaxLength = 0
        Me.CommentBox.Multiline = True
        Me.CommentBox.Name = StringTable.erp(15241)
        Me.CommentBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommentBox.Size = New System.Drawing.Size(298, 100)
        Me.CommentBox.TabIndex = 0
        '
        'DescriptionBox
        '
        Me.DescriptionBox.AcceptsReturn = True
        Me.DescriptionBox.BackColor = System.Drawing.Color.White
        Me.DescriptionBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.DescriptionBox.Font = New System.Drawing.Font(StringTable.erp(1122), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DescriptionBox.ForeColor = System.Drawing.Color.Black
        Me.DescriptionBox.Location = New System.Drawing.Point(12, 158)
        Me.DescriptionBox.MaxLength = 0
        Me.DescriptionBox.Multiline = True
        Me.DescriptionBox.Name = StringTable.erp(15288)
        Me.DescriptionBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DescriptionBox.Size = New System.Drawing.Size(298, 24)
        Me.DescriptionBox.TabIndex = 2
        '
        'NotesBox
        '
        Me.NotesBox.AcceptsReturn = True
        Me.NotesBox.BackColor = System.Drawing.Color.White
        Me.NotesBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.NotesBox.Font = New System.Drawing.Font(StringTable.erp(1122), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NotesBox.ForeColor = System.Drawing.Color.Black
        Me.NotesBox.Location = New System.Drawing.Point(12, 206)
        Me.NotesBox.MaxLength = 0
        Me.NotesBox.Multiline = True
        Me.NotesBox.Name = StringTable.erp(14499)
        Me.NotesBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NotesBox.Size = New System.Drawing.Size(298, 24)
        Me.NotesBox.TabIndex = 3
        '
        'NotesLabel
        '
        Me.NotesLabel.AutoSize = True
        Me.NotesLabel.BackColor = System.Drawing.SystemColors.Control
        Me.NotesLabel.Font = New System.Drawing.Font(StringTable.erp(1122), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NotesLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.NotesLabel.Location = New System.Drawing.Point(12, 291)
        Me.NotesLabel.Name = StringTable.erp(9816)
        Me.NotesLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NotesLabel.Size = New System.Drawing.Size(56, 13)
        Me.NotesLabel.TabIndex = 60
        Me.NotesLabel.Tag = StringTable.erp(9803)
        Me.NotesLabel.Text = StringTable.erp(9828)
        '
        'DescriptionLabel
        '
        Me.DescriptionLabel.AutoSize = True
        Me.DescriptionLabel.BackColor = System.Drawing.SystemColors.Control
        Me.DescriptionLabel.Font = New System.Drawing.Font(StringTable.erp(1122), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DescriptionLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DescriptionLabel.Location = New System.Drawing.Point(12, 238)
        Me.DescriptionLabel.Name = StringTable.erp(9791)
        Me.DescriptionLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DescriptionLabel.Size = New System.Drawing.Size(30, 13)
        Me.DescriptionLabel.TabIndex = 7
        Me.DescriptionLabel.Tag = StringTable.erp(9775)
        Me.DescriptionLabel.Text = StringTable.erp(9975)
        '
        'CoordinatesLabel
        '
        Me.CoordinatesLabel.AutoSize = True
        Me.CoordinatesLabel.BackColor = System.Drawing.SystemColors.Control
        Me.CoordinatesLabel.Font = New System.Drawing.Font(StringTable.erp(1122), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CoordinatesLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CoordinatesLabel.Location = New System.Drawing.Point(12, 16)
        Me.CoordinatesLabel.Name = StringTable.erp(9959)
        Me.CoordinatesLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CoordinatesLabel.Size = New System.Drawing.Size(61, 13)
        Me.CoordinatesLabel.TabIndex = 6
        Me.CoordinatesLabel.Tag = StringTable.erp(9881)
        Me.CoordinatesLabel.Text = StringTable.erp(10096)
        '
        'ValueLabel
        '
        Me.ValueLabel.AutoSize = True
        Me.ValueLabel.BackColor = System.Drawing.SystemColors.Control
        Me.ValueLabel.Font = New System.Drawing.Font(StringTable.erp(1122), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ValueLabel.Location = New System.Drawing.Point(12, 190)
        Me.ValueLabel.Name = StringTable.erp(11351)
        Me.ValueLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ValueLabel.Size = New System.Drawing.Size(40, 13)
        Me.ValueLabel.TabIndex = 5
        Me.ValueLabel.Tag = StringTable.erp(11357)
        Me.ValueLabel.Text = StringTable.erp(11334)
        '
        'ZoneCodeLabel
        '
        Me.ZoneCodeLabel.AutoSize = True
        Me.ZoneCodeLabel.BackColor = System.Drawing.SystemColors.Control
        Me.ZoneCodeLabel.Font = New System.Drawing.Font(StringTable.erp(1122), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ZoneCodeLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ZoneCodeLabel.Location = New System.Drawing.Point(12, 142)
        Me.ZoneCodeLabel.Name = StringTable.erp(11376)
        Me.ZoneCodeLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ZoneCodeLabel.Size = New System.Drawing.Size(60, 13)
        Me.ZoneCodeLabel.TabIndex = 4
        Me.ZoneCodeLabel.Tag = StringTable.erp(11365)
        Me.ZoneCodeLabel.Text = StringTable.erp(11319)
        '
        'SeismicNormCombo
        '
        Me.SeismicNormCombo.BackColor = System.Drawing.SystemColors.Window
        Me.SeismicNormCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SeismicNormCombo.Font = New System.Drawing.Font(StringTable.erp(1122), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SeismicNormCombo.ForeColor = System.Drawing.Color.Black
        Me.SeismicNormCombo.Location = New System.Drawing.Point(368, 533)
        Me.SeismicNormCombo.Name = StringTable.erp(11308)
        Me.SeismicNormCombo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SeismicNormCombo.Size = New System.Drawing.Size(51, 21)
        Me.SeismicNormCombo.TabIndex = 9
        Me.SeismicNormCombo.Visible = False
        '
        'LocationGroupBox
        '
        Me.LocationGroupBox.BackColor = System.Drawing.SystemColors.Control
        Me.LocationGroupBox.Controls.Add(Me.OpenMapButton)
        Me.LocationGroupBox.Controls.Add(Me.LongitudeBox)
        Me.LocationGroupBox.Controls.Add(Me.LatitudeBox)
        Me.LocationGroupBox.Controls.Add(Me.ZoneLookupButton)
        Me.LocationGroupBox.Controls.Add(Me.ZoneBox)
        Me.LocationGroupBox.Controls.Add(Me.ZoneLabel)
        Me.LocationGroupBox.Controls.Add(Me.WebSearchLabel)
        Me.LocationGroupBox.Controls.Add(Me.MapBrowser)
        Me.LocationGroupBox.Font = New System.Drawing.Font(StringTable.erp(1122), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LocationGroupBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LocationGroupBox.Location = New System.Drawing.Point(7, 447)
        Me.LocationGroupBox.Name = StringTable.erp(11502)
        Me.LocationGroupBox.Padding = New System.Windows.Forms.Padding(0)
        Me.LocationGroupBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LocationGroupBox.Size = New System.Drawing.Size(319, 240)
        Me.LocationGroupBox.TabIndex = 16
        Me.LocationGroupBox.TabStop = False
        '
        'OpenMapButton
        '
        Me.OpenMapButton.BackColor = System.Drawing.SystemColors.Control
        Me.OpenMapButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.OpenMapButton.Font = New System.Drawing.Font(StringTable.erp(1122), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OpenMapButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OpenMapButton.Location = New System.Drawing.Point(289, 43)
        Me.OpenMapButton.Name = StringTable.erp(11585)
        Me.OpenMapButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OpenMapButton.Size = New System.Drawing.Size(23, 19)
        Me.OpenMapButton.TabIndex = 50
        Me.OpenMapButton.Tag = ""
        Me.OpenMapButton.Text = StringTable.erp(10843)
        Me.OpenMapButton.UseVisualStyleBackColor = False
        '
        'LongitudeBox
        '
        Me.LongitudeBox.AcceptsReturn = True
        Me.LongitudeBox.BackColor = System.Drawing.Color.White
        Me.LongitudeBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LongitudeBox.Font = New System.Drawing.Font(StringTable.erp(1122), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LongitudeBox.ForeColor = System.Drawing.Color.Black
        Me.LongitudeBox.Location = New System.Drawing.Point(221, 40)
        Me.LongitudeBox.MaxLength = 0
        Me.LongitudeBox.Name = StringTable.erp(10829)
        Me.LongitudeBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LongitudeBox.Size = New System.Drawing.Size(62, 21)
        Me.LongitudeBox.TabIndex = 12
        Me.LongitudeBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LatitudeBox
        '
        Me.LatitudeBox.AcceptsReturn = True
        Me.LatitudeBox.BackColor = System.Drawing.Color.White
        Me.LatitudeBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LatitudeBox.Font = New System.Drawing.Font(StringTable.erp(1122), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LatitudeBox.ForeColor = System.Drawing.Color.Black
        Me.LatitudeBox.Location = New System.Drawing.Point(152, 40)
        Me.LatitudeBox.MaxLength = 0
        Me.LatitudeBox.Name = StringTable.erp(11177)
        Me.LatitudeBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LatitudeBox.Size = New System.Drawing.Size(62, 21)
        Me.LatitudeBox.TabIndex = 11
        Me.LatitudeBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ZoneLookupButton
        '
        Me.ZoneLookupButton.BackColor = System.Drawing.SystemColors.Control
        Me.ZoneLookupButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ZoneLookupButton.Font = New System.Drawing.Font(StringTable.erp(1122), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ZoneLookupButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ZoneLookupButton.Location = New System.Drawing.Point(289, 20)
        Me.ZoneLookupButton.Name = StringTable.erp(10429)
        Me.ZoneLookupButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ZoneLookupButton.Size = New System.Drawing.Size(23, 19)
        Me.ZoneLookupButton.TabIndex = 49
        Me.ZoneLookupButton.Tag = ""
        Me.ZoneLookupButton.Text = StringTable.erp(10843)
        Me.ZoneLookupButton.UseVisualStyleBackColor = False
        '
        'ZoneBox
        '
        Me.ZoneBox.AcceptsReturn = True
        Me.ZoneBox.BackColor = System.Drawing.Color.White
        Me.ZoneBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ZoneBox.Font = New System.Drawing.Font(StringTable.erp(1122), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ZoneBox.ForeColor = System.Drawing.Color.Black
        Me.ZoneBox.Location = New System.Drawing.Point(68, 17)
        Me.ZoneBox.MaxLength = 0
        Me.ZoneBox.Name = StringTable.erp(10560)
        Me.ZoneBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ZoneBox.Size = New System.Drawing.Size(215, 21)
        Me.ZoneBox.TabIndex = 10
        Me.ZoneBox.Text = StringTable.erp(10572)
        '
        'ZoneLabel
        '
        Me.ZoneLabel.AutoSize = True
        Me.ZoneLabel.BackColor = System.Drawing.SystemColors.Control
        Me.ZoneLabel.Font = New System.Drawing.Font(StringTable.erp(1122), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ZoneLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ZoneLabel.Location = New System.Drawing.Point(15, 23)
        Me.ZoneLabel.Name = StringTable.erp(10620)
        Me.ZoneLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ZoneLabel.Size = New System.Drawing.Size(31, 13)
        Me.ZoneLabel.TabIndex = 18
        Me.ZoneLabel.Tag = StringTable.erp(10602)
        Me.ZoneLabel.Text = StringTable.erp(22133)
        '
        'WebSearchLabel
        '
        Me.WebSearchLabel.AutoSize = True
        Me.WebSearchLabel.BackColor = System.Drawing.SystemColors.Control
        Me.WebSearchLabel.Font = New System.Drawing.Font(StringTable.erp(1122), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WebSearchLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.WebSearchLabel.Location = New System.Drawing.Point(12, 46)
        Me.WebSearchLabel.Name = StringTable.erp(22023)
        Me.WebSearchLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.WebSearchLabel.Size = New System.Drawing.Size(106, 13)
        Me.WebSearchLabel.TabIndex = 17
        Me.WebSearchLabel.Tag = StringTable.erp(21975)
        Me.WebSearchLabel.Text = StringTable.erp(21072)
        '
        'MapBrowser
        '
        Me.MapBrowser.Font = New System.Drawing.Font(StringTable.erp(21107), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MapBrowser.ForeColor = System.Drawing.Color.FromArgb(68, 68, 68)
        Me.MapBrowser.Location = New System.Drawing.Point(5, 80)
        Me.MapBrowser.MostraRicerca = True
        Me.MapBrowser.MostraToolbar = True
        Me.MapBrowser.Name = StringTable.erp(21101)
        Me.MapBrowser.SelectedLanguage = StringTable.erp(21002)
        Me.MapBrowser.Size = New System.Drawing.Size(305, 150)
        Me.MapBrowser.TabIndex = 70
        '
        'HiddenGroupBox
        '
        Me.HiddenGroupBox.BackColor = System.Drawing.SystemColors.Control
        Me.HiddenGroupBox.Controls.Add(Me.HiddenLabel)
        Me.HiddenGroupBox.Font = New System.Drawing.Font(StringTable.erp(1122), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HiddenGroupBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.HiddenGroupBox.Location = New System.Drawing.Point(352, 618)
        Me.HiddenGroupBox.Name = StringTable.erp(20746)
        Me.HiddenGroupBox.Padding = New System.Windows.Forms.Padding(0)
        Me.HiddenGroupBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HiddenGroupBox.Size = New System.Drawing.Size(73, 29)
        Me.HiddenGroupBox.TabIndex = 19
        Me.HiddenGroupBox.TabStop = False
        Me.HiddenGroupBox.Tag = StringTable.erp(26941)
        Me.HiddenGroupBox.Text = StringTable.erp(26913)
        Me.HiddenGroupBox.Visible = False
        '
        'HiddenLabel
        '
        Me.HiddenLabel.AutoSize = True
        Me.HiddenLabel.BackColor = System.Drawing.SystemColors.Control
        Me.HiddenLabel.Font = New System.Drawing.Font(StringTable.erp(1122), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HiddenLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.HiddenLabel.Location = New System.Drawing.Point(332, 156)
        Me.HiddenLabel.Name = StringTable.erp(38429)
        Me.HiddenLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HiddenLabel.Size = New System.Drawing.Size(37, 14)
        Me.HiddenLabel.TabIndex = 20
        Me.HiddenLabel.Text = StringTable.erp(38593)
        '
        'HelpAnalysisButton
        '
        Me.HelpAnalysisButton.BackColor = System.Drawing.SystemColors.Control
        Me.HelpAnalysisButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.HelpAnalysisButton.Font = New System.Drawing.Font(StringTable.erp(1122), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpAnalysisButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.HelpAnalysisButton.Location = New System.Drawing.Point(666, 695)
        Me.HelpAnalysisButton.Name = StringTable.erp(38655)
        Me.HelpAnalysisButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HelpAnalysisButton.Size = New System.Drawing.Size(40, 24)
        Me.HelpAnalysisButton.TabIndex = 58
        Me.HelpAnalysisButton.Text = StringTable.erp(38545)
        Me.HelpAnalysisButton.UseVisualStyleBackColor = False
        '
        'AnalysisGroupBox
        '
        Me.AnalysisGroupBox.BackColor = System.Drawing.SystemColors.Control
        Me.AnalysisGroupBox.Controls.Add(Me.ManualCheckBox)
        Me.AnalysisGroupBox.Controls.Add(Me.ReferenceValueBox)
        Me.AnalysisGroupBox.Controls.Add(Me.ComputeButton)
        Me.AnalysisGroupBox.Controls.Add(Me.CoordinatesGroupBox)
        Me.AnalysisGroupBox.Controls.Add(Me.AnalysisTypeCombo)
        Me.AnalysisGroupBox.Controls.Add(Me.LimitBox)
        Me.AnalysisGroupBox.Controls.Add(Me.MultiplierLabel)
        Me.AnalysisGroupBox.Controls.Add(Me.DurationLabel)
        Me.AnalysisGroupBox.Controls.Add(Me.SiteLabel)
        Me.AnalysisGroupBox.Controls.Add(Me.ProjectLabel)
        Me.AnalysisGroupBox.Controls.Add(Me.DirectionLabel)
        Me.AnalysisGroupBox.Font = New System.Drawing.Font(StringTable.erp(1122), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnalysisGroupBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AnalysisGroupBox.Location = New System.Drawing.Point(340, 279)
        Me.AnalysisGroupBox.Name = StringTable.erp(38551)
        Me.AnalysisGroupBox.Padding = New System.Windows.Forms.Padding(0)
        Me.AnalysisGroupBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AnalysisGroupBox.Size = New System.Drawing.Size(399, 238)
        Me.AnalysisGroupBox.TabIndex = 26
        Me.AnalysisGroupBox.TabStop = False
        Me.AnalysisGroupBox.Tag = StringTable.erp(26941)
        Me.AnalysisGroupBox.Text = StringTable.erp(26913)
        '
        'ManualCheckBox
        '
        Me.ManualCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me.ManualCheckBox.Font = New System.Drawing.Font(StringTable.erp(1122), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ManualCheckBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ManualCheckBox.Location = New System.Drawing.Point(25, 210)
        Me.ManualCheckBox.Name = StringTable.erp(37527)
        Me.ManualCheckBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ManualCheckBox.Size = New System.Drawing.Size(316, 16)
        Me.ManualCheckBox.TabIndex = 64
        Me.ManualCheckBox.Tag = StringTable.erp(37818)
        Me.ManualCheckBox.Text = StringTable.erp(37803)
        Me.ManualCheckBox.UseVisualStyleBackColor = False
        '
        'ReferenceValueBox
        '
        Me.ReferenceValueBox.AcceptsReturn = True
        Me.ReferenceValueBox.BackColor = System.Drawing.Color.White
        Me.ReferenceValueBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ReferenceValueBox.Font = New System.Drawing.Font(StringTable.erp(1122), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReferenceValueBox.ForeColor = System.Drawing.Color.Black
        Me.ReferenceValueBox.Location = New System.Drawing.Point(311, 43)
        Me.ReferenceValueBox.MaxLength = 0
        Me.ReferenceValueBox.Name = StringTable.erp(36870)
        Me.ReferenceValueBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ReferenceValueBox.Size = New System.Drawing.Size(51, 21)
        Me.ReferenceValueBox.TabIndex = 51
        Me.ReferenceValueBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ComputeButton
        '
        Me.ComputeButton.BackColor = System.Drawing.SystemColors.Control
        Me.ComputeButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ComputeButton.Font = New System.Drawing.Font(StringTable.erp(1122), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComputeButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ComputeButton.Location = New System.Drawing.Point(311, 19)
        Me.ComputeButton.Name = StringTable.erp(48896)
        Me.ComputeButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComputeButton.Size = New System.Drawing.Size(51, 21)
        Me.ComputeButton.TabIndex = 50
        Me.ComputeButton.Text = StringTable.erp(10843)
        Me.ComputeButton.UseVisualStyleBackColor = False
        '
        'CoordinatesGroupBox
        '
        Me.CoordinatesGroupBox.BackColor = System.Drawing.SystemColors.Control
        Me.CoordinatesGroupBox.Controls.Add(Me.ThirdFactorBox)
        Me.CoordinatesGroupBox.Controls.Add(Me.SecondFactorBox)
        Me.CoordinatesGroupBox.Controls.Add(Me.SpectrumLabel)
        Me.CoordinatesGroupBox.Controls.Add(Me.SeparatorLabel)
        Me.CoordinatesGroupBox.Controls.Add(Me.MaxAccelerationLabel)
        Me.CoordinatesGroupBox.Controls.Add(Me.UnitLabel)
        Me.CoordinatesGroupBox.Font = New System.Drawing.Font(StringTable.erp(1122), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CoordinatesGroupBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CoordinatesGroupBox.Location = New System.Drawing.Point(8, 91)
        Me.CoordinatesGroupBox.Name = StringTable.erp(49141)
        Me.CoordinatesGroupBox.Padding = New System.Windows.Forms.Padding(0)
        Me.CoordinatesGroupBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CoordinatesGroupBox.Size = New System.Drawing.Size(377, 70)
        Me.CoordinatesGroupBox.TabIndex = 27
        Me.CoordinatesGroupBox.TabStop = False
        Me.CoordinatesGroupBox.Tag = StringTable.erp(49055)
        Me.CoordinatesGroupBox.Text = StringTable.erp(48227)
        '
        'ThirdFactorBox
        '
        Me.ThirdFactorBox.AcceptsReturn = True
        Me.ThirdFactorBox.BackColor = System.Drawing.Color.White
        Me.ThirdFactorBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ThirdFactorBox.Font = New System.Drawing.Font(StringTable.erp(1122), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ThirdFactorBox.ForeColor = System.Drawing.Color.Black
        Me.ThirdFactorBox.Location = New System.Drawing.Point(303, 37)
        Me.ThirdFactorBox.MaxLength = 0
        Me.ThirdFactorBox.Name = StringTable.erp(48372)
        Me.ThirdFactorBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ThirdFactorBox.Size = New System.Drawing.Size(51, 21)
        Me.ThirdFactorBox.TabIndex = 54
        Me.ThirdFactorBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'SecondFactorBox
        '
        Me.SecondFactorBox.AcceptsReturn = True
        Me.SecondFactorBox.BackColor = System.Drawing.Color.White
        Me.SecondFactorBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.SecondFactorBox.Font = New System.Drawing.Font(StringTable.erp(1122), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondFactorBox.ForeColor = System.Drawing.Color.Black
        Me.SecondFactorBox.Location = New System.Drawing.Point(303, 15)
        Me.SecondFactorBox.MaxLength = 0
        Me.SecondFactorBox.Name = StringTable.erp(48381)
        Me.SecondFactorBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SecondFactorBox.Size = New System.Drawing.Size(51, 21)
        Me.SecondFactorBox.TabIndex = 53
        Me.SecondFactorBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'SpectrumLabel
        '
        Me.SpectrumLabel.AutoSize = True
        Me.SpectrumLabel.BackColor = System.Drawing.SystemColors.Control
        Me.SpectrumLabel.Font = New System.Drawing.Font(StringTable.erp(1122), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SpectrumLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SpectrumLabel.Location = New System.Drawing.Point(16, 43)
        Me.SpectrumLabel.Name = StringTable.erp(48288)
        Me.SpectrumLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SpectrumLabel.Size = New System.Drawing.Size(194, 13)
        Me.SpectrumLabel.TabIndex = 31
        Me.SpectrumLabel.Tag = StringTable.erp(48296)
        Me.SpectrumLabel.Text = StringTable.erp(48468)
        '
        'SeparatorLabel
        '
        Me.SeparatorLabel.AutoSize = True
        Me.SeparatorLabel.BackColor = System.Drawing.SystemColors.Control
        Me.SeparatorLabel.Font = New System.Drawing.Font(StringTable.erp(1122), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SeparatorLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SeparatorLabel.Location = New System.Drawing.Point(277, 43)
        Me.SeparatorLabel.Name = StringTable.erp(48413)
        Me.SeparatorLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SeparatorLabel.Size = New System.Drawing.Size(21, 13)
        Me.SeparatorLabel.TabIndex = 30
        Me.SeparatorLabel.Text = StringTable.erp(48433)
        '
        'MaxAccelerationLabel
        '
        Me.MaxAccelerationLabel.AutoSize = True
        Me.MaxAccelerationLabel.BackColor = System.Drawing.SystemColors.Control
        Me.MaxAccelerationLabel.Font = New System.Drawing.Font(StringTable.erp(1122), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaxAccelerationLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MaxAccelerationLabel.Location = New System.Drawing.Point(16, 20)
        Me.MaxAccelerationLabel.Name = StringTable.erp(47634)
        Me.MaxAccelerationLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MaxAccelerationLabel.Size = New System.Drawing.Size(184, 13)
        Me.MaxAccelerationLabel.TabIndex = 29
        Me.MaxAccelerationLabel.Tag = StringTable.erp(47671)
        Me.MaxAccelerationLabel.Text = StringTable.erp(47829)
        '
        'UnitLabel
        '
        Me.UnitLabel.AutoSize = True
        Me.UnitLabel.BackColor = System.Drawing.SystemColors.Control
        Me.UnitLabel.Font = New System.Drawing.Font(StringTable.erp(1122), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UnitLabel.Location = New System.Drawing.Point(277, 20)
        Me.UnitLabel.Name = StringTable.erp(47845)
        Me.UnitLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.UnitLabel.Size = New System.Drawing.Size(24, 13)
        Me.UnitLabel.TabIndex = 28
        Me.UnitLabel.Text = StringTable.erp(47795)
        '
        'AnalysisTypeCombo
        '
        Me.AnalysisTypeCombo.BackColor = System.Drawing.SystemColors.Window
        Me.AnalysisTypeCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.AnalysisTypeCombo.Font = New System.Drawing.Font(StringTable.erp(1122), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnalysisTypeCombo.ForeColor = System.Drawing.Color.Black
        Me.AnalysisTypeCombo.Location = New System.Drawing.Point(210, 172)
        Me.AnalysisTypeCombo.Name = StringTable.erp(47606)
        Me.AnalysisTypeCombo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AnalysisTypeCombo.Size = New System.Drawing.Size(175, 21)
        Me.AnalysisTypeCombo.TabIndex = 55
        '
        'LimitBox
        '
        Me.LimitBox.AcceptsReturn = True
        Me.LimitBox.BackColor = System.Drawing.Color.White
        Me.LimitBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LimitBox.Font = New System.Drawing.Font(StringTable.erp(1122), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LimitBox.ForeColor = System.Drawing.Color.Black
        Me.LimitBox.Location = New System.Drawing.Point(311, 65)
        Me.LimitBox.MaxLength = 0
        Me.LimitBox.Name = StringTable.erp(47519)
        Me.LimitBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LimitBox.Size = New System.Drawing.Size(51, 21)
        Me.LimitBox.TabIndex = 52
        Me.LimitBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'MultiplierLabel
        '
        Me.MultiplierLabel.AutoSize = True
        Me.MultiplierLabel.BackColor = System.Drawing.Color.Transparent
        Me.MultiplierLabel.Font = New System.Drawing.Font(StringTable.erp(1122), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MultiplierLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MultiplierLabel.Location = New System.Drawing.Point(295, 70)
        Me.MultiplierLabel.Name = StringTable.erp(42583)
        Me.MultiplierLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MultiplierLabel.Size = New System.Drawing.Size(15, 13)
        Me.MultiplierLabel.TabIndex = 59
        Me.MultiplierLabel.Text = StringTable.erp(42563)
        '
        'DurationLabel
        '
        Me.DurationLabel.AutoSize = True
        Me.DurationLabel.BackColor = System.Drawing.SystemColors.Control
        Me.DurationLabel.Font = New System.Drawing.Font(StringTable.erp(1122), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DurationLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DurationLabel.Location = New System.Drawing.Point(17, 71)
        Me.DurationLabel.Name = StringTable.erp(42608)
        Me.DurationLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DurationLabel.Size = New System.Drawing.Size(57, 13)
        Me.DurationLabel.TabIndex = 48
        Me.DurationLabel.Tag = StringTable.erp(42622)
        Me.DurationLabel.Text = StringTable.erp(42592)
        '
        'SiteLabel
        '
        Me.SiteLabel.BackColor = System.Drawing.SystemColors.Control
        Me.SiteLabel.Font = New System.Drawing.Font(StringTable.erp(1122), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SiteLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SiteLabel.Location = New System.Drawing.Point(17, 27)
        Me.SiteLabel.Name = StringTable.erp(42220)
        Me.SiteLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SiteLabel.Size = New System.Drawing.Size(164, 13)
        Me.SiteLabel.TabIndex = 34
        Me.SiteLabel.Tag = StringTable.erp(42328)
        Me.SiteLabel.Text = StringTable.erp(42458)
        '
        'ProjectLabel
        '
        Me.ProjectLabel.AutoSize = True
        Me.ProjectLabel.BackColor = System.Drawing.SystemColors.Control
        Me.ProjectLabel.Font = New System.Drawing.Font(StringTable.erp(1122), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProjectLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ProjectLabel.Location = New System.Drawing.Point(17, 49)
        Me.ProjectLabel.Name = StringTable.erp(42373)
        Me.ProjectLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ProjectLabel.Size = New System.Drawing.Size(202, 13)
        Me.ProjectLabel.TabIndex = 33
        Me.ProjectLabel.Tag = StringTable.erp(54822)
        Me.ProjectLabel.Text = StringTable.erp(54996)
        '
        'DirectionLabel
        '
        Me.DirectionLabel.AutoSize = True
        Me.DirectionLabel.BackColor = System.Drawing.SystemColors.Control
        Me.DirectionLabel.Font = New System.Drawing.Font(StringTable.erp(1122), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DirectionLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DirectionLabel.Location = New System.Drawing.Point(25, 180)
        Me.DirectionLabel.Name = StringTable.erp(54939)
        Me.DirectionLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DirectionLabel.Size = New System.Drawing.Size(120, 13)
        Me.DirectionLabel.TabIndex = 32
        Me.DirectionLabel.Tag = StringTable.erp(54927)
        Me.DirectionLabel.Text = StringTable.erp(54970)
        '
        'MenuButton
        '
        Me.MenuButton.BackColor = System.Drawing.SystemColors.Control
        Me.MenuButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.MenuButton.Font = New System.Drawing.Font(StringTable.erp(1122), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MenuButton.Location = New System.Drawing.Point(717, 533)
        Me.MenuButton.Name = StringTable.erp(55128)
        Me.MenuButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MenuButton.Size = New System.Drawing.Size(22, 21)
        Me.MenuButton.TabIndex = 63
        Me.MenuButton.Tag = ""
        Me.MenuButton.Text = StringTable.erp(10843)
        Me.MenuButton.UseVisualStyleBackColor = False
        Me.MenuButton.Visible = False
        '
        'ProfileCombo
        '
        Me.ProfileCombo.BackColor = System.Drawing.SystemColors.Window
        Me.ProfileCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ProfileCombo.Font = New System.Drawing.Font(StringTable.erp(1122), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProfileCombo.ForeColor = System.Drawing.Color.Black
        Me.ProfileCombo.Location = New System.Drawing.Point(512, 728)
        Me.ProfileCombo.Name = StringTable.erp(54770)
        Me.ProfileCombo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ProfileCombo.Size = New System.Drawing.Size(180, 22)
        Me.ProfileCombo.TabIndex = 35
        '
        'UseAccelerogramCheckBox
        '
        Me.UseAccelerogramCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me.UseAccelerogramCheckBox.Font = New System.Drawing.Font(StringTable.erp(1122), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UseAccelerogramCheckBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UseAccelerogramCheckBox.Location = New System.Drawing.Point(893, 318)
        Me.UseAccelerogramCheckBox.Name = StringTable.erp(54657)
        Me.UseAccelerogramCheckBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.UseAccelerogramCheckBox.Size = New System.Drawing.Size(221, 41)
        Me.UseAccelerogramCheckBox.TabIndex = 41
        Me.UseAccelerogramCheckBox.Tag = StringTable.erp(53851)
        Me.UseAccelerogramCheckBox.Text = StringTable.erp(53854)
        Me.UseAccelerogramCheckBox.UseVisualStyleBackColor = False
        '
        'ConstraintLabel
        '
        Me.ConstraintLabel.AutoSize = True
        Me.ConstraintLabel.BackColor = System.Drawing.SystemColors.Control
        Me.ConstraintLabel.Font = New System.Drawing.Font(StringTable.erp(1122), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConstraintLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ConstraintLabel.Location = New System.Drawing.Point(873, 169)
        Me.ConstraintLabel.Name = StringTable.erp(53958)
        Me.ConstraintLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ConstraintLabel.Size = New System.Drawing.Size(193, 14)
        Me.ConstraintLabel.TabIndex = 46
        Me.ConstraintLabel.Tag = StringTable.erp(53992)
        Me.ConstraintLabel.Text = StringTable.erp(53916)
        '
        'RangeLabel
        '
        Me.RangeLabel.AutoSize = True
        Me.RangeLabel.BackColor = System.Drawing.SystemColors.Control
        Me.RangeLabel.Font = New System.Drawing.Font(StringTable.erp(1122), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RangeLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RangeLabel.Location = New System.Drawing.Point(873, 146)
        Me.RangeLabel.Name = StringTable.erp(54140)
        Me.RangeLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RangeLabel.Size = New System.Drawing.Size(193, 14)
        Me.RangeLabel.TabIndex = 45
        Me.RangeLabel.Tag = StringTable.erp(54044)
        Me.RangeLabel.Text = StringTable.erp(53658)
        '
        'PercentLabel
        '
        Me.PercentLabel.AutoSize = True
        Me.PercentLabel.BackColor = System.Drawing.SystemColors.Control
        Me.PercentLabel.Font = New System.Drawing.Font(StringTable.erp(1122), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PercentLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PercentLabel.Location = New System.Drawing.Point(780, 534)
        Me.PercentLabel.Name = StringTable.erp(57043)
        Me.PercentLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PercentLabel.Size = New System.Drawing.Size(22, 14)
        Me.PercentLabel.TabIndex = 44
        Me.PercentLabel.Text = StringTable.erp(57052)
        '
        'MeterLabel
        '
        Me.MeterLabel.AutoSize = True
        Me.MeterLabel.BackColor = System.Drawing.SystemColors.Control
        Me.MeterLabel.Font = New System.Drawing.Font(StringTable.erp(1122), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MeterLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MeterLabel.Location = New System.Drawing.Point(967, 282)
        Me.MeterLabel.Name = StringTable.erp(56971)
        Me.MeterLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MeterLabel.Size = New System.Drawing.Size(37, 14)
        Me.MeterLabel.TabIndex = 43
        Me.MeterLabel.Text = StringTable.erp(38593)
        '
        'KilometerLabel
        '
        Me.KilometerLabel.AutoSize = True
        Me.KilometerLabel.BackColor = System.Drawing.SystemColors.Control
        Me.KilometerLabel.Font = New System.Drawing.Font(StringTable.erp(1122), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KilometerLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.KilometerLabel.Location = New System.Drawing.Point(881, 282)
        Me.KilometerLabel.Name = StringTable.erp(56995)
        Me.KilometerLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.KilometerLabel.Size = New System.Drawing.Size(37, 14)
        Me.KilometerLabel.TabIndex = 42
        Me.KilometerLabel.Text = StringTable.erp(57182)
        '
        'TimeLabel
        '
        Me.TimeLabel.AutoSize = True
        Me.TimeLabel.BackColor = System.Drawing.SystemColors.Control
        Me.TimeLabel.Font = New System.Drawing.Font(StringTable.erp(1122), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TimeLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TimeLabel.Location = New System.Drawing.Point(360, 736)
        Me.TimeLabel.Name = StringTable.erp(56806)
        Me.TimeLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TimeLabel.Size = New System.Drawing.Size(101, 14)
        Me.TimeLabel.TabIndex = 36
        Me.TimeLabel.Tag = StringTable.erp(26941)
        Me.TimeLabel.Text = StringTable.erp(56711)
        '
        'HiddenMessageLabel
        '
        Me.HiddenMessageLabel.AutoSize = True
        Me.HiddenMessageLabel.BackColor = System.Drawing.SystemColors.Control
        Me.HiddenMessageLabel.Font = New System.Drawing.Font(StringTable.erp(1122), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HiddenMessageLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.HiddenMessageLabel.Location = New System.Drawing.Point(64, 754)
        Me.HiddenMessageLabel.Name = StringTable.erp(56736)
        Me.HiddenMessageLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HiddenMessageLabel.Size = New System.Drawing.Size(49, 14)
        Me.HiddenMessageLabel.TabIndex = 15
        Me.HiddenMessageLabel.Text = StringTable.erp(56748)
        Me.HiddenMessageLabel.Visible = False
        '
        'GeneralDataForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.CloseButton
        Me.ClientSize = New System.Drawing.Size(751, 725)
        Me.Controls.Add(Me.ScaleFactorBox)
        Me.Controls.Add(Me.PeriodBox)
        Me.Controls.Add(Me.HeaderPanel)
        Me.Controls.Add(Me.CorrectionGroupBox)
        Me.Controls.Add(Me.SiteClassGroupBox)
        Me.Controls.Add(Me.SeismicNormCombo)
        Me.Controls.Add(Me.ExtraCheckBox)
        Me.Controls.Add(Me.MenuButton)
        Me.Controls.Add(Me.HiddenNotesBox)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.ConfirmButton)
        Me.Controls.Add(Me.StandardGroupBox)
        Me.Controls.Add(Me.LocationGroupBox)
        Me.Controls.Add(Me.HiddenGroupBox)
        Me.Controls.Add(Me.HelpAnalysisButton)
        Me.Controls.Add(Me.AnalysisGroupBox)
        Me.Controls.Add(Me.ProfileCombo)
        Me.Controls.Add(Me.UseAccelerogramCheckBox)
        Me.Controls.Add(Me.ConstraintLabel)
        Me.Controls.Add(Me.RangeLabel)
        Me.Controls.Add(Me.PercentLabel)
        Me.Controls.Add(Me.MeterLabel)
        Me.Controls.Add(Me.KilometerLabel)
        Me.Controls.Add(Me.TimeLabel)
        Me.Controls.Add(Me.HiddenMessageLabel)
        Me.Font = New System.Drawing.Font(StringTable.erp(1122), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject(StringTable.erp(55920)), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(145, 149)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = StringTable.erp(50796)
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = StringTable.erp(50691)
        Me.Text = StringTable.erp(50522)
        Me.HeaderPanel.ResumeLayout(False)
        Me.HeaderPanel.PerformLayout()
        CType(Me.HeaderPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CorrectionGroupBox.ResumeLayout(False)
        Me.CorrectionGroupBox.PerformLayout()
        Me.SiteClassGroupBox.ResumeLayout(False)
        Me.StandardGroupBox.ResumeLayout(False)
        Me.StandardGroupBox.PerformLayout()
        Me.LocationGroupBox.ResumeLayout(False)
        Me.LocationGroupBox.PerformLayout()
        Me.HiddenGroupBox.ResumeLayout(False)
        Me.HiddenGroupBox.PerformLayout()
        Me.AnalysisGroupBox.ResumeLayout(False)
        Me.AnalysisGroupBox.PerformLayout()
        Me.CoordinatesGroupBox.ResumeLayout(False)
        Me.CoordinatesGroupBox.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

#End Region 'Codice generato da Progettazione Windows Form
End Class
