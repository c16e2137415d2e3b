Namespace Classi
''' <summary>
''' This is the base of every record here. Being MustInherit, it is created only through a subclass
''' constructor, which must call it first.
''' </summary>
Public MustInherit Class CodiceDescr
    ''' <summary>
    ''' Crea un'istanza della classe CodiceDescr.
    ''' </summary>
    ''' <param name="codice">Indica il codice del Tipo impostato per la Normativa corrente.</param>
    ''' <param name="descrizione">Indica la descrizione del Tipo impostato per la Normativa corrente.</param>
    Sub New(codice As String, descrizione As String)
        ' Neither string is checked, so Nothing or empty is stored as given. Both properties are
        ' set only here.
        Me.Codice = codice
        Me.Descrizione = descrizione
    End Sub

#Region "Proprieta'"
    ''' <summary>
    ''' Restituisce la Descrizione dell'Elemento.
    ''' </summary>
    ''' <returns>String</returns>
    Public ReadOnly Property Descrizione As String

    ''' <summary>
    ''' Resistuisce il Codice dell'Elemento.
    ''' </summary>
    ''' <returns>String</returns>
    Public ReadOnly Property Codice As String
#End Region
End Class
End Namespace
