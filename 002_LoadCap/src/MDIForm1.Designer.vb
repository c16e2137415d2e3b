Partial Class MDIForm1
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
            If Not _components Is Nothing Then
                _components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer
    Private _toolTip As System.Windows.Forms.ToolTip = New System.Windows.Forms.ToolTip()
    Private _openFileDialog As System.Windows.Forms.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
    Private _saveFileDialog As System.Windows.Forms.SaveFileDialog = New System.Windows.Forms.SaveFileDialog()
    Private _demoTimer As System.Windows.Forms.Timer = New System.Windows.Forms.Timer()
    Public WithEvents Picture4 As System.Windows.Forms.PictureBox
#End Region
End Class
