<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class USC_PREFER
    Inherits System.Windows.Forms.UserControl

    'Richiesto da Progettazione Windows Form
    Private _components As System.ComponentModel.IContainer

    'WARNING: Il codice seguente è richiesto da Progettazione Windows Form
    'Può essere modificato in Progettazione Windows Form.
    'Non modificarlo nell'editor del codice.
    Friend WithEvents firstLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents progressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents secondLinkLabel As System.Windows.Forms.LinkLabel

    ''' <summary>
    ''' Field initializers run before the constructor body, so these dialogs and the error provider
    ''' already exist when InitializeComponent runs. They are not added to _components.
    ''' </summary>
    Private _openFileDialog As New System.Windows.Forms.OpenFileDialog()
    Private _errorProvider As New System.Windows.Forms.ErrorProvider()
    Private _folderBrowser As New System.Windows.Forms.FolderBrowserDialog()
    Private _colorDialog As New System.Windows.Forms.ColorDialog()
    Private _outputPath As String

    ''' <summary>
    ''' InitializeComponent must run first here. Code added after it can rely on every control being
    ''' created and its event handlers wired.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base UserControl is disposed even if disposing the
        ' contained components throws.
        Try
            ' When disposing is False, the call comes from the finalizer, and other managed
            ' objects must not be touched. _components can also be Nothing if no component was
            ' ever put in the container.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
            If disposing Then
                _openFileDialog.Dispose()
                _errorProvider.Dispose()
                _folderBrowser.Dispose()
                _colorDialog.Dispose()
            End If
        Finally
            ' The base class releases the window handle and the child controls, so it must run on
            ' both the disposing and the finalizer paths.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
