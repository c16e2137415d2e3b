' Pairs two X3X4 objects, X3 and X4, under a code and description, storing both as given; Nothing
' is accepted.
Imports Dormeto.Standard.Geo.Classi.Campi

Namespace Classi
Public Class FCP_VI_class
    Inherits CodiceDescr

    Sub New(codice As String, descr As String, x3 As X3X4, x4 As X3X4)
        MyBase.New(codice, descr)
        Me.X3 = x3
        Me.X4 = x4
    End Sub

#Region "Proprieta'"
    Public ReadOnly Property X3 As X3X4

    Public ReadOnly Property X4 As X3X4

#End Region

End Class
End Namespace
