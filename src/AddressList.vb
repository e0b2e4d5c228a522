''' <summary>
''' Holds a mutable list of GeocodedAddress items that starts empty for each instance.
''' </summary>
Public Class AddressList
    Public Addresses As New List(Of GeocodedAddress)
End Class
