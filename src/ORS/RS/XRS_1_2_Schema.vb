Namespace ORS.RS

''' <summary>
''' XmlRoot lets this enum be written as a top-level AvoidFeature element. Highway is 0 and Tollway
''' is 1.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0")> _
<System.SerializableAttribute()> _
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls")> _
<System.Xml.Serialization.XmlRootAttribute("AvoidFeature", [Namespace]:="http://www.opengis.net/xls", IsNullable:=false)> _
Public Enum AvoidFeatureType
    
    Highway
    
    Tollway
End Enum

''' <summary>
''' Same XML type and member names as the LUS copy, but a separate .NET type. A value from one
''' namespace cannot be assigned to the other without conversion.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0")> _
<System.SerializableAttribute()> _
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/gml")> _
Public Enum CompassPointEnumeration
    
    N
    
    NNE
    
    NE
    
    ENE
    
    E
    
    ESE
    
    SE
    
    SSE
    
    S
    
    SSW
    
    SW
    
    WSW
    
    W
    
    WNW
    
    NW
    
    NNW
End Enum

''' <summary>
''' Also duplicated from the LUS namespace; the serialized texts are identical.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0")> _
<System.SerializableAttribute()> _
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/gml")> _
Public Enum CurveInterpolationType
    
    linear
    
    geodesic
    
    circularArcCenterPointWithRadius
End Enum

''' <summary>
''' Duplicate of the LUS DistanceUnitType. The written texts match, but the two .NET types do not
''' interchange.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0")> _
<System.SerializableAttribute()> _
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls")> _
Public Enum DistanceUnitType
    
    KM
    
    M
    
    DM
    
    MI
    
    YD
    
    FT
End Enum

''' <summary>
''' Duplicate of the LUS ErrorCodeType, with the same member order and therefore the same numeric
''' values.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0")> _
<System.SerializableAttribute()> _
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls")> _
Public Enum ErrorCodeType
    
    RequestVersionMismatch
    
    ResponseVersionMismatch
    
    ValueNotRecognized
    
    NotSupported
    
    Inconsistent
    
    OtherXml
    
    DeliveryFailure
    
    SecurityFailure
    
    Unknown
End Enum

End Namespace
