' Groups four Campi.M1M2 values, FI, C, CU and G, under a code and description kept by
' CodiceDescr. They are set once in the constructor and only read afterwards through properties.
Imports Dormeto.Standard.Geo.Classi.Campi
Namespace Classi
Public Class GM_M_class
    Inherits CodiceDescr
    Private _FI As Campi.M1M2
    Private _C As Campi.M1M2
    Private _CU As Campi.M1M2
    Private _G As Campi.M1M2

    ''' <summary>
    ''' Arguments are stored without validation, so Nothing passes straight through to the matching
    ''' property.
    ''' </summary>
    Public Sub New(codice As String, descrizione As String, fi As Campi.M1M2, c As Campi.M1M2, cu As Campi.M1M2, g As Campi.M1M2)
        MyBase.New(codice, descrizione)
        _FI = fi
        _C = c
        _CU = cu
        _G = g
    End Sub

    Public ReadOnly Property FI As Campi.M1M2
        Get
            Return Me._FI
        End Get
    End Property

    Public ReadOnly Property C As Campi.M1M2
        Get
            Return Me._C
        End Get
    End Property

    Public ReadOnly Property CU As Campi.M1M2
        Get
            Return Me._CU
        End Get
    End Property

    Public ReadOnly Property G As Campi.M1M2
        Get
            Return Me._G
        End Get
    End Property
End Class
End Namespace
