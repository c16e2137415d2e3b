Imports System.ComponentModel
Imports System.IO
Imports System.Threading
Imports System.Threading.Tasks

Partial Public Class USC_PREFER
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Runs when the download reports completion. On success it announces _outputPath, runs the
    ''' downloaded file and waits for it, then refreshes the four path boxes from stored settings.
    ''' On error it only shows the error message. Being an Async Sub, it returns to its caller at
    ''' the first Await, and the form stays responsive while it waits.
    ''' </summary>
    Private Async Sub ProcessCompleted(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs)
        ' Hidden first, so the bar disappears on both success and failure.
        DownloadProgress.Visible = False

        If e.Error Is Nothing Then
            ' MessageBox.Show is modal, so the downloaded file is launched only after the user
            ' dismisses this message.
            MessageBox.Show(StringTable.erp(83783) & _outputPath, StringTable.erp(83834), MessageBoxButtons.OK, MessageBoxIcon.Information)
            If File.Exists(_outputPath) Then
                ' 30000 ms, so the launched program gets up to 30 seconds before it is asked to
                ' close or is killed.
                Dim timeoutMilliseconds As Integer = 30000

                ' Create a new ProcessStartInfo instance
                Dim startInfo As New ProcessStartInfo With {
                    .FileName = _outputPath
                }

                ' Start the process associated with the file specified by the FileName property
                Using proc As Process = Process.Start(startInfo)

                    ' Wait for the process to be ready (start)
                    proc.WaitForInputIdle()

                    ' Wait for the timeout or until the application exits
                    Await Task.Run(Function() proc.WaitForExit(timeoutMilliseconds))

                    ' The process did not exit within the specified timeout
                    If Not proc.HasExited Then
                        ' Attempt to close it normally
                        If proc.Responding Then
                            ' CloseMainWindow only posts a close request. The 4-second delay gives
                            ' the program time to act on it before the settings are read back.
                            proc.CloseMainWindow()
                            Await Task.Delay(4000)
                        Else
                            ' The process is not responding; force kill it
                            proc.Kill()
                            MessageBox.Show(StringTable.erp(83923))
                        End If
                    End If

                    ' Reads the saved folder from the application's registry settings, falling
                    ' back to the startup folder when none is stored. The four boxes keep their
                    ' old text when that folder does not exist.
                    Dim path As String = GetSetting(StringTable.erp(83810), StringTable.erp(83729), StringTable.erp(83736), Application.StartupPath)
                    If Directory.Exists(path) Then
                        Text1_0.Text = path & StringTable.erp(83722)
                        Text1_1.Text = path & StringTable.erp(83764)
                        Text1_2.Text = path & StringTable.erp(83746)
                        Text1_3.Text = path & StringTable.erp(83755)
                    End If
                End Using
            End If
        Else
            ' The download failed
            MessageBox.Show(e.Error.Message, StringTable.erp(83904), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' A missing folder enables the download link and flags the box. Cancel is never set, so focus
    ''' can still leave the box. An existing folder clears the flag with an empty message. The three
    ''' handlers below follow the same pattern for their own boxes.
    ''' </summary>
    Private Sub Text1_0_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Text1_0.Validating
        If Not Directory.Exists(Text1_0.Text) Then
            DownloadLink.Enabled = True
            _errorProvider.SetError(Text1_0, StringTable.erp(83914))
        Else
            _errorProvider.SetError(Text1_0, "")
        End If
    End Sub

    Private Sub Text1_1_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Text1_1.Validating
        If Not Directory.Exists(Text1_1.Text) Then
            DownloadLink.Enabled = True
            _errorProvider.SetError(Text1_1, StringTable.erp(83952))
        Else
            _errorProvider.SetError(Text1_1, "")
        End If
    End Sub

    Private Sub Text1_2_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Text1_2.Validating
        If Not Directory.Exists(Text1_2.Text) Then
            DownloadLink.Enabled = True
            _errorProvider.SetError(Text1_2, StringTable.erp(83938))
        Else
            _errorProvider.SetError(Text1_2, "")
        End If
    End Sub

    Private Sub Text1_3_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Text1_3.Validating
        If Not Directory.Exists(Text1_3.Text) Then
            DownloadLink.Enabled = True
            _errorProvider.SetError(Text1_3, StringTable.erp(83863))
        Else
            _errorProvider.SetError(Text1_3, "")
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As System.EventArgs) Handles Button1.Click
        ' Cancelling the dialog leaves Text1_Hatch unchanged.
        If _folderBrowser.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Text1_Hatch.Text = _folderBrowser.SelectedPath
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As System.EventArgs) Handles Button2.Click
        Dim ofd As OpenFileDialog = New OpenFileDialog
        ofd.Filter = StringTable.erp(83869)
        ' Only an accepted choice replaces TextBox1. The dialog filter comes from the string
        ' table.
        If ofd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me.TextBox1.Text = ofd.FileName
        End If
    End Sub

    ''' <summary>
    ''' Opens the file named in TextBox1 through the shell, so its associated program runs.
    ''' UseShellExecute is set explicitly because .NET Core and later default it to false. A missing
    ''' file only shows a message.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles InfoLink.LinkClicked
        If File.Exists(Me.TextBox1.Text) Then
            Dim processo As String = Me.TextBox1.Text
            Process.Start(New ProcessStartInfo(processo) With {.UseShellExecute = True})
        Else
            MessageBox.Show(StringTable.erp(83894))
        End If
    End Sub

End Class
