<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class ImageDropForm
    Inherits System.Windows.Forms.Form

    Private _componentContainer As System.ComponentModel.IContainer

    Public WithEvents ConsolidazCombo As ComboBox
    Public WithEvents DropPicture As PictureBox
    Public WithEvents LandTree As TreeView
    Public WithEvents GTextBox As TextBox
    Public WithEvents AlfaTextBox As TextBox
    Public WithEvents CcTextBox As TextBox
    Public WithEvents IplTextBox As TextBox
    Public WithEvents E0TextBox As TextBox
    Public WithEvents DetailLabel1 As Label
    Public WithEvents DetailLabel2 As Label
    Public WithEvents DetailLabel3 As Label
    Public WithEvents DetailLabel4 As Label
    Public WithEvents DetailLabel5 As Label
    Public WithEvents DetailLabel6 As Label
    Public WithEvents DetailLabel7 As Label
    Public WithEvents DetailLabel8 As Label
    Public WithEvents DetailLabel9 As Label
    Public WithEvents DetailLabel10 As Label
    Public WithEvents DetailGroup As GroupBox
    Public WithEvents RifCombo As ComboBox
    Public WithEvents OcrTextBox As TextBox
    Public WithEvents CrTextBox As TextBox
    Public WithEvents RrTextBox As TextBox
    Public WithEvents CvTextBox As TextBox
    Friend WithEvents DetailTextBox2 As TextBox
    Friend WithEvents DetailTextBox3 As TextBox
    Friend WithEvents DetailTextBox4 As TextBox
    Friend WithEvents DetailCombo As ComboBox
    Friend WithEvents DetailTextBox7 As TextBox
    Friend WithEvents DetailTextBox8 As TextBox
    Friend WithEvents DetailTextBox9 As TextBox
    Friend WithEvents DetailTextBox12 As TextBox
    Friend WithEvents DetailLabel21 As Label
    Friend WithEvents DetailLabel22 As Label
    Friend WithEvents DetailLabel23 As Label
    Friend WithEvents DetailLabel24 As Label
    Friend WithEvents DetailLabel25 As Label
    Friend WithEvents DetailLabel26 As Label
    Friend WithEvents DetailLabel27 As Label
    Friend WithEvents DetailLabel28 As Label
    Friend WithEvents DetailLabel29 As Label
    Friend WithEvents DetailGroup3 As GroupBox
    Friend Shadows WithEvents CancelButton As Button
    Friend WithEvents DetailLabel30 As Label
    Friend WithEvents DetailLabel31 As Label
    Friend WithEvents MainTabs As TabControl
    Friend WithEvents LandTab As TabPage
    Friend WithEvents OwnerTab As TabPage
    Friend WithEvents ParcelTab As TabPage
    Friend WithEvents NotesTab As TabPage
    Friend WithEvents FileMenuItem As ToolStripMenuItem
    Friend WithEvents MenuNewItem As ToolStripMenuItem
    Friend WithEvents ExitMenuItem As ToolStripMenuItem
    Friend WithEvents ListRetini As ListView
    Friend WithEvents DetailLabel32 As Label
    Friend WithEvents DetailLabel33 As Label
    Friend WithEvents DetailLabel34 As Label
    Friend WithEvents DetailLabel35 As Label
    Friend WithEvents DetailLabel36 As Label
    Friend WithEvents DetailLabel37 As Label
    Friend WithEvents DetailLabel38 As Label
    Friend WithEvents DetailLabel39 As Label
    Friend WithEvents DetailLabel40 As Label
    Friend WithEvents DetailLabel41 As Label
    Friend WithEvents DetailTextBox13 As TextBox

#Region "Declarations"

    Private _currentIndex As Short
    Private _defaultNode As TreeNode
    Private _recordKeys() As String
    Private _errorProvider As New ErrorProvider()

#End Region

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso _componentContainer IsNot Nothing Then
            _componentContainer.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
