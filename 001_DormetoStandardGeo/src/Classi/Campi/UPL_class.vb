Imports Dormeto.Standard.Geo.Classi

Namespace Classi.Campi
''' <summary>
''' Holds one Single value set only by the constructor.
''' </summary>
Public Class UPL_class
    Inherits CodiceDescr

    ''' <summary>
    ''' ReadOnly, so it can be assigned only in the constructor. The UPL property returns it
    ''' unchanged.
    ''' </summary>
    Private ReadOnly m_UPL As Single

    ''' <summary>
    ''' Classe contenente dati relativi all'UPL.
    ''' </summary>
    ''' <param name="codice">Indica il codice del Tipo impostato per la Normativa corrente.</param>
    ''' <param name="descr">Indica la Descrizione del Tipo impostato per la Normativa corrente.</param>
    Sub New(codice As String, descr As String, uPL As Single)
        MyBase.New(codice, descr)
        m_UPL = uPL
    End Sub

#Region "Proprieta'"
    ''' <summary>
    ''' Indica se presente carico d'acqua.
    ''' </summary>
    ''' <returns>Value Single.</returns>
    Public ReadOnly Property UPL As Single
        Get
            Return m_UPL
        End Get
    End Property
#End Region
End Class
End Namespace
