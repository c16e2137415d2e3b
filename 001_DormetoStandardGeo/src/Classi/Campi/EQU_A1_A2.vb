Imports Dormeto.Standard.Geo.Classi

Namespace Classi.Campi
''' <summary>
''' Holds three factors, one per verification set: EQU, A1 and A2. No range check is made, so zero
''' or negative values are stored as given.
''' </summary>
Public Class EQU_A1_A2
    Inherits CodiceDescr
    ''' <summary>
    ''' Definisce un tipo di coefficiente EQU, A1 e A2 utilizzato da diverse normative (UNI, DTM, EC8, ecc) in funzione del tipo
    ''' di approccio e delle combinazioni di carico scelte.
    ''' </summary>
    ''' <param name="codice">Indica il codice del Tipo impostato per la Normativa corrente.</param>
    ''' <param name="descr">Indica la Descrizione del Tipo impostato per la Normativa corrente.</param>
    Sub New(codice As String, descr As String, eQU As Single, a1 As Single, a2 As Single)
        ' The three Single values are taken in the fixed order EQU, A1, A2. A swapped argument
        ' still compiles, so callers must keep this order.
        MyBase.New(codice, descr)
        Me.EQU = eQU
        Me.A1 = a1
        Me.A2 = a2
    End Sub

#Region "Proprieta'"
    ''' <summary>
    ''' Coefficiente di incertezza relativa alla resistenza dei terreni e del calcestruzzo.
    ''' </summary>
    ''' <returns>Valore</returns>
    Public ReadOnly Property EQU As Single

    ''' <summary>
    ''' Coefficiente parziale relativo alla resistenza dei Terreni.
    ''' </summary>
    ''' <returns>Valore</returns>
    Public ReadOnly Property A1 As Single

    ''' <summary>
    ''' Coefficiente parziale relativo alla resistenza a compressione e trazione dei pali infissi,
    ''' trivellati, ad elica continua e per gli ancoraggi.
    ''' </summary>
    ''' <returns>Valore</returns>
    Public ReadOnly Property A2 As Single
#End Region
End Class
End Namespace
