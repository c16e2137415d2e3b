' Windows Forms designer class for an MDI child form whose fields hold its buttons, text boxes,
' picture boxes, grid and theme controller, along with per-layer numeric arrays, a value grid and
' VectorDraw drawing state. The constructor builds the controls through InitializeComponent,
' attaches the form to MDIForm1, sizes it to fill the parent's client area and shows the parent.
' Dispose releases the designer's component container before passing control to the base form.
Imports System
Imports System.Collections.Specialized
Imports VectorDraw.Professional.Control
Imports VectorDraw.Professional.Constants
Imports VectorDraw.Serialize
Imports VectorDraw.Professional.PrimitivesArray
Imports VectorDraw.Professional.vdCollections
Imports VectorDraw.Professional.vdPrimaries
Imports VectorDraw.Professional.vdFigures
Imports VectorDraw.Geometry

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class CedimentDiffForm
    Inherits System.Windows.Forms.Form

    'Richiesto da Progettazione Windows Form
    Private _components As System.ComponentModel.IContainer

    Public WithEvents Command14Button As Button
    Public WithEvents Command15Button As Button
    Friend WithEvents _cancelButton As Button
    Friend WithEvents _browseButton As Button
    Friend WithEvents _enableCheckBox As CheckBox
    Friend WithEvents _detailsGroup As GroupBox
    Friend WithEvents _detailCheckBox As CheckBox
    Friend WithEvents _detailTextBox1 As TextBox
    Friend WithEvents _detailTextBox2 As TextBox
    Friend WithEvents _detailTextBox3 As TextBox
    Friend WithEvents _detailTextBox4 As TextBox
    Friend WithEvents _detailTextBox5 As TextBox
    Friend WithEvents _detailTextBox6 As TextBox
    Friend WithEvents _detailLabel1 As Label
    Friend WithEvents _detailLabel3 As Label
    Friend WithEvents _detailLabel4 As Label
    Friend WithEvents _detailLabel5 As Label
    Friend WithEvents _detailLabel6 As Label
    Friend WithEvents _detailLabel7 As Label
    Friend WithEvents _exportButton As Button
    Friend WithEvents _gridTabPage As TabPage
    Friend WithEvents _gridGroup As GroupBox
    Friend WithEvents _filterTextBox As TextBox
    Friend WithEvents _impronteExtraLabel As Label
    Friend WithEvents _logoPictureBox As PictureBox
    Friend WithEvents _footerLabel As Label
    Friend WithEvents _iconPictureBox As PictureBox
    Friend WithEvents _flagsGroup As GroupBox
    Friend WithEvents HeaderLabel As Label
    Friend WithEvents SectionGroupBox As GroupBox
    Friend WithEvents DepthTextBox As TextBox
    Friend WithEvents WidthTextBox As TextBox
    Friend WithEvents DepthLabel As Label
    Friend WithEvents WidthLabel As Label
    Friend WithEvents UnitComboBox As ComboBox
    Friend WithEvents NoteTextBox As TextBox
    Friend WithEvents NoteLabel As Label
    Friend WithEvents UnitLabel As Label
    Friend WithEvents MeshPictureBox As PictureBox
    Friend WithEvents CurvePictureBox As PictureBox
    Friend WithEvents ComputeProgressBar As ProgressBar
    Friend WithEvents MeshCaptionLabel As Label
    Friend WithEvents MeshIconPictureBox As PictureBox
    Friend WithEvents CurveIconPictureBox As PictureBox
    Friend WithEvents CurveCaptionLabel As Label
    Friend WithEvents CancelSectionLabel As Label
    Friend WithEvents GridContextMenu As ContextMenuStrip
    Friend WithEvents CopyMenuItem As ToolStripMenuItem
    Friend WithEvents PasteMenuItem As ToolStripMenuItem
    Friend WithEvents ThemeController As C1.Win.Themes.C1ThemeController

    ''' <summary>
    ''' Both dialogs are created once with the form and reused for every color or file prompt.
    ''' </summary>
    Dim _colorDialog As New ColorDialog, _openFileDialog As New OpenFileDialog
    Dim _sourceImage As Image, _selectedFileName As String
    ''' <summary>
    ''' The values are not in declaration order: RedoCommandId is 881 and UndoCommandId is 882.
    ''' </summary>
    Const LoadCommandId As Short = 874, SaveCommandId As Short = 875, ClearCommandId As Short = 876, ExportCommandId As Short = 877, PrintCommandId As Short = 878, RefreshCommandId As Short = 879, CloseCommandId As Short = 880, UndoCommandId As Short = 882, RedoCommandId As Short = 881, HelpCommandId As Short = 883, AboutCommandId As Short = 884
    Const DefaultRowLimit As Short = 50, DefaultColumnLimit As Short = 40
    Dim _cachedValue As Object
    ''' <summary>
    ''' A single As clause types every name in the list, so both variables are Short.
    ''' </summary>
    Dim _currentIndex, _layerCount As Short
    ''' <summary>
    ''' A single As clause applies to the whole list, so all six are Single arrays. Having no
    ''' bounds, each stays Nothing until it is ReDim'd.
    ''' </summary>
    Dim _layerTopPressure(), _layerBottomPressure(), _layerThickness(), _layerDepth(), _layerLoadRatio(), _layerModulus() As Single
    ''' <summary>
    ''' A three-dimensional Single array, Nothing until it is given bounds.
    ''' </summary>
    Dim _gridValues(,,) As Single
    Dim _selectedIndex As Short
    ''' <summary>
    ''' The layer point array is Nothing until sized, and the dirty flag starts False.
    ''' </summary>
    Dim _layers() As MeshGeometry.Point3D, _isDirty As Boolean

    Dim _selectedBlock As VectorDraw.Professional.vdPrimaries.vdBlock = Nothing
    Dim _profileLine As VectorDraw.Professional.vdFigures.vdLine
    ''' <summary>
    ''' ListDictionary searches its entries linearly, so it is efficient only for a small number of
    ''' entries.
    ''' </summary>
    Dim _areaMap As New ListDictionary
    Public _viewer As New DrawingHelper
    Dim _pickedFigure As VectorDraw.Professional.vdPrimaries.vdFigure
    Dim _isBusy As Boolean

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        InitializeComponent()
        ' The parent is assigned first so that the position and size below are relative to the MDI
        ' client area.
        Me.MdiParent = My.Forms.MDIForm1
        Me.Left = 0
        Me.Top = 0
        ' This copies the parent's client size once and does not follow later resizes of the
        ' parent.
        Me.Size = My.Forms.MDIForm1.ClientSize
        My.Forms.MDIForm1.Show()
    End Sub

    'Component sovrascrive il metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' AndAlso short-circuits, so the container is disposed only on an explicit Dispose
        ' (disposing True) and only if it was created.
        If disposing AndAlso Me._components IsNot Nothing Then
            Me._components.Dispose()
        End If
        ' The base form is always disposed, whether or not the container was.
        MyBase.Dispose(disposing)
    End Sub
End Class
