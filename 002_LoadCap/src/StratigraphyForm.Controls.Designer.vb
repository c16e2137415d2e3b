Partial Class StratigraphyForm
#Region "Codice generato da Progettazione Windows Form "
    Inherits System.Windows.Forms.Form
    Public WithEvents ConfigureTexturesButton As System.Windows.Forms.Button
    Public WithEvents DownloadTexturesButton As System.Windows.Forms.Button
    Public WithEvents HelpButton As System.Windows.Forms.Button
    Public WithEvents InputTextBox As System.Windows.Forms.TextBox
    Public WithEvents StratigraphyNumberButton As System.Windows.Forms.Button
    Public WithEvents StratigraphyComboBox As System.Windows.Forms.ComboBox
    Public WithEvents HeaderLabel As System.Windows.Forms.Label
    Public WithEvents SelectionGroupBox As System.Windows.Forms.GroupBox
    Public WithEvents SelectionLabel As System.Windows.Forms.Label
    Public WithEvents DetailsGroupBox As System.Windows.Forms.GroupBox
    Public WithEvents NameTextBox As System.Windows.Forms.TextBox
    Public WithEvents DescriptionTextBox As System.Windows.Forms.TextBox
    Public WithEvents ValueTextBox As System.Windows.Forms.TextBox
    Public WithEvents DepthLabel As System.Windows.Forms.Label
    Public WithEvents ThicknessLabel As System.Windows.Forms.Label
    Public WithEvents ColorLabel As System.Windows.Forms.Label
    Public WithEvents SourceLabel As System.Windows.Forms.Label
    Public WithEvents NoteLabel As System.Windows.Forms.Label
    Public WithEvents ImportGroupBox As System.Windows.Forms.GroupBox
    Public WithEvents FilterTextBox As System.Windows.Forms.TextBox
    Public WithEvents ListGroupBox As System.Windows.Forms.GroupBox
    Public WithEvents StratigraphyListView As System.Windows.Forms.ListView
    Public WithEvents SaveStratigraphyButton As System.Windows.Forms.Button
    Public WithEvents CancelButton As System.Windows.Forms.Button
    Public WithEvents OkButton As System.Windows.Forms.Button
    Public WithEvents ImportParametersButton As System.Windows.Forms.Button
    Public WithEvents StatusLabel As System.Windows.Forms.Label
    Public WithEvents UnitLabel As System.Windows.Forms.Label
    Public WithEvents PreviewPictureBox As System.Windows.Forms.PictureBox
    Public WithEvents PreviewLabel As System.Windows.Forms.Label
#End Region
End Class
