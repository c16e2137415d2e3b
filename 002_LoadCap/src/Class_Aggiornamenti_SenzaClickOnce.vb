Imports System.Net.Http
Public Class Class_Aggiornamenti_SenzaClickOnce
    ''' <summary>
    ''' Form that AggiornamentoClassico closes after the updater is launched; only Start sets it.
    ''' </summary>
    Private parentForm As Form
    ''' <summary>
    ''' Message table keyed 1 to 21, rebuilt by each Start call in Italian or English. Every branch
    ''' adds the same keys, so lookups by these numbers find an entry once Start has run.
    ''' </summary>
    Private availableUpdate As Dictionary(Of Integer, String)
    ''' <summary>
    ''' Created only when Start finds a web connection. While it is Nothing,
    ''' EseguiAggiornamentoGPA_WP does nothing.
    ''' </summary>
    Private iSearchForUpdate As ICheckVersion
    ''' <summary>
    ''' Held as Object, so its members are bound at run time. Start rejects Nothing but does not
    ''' check the type.
    ''' </summary>
    Private btnAggiorna As Object
    ''' <summary>
    ''' Receives the caption, enabled state and image set by NotificaUpdate.
    ''' </summary>
    Private label As Object
    ''' <summary>
    ''' Receives the Html, Visible and Caption values set by NotificaUpdate.
    ''' </summary>
    Private label2 As Object
    ''' <summary>
    ''' When True, EseguiAggiornamentoGPA_WP skips the "no updates available" check and shows a
    ''' fixed online line in place of the two version numbers.
    ''' </summary>
    Private _updateOnline As Boolean
    Private _MajorUpdate As Boolean
    Private _productID As Integer
    Public Property ProductID As Integer
        Get
            Return _productID
        End Get
        Set(ByVal value As Integer)
            _productID = value
        End Set
    End Property

    Private _keyReg As String
    Public Property KeyReg As String
        Get
            Return _keyReg
        End Get
        Set(ByVal value As String)
            _keyReg = value
        End Set
    End Property

    Private _keySectionSettings As String
    Public Property KeySectionSettings As String
        Get
            Return _keySectionSettings
        End Get
        Set(ByVal value As String)
            _keySectionSettings = value
        End Set
    End Property

    Private _updateTypeCode As String
    Private Property UpdateTypeCode As String
        Get
            Return _updateTypeCode
        End Get
        Set(ByVal value As String)
            _updateTypeCode = value
        End Set
    End Property

    Private _warningText As String = ""
    Public ReadOnly Property WarningText As String
        Get
            Return _warningText
        End Get
    End Property

    ''' <summary>
    ''' Rejects a Nothing or empty KeyReg or KeySectionSettings with ArgumentException; ProductID is
    ''' stored without checks. The public setters accept any value after construction.
    ''' </summary>
    Public Sub New(ByVal KeyReg As String, ByVal KeySectionSettings As String, ByVal ProductID As Integer)
        If String.IsNullOrEmpty(KeyReg) Then
            Throw New ArgumentException(String.Format(StringTable.InvalidParameterFormat, "KeyReg"), "KeyReg")
        End If

        If String.IsNullOrEmpty(KeySectionSettings) Then
            Throw New ArgumentException(String.Format(StringTable.InvalidParameterFormat, "Key ini file"), "Key ini file")
        End If
        Me.KeyReg = KeyReg
        Me.KeySectionSettings = KeySectionSettings
        Me.ProductID = ProductID
    End Sub
    ''' <summary>
    ''' Wires the UI objects, picks the message language and, if a web connection is found, starts
    ''' the version check. It must run before EseguiAggiornamentoGPA_WP can do anything, because
    ''' that method needs the checker created here.
    ''' </summary>
    Friend Sub Start(ByVal _btnAggiornaWP As Object, ByVal _labelWP As Object, ByVal _label2WP As Object, ByVal updateTypeCode As String, ByVal parentForm As Form)
        If _btnAggiornaWP Is Nothing Then
            Throw New ArgumentNullException("btnAggiorna")
        End If

        If _labelWP Is Nothing Then
            Throw New ArgumentNullException("label")
        End If

        If _label2WP Is Nothing Then
            Throw New ArgumentNullException("label2")
        End If

        If parentForm Is Nothing Then
            Throw New ArgumentNullException("parentForm")
        End If

        btnAggiorna = _btnAggiornaWP
        label = _labelWP
        label2 = _label2WP

        Me.parentForm = parentForm
        ' Upper-casing makes the match case-insensitive, so "gpa_wp" selects the English table. A
        ' Nothing code raises NullReferenceException here.
        Me.UpdateTypeCode = updateTypeCode.ToUpper()
        ' A fresh dictionary on each call, so calling Start a second time does not hit
        ' duplicate-key errors from Add.
        availableUpdate = New Dictionary(Of Integer, String)

        ' Two of the named codes get English text; the first named code and any unknown code get
        ' Italian text.
        Select Case Me.UpdateTypeCode
            Case "LOADCAPADV_PRO"
                availableUpdate.Add(1, "La nuova version e' disponibile")
                availableUpdate.Add(2, "Licenza scaduta non e' possibile procedere con l'aggiornamento")
                availableUpdate.Add(3, "L'aggiornamento non è disponibile!")
                availableUpdate.Add(4, "Disattivazione della licenza corrente terminata con successo.")
                availableUpdate.Add(5, "Problemi con la disattivazione della licenza corrente.")
                ' Entry 6 ends with a line break, so text appended after it in NotificaUpdate and
                ' EseguiAggiornamentoGPA_WP starts on a new line.
                availableUpdate.Add(6, "La licenza corrente e gli eventuali aggiornamenti automatici saranno disabilitati." & vbCrLf)
                availableUpdate.Add(7, "File non trovato! Verificare che sia installato il software UpdateDormeto.")
                availableUpdate.Add(8, "Aggiornamento terminato con successo. Riavviare il programma")
                availableUpdate.Add(9, "Aggiornamento non riuscito.")
                availableUpdate.Add(10, "Aggiornamento terminato con successo. Attendere il riavvio del programma")
                availableUpdate.Add(11, "Non e' possibile ripristinare la versione precedente.")
                availableUpdate.Add(12, "Versione questa precedente non disponibile.")
                availableUpdate.Add(13, "Non e' possibile verificare l'aggiornamento. Potresti non essere connesso alla rete internet")
                availableUpdate.Add(14, "Installazione avvenuta con successo.")
                availableUpdate.Add(15, "Errore nel download. Puoi provare a scaricare il file manualmente per installare il programma.")
                availableUpdate.Add(16, "Errore nello scaricamento automatico, puoi scaricare il file manualmente. Verrai riportato sul sito")
                availableUpdate.Add(17, "Installazione automatica in corso, riavvio il programma")
                availableUpdate.Add(18, "Non ci sono aggiornamenti disponibili.")
                availableUpdate.Add(19, "L'aggiornamento comporterà l'installazione di una nuova release del programma.")
                availableUpdate.Add(20, "Impossibile determinare il tipo di aggiornamento. Controllare di aver installato l'ultima versione di UpdateDormeto.")
                availableUpdate.Add(21, "Nuova versione non disponibile")
            Case "LOADCAPGWT_PRO"
                availableUpdate.Add(1, "New version available.")
                availableUpdate.Add(2, "Your license is expired.")
                availableUpdate.Add(3, "Update not available.")
                availableUpdate.Add(4, "Current license successfully deactivated.")
                availableUpdate.Add(5, "Problems disabling current license.")
                availableUpdate.Add(6, "The current license and any automatic updates will be disabled." & vbCrLf)
                availableUpdate.Add(7, "File not found. Verify that UpdateDormeto software is installed.")
                availableUpdate.Add(8, "Update completed successfully. Restart the program.")
                availableUpdate.Add(9, "Update unsuccessful.")
                availableUpdate.Add(10, "Update completed successfully. Wait for the program to restart.")
                availableUpdate.Add(11, "Impossible to restore previous version.")
                availableUpdate.Add(12, "The previous version is not available.")
                availableUpdate.Add(13, "Impossible to verify the update. You may not be connected to the internet.")
                availableUpdate.Add(14, "Installation completed successfully.")
                availableUpdate.Add(15, "Error in download. You can try to download the file manually to install the program.")
                availableUpdate.Add(16, "Error in automatic download, you can download the file manually. You will be redirected to website")
                availableUpdate.Add(17, "Automatic installation in progress, restarting the program. Attention Windows defender might cause errors in file download.")
                availableUpdate.Add(18, "There are no updates available.")
                availableUpdate.Add(19, "The update will install a new release of the program.")
                availableUpdate.Add(20, "Unable to determine the type of update. Make sure you have installed the latest version of UpdateDormeto.")
                availableUpdate.Add(21, "New version not available.")
            Case "GPA_WP"
                availableUpdate.Add(1, "New version available.")
                availableUpdate.Add(2, "Your license is expired.")
                availableUpdate.Add(3, "Update not available.")
                availableUpdate.Add(4, "Current license successfully deactivated.")
                availableUpdate.Add(5, "Problems disabling current license.")
                availableUpdate.Add(6, "The current license and any automatic updates will be disabled." & vbCrLf)
                availableUpdate.Add(7, "File not found. Verify that UpdateDormeto software is installed.")
                availableUpdate.Add(8, "Update completed successfully. Restart the program.")
                availableUpdate.Add(9, "Update unsuccessful.")
                availableUpdate.Add(10, "Update completed successfully. Wait for the program to restart.")
                availableUpdate.Add(11, "Impossible to restore previous version.")
                availableUpdate.Add(12, "The previous version is not available.")
                availableUpdate.Add(13, "Impossible to verify the update. You may not be connected to the internet.")
                availableUpdate.Add(14, "Installation completed successfully.")
                availableUpdate.Add(15, "Error in download. You can try to download the file manually to install the program.")
                availableUpdate.Add(16, "Error in automatic download, you can download the file manually. You will be redirected to website")
                availableUpdate.Add(17, "Automatic installation in progress, restarting the program. Attention Windows defender might cause errors in file download.")
                availableUpdate.Add(18, "There are no updates available.")
                availableUpdate.Add(19, "The update will install a new release of the program.")
                availableUpdate.Add(20, "Unable to determine the type of update. Make sure you have installed the latest version of UpdateDormeto.")
                availableUpdate.Add(21, "New version not available.")
            Case Else
                availableUpdate.Add(1, "La nuova version e' disponibile")
                availableUpdate.Add(2, "Licenza scaduta non e' possibile procedere con l'aggiornamento")
                availableUpdate.Add(3, "L'aggiornamento non è disponibile!")
                availableUpdate.Add(4, "Disattivazione della licenza corrente terminata con successo.")
                availableUpdate.Add(5, "Problemi con la disattivazione della licenza corrente.")
                availableUpdate.Add(6, "La licenza corrente e gli eventuali aggiornamenti automatici saranno disabilitati." & vbCrLf)
                availableUpdate.Add(7, "File non trovato! Verificare che sia installato il software UpdateDormeto.")
                availableUpdate.Add(8, "Aggiornamento terminato con successo. Riavviare il programma")
                availableUpdate.Add(9, "Aggiornamento non riuscito.")
                availableUpdate.Add(10, "Aggiornamento terminato con successo. Attendere il riavvio del programma")
                availableUpdate.Add(11, "Non e' possibile ripristinare la versione precedente.")
                availableUpdate.Add(12, "Versione questa precedente non disponibile.")
                availableUpdate.Add(13, "Non e' possibile verificare l'aggiornamento. potresti non essere connesso alla rete internet")
                availableUpdate.Add(14, "Installazione avvenuta con successo.")
                availableUpdate.Add(15, "Errore nel download. Puoi provare a scaricare il file manualmente per installare il programma.")
                availableUpdate.Add(16, "Errore nello scaricamento automatico, puoi scaricare il file manualmente. Verrai riportato sul sito")
                availableUpdate.Add(17, "Installazione automatica in corso, riavvio il programma")
                availableUpdate.Add(18, "Non ci sono aggiornamenti disponibili.")
                availableUpdate.Add(19, "L'aggiornamento comporterà l'installazione di una nuova release del programma.")
                availableUpdate.Add(20, "Impossibile determinare il tipo di aggiornamento. Controllare di aver installato l'ultima versione di UpdateDormeto.")
                availableUpdate.Add(21, "Nuova versione non disponibile")
        End Select

        ' The table must be filled before this call, because the completion handler reaches
        ' NotificaUpdate, which reads entries 1, 2 and 6.
        If ClassRegistrazione.LicenzaGPA_WP.IsWebConnected("") Then
            StartAutoAggiornamento()
        End If

        ' Splitting on '+' keeps only the text before any suffix, so "1.4.2+abc" gives "1.4.2".
        ' The whole description is then upper-cased.
        CType(_btnAggiornaWP, Object).AccessibleDescription = (Application.ProductName & " " & Application.ProductVersion.Split("+"c)(0) & " " & ClassRegistrazione.LicenzaGPA_WP.Email).ToUpper
    End Sub

    ''' <summary>
    ''' check_complete is attached before CheckAsyncUpdates is called, so a completion raised during
    ''' that call still reaches the handler.
    ''' </summary>
    Private Sub StartAutoAggiornamento()
        iSearchForUpdate = New ClassCheckVersion(ClassRegistrazione.LicenzaGPA_WP, Application.ProductVersion)
        AddHandler iSearchForUpdate.complete, AddressOf check_complete
        iSearchForUpdate.CheckAsyncUpdates()
    End Sub

    ''' <summary>
    ''' Calls CheckUpdateUserCor with fresh locals, then shows the update notice only when the event
    ''' reports Aggiornabile. From here the notice always uses the update wording, not the close
    ''' wording.
    ''' </summary>
    Private Sub check_complete(ByVal sender As Object, e As CheckVersionEventArgs)
        Dim MajorCode As Short
        Dim MajorUpdate As Boolean
        Dim Updateavailable As Boolean
        Call ClassRegistrazione.LicenzaGPA_WP.CheckUpdateUserCor("", MajorCode, MajorUpdate, Updateavailable)
        If e.Aggiornabile Then
            NotificaUpdate(False)
        End If
    End Sub

    ''' <summary>
    ''' Fills the two labels, pops a notification with entry 1 and builds WarningText; chiudi
    ''' switches to the "close and wait" wording. The outer Try swallows every exception, so a
    ''' missing late-bound member silently stops the remaining steps and WarningText keeps its
    ''' previous value.
    ''' </summary>
    Private Sub NotificaUpdate(Optional chiudi As Boolean = False)
        Try
            'avvisa gpa
            If chiudi Then
                CType(label, Object).Caption = "CHIUDI".ToUpper()
            Else
                CType(label, Object).Caption = ("AGGIORNA- " & ClassRegistrazione.LicenzaGPA_WP.UpdateVersion).ToUpper
            End If
            CType(label, Object).Enabled = True

            Dim msg As String
            Dim warning As String
            Try
                ' Picks one of two resource images depending on UserCanUpdate. A failure here is
                ' ignored, so the rest of the notice still runs.
                CType(label, Object).Image = If(ClassRegistrazione.LicenzaGPA_WP.UserCanUpdate, My.Resources.ResourceManager.GetObject("Calendario"), My.Resources.ResourceManager.GetObject("Calendario2"))
            Catch ex As Exception

            End Try

            If chiudi Then
                msg = "E' stata uscita una nuova versione del programma" & System.Environment.NewLine & "Si prega di chiudere il software e aspettare la prossima versione."
            Else
                msg = "E' stata uscita una nuova versione di GPA WP" & System.Environment.NewLine & ClassRegistrazione.LicenzaGPA_WP.UpdateVersion & System.Environment.NewLine & "Si consiglia di aggiornarlo con il pulsante Aggiorna."
            End If
            Try
                ' The label object need not support Html. When setting it fails, msg falls back to
                ' a shorter text, which the Caption assignment below then shows.
                CType(label2, Object).Html = msg.ToUpper()
            Catch ex As Exception
                msg = "E' uscita una nuova versione di GPA WP!" & vbCrLf & "Si prega di aggiornarlo."
            End Try

            ' The notification that follows shows entry 1 of the table, so its language matches
            ' the code chosen in Start.
            CType(label2, Object).Visible = True
            CType(label2, Object).Caption = msg.ToUpper()

            'notifica
            Call DormetoNotification.Notifica(Me.availableUpdate(1))

            If chiudi Then
                warning = "E' stata uscita una nuova versione del programma" & System.Environment.NewLine &
                            "Si prega di chiudere il software e aspettare la prossima versione."
            Else
                ' For an available update, the warning lists entry 1, the current version and the
                ' update version. It then adds entry 6 when the user may update, or entry 2 plus
                ' the license expiry otherwise.
                warning = availableUpdate(1) & System.Environment.NewLine &
               "Versione corrente: " & ClassRegistrazione.LicenzaGPA_WP.version & System.Environment.NewLine &
               "Versione di aggiornamento: " & ClassRegistrazione.LicenzaGPA_WP.UpdateVersion & System.Environment.NewLine

                If ClassRegistrazione.LicenzaGPA_WP.UserCanUpdate Then
                    warning = warning & Me.availableUpdate(6)
                Else
                    warning = warning & Me.availableUpdate(2) & System.Environment.NewLine & "Licenza valida fino al " & ClassRegistrazione.LicenzaGPA_WP.ExpirationForuser
                End If
            End If
            ' This is the only place _warningText is written, so WarningText stays empty until a
            ' notice has been built.
            _warningText = warning

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Fixed caption used by every message box in this class.
    ''' </summary>
    Private Shared Function GetProductName() As String
        Return "DormeTo Software"
    End Function

    ''' <summary>
    ''' Runs only after Start found a connection and the checker reports itself initialised. It
    ''' refuses when no update is flagged, refuses when the license disallows updating, builds a
    ''' confirmation text and, on Yes, deactivates the license when needed before launching the
    ''' updater. Each refusal shows a message and exits before anything changes.
    ''' </summary>
    Public Sub EseguiAggiornamentoGPA_WP()
        If Not iSearchForUpdate Is Nothing AndAlso iSearchForUpdate.IsInizialized Then
            If Not _updateOnline AndAlso Not ClassRegistrazione.LicenzaGPA_WP.UpdateAvailable Then
                MessageBox.Show(availableUpdate(18), GetProductName(), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            If Not ClassRegistrazione.LicenzaGPA_WP.UserCanUpdate Then
                MessageBox.Show(availableUpdate(2), GetProductName(), MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' The confirmation starts with entry 1 and a blank line, then either the online line
            ' or the current and update versions.
            Dim update As String = availableUpdate(1) & System.Environment.NewLine & System.Environment.NewLine
            If _updateOnline Then
                update = update & "VSI8 online" & System.Environment.NewLine
            Else
                update = update & "Versione corrente: " & ClassRegistrazione.LicenzaGPA_WP.version & System.Environment.NewLine & "Versione di aggiornamento: " & ClassRegistrazione.LicenzaGPA_WP.UpdateVersion & System.Environment.NewLine
            End If
            update = update & System.Environment.NewLine

            Try
                ' A version with fewer than two dot-separated parts makes CheckMajorUpdate index
                ' past its array. The Catch turns that into message 20 and stops before any
                ' license change.
                If CheckMajorUpdate(ClassRegistrazione.LicenzaGPA_WP.UpdateVersion, ClassRegistrazione.LicenzaGPA_WP.version) Then
                    update = update & availableUpdate(19) & System.Environment.NewLine
                End If
            Catch ex As Exception
                MessageBox.Show(availableUpdate(20), GetProductName(), MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try

            ' Entry 6 already ends with a line break, so the waiting text starts on its own line;
            ' entry 17 follows with no separator.
            update = update & availableUpdate(6) & "Attendere qualche minuto al termine dell'installazione avvierà automaticamente il programma." & availableUpdate(17)
            ' Only a Yes answer continues, and DisattivaLicenza must return True before the
            ' updater is started.
            If MessageBox.Show(update, GetProductName(), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                If DisattivaLicenza() Then
                    AggiornamentoClassico()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns False only when a major update is detected and DeActivate fails, which makes the
    ''' caller skip the update. For a non-major update the license stays active and True is
    ''' returned. The caller already ran the same check inside a Try, so a malformed version string
    ''' has exited there first.
    ''' </summary>
    Private Function DisattivaLicenza() As Boolean
        If CheckMajorUpdate(ClassRegistrazione.LicenzaGPA_WP.UpdateVersion, ClassRegistrazione.LicenzaGPA_WP.version) Then  'se l'aggiornamento è al major release (es 20.1 o 20.2 non disattiva
            If Not ClassRegistrazione.LicenzaGPA_WP.DeActivate Then
                MessageBox.Show(availableUpdate(18), GetProductName(), MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Val reads a leading number and stops at the first character it cannot use, and a comma is
    ''' such a character. Turning dots into commas therefore keeps only the integer part: "12.5"
    ''' becomes "12,5" and gives 12. Any exception gives 0.
    ''' </summary>
    Public Shared Function Valr(ByVal value As String) As Double
        Try
            If value Is DBNull.Value Then
                Return 0
            Else
                Return Val(Replace(value, ".", ","))
            End If
        Catch ex As Exception
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Returns True when any compared part of a (the update version) is numerically greater than
    ''' the same part of b (the current version). For "2020.2.1" against "2020.1.5", the first parts
    ''' are equal and the second parts give 2 &gt; 1, so the result is True. The third parts count
    ''' only when both strings have at least three parts, and both need at least two or indexing
    ''' raises.
    ''' </summary>
    Private Shared Function CheckMajorUpdate(ByVal a As String, ByVal b As String) As Boolean
        'la versione deve essere inserita nella forma max_sub-sub Api. Es 2020.1.1. Cerca se c'è un major release tra la versione UpdateVersion al posto di version

        Dim tmp() As String = a.Split(".")
        Dim tmp2() As String = b.Split(".")

        If Valr(tmp(0)) > Valr(tmp2(0)) OrElse
            Valr(tmp(1)) > Valr(tmp2(1)) OrElse
            (tmp.Length > 2 AndAlso tmp2.Length > 2 AndAlso Valr(tmp(2)) > Valr(tmp2(2))) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Sends a GET and returns as soon as the headers arrive, so the body is not downloaded. Result
    ''' blocks the calling thread for up to the 8-second timeout. Any failure, including a timeout
    ''' or a malformed URL, yields False.
    ''' </summary>
    Private Shared Function CheckAddress(ByVal url As String) As Boolean
        Try
            Using client = New HttpClient()
                client.Timeout = TimeSpan.FromSeconds(8)
                Using response = client.SendAsync(New HttpRequestMessage(HttpMethod.Get, url), HttpCompletionOption.ResponseHeadersRead).Result
                    Return response.IsSuccessStatusCode
                End Using
            End Using
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Launches the updater executable from the program's folder with three arguments: this
    ''' executable's path, the update link and a type number. The "runas" verb asks Windows for
    ''' elevation, which works only with UseShellExecute set to True.
    ''' </summary>
    Private Sub StartUpdate(ByVal myupdate As String)
        Dim type As Integer
        ' type is 1 only for the code that selects the first Italian table in Start; every other
        ' code, including unknown ones, gives 2.
        If UpdateTypeCode = "LOADCAPADV_PRO" Then
            type = 1
        Else
            type = 2
        End If
        Dim cmd As String = Application.StartupPath & "\UpdateDormeto.exe"
        If System.IO.File.Exists(cmd) Then
            ' Each argument is wrapped in double quotes, so paths or links containing spaces
            ' arrive as single arguments.
            Dim args As String = """" & Application.ExecutablePath & """ """ & myupdate & """ """ & type.ToString & """"

            Dim ps As ProcessStartInfo = New ProcessStartInfo(cmd, args)
            ps.UseShellExecute = True
            ps.Verb = "runas"
            System.Diagnostics.Process.Start(ps)
        Else
            ' When the updater is missing, only this message is shown; AggiornamentoClassico still
            ' closes the parent form afterwards.
            MessageBox.Show(availableUpdate(7) & "UPDATE DORMETO. Clicca sul pulsante Update Software vicino al tuo programma, segui le istruzioni ed il programma si aggiornerà da solo in pochi minuti. Riavvio il programma", GetProductName(), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Chooses the download link, hands it to StartUpdate, then closes the parent form whether or
    ''' not the updater could be started.
    ''' </summary>
    Private Sub AggiornamentoClassico()
        Dim str As String = ClassRegistrazione.LicenzaGPA_WP.UpdateLinkExe
        If ClassRegistrazione.LicenzaGPA_WP.UpdateMinor Then
            ' For a minor update, builds a candidate link from the text before the last dot, ".v"
            ' and the text after that dot with ".exe" removed, all lower-cased. The candidate
            ' replaces the original link only when CheckAddress gets a success status; otherwise
            ' the original link is kept.
            Dim i As Integer = InStrRev(str, ".")
            Dim plus As String = Replace(Mid(str, i + 1, Len(str)), ".exe", "", 1, -1, CompareMethod.Binary)
            Dim newstr As String = String.Concat(Mid(str, 1, i - 1) & ".v", plus).ToLower()

            If CheckAddress(newstr) Then
                str = newstr
            End If
        End If

        StartUpdate(str)

        ' TopMost is set just before Close, which runs right after StartUpdate returns.
        parentForm.TopMost = True
        parentForm.Close()
    End Sub

    Private Shared Sub AggiornamentoClickOnce()

    End Sub

End Class
