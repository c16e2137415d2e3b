' Pairs two X1X2 objects, X1 and X2, under a code and description; both are stored as passed, and
' Nothing is accepted.
Imports Dormeto.Standard.Geo.Classi.Campi

Namespace Classi
Public Class FCP_PP_class
    Inherits CodiceDescr

    Public Sub New(codice As String, descr As String, x1 As X1X2, x2 As X1X2)
        MyBase.New(codice, descr)
        Me.X1 = x1
        Me.X2 = x2
    End Sub

#Region "Proprieta'"
    Public ReadOnly Property X1 As X1X2

    Public ReadOnly Property X2 As X1X2
#End Region

End Class
End Namespace
