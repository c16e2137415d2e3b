Imports System.IO
Imports System.Net.Http
Imports System.Threading
Imports Dormeto.Updater

''' <summary>
''' Wrapper di alto livello attorno a <see cref="UpdaterClient"/> per LOADCAP.
''' Confronta le versioni, scarica i file nella cartella di staging e
''' avvia l'updater esterno.
''' </summary>
Public Class LoadCapUpdater

  Public Const ProductName As String = "loadcap"

  Public ReadOnly Property BaseUrl As String

  Public ReadOnly Property CurrentVersion As String

  Public ReadOnly Property InstallDir As String

  Public Sub New(baseUrl As String, currentVersionFourSeg As String, installDir As String)
    ' The stored base URL never ends with a slash.
    Me.BaseUrl = baseUrl.TrimEnd("/"c)
    Me.CurrentVersion = currentVersionFourSeg
    ' Kept without a trailing separator because it is passed verbatim to the external updater.
    Me.InstallDir = installDir.TrimEnd(System.IO.Path.DirectorySeparatorChar, System.IO.Path.AltDirectorySeparatorChar)
  End Sub

  ''' <summary>
  ''' True se <paramref name="remoteVersion"/> (2/3/4 segmenti) e' strettamente
  ''' maggiore di <see cref="CurrentVersion"/> dopo il padding per confronto.
  ''' </summary>
  Public Function IsNewer(remoteVersion As String) As Boolean
    If String.IsNullOrWhiteSpace(remoteVersion) Then Return False
    Try
      Dim re = ParseFour(remoteVersion)
      Dim rl = ParseFour(CurrentVersion)
      For i = 0 To 3
        If re(i) > rl(i) Then Return True
        If re(i) < rl(i) Then Return False
      Next
      Return False
    Catch
      Return False
    End Try
  End Function

  ''' <summary>
  ''' True se i primi 3 segmenti sono diversi tra le versioni.
  ''' </summary>
  Public Function IsMajorUpdate(remoteVersion As String) As Boolean
    If String.IsNullOrWhiteSpace(remoteVersion) Then Return False
    Try
      ' Text comparison of the first three segments, so a change only in the fourth segment is not
      ' major, and "2.01.3" differs from "2.1.3".
      Return ThreeSegmentOf(remoteVersion) <> ThreeSegmentOf(CurrentVersion)
    Catch
      Return False
    End Try
  End Function

  Public Shared Function ThreeSegmentOf(fourSegment As String) As String
    If String.IsNullOrWhiteSpace(fourSegment) Then Return fourSegment
    Dim parts = fourSegment.Split("."c)
    If parts.Length < 3 Then Return fourSegment
    Return $"{parts(0)}.{parts(1)}.{parts(2)}"
  End Function

  ''' <summary>
  ''' Scarica il manifest e i file nella cartella di staging e ritorna il
  ''' path di staging.
  ''' </summary>
  Public Async Function DownloadAndStageAsync(targetVersionThreeSeg As String,
                                              progress As IProgress(Of DownloadProgress),
                                              ct As CancellationToken) As Task(Of String)
    Using httpClient As New HttpClient()
      ' Longer than the HttpClient default of 100 seconds so large files can finish.
      httpClient.Timeout = TimeSpan.FromMinutes(10)
      Dim client = New UpdaterClient(httpClient, BaseUrl, "")
      Dim manifest = Await client.FetchManifestAsync(targetVersionThreeSeg, ct).ConfigureAwait(False)
      ' Checked before anything is downloaded, so staging is left untouched.
      If manifest.RequiresSetupReinstall Then
        Throw New SetupReinstallRequiredException(manifest.SetupUrl)
      End If
      Dim stagingPath = StagingPathFor(targetVersionThreeSeg)
      Await client.DownloadStagingAsync(manifest, stagingPath, progress, ct).ConfigureAwait(False)
      Return stagingPath
    End Using
  End Function

  Public Sub HandoffToUpdater(targetVersionThreeSeg As String,
                              stagingDir As String, hostExePath As String)
    Dim updaterPath = Path.Combine(InstallDir, "loadcap.updater.exe")
    If Not File.Exists(updaterPath) Then
      Throw New FileNotFoundException("External updater not found.", updaterPath)
    End If

    ' UseShellExecute is required for the "runas" verb to show the elevation prompt; if the user
    ' declines, Process.Start throws.
    Dim si = New ProcessStartInfo(updaterPath) With {
      .UseShellExecute = True,
      .Verb = "runas",
      .WorkingDirectory = InstallDir
    }
    ' Each switch and its value are joined with no separator, for example "-ParentPid1234".
    si.Arguments &= " """ & "-CancelBloccook" & """"
    si.Arguments &= " """ & "-ParentPid" & Process.GetCurrentProcess().Id.ToString() & """"
    si.Arguments &= " """ & "-InstallDir" & InstallDir & """"
    si.Arguments &= " """ & "-StagingDir" & stagingDir & """"
    si.Arguments &= " """ & "-templab" & ThreeSegmentOf(CurrentVersion) & """"
    si.Arguments &= " """ & "-HostExe" & hostExePath & """"
    Process.Start(si)
  End Sub

  ''' <summary>
  ''' Cartella di staging fuori da InstallDir:
  '''   %LOCALAPPDATA%\loadcap.updater\staging\update_&lt;T&gt;
  ''' </summary>
  Public Function StagingPathFor(targetVersionThreeSeg As String) As String
    Dim stagingRoot = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData),
                            "loadcap.updater", "staging")
    ' Only the root is created here; the update_ folder is left to the download.
    Directory.CreateDirectory(stagingRoot)
    Return Path.Combine(stagingRoot, $"update_{targetVersionThreeSeg}")
  End Function

  ''' <summary>
  ''' Pulizia all'avvio dei backup della corsa precedente in InstallDir.
  ''' </summary>
  Public Shared Sub CleanupPreviousBackups()
    Try
      ' Failures are ignored so that startup continues.
      Swapper.CleanupBackups(DetectInstallDir())
    Catch
    End Try
  End Sub

  Public Shared Function DetectCurrentVersion() As String
    Try
      Dim v = FileVersionInfo.GetVersionInfo(Application.ExecutablePath)
      Return $"{v.FileMajorPart}.{v.FileMinorPart}.{v.FileBuildPart}.{v.FilePrivatePart}"
    Catch
      ' With this fallback any valid remote version compares as newer.
      Return "0.0.0.0"
    End Try
  End Function

  Public Shared Function DetectInstallDir() As String
    Return AppContext.BaseDirectory.TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar)
  End Function

  Private Shared Function ParseFour(text As String) As Integer()
    Dim parts = text.Split("."c)
    Dim result(0 To 3) As Integer
    For i = 0 To 3
      ' Segments beyond the fourth are ignored, and Integer.Parse throws on non-numeric text.
      If i < parts.Length Then result(i) = Integer.Parse(parts(i))
    Next
    Return result
  End Function

End Class

''' <summary>
''' Sollevata quando l'aggiornamento richiede la reinstallazione tramite setup.
''' </summary>
Public Class SetupReinstallRequiredException
  Inherits Exception

  Public Sub New(setupUrl As String)
    MyBase.New("Reinstallation required")
    Me.SetupUrl = setupUrl
  End Sub

  ''' <summary>URL del file setup indicato dal manifest.</summary>
  Public ReadOnly Property SetupUrl As String
End Class
