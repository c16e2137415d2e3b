Imports Dormeto.Standard.Geo.Classi

Namespace Classi.Campi
''' <summary>
''' Holds five factors in a fixed positional order. All are Single, so a swapped argument still
''' compiles and silently stores the wrong factor.
''' </summary>
Public Class X1X2
    Inherits CodiceDescr

    ''' <summary>
    ''' The fields are numbered by position, not by property name: X3 backs Tre, X4 backs Quattro
    ''' and X5 backs MaggioreDiCinque. They are not ReadOnly, but only the constructor assigns them.
    ''' </summary>
    Private X3 As Single
    Private X4 As Single
    Private X5 As Single

    ''' <summary>
    ''' Campo comune a DA1_F_X5_X6, DA1_F_X1_X2, DA1_F_VI_P_X1_X2, DA2_F_VI_P_X1_X2, DA2_F_X1_X2
    ''' </summary>
    ''' <param name="codice">Indica il codice del Tipo impostato per la Normativa corrente.</param>
    ''' <param name="descr">Indica la Descrizione del Tipo impostato per la Normativa corrente.</param>
    ''' <param name="uno">Indica il Valore del Campo in Uso (0.1 - 1.0 - 1.1 - 1.2).</param>
    ''' <param name="due">Indica il Valore del Campo in Uso (0.1 - 1.0 - 1.1 - 1.2).</param>
    ''' <param name="tre">Indica il Valore del Campo in Uso (1.2 - 1.4 - 1.05).</param>
    ''' <param name="quattro">Indica il Valore del Campo in Uso (1.2 e minore negativo di cinque).</param>
    ''' <param name="maggioreDiCinque">Indica il Valore del Campo in Uso (1.0 e maggiore di cinque).</param>
    Sub New(codice As String, descr As String, uno As Single, due As Single, tre As Single, quattro As Single, maggioreDiCinque As Single)
        ' No range check is made, so zero, negative or out-of-list values are stored as given.
        MyBase.New(codice, descr)
        ' Uno and Due are auto-properties. Their values are read back the same way as the
        ' field-backed ones.
        Me.Uno = uno
        Me.Due = due
        X3 = tre
        X4 = quattro
        X5 = maggioreDiCinque
    End Sub

#Region "Proprieta'"
    ''' <summary>
    ''' Indica il valore del Campo in Uso (0.1-1.0-1.1 e 1.2).
    ''' </summary>
    ''' <returns>Valore d Uno</returns>
    Public ReadOnly Property Uno As Single

    ''' <summary>
    ''' Indica il valore del Campo in Uso (0.1-1.0-1.1 e 1.2).
    ''' </summary>
    ''' <returns>Valore di Due</returns>
    Public ReadOnly Property Due As Single

    ''' <summary>
    ''' Indica il valore del Campo in Uso (1.2-1.4 e 1.05).
    ''' </summary>
    ''' <returns>Valore di Tre</returns>
    Public ReadOnly Property Tre As Single
        Get
            Return X3
        End Get
    End Property

    ''' <summary>
    ''' Indica il valore del Campo in Uso (1.2 e minore negativo di cinque).
    ''' </summary>
    ''' <returns>Valore di Quattro</returns>
    Public ReadOnly Property Quattro As Single
        Get
            Return X4
        End Get
    End Property

    ''' <summary>
    ''' Indica il valore del Campo in Uso (1.0 e maggiore di cinque).
    ''' </summary>
    ''' <returns>Valore di MaggioreDiCinque</returns>
    Public ReadOnly Property MaggioreDiCinque As Single
        Get
            Return X5
        End Get
    End Property
#End Region

End Class
End Namespace
