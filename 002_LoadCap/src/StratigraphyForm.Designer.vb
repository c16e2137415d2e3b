<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class StratigraphyForm
    Inherits System.Windows.Forms.Form

    'Richiesto da Progettazione Windows Form
    Private _components As System.ComponentModel.IContainer

    Public WithEvents SelectAllMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents SelectAllSeparator As System.Windows.Forms.ToolStripSeparator
    Public WithEvents ColorMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ColorSeparator As System.Windows.Forms.ToolStripSeparator
    Public WithEvents CopyMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents PasteAllMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents PasteAllSeparator As System.Windows.Forms.ToolStripSeparator
    Public WithEvents PrintMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents CopyStratumMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents PasteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ImportMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ImportSeparator As System.Windows.Forms.ToolStripSeparator
    Public WithEvents CopyColumnMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents CopyColumnSeparator As System.Windows.Forms.ToolStripSeparator
    Public WithEvents SaveTemplateMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents OpenTemplateMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents TemplateMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ColorSchemeMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents TextureMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents SettingsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public Shadows WithEvents MainMenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents CancelDialogButton As System.Windows.Forms.Button
    Friend WithEvents BrowseButton As System.Windows.Forms.Button
    Friend WithEvents ApplyButton As System.Windows.Forms.Button
    Friend WithEvents OptionsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents DataLabel As System.Windows.Forms.Label
    Friend WithEvents DetailGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents CodeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ThicknessTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DescriptionLabel As System.Windows.Forms.Label
    Friend WithEvents AddButton As System.Windows.Forms.Button
    Friend WithEvents CancelButton2 As System.Windows.Forms.Button
    Friend WithEvents MoveUpButton As System.Windows.Forms.Button
    Friend WithEvents InfoLabel As System.Windows.Forms.Label
    Friend WithEvents FlexGrid2 As C1.Win.FlexGrid.C1FlexGrid
    Friend WithEvents FlexGrid3 As C1.Win.FlexGrid.C1FlexGrid
    Friend WithEvents MainTabControl As System.Windows.Forms.TabControl
    Friend WithEvents GeneralTab As System.Windows.Forms.TabPage
    Friend WithEvents GridTab As System.Windows.Forms.TabPage
    Friend WithEvents LegendTab As System.Windows.Forms.TabPage
    Friend WithEvents PageFour As System.Windows.Forms.TabPage
    Friend WithEvents DepthSlider As System.Windows.Forms.TrackBar
    Friend WithEvents ValueBox As System.Windows.Forms.TextBox
    Friend WithEvents PageFive As System.Windows.Forms.TabPage
    Friend WithEvents FirstColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents CodeColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColorMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NotesBox As System.Windows.Forms.TextBox
    Friend WithEvents InfoLabel2 As System.Windows.Forms.Label
    Friend WithEvents HelpLink As System.Windows.Forms.LinkLabel
    Friend WithEvents SearchGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents FilterTextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents FilterLabel As System.Windows.Forms.Label
    Friend WithEvents NotesLabel As System.Windows.Forms.Label
    Friend WithEvents ColorLabel3 As System.Windows.Forms.Label
    Friend WithEvents AgeLabel As System.Windows.Forms.Label
    Friend WithEvents LithologyLabel As System.Windows.Forms.Label
    Friend WithEvents StatusLabel2 As System.Windows.Forms.Label
    Friend WithEvents ThemeController As C1.Win.Themes.C1ThemeController

    Private _pendingValue As Object
    Private _copiedRow As Short
    Private Const CodeLimitLow As Short = 1018
    Private Const CodeLimitHigh As Short = 1019
    Private Const ColumnCount As Short = 10
    Private _importDialog As New System.Windows.Forms.OpenFileDialog()
    Private _importDialog2 As New System.Windows.Forms.OpenFileDialog()
    Private _saveDialog As New System.Windows.Forms.SaveFileDialog()
    Private _colorDialog As New System.Windows.Forms.ColorDialog()
    Private _toolTip As System.Windows.Forms.ToolTip
    Private _columnDataMap As New System.Collections.Specialized.ListDictionary()
    Private _isDirty As Boolean
    Private _columnNames(10) As String
    Private _currentFilePath As String

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso _components IsNot Nothing Then
            _components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
