Imports System.Xml.Serialization

Namespace ORS.LUS
''' <summary>
''' Serialized texts equal the member names. Values run from 0 for N to 15 for NNW in declaration
''' order, so reordering changes the numbers but not the XML.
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
''' Lives in the gml namespace like CompassPointEnumeration, while the other enums here use the xls
''' namespace.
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
''' The text written is the member name itself, such as "KM" or "FT". Value 0 is KM, which is also
''' what an unset field of this type holds.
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
''' Declaration order gives RequestVersionMismatch the value 0 and Unknown the value 8.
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

''' <summary>
''' IncludeInSchema false keeps this type out of exported schemas. Its member names are matched
''' against element names, so their spelling and case matter.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0")> _
<System.SerializableAttribute()> _
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls", IncludeInSchema:=false)> _
Public Enum ItemChoiceType
    
    Data
    
    URL
End Enum

''' <summary>
''' Also excluded from schemas. Its member names, including the lower-case freeFormAddress, must
''' match element names exactly.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0")> _
<System.SerializableAttribute()> _
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls", IncludeInSchema:=false)> _
Public Enum ItemsChoiceType
    
    Place
    
    PostalCode
    
    StreetAddress
    
    freeFormAddress
End Enum

''' <summary>
''' Excluded from schemas in the same way. DPI, DisplayScale and Radius are matched by name.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0")> _
<System.SerializableAttribute()> _
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls", IncludeInSchema:=false)> _
Public Enum ItemsChoiceType1
    
    DPI
    
    DisplayScale
    
    Radius
End Enum

<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0")> _
<System.SerializableAttribute()> _
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls")> _
Public Enum NamedPlaceClassification
    
    CountrySubdivision
    
    CountrySecondarySubdivision
    
    Municipality
    
    MunicipalitySubdivision
End Enum

''' <summary>
''' AnonymousType true ties this enum to an anonymous type in the schema. Without XmlEnum, the
''' underscored names such as No_Delay are written exactly as spelled.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0")> _
<System.SerializableAttribute()> _
<System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.opengis.net/xls")> _
Public Enum QualityOfPositionTypeResponseReq
    
    No_Delay
    
    Low_Delay
    
    Delay_Tol
End Enum

''' <summary>
''' XmlRoot lets this enum be serialized as a top-level ReverseGeocodePreference element.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0")> _
<System.SerializableAttribute()> _
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls")> _
<System.Xml.Serialization.XmlRootAttribute("ReverseGeocodePreference", [Namespace]:="http://www.opengis.net/xls", IsNullable:=false)> _
Public Enum ReverseGeocodePreferenceType
    
    StreetAddress
    
    IntersectionAddress
End Enum

<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0")> _
<System.SerializableAttribute()> _
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls")> _
Public Enum SeverityType
    
    Warning
    
    ''' <summary>
    ''' The brackets only escape the VB keyword; the serialized text is "Error".
    ''' </summary>
    [Error]
End Enum

''' <summary>
''' Value 0 is KPH, the default for an unset field.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0")> _
<System.SerializableAttribute()> _
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls")> _
Public Enum SpeedUnitType
    
    KPH
    
    MPH
    
    MPS
    
    FPS
End Enum

End Namespace
