' Bundles six Campi.UPL_class values under a code and description held by CodiceDescr. They come
' in G1, G2 and Q pairs, each split into an _F and an _SF member. All six are set by the
' constructor and are exposed only through read-only properties.
Imports Dormeto.Standard.Geo.Classi.Campi
Namespace Classi
Public Class GFA_UPL_class
    Inherits CodiceDescr

    Private _g1_F As Campi.UPL_class
    Private _g1_SF As Campi.UPL_class
    Private _g2_F As Campi.UPL_class
    Private _g2_SF As Campi.UPL_class
    Private _q_F As Campi.UPL_class
    Private _q_SF As Campi.UPL_class

    ''' <summary>
    ''' Each argument is stored as given with no Nothing check, so a property returns Nothing if
    ''' Nothing was passed in. There is no setter, so a different set of values needs a new
    ''' instance.
    ''' </summary>
    Public Sub New(codice As String, descr As String, g1_F As Campi.UPL_class, g1_SF As Campi.UPL_class, g2_F As Campi.UPL_class, g2_SF As Campi.UPL_class, q_F As Campi.UPL_class, q_SF As Campi.UPL_class)
        MyBase.New(codice, descr)
        _g1_F = g1_F
        _g1_SF = g1_SF
        _g2_F = g2_F
        _g2_SF = g2_SF
        _q_F = q_F
        _q_SF = q_SF
    End Sub

    Public ReadOnly Property G1_F As Campi.UPL_class
        Get
            Return _g1_F
        End Get
    End Property

    Public ReadOnly Property G1_SF As Campi.UPL_class
        Get
            Return _g1_SF
        End Get
    End Property

    Public ReadOnly Property G2_F As Campi.UPL_class
        Get
            Return _g2_F
        End Get
    End Property

    Public ReadOnly Property G2_SF As Campi.UPL_class
        Get
            Return _g2_SF
        End Get
    End Property

    Public ReadOnly Property Q_F As Campi.UPL_class
        Get
            Return _q_F
        End Get
    End Property

    Public ReadOnly Property Q_SF As Campi.UPL_class
        Get
            Return _q_SF
        End Get
    End Property
End Class
End Namespace
