Imports Dormeto.Standard.Geo.Classi

Namespace Classi.Campi
''' <summary>
''' Holds two reduction coefficients, and the remarks below divide by them. For example, with M1 =
''' 1.25 a value of 0.5 becomes 0.5 / 1.25 = 0.4.
''' </summary>
Public Class M1M2
    Inherits CodiceDescr
    ''' <param name="codice">Codice dell'Elemento.</param>
    ''' <param name="descrizione">Descrizione dell'Elemento.</param>
    ''' <param name="m1">Riduzione DA1 - Gg1 - Gg2.</param>
    ''' <param name="m2">Riduzione DA2.</param>
    Public Sub New(codice As String, descrizione As String, m1 As Single, m2 As Single)
        ' No check is made, so a zero here is stored, and the reduction in the remarks would then
        ' divide by zero.
        MyBase.New(codice, descrizione)
        Me.M1 = m1
        Me.M2 = m2
    End Sub

#Region "Proprieta'"
    ''' <summary>
    ''' Coefficiente M1 per il calcolo dell'Angolo di Attrito Ridotto.
    ''' </summary>
    ''' <returns>Valore</returns>
    ''' <remarks>M1_Sf_Then = 1/M1 * Sf_Then</remarks>
    Public ReadOnly Property M1 As Single

    ''' <summary>
    ''' Coefficiente M2 per il calcolo della Coesione Ridotta.
    ''' </summary>
    ''' <returns>Valore</returns>
    ''' <remarks>M2_Coesionevalue = 1/M2 * coesionevalue</remarks>
    Public ReadOnly Property M2 As Single
#End Region

End Class
End Namespace
