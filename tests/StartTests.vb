Imports System.IO
Imports System.Threading
Imports Xunit

Public Class StartTests

    ''' <summary>Starts LoadCap.exe as its users do (Sub Main, under the test run's X display), answers the refused
    ''' licence's activation box with Enter, and checks that the program reaches its main window's message loop
    ''' with no exception on the way.</summary>
    <Fact>
    Public Sub MainRunsThroughItsStartStepsToTheMainWindow()
        Dim folder As String = AppDomain.CurrentDomain.BaseDirectory
        Dim info As New ProcessStartInfo("mono", """" & Path.Combine(folder, "LoadCap.exe") & """") With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True, .WorkingDirectory = folder}
        info.EnvironmentVariables("MONO_IOMAP") = "all"
        Dim output As New Text.StringBuilder()
        Using program As Process = Process.Start(info)
            Dim collect As DataReceivedEventHandler = Sub(s, e)
                                                          SyncLock output
                                                              output.AppendLine(e.Data)
                                                          End SyncLock
                                                      End Sub
            AddHandler program.OutputDataReceived, collect
            AddHandler program.ErrorDataReceived, collect
            program.BeginOutputReadLine()
            program.BeginErrorReadLine()
            Thread.Sleep(20000)
            Process.Start("xdotool", "key Return").WaitForExit()
            Thread.Sleep(15000)
            Dim running As Boolean = Not program.HasExited
            If running Then program.Kill()
            program.WaitForExit()
            Assert.True(running, output.ToString())
        End Using
        Assert.DoesNotContain("Exception", output.ToString())
    End Sub

    ''' <summary>Sub Main in this process, with a timer for the user: it closes the modal boxes (activation, the
    ''' stratigraphy form), gives the stratigraphy command (279, whose form's Load stops at grid column 10), then ends the
    ''' message loop. The error goes to the program's own handler, which keeps it, and the main window stays open. With no
    ''' handler Mono closes the main window and the stratigraphy's loop never ends: the run stops at its time limit.</summary>
    <Fact>
    Public Sub AnErrorInAFormsLoadIsKeptAndTheMainWindowStaysOpen()
        Dim ticks As Integer
        Dim openAfterTheError As Boolean
        Dim main As LoadCap.MDIForm1 = Nothing
        Dim user As New System.Windows.Forms.Timer With {.Interval = 500}
        AddHandler user.Tick, Sub()
                                  ticks += 1
                                  If main Is Nothing Then main = LoadCap.My.MyProject.Forms.MDIForm1
                                  For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                      If f.Modal Then f.Close()
                                  Next
                                  If ticks = 8 Then main.BeginInvoke(Sub() main.CommandBars_Excute(main.Button32, EventArgs.Empty))
                                  If ticks = 12 Then
                                      openAfterTheError = main.Visible
                                      LoadCap.ProjectState.IsSeismic = False
                                      Application.ExitThread()
                                  End If
                              End Sub
        user.Start()
        LoadCap.ProjectState.Main()
        user.Stop()
        Assert.True(openAfterTheError)
        Assert.Contains(LoadCap.ClassPub.ElencoErrori, Function(e) TypeOf e.Exception Is ArgumentOutOfRangeException)
    End Sub
End Class
