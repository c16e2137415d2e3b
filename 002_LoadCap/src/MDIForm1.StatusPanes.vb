' Handles small status-bar actions on the main form: showing the program folder and offering to
' open it, routing a pane button through the shared command handler, and opening a URL with the
' system shell.
Imports System.Net.Http
Imports C1.Win.Command
Imports C1.Win.FlexGrid
Imports DORMETO.Update
Imports DormetoCommon
Imports DormetoTriangulate.Delaunay
Imports DORMETO_DLL
Imports Microsoft.Win32
Imports VectorDraw.Geometry
Imports C1.Win.Ribbon
Imports DORMETO.Update.UpdaterFlow
Partial Public Class MDIForm1
    Inherits System.Windows.Forms.Form

    Public Function ShowExecutablePath() As String
        Dim myProgramPath As String
        myProgramPath = Application.StartupPath
        ' The folder is opened only on Yes, by starting the string-table command with the path as
        ' its argument. The path is returned whatever the answer.
        If CUInt(MessageBox.Show(
            text:=StringTable.erp(85783) & myProgramPath & StringTable.erp(85814),
            caption:=StringTable.erp(85961),
            buttons:=MessageBoxButtons.YesNo,
            icon:=MessageBoxIcon.Question)) = DialogResult.Yes Then
            System.Diagnostics.Process.Start(New System.Diagnostics.ProcessStartInfo(StringTable.erp(86005), myProgramPath) With {
        .UseShellExecute = True
    })
        End If
        Return myProgramPath
    End Function

    Private Sub PaneInfoUM_Click(sender As Object, e As EventArgs) Handles Button282.Click
        ' sender is typed as Object, so this assignment is late bound and needs the clicked
        ' control to expose a writable ID at run time.
        sender.ID = 304S
        CommandBars_Excute(sender, EventArgs.Empty)

    End Sub

    Public Sub OpenUrl(url As String)
        Try
            Dim psi = New System.Diagnostics.ProcessStartInfo() With {
    .FileName = url,
    .UseShellExecute = True
}
            Process.Start(psi)
        Catch ex As Exception
            MessageBox.Show(StringTable.erp(85988) & url & StringTable.erp(85918) & ex.Message)
        End Try
    End Sub

End Class
