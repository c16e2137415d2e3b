' Collects the parameter groups defined in Classi and Classi.Campi under a required name. The name
' is fixed at construction. Every other property is a plain settable auto-property that stays
' Nothing until a caller assigns it.
Imports Dormeto.Standard.Geo.Classi
Imports Dormeto.Standard.Geo.Classi.Campi
Public Class Normativa
    Private _nome As String

    Public ReadOnly Property Nome As String
        Get
            Return Me._nome
        End Get
    End Property

    Public Sub New(ByVal nome As String)
        ' Only Nothing and the zero-length string are rejected, so a name made only of spaces is
        ' accepted. The ArgumentException carries no message or parameter name.
        If nome Is Nothing OrElse nome.Length = 0 Then
            Throw New ArgumentException()
        End If

        Me._nome = nome
    End Sub

    Public Property GM_M As Classi.GM_M_class

    Public Property GFA As Classi.GFA_class

    Public Property GFA_UPL As Classi.GFA_UPL_class

    ''' <summary>
    ''' GR_SA, GR_EF, GR_AG, GR_A and CP_CT each hold a single Campi.GR directly, while GR_SW and
    ''' GR_SF hold the grouped classes.
    ''' </summary>
    Public Property GR_SA As Classi.Campi.GR
    Public Property GR_EF As Classi.Campi.GR
    Public Property GR_SW As Classi.GR_SW_class

    Public Property GR_AG As Classi.Campi.GR
    Public Property GR_A As Classi.Campi.GR
    Public Property GR_SF As Classi.GR_SF_class

    Public Property CR_FP As Classi.CR_CFP_class
    Public Property CPFP_R As Classi.CR_CFP_class
    Public Property CPFP_RE As Classi.CR_CFP_class

    Public Property FCP_PP As Classi.FCP_PP_class
    Public Property FCP_VI As Classi.FCP_VI_class
    Public Property FCP_DPP As Classi.FCP_DPP_class

    Public Property CP_CT As Classi.Campi.GR

End Class
