' Pairs two Campi.GR values, BC and SLID, with a code and description held by CodiceDescr. The
' constructor stores both unchecked, and neither can be replaced afterwards.
Imports Dormeto.Standard.Geo.Classi.Campi
Namespace Classi
Public Class GR_SF_class
    Inherits CodiceDescr
    Private _BC As Campi.GR
    Private _SLID As Campi.GR

    Public Sub New(codice As String, descr As String, bc As Campi.GR, slid As Campi.GR)
        MyBase.New(codice, descr)
        Me._BC = bc
        Me._SLID = slid
    End Sub

    Public ReadOnly Property BC As Campi.GR
        Get
            Return Me._BC
        End Get
    End Property

    Public ReadOnly Property SLID As Campi.GR
        Get
            Return Me._SLID
        End Get
    End Property

End Class
End Namespace
