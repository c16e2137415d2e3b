''' <summary>
''' Event data for an update check; the fields are public, so handlers can change them after
''' construction.
''' </summary>
Public Class CheckVersionEventArgs
    Inherits EventArgs

    ''' <summary>
    ''' True= vi è un aggiornamento
    ''' </summary>
    Public Aggiornabile As Boolean

    ''' <summary>
    ''' Versione massima disponibile
    ''' </summary>
    Public VersioneAggiornamento As String

    ''' <summary>
    ''' Percorso Internet per scaricare l'installer della versione di aggiornamento disponibile [obsoleto]
    ''' </summary>
    Public UrlDownload As String

    ''' <summary>
    ''' Data di scadenza aggiornamento direttamente da server
    ''' </summary>
    Public AggiornamentoScadeIl As Date

    ''' <summary>
    ''' The last parameter shares its field's name, so Me is needed to assign the field rather than
    ''' the parameter.
    ''' </summary>
    Public Sub New(ByVal aggiornabile As Boolean, ByVal versioneAggiornamento As String, ByVal urlDownload As String, ByVal AggiornamentoScadeIl As Date)
        Me.Aggiornabile = aggiornabile
        Me.VersioneAggiornamento = versioneAggiornamento
        Me.UrlDownload = urlDownload
        Me.AggiornamentoScadeIl = AggiornamentoScadeIl
    End Sub
End Class
