' Pairs two X5X6 objects, X5 and X6, under a code and description; both are stored as passed, and
' Nothing is accepted.
Imports Dormeto.Standard.Geo.Classi.Campi

Namespace Classi
Public Class FCP_DPP_class
    Inherits CodiceDescr

    Public Sub New(codice As String, descr As String, x5 As X5X6, x6 As X5X6)
        MyBase.New(codice, descr)
        Me.X5 = x5
        Me.X6 = x6
    End Sub

#Region "Proprieta'"
    Public ReadOnly Property X5 As X5X6

    Public ReadOnly Property X6 As X5X6

#End Region

End Class
End Namespace
