Imports System.Xml.Serialization

Namespace ORS.LUS
    '''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls"),  _
 System.Xml.Serialization.XmlRootAttribute("NextSegment", [Namespace]:="http://www.opengis.net/xls", IsNullable:=false),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class RouteSegmentType
    Inherits AbstractRouteSegmentType
    
    Public Overrides ReadOnly Property Xml() As String
        Get
            ' Same as the base body. It passes the actual type, so NextSegment is used as the
            ' root.
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    
    Public Shared Shadows Function FromXml(ByVal Xml As String) As RouteSegmentType
      ' Shadows the base's shared FromXml, so a NextSegment root can be parsed straight into this
      ' type with no xsi:type needed.
      Return CType(Serializer.FromXml(Xml, GetType(RouteSegmentType)), RouteSegmentType)
    End Function
    
    ''' <summary>
    ''' Returns the same fixed string as the base. Assignments are ignored.
    ''' </summary>
    <XmlAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")> _
    Public Overrides Property schemaLocation() As String
        Get
            Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/LocationUtilityService.xsd"
        End Get
        Set(ByVal Value As String)
        End Set
    End Property
End Class
End Namespace
