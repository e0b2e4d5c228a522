Imports System.Xml.Serialization

Namespace ORS.LUS
    '''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
 System.SerializableAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Xml.Serialization.XmlRootAttribute("Place", [Namespace]:="http://www.opengis.net/xls", IsNullable:=false)>  _
Public Class NamedPlaceType
    
    ''' <summary>
    ''' Written as the type attribute. As an enum value it is always written, holding the enum's
    ''' default value if never set.
    ''' </summary>
    Private __type As NamedPlaceClassification
    
    ''' <summary>
    ''' The place name, written as the text content of the Place element rather than as a child
    ''' element.
    ''' </summary>
    Private __Value As String
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property type() As NamedPlaceClassification
        Get
            Return Me.__type
        End Get
        Set
            Me.__type = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTextAttribute()>  _
    Public Property Value() As String
        Get
            Return Me.__Value
        End Get
        Set
            Me.__Value = value
        End Set
    End Property
    
    ''' <summary>
    ''' Has only a getter, so XmlSerializer skips it and never writes it back into the XML.
    ''' </summary>
    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    
    Public Shared Function FromXml(ByVal Xml As String) As NamedPlaceType
        Return CType(Serializer.FromXml(Xml, GetType(NamedPlaceType)), NamedPlaceType)
    End Function
    
    ''' <summary>
    ''' Written as xsi:schemaLocation on every instance. The getter returns a fixed string and the
    ''' empty setter drops whatever was read in. The setter is still needed, because XmlSerializer
    ''' writes only properties that can be both read and written.
    ''' </summary>
    <XmlAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")> _
    Public Overridable Property schemaLocation() As String
        Get
            Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/LocationUtilityService.xsd"
        End Get
        Set(ByVal Value As String)
        End Set
    End Property
End Class

End Namespace
