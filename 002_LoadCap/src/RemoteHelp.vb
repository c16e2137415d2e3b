' Opens help asynchronously, adding a context anchor to a .CHM or .PDF help file only when a
' matching page answers. The anchor comes from contextid or contextid2, and
' AddInfo.htm?ctx=<anchor> beside the help file is probed over HTTP before "#ctx=<anchor>" is
' appended. RemoteFileExistsAsync tries HEAD, retries with GET only on a 405 answer, and turns any
' exception into False. Web paths open in the browser, .HTM returns 0 without showing anything,
' and other extensions return -1.
Imports System.Net
Imports System.Net.Http

Module RemoteHelp

    ''' <summary>
    ''' One client serves every probe, and the 3-second timeout bounds how long showing help can
    ''' wait for a request.
    ''' </summary>
    Private ReadOnly _httpClient As HttpClient = New HttpClient(New HttpClientHandler With {
    .AllowAutoRedirect = True,
    .AutomaticDecompression = DecompressionMethods.GZip Or DecompressionMethods.Deflate
}) With {
    .Timeout = TimeSpan.FromSeconds(3)
}

    Private Async Function RemoteFileExistsAsync(url As String) As Task(Of Boolean)
        Try
            ' 1) Prova con HEAD
            Using req As New HttpRequestMessage(HttpMethod.Head, url)
                ' ResponseHeadersRead completes once the headers arrive, so only the status is
                ' fetched, not the body.
                Using resp = Await _httpClient.SendAsync(req, HttpCompletionOption.ResponseHeadersRead)
                    If resp.IsSuccessStatusCode Then Return True
                    If resp.StatusCode <> HttpStatusCode.MethodNotAllowed Then
                        ' es. 404: file non esiste, inutile riprovare con GET
                        Return False
                    End If
                End Using
            End Using

            ' 2) Fallback GET se HEAD non è supportato (Apache/Cloudflare, ecc.)
            Using resp = Await _httpClient.GetAsync(url, HttpCompletionOption.ResponseHeadersRead)
                Return resp.IsSuccessStatusCode
            End Using
        Catch
            ' es. DNS, timeout, ecc.
            Return False
        End Try
    End Function


    Public Async Function HTMLHelpContextualAsync(control As Control, contextid As Integer, Optional contextid2 As String = "") As Task(Of Integer)
        Dim strfin As String

        Dim strPath As String = ClassPub.HelpFile


        If strPath.StartsWith("http", StringComparison.OrdinalIgnoreCase) Then
            ' Apri il link web nel browser predefinito
            Process.Start(New ProcessStartInfo(strPath) With {.UseShellExecute = True})
            Return 0
        End If

        Dim ext As String = System.IO.Path.GetExtension(strPath).ToUpperInvariant()


        Select Case ext
            Case ".HTM"
                Return 0

            Case ".CHM", ".PDF"

                ' Se esiste anchor online 


                Dim anchor As String = ""

                ' For example, contextid 120 gives "120_Top"; contextid2 is used only when
                ' contextid is 0 or less.
                If contextid > 0 Then
                    anchor = contextid.ToString + "_Top"
                ElseIf contextid2.Length > 0 Then
                    anchor = contextid2 + "_Top"
                End If

                strfin = strPath


                If anchor.Length > 0 Then
                    ' Controlla se AddInfo.htm?ctx=<anchor> è raggiungibile
                    Dim base As New Uri(strPath)
                    Dim addInfo As New Uri(base, "AddInfo.htm?ctx=")
                    Dim ctxUrl As Uri = New Uri(addInfo.AbsoluteUri + anchor)

                    Dim existsOnline As Boolean = Await RemoteFileExistsAsync(ctxUrl.ToString())

                    If existsOnline Then

                        strfin = strPath + "#ctx=" + anchor

                    Else
                        strfin = strPath
                    End If


                End If

                ' The help path and any fragment are passed together as the URL.
                Help.ShowHelp(control, strfin)
                Return 0

        End Select

        Return -1

    End Function

End Module
