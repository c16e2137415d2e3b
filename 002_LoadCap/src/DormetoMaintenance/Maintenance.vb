' Decides when a maintenance-expiry banner should appear for a product, and builds the localized
' texts for the banner and for the modal notice. DaysLeft measures the expiry against a date taken
' from DataProtetta, which never falls below the latest date already stored for that product in
' the current user's registry, so turning the system clock back does not raise the count.
' ChiaveMilestone turns the remaining days into a milestone string. ShouldShow shows the banner
' only while that string differs from the one MarkDismissed stored, so a dismissal lasts until the
' next milestone. ResetFlag clears both stored values, and OpenRenew hands the renewal address to
' the shell.
Imports System
Imports System.Windows.Forms
Imports Microsoft.Win32
Imports Dormeto.Translation

Namespace DormetoMaintenance
''' <summary>
''' Avvisi di scadenza della manutenzione: banner, milestone dismessi nel registry e rinnovo.
''' Un avviso nella finestra prima della scadenza, uno subito dopo, poi uno ogni 60 giorni.
''' Durate configurabili nel blocco Const sotto.
''' </summary>
Public Module Maintenance

    ' CONFIG PERIODI DI AVVISO — modifica QUI i due tempi
    '    GiorniPeriodoPreScadenza  → finestra di avviso attorno alla scadenza (da +30 a -30 gg)
    '    GiorniPeriodoPostScadenza → cadenza degli avvisi oltre la finestra (60 gg)
    Private Const GiorniPeriodoPostScadenza As Integer = 60
    ''' <summary>
    ''' The same value bounds both sides of the expiry: 30 to 1 remaining days give "PRE+", and 0 to
    ''' -30 give "PRE-".
    ''' </summary>
    Private Const GiorniPeriodoPreScadenza As Integer = 30

    ' URL apertura per rinnovo/riacquisto.
    Private Const UrlCacheDormeto As String = "https://www.dormeto.example"
    ' Percorso chiave registry "scadenza vista/dismessa".
    Private Const RegPercorsoDormeto As String = "Software\Dormeto\Maintenance"

    ' ─── LINGUA CORRENTE ────────────────────────────────────────────────────────────
    ''' <summary>Lingua corrente del traduttore (sigla in maiuscolo, es. "EN").</summary>
    Public Function CurrentLang() As String
        ' Any exception from the translator gives "EN", and so does a blank language.
        Try
            Dim l As String = ClassTranslate.Translate().CurrentLanguage
            If String.IsNullOrWhiteSpace(l) Then Return "EN"
            ' The value is trimmed and upper-cased so that " it" becomes "IT", which matches the
            ' Select Case labels in BuildText and BlockText.
            Return l.Trim().ToUpperInvariant()
        Catch
            Return "EN"
        End Try
    End Function

    ' ═══════════════════════════════════════════════════════════════════════════════════
    '  DATA CORRENTE PROTETTA
    ' ═══════════════════════════════════════════════════════════════════════════════════

    ''' <summary>
    ''' Data corrente protetta contro manipolazioni a ritroso del calendario.
    ''' </summary>
    Private Function DataProtetta(ByVal chiave As String) As Date
        ' Starts from the real calendar date and is raised to the stored date only when the stored
        ' one is later.
        Dim oggiReale As Date = Date.Today
        Try
            Using rk As RegistryKey = Registry.CurrentUser.OpenSubKey(RegPercorsoDormeto)
                If rk IsNot Nothing Then
                    Dim v As Object = rk.GetValue(chiave & "_UltimaOgg")
                    Dim pset As Date
                    ' A missing or unparsable stored value leaves today's date in place. For
                    ' example, if the stored date is ten days after today because the clock was
                    ' moved back, the stored date wins.
                    If v IsNot Nothing AndAlso Date.TryParse(v.ToString(), pset) _
                       AndAlso pset > oggiReale Then
                        oggiReale = pset
                    End If
                End If
            End Using
            ' Writes back whichever date was chosen, so the stored value can only move forward. As
            ' a result, every call to DataProtetta, and so every call to DaysLeft, writes to the
            ' registry.
            Using rk As RegistryKey = Registry.CurrentUser.CreateSubKey(RegPercorsoDormeto)
                rk.SetValue(chiave & "_UltimaOgg", oggiReale.ToString("yyyy-MM-dd"), RegistryValueKind.String)
            End Using
        Catch
        End Try
        Return oggiReale
    End Function

    ''' <summary>Giorni residui rispetto a oggi (data protetta).</summary>
    Public Function DaysLeft(ByVal productKey As String, ByVal expiry As Date) As Integer
        ' Times of day are dropped before subtracting. An expiry ten days after the protected date
        ' gives 10, and one five days before it gives -5.
        Return (expiry.Date - DataProtetta(productKey).Date).Days
    End Function

    ' ═══════════════════════════════════════════════════════════════════════════════════
    '  MILESTONE DEGLI AVVISI
    ' ═══════════════════════════════════════════════════════════════════════════════════

    ''' <summary>
    ''' Calcola il "milestone corrente" per i giorni residui:
    ''' ─ da +30 a +1: un solo avviso prima della scadenza.
    ''' ─ da 0 a -30:  un solo avviso subito dopo la scadenza.
    ''' ─ oltre:       un nuovo avviso ogni 60 gg. Ritorno "" = niente banner.
    ''' </summary>
    Private Function ChiaveMilestone(ByVal d As Integer) As String
        ' More than 30 days left means no milestone yet, shown by an empty string.
        If d > GiorniPeriodoPreScadenza Then Return ""
        If d > 0 Then Return "PRE+"
        If d >= -GiorniPeriodoPreScadenza Then Return "PRE-"
        ' Each 60-day block past -30 gets its own index. d = -31 gives (31-30-1)\60 = 0, so
        ' "POST+0"; d = -90 gives 59\60 = 0, still "POST+0"; d = -91 gives 60\60 = 1, so "POST+1".
        ' The numerator is never negative here, so the integer division rounds down.
        Dim norm As Integer = (-d - GiorniPeriodoPreScadenza - 1) \ GiorniPeriodoPostScadenza
        Return "POST+" & CStr(norm)
    End Function

    ''' <summary>
    ''' True se il banner può essere mostrato (milestone corrente non già dismesso).
    ''' Usa la data protetta per gestire la scadenza vista senza clock-rollback.
    ''' </summary>
    Public Function ShouldShow(ByVal productKey As String, ByVal expiry As Date) As Boolean
        Try
            ' An expiry on or before this fixed cutoff is taken as "no expiry set", and no banner
            ' is shown.
            If expiry <= New Date(2020, 1, 1) Then Return False
            ' The expiry day itself is checked against the real calendar date, not the protected
            ' one, and it never shows a banner.
            If expiry.Date = Date.Today Then Return False
            Dim m As String = ChiaveMilestone(DaysLeft(productKey, expiry))
            If m = "" Then Return False
            ' This literal is the same path as RegPercorsoDormeto.
            Using rk As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\Dormeto\Maintenance")
                If rk Is Nothing Then Return True
                Dim v As Object = rk.GetValue(productKey & "_Dismessa")
                If v Is Nothing Then Return True
                ' The banner is hidden only when the stored milestone equals the current one. Once
                ' the days cross into another milestone, the strings differ and the banner shows
                ' again.
                Return v.ToString() <> m
            End Using
        Catch
            ' Any failure hides the banner rather than raising an error.
            Return False
        End Try
    End Function

    ''' <summary>Segna il milestone corrente come dismesso (persistito per le sessioni future).</summary>
    Public Sub MarkDismissed(ByVal productKey As String, ByVal expiry As Date)
        Try
            ' The milestone is worked out again when the click happens, so the value stored is the
            ' one current at dismissal time. An empty milestone is stored as "", but ShouldShow
            ' returns False for that case before it reads the registry.
            Dim m As String = ChiaveMilestone(DaysLeft(productKey, expiry))
            Using rk As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\Dormeto\Maintenance")
                rk.SetValue(productKey & "_Dismessa", m, RegistryValueKind.String)
            End Using
        Catch
        End Try
    End Sub

    ''' <summary>Rimuove la chiave registry "dismessa" di un prodotto.</summary>
    Public Sub ResetFlag(ByVal productKey As String)
        Try
            ' The key is opened writable. DeleteValue with False does not throw when a value is
            ' missing.
            Using rk As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\Dormeto\Maintenance", True)
                If rk IsNot Nothing Then
                    rk.DeleteValue(productKey & "_Dismessa", False)
                    ' Removing the stored date as well means the next DataProtetta call starts
                    ' again from today's date.
                    rk.DeleteValue(productKey & "_UltimaOgg", False)
                End If
            End Using
        Catch
        End Try
    End Sub

    ' ─── APERTURA SITO RINNOVO ──────────────────────────────────────────────────────
    Public Sub OpenRenew()
        Try
            ' UseShellExecute passes the address to the system's default handler. Failures to
            ' launch are ignored.
            Process.Start(New ProcessStartInfo(UrlCacheDormeto) With {.UseShellExecute = True})
        Catch
        End Try
    End Sub

    ' ─── BANNER MANUTENZIONE ─────────────────────────────────────────────────────────
    Public Function CreateInfoBar(ByVal productKey As String, ByVal expiry As Date) As Control
        ' Building the banner also calls DaysLeft, which updates the stored protected date.
        Return New MaintenanceInfoBar(productKey, expiry)
    End Function

    ''' <summary>Il prodotto e' scaduto se la data di scadenza e' gia' passata.</summary>
    Public Function IsExpired(ByVal productKey As String, ByVal expiry As Date) As Boolean
        ' These are the same two guards as in ShouldShow. Beyond them, the product counts as
        ' expired only when the protected day count is negative.
        If expiry <= New Date(2020, 1, 1) Then Return False
        If expiry.Date = Date.Today Then Return False
        Return DaysLeft(productKey, expiry) < 0
    End Function

    ' ─── AVVISO MODALE ───────────────────────────────────────────────────────────────
    Public Sub ShowExpiredFeatureMessage(ByVal owner As System.Windows.Forms.IWin32Window, ByVal expiry As Date)
        Try
            ' Only Title and Body are used here. Answering Yes opens the renewal page.
            Dim d As MaintText = BlockText(CurrentLang(), expiry)
            If MessageBox.Show(owner, d.Body, d.Title, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.Yes Then OpenRenew()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' BlockText fills only Title and Body, while BuildText fills all four fields.
    ''' </summary>
    Public Structure MaintText
        Public Title As String
        Public Body As String
        Public RenewLabel As String
        Public DismissTip As String
    End Structure

    ''' <summary>Testo dell'avviso modale di prodotto scaduto.</summary>
    Public Function BlockText(ByVal lang As String, ByVal expiry As Date) As MaintText
        ' The date uses the current culture's short pattern, whatever language is chosen for the
        ' text.
        Dim d As String = expiry.ToShortDateString()
        Dim u As String = UrlCacheDormeto
        ' A null language becomes "", which falls to the English Case Else, as any unknown code
        ' does.
        Select Case (If(lang, "")).ToUpperInvariant()
            Case "IT"
                Return New MaintText With {.Title = " Prodotto scaduto",
                    .Body = " Il prodotto è scaduto in data " & d & ". Per rinnovare, visita " & u & "."}
            Case "FR"
                Return New MaintText With {.Title = " Produit expiré",
                    .Body = " Le produit est expiré le " & d & ". Pour le renouveler, visitez " & u & "."}
            Case "DE"
                Return New MaintText With {.Title = " Produkt abgelaufen",
                    .Body = " Das Produkt ist am " & d & " abgelaufen. Zur Erneuerung besuchen Sie " & u & "."}
            Case "ES"
                Return New MaintText With {.Title = " Producto expirado",
                    .Body = " El producto ha expirado el " & d & ". Para renovarlo, visita " & u & "."}
            Case Else
                Return New MaintText With {.Title = " Product expired",
                    .Body = " The product expired on " & d & ". To renew it, visit " & u & "."}
        End Select
    End Function

    ''' <summary>
    ''' Testo del banner manutenzione, localizzato (IT/EN/FR/DE/ES).
    ''' </summary>
    Public Function BuildText(ByVal lang As String, ByVal d As Integer, ByVal expiry As Date) As MaintText
        Dim exp As String = expiry.ToShortDateString()
        ' Zero counts as expired, so on a protected day count of 0 the text already says the
        ' product has expired. This is the same threshold the banner uses for its red colors.
        Dim scaduta As Boolean = (d <= 0)

        Select Case (If(lang, "")).ToUpperInvariant()
            Case "IT"
                Dim rl As String = " Rinnova ora "
                Dim dt As String = "Nascondi questo banner di manutenzione..."
                If scaduta Then
                    ' The format arguments are passed as d then exp, so {1} is the expiry date.
                    Return New MaintText With {.Title = " Scadenza intervenuta",
                        .Body = String.Format(" Il prodotto è scaduto!. Scaduto il {1}  | Lo si può ancora utilizzare ma non viene più aggiornato! Rinnova ora per usufruire delle funzionalità aggiornate senza vincoli!", d, exp), .RenewLabel = rl, .DismissTip = dt}
                Else
                    Return New MaintText With {.Title = " Avviso scadenza",
                        .Body = String.Format(" Manca oramai poco alla data di scadenza (raggiunta il {0}). Per rinnovare la manutenzione e continuare ad usare le funzionalità aggiornatissime!", exp), .RenewLabel = rl, .DismissTip = dt}
                End If

            Case "FR"
                Dim rl As String = " Renouveler maintenant "
                Dim dt As String = "Masquer Fournir ce panneau à la prochaine session."
                If scaduta Then
                    Return New MaintText With {.Title = " Échéance expirée",
                        .Body = String.Format(" Le produit a expiré !. Expiré le {1}  | Il peut encore être utilisé mais il n'est plus mis à jour! Renouveler maintenant pour bénéficier des fonctionnalités mises à jour sans contraintes!", d, exp), .RenewLabel = rl, .DismissTip = dt}
                Else
                    Return New MaintText With {.Title = " Avis d’échéance",
                        .Body = String.Format(" Il ne reste plus beaucoup de temps avant la date d'expiration (atteinte le {0}). Pour renouveler la maintenance et continuer à utiliser las fonctionnalités mises à jour plus récentes!", exp), .RenewLabel = rl, .DismissTip = dt}
                End If
            Case "DE"
                Dim rl As String = " Jetzt verlängern "
                Dim dt As String = "Diese Wartungsmeldung ausblenden."
                If scaduta Then
                    Return New MaintText With {.Title = " Ablaufdatum erreicht",
                        .Body = String.Format(" Das Produkt ist abgelaufen. Abgelaufen am {1}  | Es kann immer weiterverwendet werden, wird aber nicht mehr aktualisiert! Jetzt erneuern um die aktuellsten Funktionen ohne Einschränkungen zu nutzen!", d, exp), .RenewLabel = rl, .DismissTip = dt}
                Else
                    Return New MaintText With {.Title = " Ablaufmeldung",
                        .Body = String.Format(" Das Ablaufdatum naht mit Riesenschritten (erreicht am {0}). Um die Wartung zu verlängern und weiterhin die allerneuesten Funktionalitäten zu nutzen!", exp), .RenewLabel = rl, .DismissTip = dt}
                End If
            Case "ES"
                Dim rl As String = " Renovar ahora "
                Dim dt As String = "Ocultar este banner de mantenimiento."
                If scaduta Then
                    Return New MaintText With {.Title = " Fecha de vencimiento alcanzada",
                        .Body = String.Format(" El producto ha caducado. Caducado el {1}  | Se puede utilizar todavía, pero ya no se actualiza. ¡Renuévalo yahora para utilizar las últimas funciones actualizadas y sin limitaciones!", d, exp), .RenewLabel = rl, .DismissTip = dt}
                Else
                    Return New MaintText With {.Title = " Aviso de vencimiento",
                        .Body = String.Format(" Ya solo queda poco tiempo para llegar a la fecha de caducidad (alcanzada el {0}). Para renovar el mantenimiento y seguir utilizando las funcionalidades más recientes!", exp), .RenewLabel = rl, .DismissTip = dt}
                End If
            ' The English texts are the fallback for null or unrecognised language codes.
            Case Else
                Dim rl As String = " Renew now "
                Dim dt As String = "Hide this maintenance banner until the next session."
                If scaduta Then
                    Return New MaintText With {.Title = " Expiry date reached",
                        .Body = String.Format(" The product is expired. Expired on {1}  | You can still use it, but the updates have ended! Renew your maintenance now to receive the latest features without any restrictions!", d, exp), .RenewLabel = rl, .DismissTip = dt}
                Else
                    Return New MaintText With {.Title = " Expiry notice",
                        .Body = String.Format(" The expiry date is getting close, by {0} you will reach the deadline. To renew the maintenance and keep using the most recent updated functionalities!", exp), .RenewLabel = rl, .DismissTip = dt}
                End If
        End Select
    End Function

End Module

End Namespace
