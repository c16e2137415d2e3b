' Stand-in for the maker's map control (Dormeto.WebBrowser.GSControlWebBrowser, a web map over WebView2).
' Plain stand-in, no web engine and no network: it shows the coordinates or the address it was given; a double click
' on it raises InfoCoordinate with the coordinates shown.
Namespace Dormeto.WebBrowser

    Public Class GSControlWebBrowser
        Inherits UserControl

        Public Class EventCoord
            Inherits EventArgs
            Public Property latitudine As String
            Public Property longitudine As String
        End Class

        ''' <summary>What getWebBrowser returns in place of WebView2: there is no engine to start.</summary>
        Public Class MapView
            Public Function EnsureCoreWebView2Async(Optional environment As Object = Nothing, Optional options As Object = Nothing) As Task
                Return Task.FromResult(True)
            End Function
        End Class

        Public Event InfoCoordinate(sender As Object, e As EventCoord)

        Private ReadOnly _view As New MapView()
        Private ReadOnly _label As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter}
        Private _lat As String = ""
        Private _lon As String = ""

        Public Property MostraToolbar As Boolean
        Public Property MostraRicerca As Boolean
        Public Property SelectedLanguage As String = ""

        Public Sub New()
            BorderStyle = BorderStyle.FixedSingle
            Controls.Add(_label)
            AddHandler _label.DoubleClick, AddressOf OnMapDoubleClick
        End Sub

        Public Function getWebBrowser() As MapView
            Return _view
        End Function

        Public Sub Navigate(latitude As String, longitude As String, Optional b1 As Boolean = False, Optional o As Object = Nothing, Optional b2 As Boolean = False)
            _lat = If(latitude, "").Trim()
            _lon = If(longitude, "").Trim()
            _label.Text = "Lat " & _lat & vbCrLf & "Lon " & _lon
        End Sub

        Public Sub Navigate(address As String, Optional b1 As Boolean = False, Optional o As Object = Nothing, Optional b2 As Boolean = False)
            _lat = "" : _lon = ""
            _label.Text = If(address, "").Trim()
        End Sub

        Private Sub OnMapDoubleClick(sender As Object, e As EventArgs)
            If _lat <> "" AndAlso _lon <> "" Then
                RaiseEvent InfoCoordinate(Me, New EventCoord With {.latitudine = _lat, .longitudine = _lon})
            End If
        End Sub

    End Class

End Namespace
