''' <summary>
''' Windows form whose Load handler is empty, so loading it runs nothing extra.
''' </summary>
Public Class Form1
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
