' Drives the in-app update check and install. CheckAndOfferAsync runs the license object's online
' check on a worker thread, reads its result strings and builds a LoadCapUpdater from the license
' and the current install. It then shows one of several message boxes. When the user accepts a
' newer release whose link looks like a manifest file, control passes to RunUpdateAsync, which
' shows a modeless progress form, downloads and stages the package, hands off to the external
' updater and ends the process. Other links are opened through the shell instead, and every
' message uses the language from CurrentLanguage.
Imports Dormeto.Updater

''' <summary>
''' Coordinator del flusso updater LoadCap aggiornamento. Incapsula TUTTA la
''' conoscenza delle dipendenze app-specific (licenza GPA, lingua,
''' ProgressForm) cosi' da lasciare che le Form facciano 2 chiamate a riga:
'''
'''     Await UpdaterFlow.CheckAndOfferAsync()
'''     Await UpdaterFlow.RunUpdateAsync(updater, targetVersionThreeSeg)
''' </summary>
Public Module UpdaterFlow

    ' ========================================================================
    ' CheckAndOfferAsync : check online + dialog + scelta utente
    ' RunUpdateAsync     : download + handoff + chiusura app (cancellabile)
    ' ========================================================================

    ' ========================================================================
    '  CheckAndOfferAsync
    ' ========================================================================

    ''' <summary>
    ''' Esegue il check online degli aggiornamenti disponibili e mostra il
    ''' dialog di proposta. Se l'utente sceglie "Si", delega ad
    ''' <see cref="RunUpdateAsync"/>.
    ''' </summary>
    Public Async Function CheckAndOfferAsync() As Threading.Tasks.Task
        ' The license object is the only source of update data here; when it is Nothing the check
        ' ends silently with no dialog.
        Dim lic = ClassRegistrazione.LicenzaGPA_WP
        If lic Is Nothing Then Exit Function

        ' The language is read once and reused for every dialog of this check, so all texts in one
        ' run match.
        Dim currentLang = CurrentLanguage()
        Dim dlgTitle = Dormeto.Updater.UpdaterStrings.Tr("Updater.Title", currentLang)

        ' The previous cursor is kept so Finally can restore it even if CheckUpdates throws.
        Dim oldCursor = Cursor.Current
        Cursor.Current = Cursors.WaitCursor
        Try
            ' CheckUpdates runs on a thread-pool thread to keep the UI responsive. Its exceptions
            ' are discarded because the outcome is read afterwards from LastCheckResult.
            Await Threading.Tasks.Task.Run(
                Sub()
                    lic.CheckUpdates()
                End Sub)
        Catch
            ' errori gestiti via lic.LastCheckResult
        Finally
            Cursor.Current = oldCursor
        End Try

        ' The "KO" default is neither empty nor "False", so a failing read falls through to the
        ' version comparison below rather than to an error dialog.
        Dim result As String = "KO"
        Try
            result = lic.LastCheckResult
        Catch
            result = "KO"
        End Try

        ' A Nothing or empty result means the check produced no answer: the user gets the
        ' "unavailable" text and nothing else happens.
        If String.IsNullOrEmpty(result) Then
            ' Mostriamo un messaggio dedicato all'utente.
            MessageBox.Show(MsgCheckUnavailable(currentLang),
                dlgTitle,
                MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        ' The comparison ignores case, so "false" and "FALSE" also take this error branch.
        If String.Equals(result, "False", StringComparison.OrdinalIgnoreCase) Then
            ' Il check ha ritornato "False" (errore tecnico).
            MessageBox.Show(MsgCheckError(currentLang),
                dlgTitle,
                MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        ' newThree feeds the license-side availability test. newFour drives the offer and, after
        ' ThreeSegmentOf, becomes the target passed to the updater.
        Dim newThree As String = lic.UpdateVersion
        Dim newFour As String = lic.UpdateVersionForUser
        Dim baseFour As String = lic.version

        ' When the license reports no version, the version detected from the running install
        ' becomes the base for every IsNewer comparison.
        Dim updater As New LoadCapUpdater(DeriveBaseUrl(lic),
                                          If(baseFour, LoadCapUpdater.DetectCurrentVersion()),
                                          LoadCapUpdater.DetectInstallDir())

        ' hasUpdate is consulted only when newFour is blank or not newer. It then chooses the
        ' renewal message over the up-to-date one.
        Dim hasUpdate = lic.UpdateAvailable AndAlso Not String.IsNullOrWhiteSpace(newThree) AndAlso updater.IsNewer(newThree)

        ' The offer depends only on newFour being newer than the base version, not on
        ' lic.UpdateAvailable.
        If Not String.IsNullOrWhiteSpace(newFour) AndAlso updater.IsNewer(newFour) Then
            Dim newIsMajor = updater.IsMajorUpdate(newFour)
            Dim msg = String.Format(Dormeto.Updater.UpdaterStrings.Tr("Updater.NewVersionAvailable", currentLang),
                                    newFour, updater.CurrentVersion) & Environment.NewLine & Environment.NewLine
            If newIsMajor Then
                ' For a major update the alert sits between the offer text and the confirmation
                ' question, each separated by a blank line.
                msg &= Dormeto.Updater.UpdaterStrings.Tr("Updater.MajorUpdateAlert", currentLang) & Environment.NewLine & Environment.NewLine
            End If
            msg &= Dormeto.Updater.UpdaterStrings.Tr("Updater.AskConfirm", currentLang)
            Dim r = MessageBox.Show(msg,
                                    dlgTitle,
                                    MessageBoxButtons.YesNo,
                                    MessageBoxIcon.Question,
                                    MessageBoxDefaultButton.Button1)
            ' Any answer other than Yes ends the flow with nothing downloaded.
            If r <> DialogResult.Yes Then Return

            Dim linkExe = lic.UpdateLinkExe
            ' A link that is not a recognised manifest file cannot be staged, so it is opened
            ' externally and the in-app update is skipped.
            If Not IsManifestInstaller(linkExe) Then
                OpenInBrowser(linkExe)
                Return
            End If

            ' The license and the major flag are forwarded so that RunUpdateAsync can require the
            ' setup flag before handing off.
            Await RunUpdateAsync(updater, LoadCapUpdater.ThreeSegmentOf(newFour), lic, newIsMajor)
        ElseIf hasUpdate Then
            MessageBox.Show(MsgRenewal(currentLang, newThree, newFour, lic),
                            dlgTitle,
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Warning)
        Else
            MessageBox.Show(MsgUpToDate(currentLang, updater.CurrentVersion),
                            dlgTitle,
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Information)
        End If
    End Function

    ' --- pure helpers (testabili senza UI) ---

    Private Function MsgCheckUnavailable(lang As String) As String
        ' A Nothing language falls back to the library default. Matching is by prefix on the
        ' upper-cased code, so "de" and "de-CH" both pick German. The first true Case wins, and
        ' any unmatched code gets English.
        Dim langUp = (If(lang, Dormeto.Updater.UpdaterStrings.DefaultLanguage)).ToUpper()
        Select Case True
            Case langUp.StartsWith("DE") : Return "Die Online-Update-Prüfung ist aktuell nicht verfügbar. Bitte versuchen Sie es später erneut."
            Case langUp.StartsWith("ES") : Return "La comprobación de actualizaciones en línea no está disponible en este momento. Inténtalo más tarde."
            Case langUp.StartsWith("PT") : Return "A verificação de actualizações online não está disponível neste momento. Tente novamente mais tarde."
            Case Else : Return "Check online updates currently not available. Please try later."
        End Select
    End Function

    Private Function MsgCheckError(lang As String) As String
        Dim langUp = (If(lang, Dormeto.Updater.UpdaterStrings.DefaultLanguage)).ToUpper()
        Select Case True
            Case langUp.StartsWith("DE") : Return "Die Online-Prüfung konnte nicht abgeschlossen werden. Wir empfehlen, die Verbindung zu prüfen oder später erneut zu versuchen."
            Case langUp.StartsWith("ES") : Return "La comprobación en línea no ha podido completarse. Te recomendamos comprobar la conexión o inténtalo más tarde."
            Case langUp.StartsWith("PT") : Return "A verificação online não conseguiu concluir-se. Recomendamos verificar a ligação ou tente novamente mais tarde."
            Case Else : Return "The online check could not be completed. We suggest to check the connection or try again later."
        End Select
    End Function

    ''' <summary>
    ''' A link counts as a manifest installer by its ending alone, after trimming and lower-casing.
    ''' For example, " .../Off_Upgrade.CONF " ends with "off_upgrade.conf" and returns True, while a
    ''' link ending in ".exe" returns False.
    ''' </summary>
    Private Function IsManifestInstaller(linkExe As String) As Boolean
        If String.IsNullOrWhiteSpace(linkExe) Then Return False
        Dim ul = linkExe.Trim().ToLowerInvariant()
        Return ul.EndsWith("conf.ini") OrElse
               ul.EndsWith("off_repository.conf") OrElse
               ul.EndsWith("off_upgrade.conf")
    End Function

    Private Sub OpenInBrowser(url As String)
        If String.IsNullOrWhiteSpace(url) Then Return
        Try
            ' UseShellExecute lets the system open the URL with its default handler. Any failure
            ' is swallowed, so the user sees nothing in that case.
            Process.Start(New ProcessStartInfo(url) With {.UseShellExecute = True})
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Same prefix-based language choice as the other message helpers; the version is inserted as
    ''' given.
    ''' </summary>
    Private Function MsgUpToDate(lang As String, version As String) As String
        Dim langUp = (If(lang, Dormeto.Updater.UpdaterStrings.DefaultLanguage)).ToUpper()
        Select Case True
            Case langUp.StartsWith("DE")
                Return "Sie verwenden bereits die neueste Version von LoadCap.NET (" & version & ")."
            Case langUp.StartsWith("ES")
                Return "Estás utilizando la última versión de LoadCap.NET (" & version & ")."
            Case langUp.StartsWith("PT")
                Return "Está a utilizar a versão mais recente do LoadCap.NET (" & version & ")."
            Case Else
                Return "You are already using the latest version of LoadCap.NET (" & version & ")."
        End Select
    End Function

    ''' <summary>
    ''' lic is late-bound, so DataRinnovoUpdater is resolved at run time and converted with CDate. A
    ''' failing call, a failing conversion or a date not past the threshold leaves the renewal-date
    ''' line out.
    ''' </summary>
    Private Function MsgRenewal(lang As String, newThree As String, newFour As String, lic As Object) As String
        Dim langUp = (If(lang, Dormeto.Updater.UpdaterStrings.DefaultLanguage)).ToUpper()
        Dim dateRenewal As String = ""
        Try
            Dim d = CDate(lic.DataRinnovoUpdater())
            If d > New Date(2000, 1, 1) Then dateRenewal = d.ToString("dd/MM/yyyy")
        Catch
        End Try
        ' hasRelease selects the text that names newFour and newThree. Without it, the generic
        ' text has no trailing break, so two line breaks are added before the closing sentence.
        Dim hasRelease As Boolean = Not String.IsNullOrWhiteSpace(newFour)

        Select Case True
            Case langUp.StartsWith("DE")
                If hasRelease Then
                    Dim msg = "Eine neue Version von LoadCap.NET ist verfügbar: " & newFour & "." & vbCrLf &
                           "Um das Update zu erwerben, kontaktieren Sie uns bitte per E-Mail: " & newThree & vbCrLf
                    If dateRenewal <> "" Then msg &= " Ende Ihrer Support- und Wartungsübernahme-vertrag: " & dateRenewal & vbCrLf
                    Return msg & vbCrLf & "Update verfügbar."
                Else
                    Dim msg = "Eine neue Version von LoadCap.NET ist verfügbar."
                    If dateRenewal <> "" Then msg &= " Ende Ihrer Support- und Wartungsübernahme-vertrag: " & dateRenewal & vbCrLf
                    Return msg & vbCrLf & vbCrLf & "Update verfügbar."
                End If
            Case langUp.StartsWith("ES")
                If hasRelease Then
                    Dim msg = "Nueva versión LoadCap.NET disponible: " & newFour & "." & vbCrLf &
                           "Para adquirir el update contáctenos por eMail: " & newThree & vbCrLf
                    If dateRenewal <> "" Then msg &= " Fin de su contrato de mantenimiento y soporte: " & dateRenewal & vbCrLf
                    Return msg & vbCrLf & "Update disponible."
                Else
                    Dim msg = "Nueva versión LoadCap.NET disponible."
                    If dateRenewal <> "" Then msg &= " Fin de su contrato de mantenimiento y soporte: " & dateRenewal & vbCrLf
                    Return msg & vbCrLf & vbCrLf & "Update disponible."
                End If
            Case langUp.StartsWith("PT")
                If hasRelease Then
                    Dim msg = "Esta disponível a nova versão do LoadCap.NET: " & newFour & "." & vbCrLf &
                           "Para adquirir o update, contacte-nos por e-mail: " & newThree & vbCrLf
                    If dateRenewal <> "" Then msg &= " Fim do seu acordo de suporte e manutenção: " & dateRenewal & vbCrLf
                    Return msg & vbCrLf & "Update disponível."
                Else
                    Dim msg = "Está disponível uma nova versão do LoadCap.NET."
                    If dateRenewal <> "" Then msg &= " Fim do seu acordo de suporte e manutenção: " & dateRenewal & vbCrLf
                    Return msg & vbCrLf & vbCrLf & "Update disponível."
                End If
            Case Else
                If hasRelease Then
                    Dim msg = "New LoadCap.NET version available: " & newFour & "." & vbCrLf &
                           "To acquire the update, please contact us by email: " & newThree & vbCrLf
                    If dateRenewal <> "" Then msg &= " End of Your technical Support and Maintenance agreement: " & dateRenewal & vbCrLf
                    Return msg & vbCrLf & "Update available."
                Else
                    Dim msg = "New LoadCap.NET version available."
                    If dateRenewal <> "" Then msg &= " End of Your technical Support and Maintenance agreement: " & dateRenewal & vbCrLf
                    Return msg & vbCrLf & vbCrLf & "Update available."
                End If
        End Select
    End Function

    ' ========================================================================
    '  RunUpdateAsync : download + handoff con progress modeless
    ' ========================================================================

    ''' <summary>
    ''' Esegue la procedura di aggiornamento: mostra <see cref="ProgressForm"/> con
    ''' progress %, scarica + staging via <see cref="LoadCapUpdater.DownloadAndStageAsync"/>,
    ''' gestisce user-cancel (nessuno spawn => l'app resta viva), poi
    ''' <see cref="LoadCapUpdater.HandoffToUpdater"/> e <c>Environment.Exit(0)</c>.
    ''' </summary>
    Public Async Function RunUpdateAsync(updater As LoadCapUpdater,
                                          targetVersionThreeSeg As String,
                                          Optional lic As Object = Nothing,
                                          Optional isMajor As Boolean = False) As Threading.Tasks.Task

        ' Show rather than ShowDialog keeps the form modeless, so this method continues at once.
        ' DoEvents lets the form paint before the download starts.
        Dim progModeless As New ProgressForm()
        progModeless.Show()
        Application.DoEvents()

        Try
            ' Progress(Of T) captures the synchronization context current at creation. Created
            ' here on the calling thread, it posts each report back to that thread for the form to
            ' handle.
            Dim progressHandler = New Progress(Of Dormeto.Updater.DownloadProgress)(
                AddressOf progModeless.ReportProgress)

            ' The form's Token lets the user cancel. Cancellation arrives as
            ' OperationCanceledException, is caught silently below, and the app keeps running.
            Dim zipPath As String = Await updater.DownloadAndStageAsync(
                targetVersionThreeSeg, progressHandler, progModeless.Token)

            ' For a major update the package is already staged, but the handoff still needs the
            ' license's UpdateLinkSetup to convert to True. A read error or False closes the form,
            ' reports the problem and returns without a handoff.
            If isMajor AndAlso lic IsNot Nothing Then
                Dim currentLang = CurrentLanguage()
                Dim metaSetup As Boolean
                Try
                    metaSetup = CBool(lic.UpdateLinkSetup())
                Catch ex As Exception
                    If Not progModeless.IsDisposed Then progModeless.Close()
                    MessageBox.Show(
                        String.Format(Dormeto.Updater.UpdaterStrings.Tr("Updater.ErrMajorSetupRead", currentLang), ex.Message),
                        Dormeto.Updater.UpdaterStrings.Tr("Updater.Title", currentLang),
                        MessageBoxButtons.OK,
                        MessageBoxIcon.Error)
                    Return
                End Try
                If Not metaSetup Then
                    If Not progModeless.IsDisposed Then progModeless.Close()
                    MessageBox.Show(
                        Dormeto.Updater.UpdaterStrings.Tr("Updater.ErrMajorNoSetup", currentLang),
                        Dormeto.Updater.UpdaterStrings.Tr("Updater.Title", currentLang),
                        MessageBoxButtons.OK,
                        MessageBoxIcon.Error)
                    Return
                End If
            End If

            ' The short pause leaves the completed state visible before the process ends.
            progModeless.MarkComplete()
            Await Threading.Tasks.Task.Delay(800)

            ' The running executable's path goes to the handoff. Environment.Exit follows at once,
            ' and because Exit does not run Finally blocks, a successful handoff never reaches the
            ' Close below.
            updater.HandoffToUpdater(targetVersionThreeSeg, zipPath, Application.ExecutablePath)

            ' Clean shutdown: il vecchio processo LoadCap.NET termina subito.
            Environment.Exit(0)

        Catch ex As OperationCanceledException
            ' silenzioso: l'utente ha annullato lo staging.
        Catch ex As SetupReinstallRequiredException
            ' Cambio major: l'aggiornamento in place non e' supportato, serve
            ' reinstallazione manuale. Mostriamo un messaggio chiaro all'utente
            ' e NON eseguiamo il handoff.
            Dim lang = CurrentLanguage()
            ' The reinstall text is followed by either the setup URL from the exception or the
            ' no-URL text, chosen by whether SetupUrl is blank.
            Dim msg = Dormeto.Updater.UpdaterStrings.Tr("Updater.ErrMajorReinstallRequired", lang) & Environment.NewLine & Environment.NewLine
            If String.IsNullOrWhiteSpace(ex.SetupUrl) Then
                msg &= Dormeto.Updater.UpdaterStrings.Tr("Updater.ErrMajorReinstallNoUrl", lang)
            Else
                msg &= String.Format(Dormeto.Updater.UpdaterStrings.Tr("Updater.ErrMajorReinstallWithUrl", lang), ex.SetupUrl)
            End If
            MessageBox.Show(msg, Dormeto.Updater.UpdaterStrings.Tr("Updater.Title", lang), MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            ' Any other failure, including one thrown by HandoffToUpdater, shows the
            ' staging-failed text followed by the exception message.
            Dim lang = CurrentLanguage()
            MessageBox.Show(
                Dormeto.Updater.UpdaterStrings.Tr("Updater.ErrStagingFailed", lang) & Environment.NewLine & Environment.NewLine & ex.Message,
                Dormeto.Updater.UpdaterStrings.Tr("Updater.Title", lang),
                MessageBoxButtons.OK,
                MessageBoxIcon.Error)
        Finally
            ' The IsDisposed guard is needed because the major-update branches may already have
            ' closed the form. Closing a modeless form also disposes it.
            If Not progModeless.IsDisposed Then progModeless.Close()
        End Try
    End Function

    ' ========================================================================
    '  Cleanup residuo + rilevamento lingua + lookup versione corrente
    ' ========================================================================

    Public Sub CleanupPreviousBackups()
        ' Delegates to the shared LoadCapUpdater routine so callers need only this module.
        LoadCapUpdater.CleanupPreviousBackups()
    End Sub

    Private Function CurrentLanguage() As String
        Try
            ' Any failure while reading the translator yields "EN", which the message helpers
            ' treat as English.
            Return Dormeto.Translation.ClassTranslate.Translate().CurrentLanguage
        Catch
            Return "EN"
        End Try
    End Function

    ''' <summary>
    ''' Keeps the link up to and including its last slash, so ".../app/version.txt" becomes
    ''' ".../app/". A blank link, a link with no slash or with its only slash first, or any failure
    ''' falls back to the fixed base URL.
    ''' </summary>
    Private Function DeriveBaseUrl(lic As Object) As String
        ' Deriviamo il baseUrl dalla propria licenza: la cartella che contiene
        ' il link della versione.
        Try
            Dim link = TryCast(lic.UpdateVersionLink(), String)
            If Not String.IsNullOrWhiteSpace(link) Then
                Dim idx = link.LastIndexOf("/"c)
                If idx > 0 Then
                    Return link.Substring(0, idx) & "/"
                End If
            End If
        Catch
        End Try
        Return "https://downloads.example/distrib_110/"
    End Function

End Module
