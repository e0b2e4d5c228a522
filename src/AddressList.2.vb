''' <summary>
''' Holds the addresses found by one geocoding lookup, in the order they were added.
''' </summary>
Public Class AddressList
    Public Addresses As New System.Collections.Generic.List(Of GeocodedAddress)()
End Class
