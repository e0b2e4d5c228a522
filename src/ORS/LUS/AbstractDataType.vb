Imports System.Xml.Serialization

Namespace ORS.LUS

''' <summary>
''' Base of the OpenLS types. XmlInclude lists the subtypes so XmlSerializer can write and read them
''' through a base-typed member, tagging each with xsi:type.
''' </summary>
<System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PositionType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(AbstractPositionType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PointOfInterestType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(AbstractPOIType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(AddressType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(AbstractAddressType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(AbstractLocationType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(AreaOfInterestType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MapType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(RouteSummaryType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(AbstractRouteSummaryType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(RouteInstructionsListType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(RouteGeometryType)),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
 System.Serializable(),  _
 System.Xml.Serialization.XmlRootAttribute("_ADT", IsNullable:=False, Namespace:="http://www.opengis.net/xls")>  _
Public Class AbstractDataType
    
    ''' <summary>
    ''' Serializes with the runtime type, so a subclass held as this base type keeps its own
    ''' members.
    ''' </summary>
    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    
    ''' <summary>
    ''' Shared, so each class declares its own FromXml returning its own type. Which one runs
    ''' depends on the class named in the call, not on any object.
    ''' </summary>
    Public Overloads Shared Function FromXml(ByVal Xml As String) As AbstractDataType
        Return CType(Serializer.FromXml(Xml, GetType(AbstractDataType)), AbstractDataType)
    End Function
    
    ''' <summary>
    ''' XmlSerializer only writes public read/write properties. The setter therefore exists but
    ''' drops any value read in, and the fixed location is always written.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")>  _
    Public Overridable Property schemaLocation() As String
        Get
            Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/LocationUtilityService.xsd"
        End Get
        Set
            
        End Set
    End Property
End Class

''' <summary>
''' Never instantiated. The serializer meets it only through the subtypes named in XmlInclude.
''' </summary>
<System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PositionType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(AbstractPositionType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PointOfInterestType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(AbstractPOIType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(AddressType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(AbstractAddressType)),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
 System.Serializable(),  _
 System.Xml.Serialization.XmlRootAttribute("_Location", IsNullable:=False, Namespace:="http://www.opengis.net/xls")>  _
Public MustInherit Class AbstractLocationType
    Inherits AbstractDataType
    
    Public Overrides ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    
    Public Overloads Shared Function FromXml(ByVal Xml As String) As AbstractLocationType
        Return CType(Serializer.FromXml(Xml, GetType(AbstractLocationType)), AbstractLocationType)
    End Function
End Class

<System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PositionType)),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
 System.Serializable(),  _
 System.Xml.Serialization.XmlRootAttribute("_Position", IsNullable:=False, Namespace:="http://www.opengis.net/xls")>  _
Public MustInherit Class AbstractPositionType
    Inherits AbstractLocationType
    
    Public Overrides ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    
    Public Overloads Shared Function FromXml(ByVal Xml As String) As AbstractPositionType
        Return CType(Serializer.FromXml(Xml, GetType(AbstractPositionType)), AbstractPositionType)
    End Function
    
    <System.Xml.Serialization.XmlAttributeAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")>  _
    Public Overrides Property schemaLocation() As String
        Get
            Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/LocationUtilityService.xsd"
        End Get
        Set
            
        End Set
    End Property
End Class

''' <summary>
''' Each optional child has two properties. The underscore one is serialized and returns the raw
''' field, so an unset child stays Nothing and is left out of the XML. The plain one is ignored by
''' the serializer and creates the child on first read.
''' </summary>
<System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"),  _
 System.Xml.Serialization.XmlRootAttribute("Position", IsNullable:=False, Namespace:="http://www.opengis.net/xls"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
 System.Serializable()>  _
Public Class PositionType
    Inherits AbstractPositionType
    
    Private __Point As PointType
    
    Private __Item As Object
    
    Private __QoP As QualityOfPositionType
    
    Private __Time As TimeType
    
    Private __Speed As SpeedType
    
    Private __Direction As AngleType1
    
    Private __levelOfConf As String
    
    <System.Xml.Serialization.XmlElementAttribute("Point", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.opengis.net/gml")>  _
    Public Property _Point() As PointType
        Get
            Return Me.__Point
        End Get
        Set
            Me.__Point = value
        End Set
    End Property
    
    ''' <summary>
    ''' Reading this getter creates an empty PointType, which is then serialized. To test whether a
    ''' point is present, check _Point for Nothing instead.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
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
    
    ''' <summary>
    ''' Choice element: the runtime type of the value picks the element name from the five listed,
    ''' and any other type makes serialization fail. Ellipse and CircularArc name no namespace, so
    ''' they are written in the class namespace, not GML.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("CircleByCenterPoint", GetType(CircleByCenterPointType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.opengis.net/gml"),  _
     System.Xml.Serialization.XmlElementAttribute("MultiPolygon", GetType(MultiPolygonType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.opengis.net/gml"),  _
     System.Xml.Serialization.XmlElementAttribute("Ellipse", GetType(EllipseType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
     System.Xml.Serialization.XmlElementAttribute("Polygon", GetType(PolygonType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.opengis.net/gml"),  _
     System.Xml.Serialization.XmlElementAttribute("CircularArc", GetType(CircularArcType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property Item() As Object
        Get
            Return Me.__Item
        End Get
        Set
            Me.__Item = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute("QoP", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property _QoP() As QualityOfPositionType
        Get
            Return Me.__QoP
        End Get
        Set
            Me.__QoP = value
        End Set
    End Property
    
    ''' <summary>
    ''' Merely reading QoP, Time, Speed or Direction adds an empty element to the output, as with
    ''' Point.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property QoP() As QualityOfPositionType
        Get
            If (Me.__QoP Is Nothing) Then
                Me.__QoP = New QualityOfPositionType
            End If
            Return Me.__QoP
        End Get
        Set
            Me.__QoP = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute("Time", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property _Time() As TimeType
        Get
            Return Me.__Time
        End Get
        Set
            Me.__Time = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Time() As TimeType
        Get
            If (Me.__Time Is Nothing) Then
                Me.__Time = New TimeType
            End If
            Return Me.__Time
        End Get
        Set
            Me.__Time = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute("Speed", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property _Speed() As SpeedType
        Get
            Return Me.__Speed
        End Get
        Set
            Me.__Speed = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Speed() As SpeedType
        Get
            If (Me.__Speed Is Nothing) Then
                Me.__Speed = New SpeedType
            End If
            Return Me.__Speed
        End Get
        Set
            Me.__Speed = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute("Direction", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property _Direction() As AngleType1
        Get
            Return Me.__Direction
        End Get
        Set
            Me.__Direction = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Direction() As AngleType1
        Get
            If (Me.__Direction Is Nothing) Then
                Me.__Direction = New AngleType1
            End If
            Return Me.__Direction
        End Get
        Set
            Me.__Direction = value
        End Set
    End Property
    
    ''' <summary>
    ''' Written as an attribute, and left out when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property levelOfConf() As String
        Get
            Return Me.__levelOfConf
        End Get
        Set
            Me.__levelOfConf = value
        End Set
    End Property
    
    Public Overrides ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    
    Public Overloads Shared Function FromXml(ByVal Xml As String) As PositionType
        Return CType(Serializer.FromXml(Xml, GetType(PositionType)), PositionType)
    End Function
End Class

End Namespace
