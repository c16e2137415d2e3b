' Declares the main window's ribbon interface and a small set of form-level state. Buttons, toggle
' buttons, check boxes, separators and groups from the C1 ribbon library sit beside a docking tab,
' a status bar and a theme controller, all held in WithEvents fields so that handlers can attach
' to their events through Handles clauses. The DesignerGenerated attribute marks the class for the
' Windows Forms designer, which expects to create and arrange these controls. The custom region
' adds flags, numeric codes, command identifiers and fields for initialization, trial status and
' the current file.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class MDIForm1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Because each control field is WithEvents, assigning a new object to one at run time detaches
    ''' any Handles-bound handlers from the old object and attaches them to the new one.
    ''' </summary>
    Friend WithEvents C1Ribbon1 As C1.Win.Ribbon.C1Ribbon
    Friend WithEvents commandButton18 As C1.Win.Ribbon.RibbonButton
    Friend WithEvents separator102 As C1.Win.Ribbon.RibbonSeparator
    Friend WithEvents separator112 As C1.Win.Ribbon.RibbonSeparator
    Friend WithEvents separator122 As C1.Win.Ribbon.RibbonSeparator
    Friend WithEvents group10 As C1.Win.Ribbon.RibbonGroup
    Friend WithEvents checkBox10 As C1.Win.Ribbon.RibbonCheckBox
    Friend WithEvents separator132 As C1.Win.Ribbon.RibbonSeparator
    Friend WithEvents separator142 As C1.Win.Ribbon.RibbonSeparator
    Friend WithEvents separator152 As C1.Win.Ribbon.RibbonSeparator
    Friend WithEvents group11 As C1.Win.Ribbon.RibbonGroup
    Friend WithEvents separator162 As C1.Win.Ribbon.RibbonSeparator
    Friend WithEvents topToolBar As C1.Win.Ribbon.RibbonTopToolBar
    Friend WithEvents statusBar As C1.Win.Ribbon.C1StatusBar
    Friend WithEvents RibbonButtonOpen As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RibbonSeparatorFile As C1.Win.Ribbon.RibbonSeparator
    Friend WithEvents RibbonSeparatorEdit As C1.Win.Ribbon.RibbonSeparator
    Friend WithEvents RibbonButtonSave As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RibbonSeparatorView As C1.Win.Ribbon.RibbonSeparator
    Friend WithEvents RibbonButtonPrint As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RibbonSplitButtonExport As C1.Win.Ribbon.RibbonSplitButton
    Friend WithEvents RibbonButton41 As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RibbonButtonHelpAbout As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RibbonToggleButtonToolbar As C1.Win.Ribbon.RibbonToggleButton
    Friend WithEvents DockingTabMain As C1.Win.Command.C1DockingTab
    Friend WithEvents DockingTabPageMain As C1.Win.Command.C1DockingTabPage
    Friend WithEvents RibbonToggleButtonStatusBar As C1.Win.Ribbon.RibbonToggleButton
    Friend WithEvents RibbonToggleButtonGrid As C1.Win.Ribbon.RibbonToggleButton
    Friend WithEvents RibbonToggleButtonRuler As C1.Win.Ribbon.RibbonToggleButton
    Friend WithEvents RibbonSeparatorWindow As C1.Win.Ribbon.RibbonSeparator
    Friend WithEvents RibbonButtonCascade As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RibbonButtonTile As C1.Win.Ribbon.RibbonButton
    Friend WithEvents PaneHelpButton As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RibbonSeparatorHelp As C1.Win.Ribbon.RibbonSeparator
    Friend WithEvents RibbonSeparatorTools As C1.Win.Ribbon.RibbonSeparator
    Friend WithEvents RibbonSeparatorOptions As C1.Win.Ribbon.RibbonSeparator
    Friend WithEvents RibbonSeparatorLicense As C1.Win.Ribbon.RibbonSeparator
    Friend WithEvents RibbonSeparatorExit As C1.Win.Ribbon.RibbonSeparator
    Friend WithEvents RibbonButtonLicense As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RibbonSeparatorSupport As C1.Win.Ribbon.RibbonSeparator
    Friend WithEvents RibbonButtonSupport As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RibbonButtonWeb As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RibbonSeparatorReport As C1.Win.Ribbon.RibbonSeparator
    Friend WithEvents RibbonButtonReport As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RibbonSeparatorCalc As C1.Win.Ribbon.RibbonSeparator
    Friend WithEvents RibbonCheckBoxSeismic As C1.Win.Ribbon.RibbonCheckBox
    Friend WithEvents RibbonCheckBoxWind As C1.Win.Ribbon.RibbonCheckBox
    Friend WithEvents RibbonCheckBoxSnow As C1.Win.Ribbon.RibbonCheckBox
    Friend WithEvents RibbonSeparatorSettings As C1.Win.Ribbon.RibbonSeparator
    Friend WithEvents RibbonToggleButtonCalc As C1.Win.Ribbon.RibbonToggleButton
    Friend WithEvents RibbonSeparatorUnits As C1.Win.Ribbon.RibbonSeparator
    Friend WithEvents RibbonButtonPrintPreview As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RibbonSeparatorLayout As C1.Win.Ribbon.RibbonSeparator
    Friend WithEvents RibbonSeparatorDisplay As C1.Win.Ribbon.RibbonSeparator
    Friend WithEvents RibbonToggleButtonLayers As C1.Win.Ribbon.RibbonToggleButton
    Friend WithEvents RibbonSeparatorFormat As C1.Win.Ribbon.RibbonSeparator
    Friend WithEvents RibbonSeparatorFooter As C1.Win.Ribbon.RibbonSeparator
    Friend WithEvents RibbonButtonFooter As C1.Win.Ribbon.RibbonButton
    Friend WithEvents ThemeController As C1.Win.Themes.C1ThemeController

    ''' <summary>
    ''' This field is Public and not WithEvents, so other code can replace it directly and no
    ''' Handles clause can bind to its events; it stays Nothing until assigned.
    ''' </summary>
    Public File1 As FileListBox

#Region "CUSTOM VARIABLES"

    ''' <summary>
    ''' Like every Boolean field, this starts False until code sets it.
    ''' </summary>
    Private _initialized As Boolean
    ''' <summary>
    ''' This field is Public, so code outside the form can read or change it, and it is False until
    ''' assigned.
    ''' </summary>
    Public TrialTerminato As Boolean
    ''' <summary>
    ''' The three flags are distinct powers of two, so they can be combined with Or and tested with
    ''' And without overlapping: 4 Or 16 gives 20, and 20 And 8 gives 0, showing that the 8 flag is
    ''' absent.
    ''' </summary>
    Private Const Flag4 As Short = 4
    Private Const Flag8 As Short = 8
    Private Const Flag16 As Short = 16
    Private Const Code116 As Integer = 116
    Private Const RecentFilesCaption As String = "Recent Files"
    ''' <summary>
    ''' These codes are Integer rather than Short because each value exceeds the Short maximum of
    ''' 32767, and declaring them as Short would fail to compile.
    ''' </summary>
    Private Const Code591376 As Integer = 591376
    Private Const Code59138 As Integer = 59138
    Private Const Code59139 As Integer = 59139

    ''' <summary>
    ''' Every command identifier, including 1020, fits in Short; 100 through 105 form a consecutive
    ''' run.
    ''' </summary>
    Private Const CommandId100 As Short = 100
    Private Const CommandId101 As Short = 101
    Private Const CommandId102 As Short = 102
    Private Const CommandId103 As Short = 103
    Private Const CommandId104 As Short = 104
    Private Const CommandId105 As Short = 105
    Private Const CommandId1020 As Short = 1020
    Private Const Code59393 As Integer = 59393

    ''' <summary>
    ''' This field holds Nothing, not an empty string, until assigned, so String.IsNullOrEmpty
    ''' covers both the unassigned and the empty case.
    ''' </summary>
    Private _currentFile As String

#End Region

End Class
