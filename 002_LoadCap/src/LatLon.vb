''' <summary>
''' Holds a latitude and longitude as two Doubles, set through the two-argument constructor or later
''' through the properties.
''' </summary>
Public Class LatLon

    Public Property Latitude As Double

    Public Property Longitude As Double

    Public Sub New()

    End Sub

    Public Sub New(ByVal lat As Double, ByVal lon As Double)
        Latitude = lat
        Longitude = lon
    End Sub

End Class
