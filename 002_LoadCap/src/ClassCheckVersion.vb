Imports DormetoLicenseWP
Imports GeoAPP.Tools
Imports System.IO
Imports System.ComponentModel

''' <summary>
''' Wraps Class_WPActivation and exposes its update result through ICheckVersion, either
''' synchronously or on a BackgroundWorker.
''' </summary>
Public Class ClassCheckVersion
   Implements ICheckVersion

#Region "Classi Messe a disposizione"

   Public Delegate Sub CompleteDelegate(sender As Object, e As CheckVersionEventArgs)

   ''' <summary>
   ''' Classe utilizzata per la lettura di informazioni
   ''' trasmesse da web sull'aggiornamento successivo
   ''' </summary>
   ''' <remarks></remarks>
   Private Structure VersionInfo
       ''' <summary>
       ''' ID del prodotto
       ''' </summary>
       ''' <remarks></remarks>
       Dim ProductID As Integer
       ''' <summary>
       ''' NUmero di versione cone 2016.1.7.0
       ''' </summary>
       ''' <remarks></remarks>
       Dim Version As String
       ''' <summary>
       ''' Data ultimo aggiornamento versione yyyy.MM.dd
       ''' </summary>
       ''' <remarks></remarks>
       Dim LastUpdate As String

       ''' <summary>
       ''' Anno ultimo aggiornamento versione
       ''' </summary>
       ''' <remarks></remarks>
       Dim AnnoUltimoAggiornamento As Integer
       ''' <summary>
       ''' MEse ultimo aggiornamento versione
       ''' </summary>
       ''' <remarks></remarks>
       Dim MeseUltimoAggiornamento As Integer

       Dim GiorniDiFermePerForzaUpdate As Integer

       Dim Livello As Integer

       ''' <summary>
       ''' Area geografica in cui l'aggiornamento 
       ''' non dev'essere applicato
       ''' </summary>
       ''' <remarks></remarks>
       Dim AreaDiEsclusione As String

       Dim Note As String
   End Structure

#End Region

#Region " Private "

   Private _Aggiornabile As Boolean
   Private _VersioneAggiornamento As String

   Private _UrlDownload As String

   ''' <summary>
   ''' Only CallbackMethod sets this, so it stays False after a synchronous check.
   ''' </summary>
   Private _Inizializzato As Boolean = False

   Private _Errore As String = ""

   Private _DaVerificare As Integer = 0

   Private _LastUpdate As Date

   Private versioneAttuale As String

   ''' <summary>
   ''' The constructor sets this to False. Checks are synchronous until CheckAsyncUpdates switches
   ''' them to async for good.
   ''' </summary>
   Private _Async As Boolean = True

   Private LicenzaGPA_WP As Class_WPActivation

   Private _OnComplete As CompleteDelegate

   ''' <summary>
   ''' Evento di rilascio dati dell'aggiornamento
   ''' </summary>
   ''' <remarks></remarks>
   Private Event complete As ICheckVersion.CompleteHandler Implements ICheckVersion.complete

   ''' <summary>
   ''' Dichiarazione delegata dell'evento 
   ''' </summary>
   ''' <remarks></remarks>
   Private Delegate Sub WorkDelegate()


#End Region

#Region "new"
   Public Sub New(ByRef LicenzaGPA_WP As Class_WPActivation, ByVal versioneAttuale As String)
       Me.versioneAttuale = versioneAttuale
       Me.LicenzaGPA_WP = LicenzaGPA_WP
       _Async = False
   End Sub

#End Region

#Region " Esposizione "

   ''' <summary>
   ''' Variabile di risultato che descrive se è possibile 
   ''' effettuare un aggiornamento via web
   ''' </summary>
   ''' <value></value>
   ''' <returns></returns>
   ''' <remarks></remarks>
   ReadOnly Property Aggiornabile As Boolean Implements ICheckVersion.Aggiornabile
       Get
           Return (_Aggiornabile)
       End Get
   End Property

   ''' <summary>
   ''' Oggetto espone testualmente il nuovo numero di versione
   ''' </summary>
   ''' <value></value>
   ''' <returns></returns>
   ''' <remarks></remarks>
   Overloads ReadOnly Property VersioneAggiornmento As String Implements ICheckVersion.VersioneAggiornmento
       Get
           Return _VersioneAggiornamento
       End Get
   End Property

   ''' <summary>
   ''' Variabile di risultato che duress uri del file da scaricare
   ''' </summary>
   ''' <value></value>
   ''' <returns></returns>
   ''' <remarks></remarks>
   ReadOnly Property UrlDownload As String Implements ICheckVersion.UrlDownload
       Get
           Return (_UrlDownload)
       End Get
   End Property

   ''' <summary>
   ''' Informazione sull'avvenuto caricamento delle informazioni di aggiornamento
   ''' </summary>
   ''' <value></value>
   ''' <returns></returns>
   ''' <remarks></remarks>
   ReadOnly Property IsInizialized As Boolean Implements ICheckVersion.IsInizialized
       Get
           Return (_Inizializzato)
       End Get
   End Property

   ''' <summary>
   ''' Informazione se il controllo avviene in maniera asincrona
   ''' </summary>
   ''' <value></value>
   ''' <returns></returns>
   ''' <remarks></remarks>
   ReadOnly Property IsAsync As Boolean
       Get
           Return (_Async)
       End Get
   End Property

   ''' <summary>
   ''' Variabile informativa dalla quale si legge quando  
   ''' termina il periodo di aggiornamento gratuito
   ''' </summary>
   ''' <value></value>
   ''' <returns></returns>
   ''' <remarks></remarks>
   ReadOnly Property AggiornamentoScadeIl As Date Implements ICheckVersion.AggiornamentoScadeIl
       Get
           Return (_LastUpdate)
       End Get
   End Property

   ''' <summary>
   ''' eventuale informazione di errore
   ''' </summary>
   ''' <value></value>
   ''' <returns></returns>
   ''' <remarks></remarks>
   ReadOnly Property Errore As String
       Get
           Return (_Errore)
       End Get
   End Property

#End Region

#Region " Metodi privati "


   Public Sub CheckUpdates() Implements ICheckVersion.CheckUpdates
       If _Async Then
           Dim bw = New BackgroundWorker()
           ' Relaxed delegate conversion lets checkv and CallbackMethod, which take no parameters,
           ' serve as handlers. The return value of checkv is discarded.
           AddHandler bw.DoWork, AddressOf checkv
           ' RunWorkerCompleted runs on the synchronization context captured at RunWorkerAsync, so
           ' when started from the UI thread, complete is raised there.
           AddHandler bw.RunWorkerCompleted, AddressOf CallbackMethod
           'avvio backgroundworker
           bw.RunWorkerAsync()
       Else
           ' The synchronous path raises complete on the caller's thread and lets handler
           ' exceptions reach the caller. IsInizialized is not set.
           checkv()
           RaiseEvent complete(Me, New CheckVersionEventArgs(_Aggiornabile, _VersioneAggiornamento, _UrlDownload, _LastUpdate))
       End If
   End Sub

   Public Sub CheckAsyncUpdates() Implements ICheckVersion.CheckAsyncUpdates
       Me._Async = True
       Dim bw = New BackgroundWorker()
       AddHandler bw.DoWork, AddressOf checkv
       AddHandler bw.RunWorkerCompleted, AddressOf CallbackMethod
       'avvio backgroundworker
       bw.RunWorkerAsync()
   End Sub

   Private Sub CallbackMethod()
       ' Set before raising, so handlers already see IsInizialized True.
       _Inizializzato = True
       Try

           ' Handler exceptions are recorded in Errore and not rethrown.
           RaiseEvent complete(Me, New CheckVersionEventArgs(_Aggiornabile, _VersioneAggiornamento, _UrlDownload, _LastUpdate))

       Catch ex As Exception
           ' Messages accumulate one per line and are never cleared in this class.
           If _Errore.Length > 0 Then _Errore &= Environment.NewLine
           _Errore &= ex.Message
       End Try

   End Sub

#End Region

#Region " Check "

   ''' <summary>
   ''' sub private che richiama la classe web per verificare la 
   ''' disponibilita di nuovi aggiornamenti
   ''' </summary>
   ''' <returns></returns>
   ''' <remarks></remarks>
   Private Function checkv() As Boolean

       Try

           ' In async mode this runs on the worker thread. Handlers read the fields below only
           ' after RunWorkerCompleted.
           LicenzaGPA_WP.CheckUpdates()

           ' Reset first, so a failure in UpdateAvailable leaves it False while the other fields
           ' keep their earlier values.
           _Aggiornabile = False


           _Aggiornabile = LicenzaGPA_WP.UpdateAvailable
           _VersioneAggiornamento = LicenzaGPA_WP.UpdateVersion
           _UrlDownload = LicenzaGPA_WP.UpdateLinkExe
           ' Exposed as AggiornamentoScadeIl.
           _LastUpdate = LicenzaGPA_WP.ExpirationForuser
           Return (_Aggiornabile)

       Catch ex As Exception
           If _Errore.Length > 0 Then _Errore &= Environment.NewLine
           _Errore &= ex.Message
       End Try

       ' Reached only after an exception, whose message is in Errore.
       Return (False)

   End Function

#End Region

End Class
