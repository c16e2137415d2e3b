' Stand-in for the maker's in-app updater library (Dormeto.Updater: UpdaterStrings, DownloadProgress, UpdaterClient with
' its manifest, Swapper). There is no update server here: the manifest lists no files, so nothing is downloaded or
' installed, and no update has ever left backups to clean.
Imports System.IO
Imports System.Net.Http
Imports System.Threading

Namespace Dormeto.Updater

    ''' <summary>The library's texts are not here. A key that is itself an Italian text (ProgressForm's keys) gives
    ''' that text; an "Updater.*" key gives the placeholder "[" &amp; key &amp; "]".</summary>
    Public NotInheritable Class UpdaterStrings
        Public Const DefaultLanguage As String = "IT"

        Public Shared Function Tr(key As String, Optional lang As String = Nothing) As String
            If key Is Nothing Then Return ""
            If key.StartsWith("Updater.", StringComparison.Ordinal) Then Return "[" & key & "]"
            Return key
        End Function
    End Class

    Public Class DownloadProgress
        Public Property CurrentFile As String = ""
        Public Property BytesDone As Long
        Public Property BytesTotal As Long
        Public Property FilesDone As Integer
        Public Property FilesTotal As Integer
    End Class

    Public Class UpdateManifest
        Public Property Version As String = ""
        Public Property RequiresSetupReinstall As Boolean
        Public Property SetupUrl As String = ""
        Public ReadOnly Property Files As New List(Of String)
    End Class

    Public Class UpdaterClient
        Private ReadOnly _http As HttpClient
        Private ReadOnly _baseUrl As String

        Public Sub New(http As HttpClient, baseUrl As String, s As String)
            _http = http
            _baseUrl = If(baseUrl, "")
        End Sub

        ''' <summary>No update server: the manifest for the version lists no files.</summary>
        Public Function FetchManifestAsync(version As String, ct As CancellationToken) As Task(Of UpdateManifest)
            ct.ThrowIfCancellationRequested()
            Return Task.FromResult(New UpdateManifest With {.Version = If(version, "")})
        End Function

        ''' <summary>Creates the staging folder and downloads the manifest's files into it (none here).</summary>
        Public Function DownloadStagingAsync(manifest As UpdateManifest, stagingDir As String, progress As IProgress(Of DownloadProgress), ct As CancellationToken) As Task
            ct.ThrowIfCancellationRequested()
            Directory.CreateDirectory(stagingDir)
            If progress IsNot Nothing Then progress.Report(New DownloadProgress With {.FilesTotal = manifest.Files.Count})
            Return Task.FromResult(True)
        End Function
    End Class

    Public NotInheritable Class Swapper
        ''' <summary>Backups are left only by an update run; none has run through this stand-in, so none is removed.</summary>
        Public Shared Sub CleanupBackups(installDir As String)
        End Sub
    End Class

End Namespace
