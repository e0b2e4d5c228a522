Imports Type = System.Type
Imports Exception = System.Exception
Imports XmlTypeAttribute = System.Xml.Serialization.XmlTypeAttribute
Imports CodeDom = System.CodeDom
Imports System
Imports System.ComponentModel
Imports System.Xml.Schema

Imports System.Xml.Serialization


Namespace ORS.LUS
    
'<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls"),  _
 System.Xml.Serialization.XmlRootAttribute("_ADT", [Namespace]:="http://www.opengis.net/xls", IsNullable:=false),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(AddressType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(AreaOfInterestType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(AbstractLocationType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(AbstractAddressType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(AbstractRouteSummaryType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PointOfInterestType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PositionType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(AbstractPositionType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MapType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(AbstractPOIType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(RouteSummaryType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(RouteInstructionsListType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(RouteGeometryType))> _
Public Class AbstractDataType
    
    ''' <summary>
    ''' Serializes with the runtime type rather than the declared base, so a subclass writes its own
    ''' root element and members. Every class here repeats this Xml and FromXml pair for its own
    ''' type.
    ''' </summary>
    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    ''' <summary>
    ''' Passes the text to Serializer.FromXml with this class as the target type and casts the
    ''' result. The XmlInclude list on the class lets a serializer for this base type recognise the
    ''' derived types it names.
    ''' </summary>
    Public Shared Function FromXml(ByVal Xml As String) As AbstractDataType
        Return CType(Serializer.FromXml(Xml, GetType(AbstractDataType)), AbstractDataType)
    End Function
    
    ''' <summary>
    ''' Written as an attribute in the XML Schema instance namespace, so every serialized object
    ''' carries this fixed namespace and schema pair.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute([Namespace]:="http://www.w3.org/2001/XMLSchema-instance")> _
    Public Overridable Property schemaLocation() As String
        Get
            ' The getter always returns the same pair, and the empty setter discards any value a
            ' caller or the deserializer assigns. XmlSerializer handles only public properties
            ' with both accessors, so the setter is needed for this attribute to be written at
            ' all.
            Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/LocationUtilityService" & _
                ".xsd"
        End Get
        Set
        End Set
    End Property
End Class

'<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls"),  _
 System.Xml.Serialization.XmlRootAttribute("_Location", [Namespace]:="http://www.opengis.net/xls", IsNullable:=false),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PositionType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(AbstractPositionType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(AbstractPOIType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(AddressType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(AbstractAddressType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PointOfInterestType))> _
Public MustInherit Class AbstractLocationType
    Inherits AbstractDataType
    
    ''' <summary>
    ''' Same runtime-type serialization as the base, declared again so the member appears on this
    ''' type.
    ''' </summary>
    Public Overrides ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    ''' <summary>
    ''' Shadows instead of overriding, because shared methods cannot be overridden.
    ''' AbstractLocationType.FromXml returns this type, while AbstractDataType.FromXml returns the
    ''' base type.
    ''' </summary>
    Public Shared Shadows Function FromXml(ByVal Xml As String) As AbstractLocationType
        Return CType(Serializer.FromXml(Xml, GetType(AbstractLocationType)), AbstractLocationType)
    End Function
End Class

'<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls"),  _
 System.Xml.Serialization.XmlRootAttribute("_Position", [Namespace]:="http://www.opengis.net/xls", IsNullable:=false),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PositionType))> _
Public MustInherit Class AbstractPositionType
    Inherits AbstractLocationType
    
    ''' <summary>
    ''' Same runtime-type serialization; a PositionType instance is written with its own members and
    ''' root element.
    ''' </summary>
    Public Overrides ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    ''' <summary>
    ''' Typed parse for this level of the hierarchy; like the others, it depends on the cast
    ''' succeeding for whatever Serializer.FromXml returns.
    ''' </summary>
    Public Shared Shadows Function FromXml(ByVal Xml As String) As AbstractPositionType
        Return CType(Serializer.FromXml(Xml, GetType(AbstractPositionType)), AbstractPositionType)
    End Function
    
    ''' <summary>
    ''' Overrides with the same fixed value and the same discarding setter, keeping the attribute on
    ''' this level too.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute([Namespace]:="http://www.w3.org/2001/XMLSchema-instance")> _
    Public Overrides Property schemaLocation() As String
        Get
            Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/LocationUtilityService" & _
                ".xsd"
        End Get
        Set
        End Set
    End Property
End Class

'<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls"),  _
 System.Xml.Serialization.XmlRootAttribute("Position", [Namespace]:="http://www.opengis.net/xls", IsNullable:=false)>  _
Public Class PositionType
    Inherits AbstractPositionType
        
    ''' <summary>
    ''' Backing fields stay Nothing until assigned or until the matching lazy property is read. The
    ''' serializer leaves out any element whose field is still Nothing.
    ''' </summary>
    Private __Point As PointType
        
    Private __Item As Object
        
    Private __QoP As QualityOfPositionType
        
    Private __Time As TimeType
        
    Private __Speed As SpeedType
        
    Private __Direction As AngleType1
        
    Private __levelOfConf As String
        
    '<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("Point", [Namespace]:="http://www.opengis.net/gml", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property _Point() As PointType
        Get
            ' Serialized view of the point: returns the field unchanged, so the Point element is
            ' written in the GML namespace only when a point exists. Reading this view never
            ' creates one.
            Return Me.__Point
        End Get
        Set
            Me.__Point = value
        End Set
    End Property
    
    ''' <summary>
    ''' View for code: reading it creates an empty PointType on first access, so callers can set
    ''' nested fields in one chain, as setXLSRequest does with srsName. Even a plain read therefore
    ''' makes an empty Point element appear in the output.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Point() As PointType
        Get
            If (Me.__Point Is Nothing) Then
                Me.__Point = New PointType
            End If
            Return Me.__Point
        End Get
        Set
            Me.__Point = value
        End Set
    End Property
    
    '<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("Polygon", GetType(PolygonType), [Namespace]:="http://www.opengis.net/gml", Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
     System.Xml.Serialization.XmlElementAttribute("CircularArc", GetType(CircularArcType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
     System.Xml.Serialization.XmlElementAttribute("MultiPolygon", GetType(MultiPolygonType), [Namespace]:="http://www.opengis.net/gml", Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
     System.Xml.Serialization.XmlElementAttribute("CircleByCenterPoint", GetType(CircleByCenterPointType), [Namespace]:="http://www.opengis.net/gml", Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
     System.Xml.Serialization.XmlElementAttribute("Ellipse", GetType(EllipseType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property Item() As Object
        Get
            ' Holds at most one shape. The serializer picks the element name from the runtime type
            ' among the listed types; Polygon, MultiPolygon and CircleByCenterPoint go in the GML
            ' namespace, while CircularArc and Ellipse use the class namespace. Assigning a type
            ' not listed makes serialization throw, and Nothing leaves the element out.
            Return Me.__Item
        End Get
        Set
            Me.__Item = value
        End Set
    End Property
    
    '<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("QoP", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property _QoP() As QualityOfPositionType
        Get
            ' Same split as Point: this view serializes the QoP field as is and never creates it.
            Return Me.__QoP
        End Get
        Set
            Me.__QoP = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property QoP() As QualityOfPositionType
        Get
            ' A QoP created here carries the default responseReq set in its constructor, so once
            ' read it serializes with at least that attribute.
            If (Me.__QoP Is Nothing) Then
                Me.__QoP = New QualityOfPositionType
            End If
            Return Me.__QoP
        End Get
        Set
            Me.__QoP = value
        End Set
    End Property
    
    '<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("Time", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property _Time() As TimeType
        Get
            ' Serialized view of Time; Nothing omits the element.
            Return Me.__Time
        End Get
        Set
            Me.__Time = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Time() As TimeType
        Get
            ' Creates an empty TimeType on first read, which then appears in the output.
            If (Me.__Time Is Nothing) Then
                Me.__Time = New TimeType
            End If
            Return Me.__Time
        End Get
        Set
            Me.__Time = value
        End Set
    End Property
    
    '<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("Speed", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property _Speed() As SpeedType
        Get
            ' Serialized view of Speed; Nothing omits the element.
            Return Me.__Speed
        End Get
        Set
            Me.__Speed = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Speed() As SpeedType
        Get
            ' Creates an empty SpeedType on first read, which then appears in the output.
            If (Me.__Speed Is Nothing) Then
                Me.__Speed = New SpeedType
            End If
            Return Me.__Speed
        End Get
        Set
            Me.__Speed = value
        End Set
    End Property
    
    '<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("Direction", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property _Direction() As AngleType1
        Get
            ' Serialized view of Direction, written under the element name Direction.
            Return Me.__Direction
        End Get
        Set
            Me.__Direction = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Direction() As AngleType1
        Get
            ' Creates an empty AngleType1 on first read, which then appears in the output.
            If (Me.__Direction Is Nothing) Then
                Me.__Direction = New AngleType1
            End If
            Return Me.__Direction
        End Get
        Set
            Me.__Direction = value
        End Set
    End Property
    
    '<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property levelOfConf() As String
        Get
            ' Written as a plain attribute, and left out while Nothing.
            Return Me.__levelOfConf
        End Get
        Set
            Me.__levelOfConf = value
        End Set
    End Property
    
    ''' <summary>
    ''' Writes the full position, including any lazily created children.
    ''' </summary>
    Public Overrides ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    ''' <summary>
    ''' Parses text whose root matches this type's Position root name.
    ''' </summary>
    Public Shared Shadows Function FromXml(ByVal Xml As String) As PositionType
        Return CType(Serializer.FromXml(Xml, GetType(PositionType)), PositionType)
    End Function
End Class

'<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls")>  _
Public Class QualityOfPositionType
    
    ''' <summary>
    ''' Same split as PositionType: the underscore properties are serialized, and the plain ones
    ''' create their values on first read.
    ''' </summary>
    Private __HorizontalAcc As HorAccType
    
    Private __VerticalAcc As VerAccType
    
    Private __responseReq As QualityOfPositionTypeResponseReq
    
    Private __responseTimer As String
        
    '<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("HorizontalAcc", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property _HorizontalAcc() As HorAccType
        Get
            ' Serialized view; Nothing omits HorizontalAcc.
            Return Me.__HorizontalAcc
        End Get
        Set
            Me.__HorizontalAcc = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property HorizontalAcc() As HorAccType
        Get
            ' Creates an empty HorAccType on first read.
            If (Me.__HorizontalAcc Is Nothing) Then
                Me.__HorizontalAcc = New HorAccType
            End If
            Return Me.__HorizontalAcc
        End Get
        Set
            Me.__HorizontalAcc = value
        End Set
    End Property
    
    '<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("VerticalAcc", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property _VerticalAcc() As VerAccType
        Get
            ' Serialized view; Nothing omits VerticalAcc.
            Return Me.__VerticalAcc
        End Get
        Set
            Me.__VerticalAcc = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property VerticalAcc() As VerAccType
        Get
            ' Creates an empty VerAccType on first read.
            If (Me.__VerticalAcc Is Nothing) Then
                Me.__VerticalAcc = New VerAccType
            End If
            Return Me.__VerticalAcc
        End Get
        Set
            Me.__VerticalAcc = value
        End Set
    End Property
    
    '<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property responseReq() As QualityOfPositionTypeResponseReq
        Get
            ' An enum attribute is a value type, so it is written even when untouched, taking the
            ' value the constructor sets.
            Return Me.__responseReq
        End Get
        Set
            Me.__responseReq = value
        End Set
    End Property
    
    '<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property responseTimer() As String
        Get
            ' A string attribute, left out while Nothing.
            Return Me.__responseTimer
        End Get
        Set
            Me.__responseTimer = value
        End Set
    End Property
    
    Public Sub New()
        MyBase.New
        ' The deserializer calls this constructor before reading, so input without a responseReq
        ' attribute keeps Delay_Tol.
        Me.responseReq = QualityOfPositionTypeResponseReq.Delay_Tol
    End Sub
    
    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    Public Shared Function FromXml(ByVal Xml As String) As QualityOfPositionType
        Return CType(Serializer.FromXml(Xml, GetType(QualityOfPositionType)), QualityOfPositionType)
    End Function
End Class

'<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls")>  _
Public Class HorAccType
    
    Private __Item As AbstractMeasureType
        
    '<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("Distance", GetType(DistanceType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
     System.Xml.Serialization.XmlElementAttribute("Angle", GetType(AngleType1), Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property Item() As AbstractMeasureType
        Get
            ' The element name, Distance or Angle, follows the runtime type of the value; Nothing
            ' omits the element.
            Return Me.__Item
        End Get
        Set
            Me.__Item = value
        End Set
    End Property
    
    Public Overridable ReadOnly Property Xml() As String
        Get
            ' Serializes with the runtime type, as the other types do.
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    Public Shared Function FromXml(ByVal Xml As String) As HorAccType
        Return CType(Serializer.FromXml(Xml, GetType(HorAccType)), HorAccType)
    End Function
End Class

'<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls")>  _
Public Class VerAccType
    
    Private __Distance As DistanceType
    
    ''' <summary>
    ''' Public parameterless constructor, which XmlSerializer needs in order to create the object
    ''' while reading.
    ''' </summary>
    Public Sub New()
        MyBase.New
    End Sub
    
    '<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("Distance", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property _Distance() As DistanceType
        Get
            ' Serialized view; Nothing omits Distance.
            Return Me.__Distance
        End Get
        Set
            Me.__Distance = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Distance() As DistanceType
        Get
            ' Creates an empty DistanceType on first read, which then appears in the output.
            If (Me.__Distance Is Nothing) Then
                Me.__Distance = New DistanceType
            End If
            Return Me.__Distance
        End Get
        Set
            Me.__Distance = value
        End Set
    End Property
    
    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    ''' <summary>
    ''' Typed parse delegating to Serializer.FromXml.
    ''' </summary>
    Public Shared Function FromXml(ByVal Xml As String) As VerAccType
        Return CType(Serializer.FromXml(Xml, GetType(VerAccType)), VerAccType)
    End Function
End Class

'<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls"),  _
 System.Xml.Serialization.XmlRootAttribute("_POI", [Namespace]:="http://www.opengis.net/xls", IsNullable:=false),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PointOfInterestType))> _
Public MustInherit Class AbstractPOIType
    Inherits AbstractLocationType
    
    ''' <summary>
    ''' Same runtime-type serialization for the point-of-interest branch of the hierarchy.
    ''' </summary>
    Public Overrides ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    ''' <summary>
    ''' Shadows the parent's parse so that it returns this type.
    ''' </summary>
    Public Shared Shadows Function FromXml(ByVal Xml As String) As AbstractPOIType
        Return CType(Serializer.FromXml(Xml, GetType(AbstractPOIType)), AbstractPOIType)
    End Function
    
    <System.Xml.Serialization.XmlAttributeAttribute([Namespace]:="http://www.w3.org/2001/XMLSchema-instance")> _
    Public Overrides Property schemaLocation() As String
        Get
            ' Same fixed namespace and schema pair, and the same discarding setter, as the other
            ' overrides.
            Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/LocationUtilityService" & _
                ".xsd"
        End Get
        Set
        End Set
    End Property
End Class
End Namespace
