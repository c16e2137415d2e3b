Public Class FormSplsh

    ''' <summary>
    ''' Stato avanzamento inizializzazione
    ''' </summary>
    Public Property InfoProgress() As String

    Public Sub New()

        ' Chiamata richiesta dalla finestra
        InitializeComponent()

        ' Replaces the designer text with the product name.
        LabelTitle.Text = Application.ProductName

        ' Intervento aggiunto in quanto il font utilizza l'antialias (Segoe Ui)
        LabelTitle.BackColor = Color.Transparent
        LabelStatus.BackColor = Color.Transparent
    End Sub
    ''' <summary>
    ''' A click on the form background closes it; clicks on child controls do not raise this event.
    ''' </summary>
    Private Sub FormSplsh_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown
        Me.Close()
    End Sub
    Private Sub Label4_Click(sender As Object, e As EventArgs)

    End Sub
    Private Sub FormSplsh_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
