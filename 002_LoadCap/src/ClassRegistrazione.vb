''' <summary>
''' Licence façade of the program. The licence level, the trial tests and the activation window
''' follow the licence client (DormetoLicenseWP.Class_WPActivation); DEMO and URLPATH are plain
''' settings that nothing in the program changes.
''' </summary>
Public NotInheritable Class ClassRegistrazione

    ''' <summary>
    ''' Licence levels, from no licence client to a valid activated licence.
    ''' </summary>
    Public Enum EVersion
        ''' <summary>No licence client has been created.</summary>
        NESSUNA = 0
        ''' <summary>Not activated: the program runs as a trial ("versione di prova").</summary>
        PROVA = 1
        ''' <summary>Activated, but the licence's validity date has passed.</summary>
        SCADUTA = 2
        ''' <summary>Activated and valid.</summary>
        FULL = 3
    End Enum

    ''' <summary>
    ''' The main licence. ProjectState.Main creates and initialises it.
    ''' </summary>
    Public Shared LicenzaGPA_WP As DormetoLicenseWP.Class_WPActivation

    ''' <summary>
    ''' Licence of the site/seismic-data product, read by GeneralDataForm. Nothing initialises it.
    ''' </summary>
    Public Shared LicenzaOBVOBEX_WP As New DormetoLicenseWP.Class_WPActivation()

    ''' <summary>
    ''' Licence-server address passed to LicenzaGPA_WP.Init.
    ''' </summary>
    Public Shared URLPATH As String = ""

    ''' <summary>
    ''' When True, the main window runs the 20-second demo timer.
    ''' </summary>
    Public Shared DEMO As Boolean

    Private Sub New()
    End Sub

    Public Shared Function VersioneGPA_WP() As EVersion
        Return Livello(LicenzaGPA_WP, "")
    End Function

    ''' <summary>
    ''' True unless the main licence is FULL. The argument is passed on to the licence-time check.
    ''' </summary>
    Public Shared Function VersioneDiprovaGPA_WP(ByVal codice As String) As Boolean
        Return Livello(LicenzaGPA_WP, codice) <> EVersion.FULL
    End Function

    Public Shared Function VersioneDiprovaOBVOBEX_WP(ByVal codice As String) As Boolean
        Return Livello(LicenzaOBVOBEX_WP, codice) <> EVersion.FULL
    End Function

    ''' <summary>
    ''' The activation window. Activation goes through the licence server; the client's answer is
    ''' shown in the language given to Init.
    ''' </summary>
    Public Shared Sub MostraFinestraAttivazioneGPA_WP(ByVal lingua As String)
        If LicenzaGPA_WP Is Nothing Then Exit Sub
        MessageBox.Show(LicenzaGPA_WP.GetStringResource(66), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Public Shared Sub MostraAbout()
        Dim testo As String = My.Application.Info.Title & " " & Application.ProductVersion.Split("+"c)(0) & vbCrLf & "Copyright " & Copyright
        If LicenzaGPA_WP IsNot Nothing AndAlso Len(LicenzaGPA_WP.NameUser) > 0 Then
            testo = testo & vbCrLf & LicenzaGPA_WP.NameUser & " " & LicenzaGPA_WP.Email
        End If
        MessageBox.Show(testo, My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' A zero time code from the licence-time check means not activated; an activated licence
    ''' whose validity date has passed is expired.
    ''' </summary>
    Private Shared Function Livello(ByVal licenza As DormetoLicenseWP.Class_WPActivation, ByVal codice As String) As EVersion
        If licenza Is Nothing Then Return EVersion.NESSUNA
        Dim tempo As Short
        Dim major As Boolean
        Dim aggiornamento As Boolean
        licenza.CheckUpdateUserCor(codice, tempo, major, aggiornamento)
        If tempo = 0 Then Return EVersion.PROVA
        If licenza.ExpirationForuser < Date.Today Then Return EVersion.SCADUTA
        Return EVersion.FULL
    End Function

End Class
