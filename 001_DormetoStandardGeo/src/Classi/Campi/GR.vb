' Holds four two-element Single arrays, R1 to R4, with a code and description from CodiceDescr.
Imports Dormeto.Standard.Geo.Classi

Namespace Classi.Campi
Public Class GR
    Inherits CodiceDescr

    Sub New(codice As String, descr As String, r1 As Single(), r2 As Single(), r3 As Single(), r4 As Single())
        MyBase.New(codice, descr)
        ' Null tests come first so Length is never read on Nothing; any other length throws
        ' ArgumentException before a field is set.
        If r1 Is Nothing OrElse r2 Is Nothing OrElse r3 Is Nothing OrElse r4 Is Nothing OrElse
           r1.Length <> 2 OrElse r2.Length <> 2 OrElse r3.Length <> 2 OrElse r4.Length <> 2 Then
            Throw New ArgumentException()
        End If
        Me.R1 = r1
        Me.R2 = r2
        Me.R3 = r3
        Me.R4 = r4
    End Sub

#Region "Proprieta'"
    Public ReadOnly Property R1 As Single()

    Public ReadOnly Property R2 As Single()

    Public ReadOnly Property R3 As Single()

    Public ReadOnly Property R4 As Single()
#End Region

End Class
End Namespace
