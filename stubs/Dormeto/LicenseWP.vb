' Stand-in for the maker's licence/activation client (DormetoLicenseWP.Class_WPActivation).
' There is no licence server here, and this client always refuses: not activated, no maintenance (UserCanUpdate False),
' no update available, not connected. Nothing (key, setting, date or switch) makes it accept: the answers are fixed.
Namespace DormetoLicenseWP

    Public Class Class_WPActivation

        Private _productId As Integer
        Private _language As String = ""
        Private _url As String = ""
        Private _lastCheck As String = ""

        Public Property version As String = ""
        Public Property KeyRegSoft_DTR As Integer
        Public Property keysoft As String = ""

        Public Sub Init(productId As Integer, language As String, url As String, s As String)
            _productId = productId
            _language = If(language, "")
            _url = If(url, "")
        End Sub

        ' Not registered: no user.
        Public ReadOnly Property Email As String
            Get
                Return ""
            End Get
        End Property

        Public ReadOnly Property NameUser As String
            Get
                Return ""
            End Get
        End Property

        Public Function IsWebConnected(s As String) As Boolean
            Return False
        End Function

        ''' <summary>No server answers: LastCheckResult stays "" (service unavailable) and no update is offered.</summary>
        Public Sub CheckUpdates()
            _lastCheck = ""
        End Sub

        Public ReadOnly Property LastCheckResult As String
            Get
                Return _lastCheck
            End Get
        End Property

        Public ReadOnly Property UpdateAvailable As Boolean
            Get
                Return False
            End Get
        End Property

        Public ReadOnly Property UpdateMinor As Boolean
            Get
                Return False
            End Get
        End Property

        Public ReadOnly Property UpdateVersion As String
            Get
                Return ""
            End Get
        End Property

        Public ReadOnly Property UpdateVersionForUser As String
            Get
                Return ""
            End Get
        End Property

        Public ReadOnly Property UpdateLinkExe As String
            Get
                Return ""
            End Get
        End Property

        Public Function UpdateLinkSetup() As Boolean
            Return False
        End Function

        Public Function UpdateVersionLink() As String
            Return ""
        End Function

        ' Never activated: no dates. ExpirationDateReturnedActivation is empty, so a caller's CType(…, Date) fails
        ' and it shows no maintenance bar.
        Public Function DataRinnovoUpdater() As Date
            Return Date.MinValue
        End Function

        Public ReadOnly Property ExpirationForuser As Date
            Get
                Return Date.MinValue
            End Get
        End Property

        Public ReadOnly Property ExpirationDateReturnedActivation As String
            Get
                Return ""
            End Get
        End Property

        ''' <summary>No maintenance.</summary>
        Public ReadOnly Property UserCanUpdate As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>Licence-time check. Not activated: the time code is 0 (the caller then opens the activation window),
        ''' no major update, no update available.</summary>
        Public Sub CheckUpdateUserCor(s As String, ByRef timeCode As Short, ByRef majorUpdate As Boolean, ByRef updateAvailable As Boolean)
            timeCode = 0
            majorUpdate = False
            updateAvailable = False
        End Sub

        ''' <summary>Nothing is activated, so there is nothing to release.</summary>
        Public Function DeActivate() As Boolean
            Return False
        End Function

        ''' <summary>The library's own texts are not here: placeholder "[" &amp; id &amp; "]".</summary>
        Public Function GetStringResource(id As Integer) As String
            Return "[" & id & "]"
        End Function

    End Class

End Namespace
