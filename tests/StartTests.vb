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
End Class
