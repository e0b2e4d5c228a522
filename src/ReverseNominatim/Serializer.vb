Namespace ReverseNominatim

''' <summary>
''' Reverse geocoding replies are read and written like the Nominatim search replies.
''' </summary>
Public Class Serializer
    Inherits Nominatim.Serializer
End Class

End Namespace
