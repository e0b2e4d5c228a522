Namespace Translation

''' <summary>
''' The language documents are read and written like the Nominatim replies; the namespaces come from
''' the XmlRoot and XmlType attributes of the translation classes.
''' </summary>
Public Class Serializer
    Inherits Nominatim.Serializer
End Class

End Namespace
