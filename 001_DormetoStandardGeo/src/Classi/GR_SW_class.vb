' Holds four Campi.GR values, BC, SLID, OVERT and RTV, under a code and description kept by
' CodiceDescr. They are set once at construction and exposed read-only.
Imports Dormeto.Standard.Geo.Classi.Campi
Namespace Classi
Public Class GR_SW_class
    Inherits CodiceDescr
    Private _BC As Campi.GR
    Private _SLID As Campi.GR
    Private _OVERT As Campi.GR
    Private _RTV As Campi.GR

    ''' <summary>
    ''' Shares BC and SLID with GR_SF_class and adds OVERT and RTV. None of the four arguments is
    ''' checked, so Nothing is stored and returned as is.
    ''' </summary>
    Public Sub New(ByVal codice As String, desc As String, bc As Campi.GR, slid As Campi.GR, overt As Campi.GR, rtv As Campi.GR)
        MyBase.New(codice, desc)
        Me._BC = bc
        Me._SLID = slid
        Me._OVERT = overt
        Me._RTV = rtv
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

    Public ReadOnly Property OVERT As Campi.GR
        Get
            Return Me._OVERT
        End Get
    End Property

    Public ReadOnly Property RTV As Campi.GR
        Get
            Return Me._RTV
        End Get
    End Property
End Class
End Namespace
