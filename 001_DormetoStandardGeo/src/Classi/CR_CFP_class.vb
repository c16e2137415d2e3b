Imports Dormeto.Standard.Geo.Classi.Campi

Namespace Classi
''' <summary>
''' Groups four GR records, each with four two-value arrays, for 4 × 4 × 2 = 32 values.
''' </summary>
Public Class CR_CFP_class
    Inherits CodiceDescr

    Private ReadOnly m_Totale As GR

    ''' <summary>
    ''' The parameter order is Base, LateraleInCompressione, Totale, LateraleInTrazione, which maps
    ''' to the properties B, L, T and L_T. None of them is checked for Nothing.
    ''' </summary>
    Sub New(codice As String, descr As String, Base As GR, LateraleInCompressione As GR, Totale As GR, LateraleInTrazione As GR)
        MyBase.New(codice, descr)
        B = Base
        L = LateraleInCompressione
        m_Totale = Totale
        L_T = LateraleInTrazione
    End Sub

#Region "Proprieta'"

    ''' <summary>
    ''' Resistenze per il Calcolo del CR. Base.
    ''' </summary>
    ''' <returns>Classe GR</returns>
    Public ReadOnly Property B As GR

    ''' <summary>
    ''' Resistenze per il Calcolo del CR. Laterale in Compressione.
    ''' </summary>
    ''' <returns>Classe GR</returns>
    Public ReadOnly Property L As GR

    ''' <summary>
    ''' Resistenze per il Calcolo del CR. Totale.
    ''' </summary>
    ''' <returns>Classe GR</returns>
    Public ReadOnly Property T As GR
        Get
            Return m_Totale
        End Get
    End Property

    ''' <summary>
    ''' Resistenze per il Calcolo del CR. Laterale in Trazione.
    ''' </summary>
    ''' <returns>Classe GR</returns>
    Public ReadOnly Property L_T As GR

#End Region

End Class
End Namespace
