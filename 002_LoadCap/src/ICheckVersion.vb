''' <summary>
''' Update check as Class_Aggiornamenti_SenzaClickOnce sees it; ClassCheckVersion implements it
''' over the licence client.
''' </summary>
Public Interface ICheckVersion

    Delegate Sub CompleteHandler(sender As Object, e As CheckVersionEventArgs)

    ''' <summary>
    ''' Raised when a check has finished, with its result.
    ''' </summary>
    Event complete As CompleteHandler

    ReadOnly Property Aggiornabile As Boolean
    ReadOnly Property VersioneAggiornmento As String
    ReadOnly Property UrlDownload As String
    ReadOnly Property AggiornamentoScadeIl As Date

    ''' <summary>
    ''' True once an asynchronous check has delivered its result.
    ''' </summary>
    ReadOnly Property IsInizialized As Boolean

    Sub CheckUpdates()
    Sub CheckAsyncUpdates()

End Interface
