' Stand-in for ComponentOne C1.Framework: C1BitmapIcon, one image of a given size in a ribbon item's icon set.
Namespace C1.Framework

    Public Class C1BitmapIcon

        Public Sub New(name As String, size As Size, color As Color, image As Image)
            Me.Name = name
            Me.Size = size
            Me.Color = color
            Me.Image = image
        End Sub

        Public Property Name As String
        Public Property Size As Size
        Public Property Color As Color
        Public Property Image As Image

    End Class

End Namespace
