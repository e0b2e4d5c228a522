Namespace GPX.GPX11
''' <summary>
''' Serialized texts equal the member names, apart from the two XmlEnum entries below. none is value
''' 0.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0")> _
<System.SerializableAttribute()> _
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.topografix.com/GPX/1/1")> _
Public Enum fixType
    
    none
    
    ''' <summary>
    ''' Identifiers cannot start with a digit, so XmlEnum maps Item2d and Item3d to the texts "2d"
    ''' and "3d".
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("2d")> _
    Item2d
    
    <System.Xml.Serialization.XmlEnumAttribute("3d")> _
    Item3d
    
    dgps
    
    pps
End Enum

End Namespace
