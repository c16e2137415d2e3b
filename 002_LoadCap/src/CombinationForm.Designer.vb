<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CombinationForm
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso _components IsNot Nothing Then
            _components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private _components As System.ComponentModel.IContainer

    Public WithEvents HeaderLabel As Label
    Public WithEvents FooterLabel As Label
    Public WithEvents LogoBox As PictureBox
    Public WithEvents OkButton As Button
    Public Shadows WithEvents HelpButton As Button
    Public WithEvents CalculateButton As Button
    Public WithEvents ExtraButton As Button
    Public WithEvents QlimOutGrid As C1.Win.FlexGrid.C1FlexGrid
    Public WithEvents MainGrid As C1.Win.FlexGrid.C1FlexGrid
    Public WithEvents SecondGrid As C1.Win.FlexGrid.C1FlexGrid
    Public WithEvents DetailGrid As C1.Win.FlexGrid.C1FlexGrid
    Public WithEvents TitleLabel As Label
    Public WithEvents SubtitleLabel As Label
    Public WithEvents StatusLabel As Label

    Friend WithEvents MainTabControl As TabControl
    Friend WithEvents FirstTab As TabPage
    Friend WithEvents SecondTab As TabPage
    Friend WithEvents MenuDropDown As ToolStripDropDownButton
    Friend WithEvents DrainedConditionItem As ToolStripMenuItem
    Friend WithEvents OpenMenuItem As ToolStripMenuItem
    Friend WithEvents SaveMenuItem As ToolStripMenuItem
    Friend WithEvents ClassicMethodItem As ToolStripMenuItem
    Friend WithEvents MethodComboBox As ToolStripComboBox
    Friend WithEvents RefreshButton As ToolStripButton
    Friend WithEvents MainToolStrip As ToolStrip
    Friend WithEvents LayoutPanel As TableLayoutPanel
    Friend WithEvents FirstPanel As Panel
    Friend WithEvents MiddlePanel As Panel
    Friend WithEvents BottomPanel As Panel
    Friend WithEvents ActionsDropDown As ToolStripDropDownButton
    Friend WithEvents ModelItemOne As ToolStripMenuItem
    Friend WithEvents DesignCase1Item As ToolStripMenuItem
    Friend WithEvents DeleteCombinationMenuItem As ToolStripMenuItem
    Friend WithEvents CopyMenuItem As ToolStripMenuItem
    Friend WithEvents DesignCase3Item As ToolStripMenuItem
    Friend WithEvents ModelItemThree As ToolStripMenuItem
    Friend WithEvents DesignCase4Item As ToolStripMenuItem
    Friend WithEvents ModelItemFour As ToolStripMenuItem
    Friend WithEvents Ntc2018Item As ToolStripMenuItem
    Friend WithEvents PreviewMenuItem As ToolStripMenuItem
    Friend WithEvents ExportMenuItem As ToolStripMenuItem
    Friend WithEvents ImportMenuItem As ToolStripMenuItem
    Friend WithEvents InfoLabel As Label
    Friend WithEvents IconBox As PictureBox
    Friend WithEvents HeaderPanel As Panel
    Friend WithEvents NameLabel As Label
    Friend WithEvents CodeLabel As Label
    Friend WithEvents ResistanceFactorCombo As ComboBox
    Friend WithEvents DescriptionTextBox As TextBox
    Friend WithEvents DetailsGroup As GroupBox
    Friend WithEvents FirstInputLabel As Label
    Friend WithEvents SecondInputLabel As Label
    Friend WithEvents ResistanceFactorSlidingCombo As ComboBox
    Friend WithEvents FirstOptionGroup As GroupBox
    Friend WithEvents FilterGroup As GroupBox
    Friend WithEvents FourthInputLabel As Label
    Friend WithEvents FilterTextBox As TextBox
    Friend WithEvents FifthInputLabel As Label
    Friend WithEvents StatusToolStripLabel As ToolStripLabel
    Friend WithEvents ThemeController As C1.Win.Themes.C1ThemeController

    Private CaptionText As String = ""
    Private _lastDescription As String = ""
    Private TitleText As String = ""
    Private FooterText As String = ""
    Private Const ComboChangedCommand As Integer = 1039
    Private _toolTip As New ToolTip()
    Private Mode As CalculationMode
    Private Const SaveCommand As Integer = 485
    Private Const LoadCommand As Integer = 486
    Private Const ClearCommand As Integer = 487
    Private Const PrintCommand As Integer = 488
    Private Const ExportCommand As Integer = 441
    Private Const RefreshCommand As Integer = 928
    Private Const CloseCommand As Integer = 951
    Private _footingWidth As Single
    Private _minLoadGroupOne As Single
    Private _minLoadGroupTwo As Single
    Private FirstSeparator As String = ""
    Private SecondSeparator As String = ""
    Private ThirdSeparator As String = ""
    Private BoxedCode As Object
    Private AccentColor As Color
    Private HeaderColor As Color
    Private _scaleFactor As Single = 1.0F
    Private _isDirty As Boolean
    Private _openFileDialog As New OpenFileDialog()
    Private ColumnDataMap As New System.Collections.Specialized.ListDictionary()
    Private ExtraMenuItem As New ToolStripMenuItem()
    Private Shared ReadOnly _defaultSelectionColor As Color = Color.Blue

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
