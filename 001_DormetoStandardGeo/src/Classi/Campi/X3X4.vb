Imports Dormeto.Standard.Geo.Classi

Namespace Classi.Campi
''' <summary>
''' Holds seven factors taken positionally. The labels skip Sei, so the sixth stored value is Sette
''' and the seventh is MaggioreDiDieci. All are Single, so swapped arguments compile.
''' </summary>
Public Class X3X4
    Inherits CodiceDescr

    ''' <summary>
    ''' The fields are numbered by storage position, not by label: X3 backs Tre, X4 backs Quattro,
    ''' X5 backs Cinque, X6 backs Sette and X7 backs MaggioreDiDieci. Only the constructor assigns
    ''' them.
    ''' </summary>
    Private X3 As Single
    Private X4 As Single
    Private X5 As Single
    Private X6 As Single
    Private X7 As Single

    ''' <summary>
    ''' Crea un'istanza della classe X3X4.
    ''' </summary>
    ''' <param name="codice">Indica il codice del Tipo impostato per la Normativa corrente.</param>
    ''' <param name="descr">Indica la Descrizione del Tipo impostato per la Normativa corrente.</param>
    ''' <param name="Uno">Indica il Valore del Campo in Uso.</param>
    ''' <param name="Due">Indica il Valore del Campo in Uso.</param>
    ''' <param name="Tre">Indica il Valore del Campo in Uso.</param>
    ''' <param name="Quattro">Indica il Valore del Campo in Uso.</param>
    ''' <param name="Cinque">Indica il Valore del Campo in Uso.</param>
    ''' <param name="Sette">Indica il Valore del Campo in Uso.</param>
    ''' <param name="MaggioreDiDieci">Indica il Valore del Campo in Uso.</param>
    Sub New(codice As String, descr As String, Uno As Single, Due As Single, Tre As Single, Quattro As Single, Cinque As Single, Sette As Single, MaggioreDiDieci As Single)
        ' No range check is made, so any Single, including zero or negative, is stored as given.
        MyBase.New(codice, descr)
        ' The parameters share their names with the properties, and VB names are case-insensitive,
        ' so Me. is what directs the assignment to the property.
        Me.Uno = Uno
        Me.Due = Due
        X3 = Tre
        X4 = Quattro
        X5 = Cinque
        X6 = Sette
        X7 = MaggioreDiDieci
    End Sub

#Region "Proprieta'"
    ''' <summary>
    ''' Indica il Valore 1 per i Campi in Uso DA1_F_X3_X4_X7 e DA1_F_VI_P_X3_X4_X7.
    ''' </summary>
    ''' <returns>Valore Uno</returns>
    Public ReadOnly Property Uno As Single

    ''' <summary>
    ''' Indica il Valore 1.1 per i Campi in Uso DA1_F_X3_X4_X7 e DA1_F_VI_P_X3_X4_X7.
    ''' </summary>
    ''' <returns>Valore Due</returns>
    Public ReadOnly Property Due As Single

    ''' <summary>
    ''' Indica il Valore 1.4 per i Campi in Uso DA1_F_X3_X4_X7 e DA1_F_VI_P_X3_X4_X7.
    ''' </summary>
    ''' <returns>Valore Tre</returns>
    Public ReadOnly Property Tre As Single
        Get
            Return X3
        End Get
    End Property

    ''' <summary>
    ''' Indica il Valore 1.15 per i Campi in Uso DA1_F_X3_X4_X7 e DA1_F_VI_P_X3_X4_X7.
    ''' </summary>
    ''' <returns>Valore Quattro</returns>
    Public ReadOnly Property Quattro As Single
        Get
            Return X4
        End Get
    End Property

    ''' <summary>
    ''' Indica il Valore 1.3 per i Campi in Uso DA1_F_X3_X4_X7 e DA1_F_VI_P_X3_X4_X7.
    ''' </summary>
    ''' <returns>Valore Cinque</returns>
    Public ReadOnly Property Cinque As Single
        Get
            Return X5
        End Get
    End Property

    ''' <summary>
    ''' Indica il Valore 1.3 per i Campi in Uso DA1_F_X3_X4_X7 e DA1_F_VI_P_X3_X4_X7.
    ''' </summary>
    ''' <returns>Valore Sette</returns>
    Public ReadOnly Property Sette As Single
        Get
            Return X6
        End Get
    End Property

    ''' <summary>
    ''' Indica il Valore 1.1 per i Campi in Uso DA1_F_X3_X4_X7 e DA1_F_VI_P_X3_X4_X7.
    ''' </summary>
    ''' <returns>Valore MaggioreDiDieci</returns>
    Public ReadOnly Property MaggioreDiDieci As Single
        Get
            Return X7
        End Get
    End Property
#End Region

End Class
End Namespace
