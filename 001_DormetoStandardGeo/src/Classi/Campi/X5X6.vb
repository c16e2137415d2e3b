Imports Dormeto.Standard.Geo.Classi

Namespace Classi.Campi
''' <summary>
''' Holds five values labelled MaggioreDi2, MaggioreDi5, MaggioreDi10, MaggioreDi15 and
''' MaggioreDi20. The constructor takes them in that order. All are Single, so a swapped argument
''' compiles unnoticed.
''' </summary>
Public Class X5X6
    Inherits CodiceDescr

    ''' <summary>
    ''' These are plain Single fields, not instances of the X1X2 or X5X6 classes. X1 to X5 back
    ''' MaggioreDi2 to MaggioreDi20 in order.
    ''' </summary>
    Private X1 As Single
    Private X2 As Single
    Private X3 As Single
    Private X4 As Single
    Private X5 As Single

    ''' <summary>
    ''' Crea un'istanza della classe X5X6.
    ''' </summary>
    ''' <param name="codice">Indica il codice del Tipo impostato per la Normativa corrente.</param>
    ''' <param name="descr">Indica la descrizione del Tipo impostato per la Normativa corrente.</param>
    ''' <param name="maggioreDi2">Indica il Valore del Campo in Uso (maggiorDi2).</param>
    ''' <param name="maggioreDi5">Indica il Valore del Campo in Uso (maggiorDi5).</param>
    ''' <param name="maggioreDi10">Indica il Valore del Campo in Uso (maggiorDi10).</param>
    ''' <param name="maggioreDi15">Indica il Valore del Campo in Uso (maggiorDi15).</param>
    ''' <param name="maggioreDi20">Indica il Valore del Campo in Uso (maggiorDi20).</param>
    Sub New(codice As String, descr As String, maggioreDi2 As Single, maggioreDi5 As Single, maggioreDi10 As Single, maggioreDi15 As Single, maggioreDi20 As Single)
        ' Neither range nor ordering between the five values is checked, and every value is stored
        ' as given.
        MyBase.New(codice, descr)
        X1 = maggioreDi2
        X2 = maggioreDi5
        X3 = maggioreDi10
        X4 = maggioreDi15
        X5 = maggioreDi20
    End Sub

#Region "Proprieta'"
    ''' <summary>
    ''' Indica il Valore del Campo in Uso (maggiorDi2).
    ''' </summary>
    ''' <returns>Valore MaggioreDi2</returns>
    Public ReadOnly Property MaggioreDi2 As Single
        Get
            Return X1
        End Get
    End Property

    ''' <summary>
    ''' Indica il Valore del Campo in Uso (maggiorDi5).
    ''' </summary>
    ''' <returns>Valore MaggioreDi5</returns>
    Public ReadOnly Property MaggioreDi5 As Single
        Get
            Return X2
        End Get
    End Property

    ''' <summary>
    ''' Indica il Valore del Campo in Uso (maggiorDi10).
    ''' </summary>
    ''' <returns>Valore MaggioreDi10</returns>
    Public ReadOnly Property MaggioreDi10 As Single
        Get
            Return X3
        End Get
    End Property

    ''' <summary>
    ''' Indica il Valore del Campo in Uso (maggiorDi15).
    ''' </summary>
    ''' <returns>Valore MaggioreDi15</returns>
    Public ReadOnly Property MaggioreDi15 As Single
        Get
            Return X4
        End Get
    End Property

    ''' <summary>
    ''' Indica il Valore del Campo in Uso (maggiorDi20).
    ''' </summary>
    ''' <returns>Valore MaggioreDi20</returns>
    Public ReadOnly Property MaggioreDi20 As Single
        Get
            Return X5
        End Get
    End Property

#End Region

End Class
End Namespace
