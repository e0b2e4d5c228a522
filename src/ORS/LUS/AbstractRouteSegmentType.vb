Imports System.Xml.Serialization

Namespace ORS.LUS
    '''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls"),  _
 System.Xml.Serialization.XmlRootAttribute("_NextSegment", [Namespace]:="http://www.opengis.net/xls", IsNullable:=false),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(RouteSegmentType))>  _
Public MustInherit Class AbstractRouteSegmentType
    
    ''' <summary>
    ''' No Distance element is written while this is Nothing.
    ''' </summary>
    Private __Distance As DistanceType
    
    ''' <summary>
    ''' An xs:duration held as text, such as "PT5M" for five minutes. It is not validated here.
    ''' </summary>
    Private __TravelTime As String
    
    ''' <summary>
    ''' No BoundingBox element is written while this is Nothing.
    ''' </summary>
    Private __BoundingBox As EnvelopeType
    
    ''' <summary>
    ''' Written as the name attribute, and omitted while Nothing.
    ''' </summary>
    Private __name As String
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("Distance", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property _Distance() As DistanceType
        Get
            Return Me.__Distance
        End Get
        Set
            Me.__Distance = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Distance() As DistanceType
        Get
            ' Reading Distance creates an empty DistanceType that will then be written. Use
            ' _Distance to test for presence.
            If (Me.__Distance Is Nothing) Then
                Me.__Distance = New DistanceType
            End If
            Return Me.__Distance
        End Get
        Set
            Me.__Distance = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="duration", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property TravelTime() As String
        Get
            Return Me.__TravelTime
        End Get
        Set
            Me.__TravelTime = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("BoundingBox", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property _BoundingBox() As EnvelopeType
        Get
            Return Me.__BoundingBox
        End Get
        Set
            Me.__BoundingBox = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property BoundingBox() As EnvelopeType
        Get
            ' Reading BoundingBox creates an empty EnvelopeType that then appears in the output.
            ' Check _BoundingBox instead when only testing.
            If (Me.__BoundingBox Is Nothing) Then
                Me.__BoundingBox = New EnvelopeType
            End If
            Return Me.__BoundingBox
        End Get
        Set
            Me.__BoundingBox = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property name() As String
        Get
            Return Me.__name
        End Get
        Set
            Me.__name = value
        End Set
    End Property
    
    Public Overridable ReadOnly Property Xml() As String
        Get
            ' Me.GetType makes a RouteSegmentType write itself under its NextSegment root instead
            ' of this abstract type's root.
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    
    Public Shared Function FromXml(ByVal Xml As String) As AbstractRouteSegmentType
      ' The serializer cannot create this MustInherit class. The input must carry an xsi:type
      ' naming RouteSegmentType, which the XmlInclude makes known, under a _NextSegment root.
      Return CType(Serializer.FromXml(Xml, GetType(AbstractRouteSegmentType)), AbstractRouteSegmentType)
    End Function
    
    ''' <summary>
    ''' This class has no base with this property, so it declares it Overridable for subclasses. The
    ''' empty setter keeps it writable, which XmlSerializer requires.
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
