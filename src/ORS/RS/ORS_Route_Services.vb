Imports System.Xml.Serialization
Imports System.CodeDom.Compiler
Imports System.ComponentModel

Namespace ORS.RS
#Region "RouteService"
    '''<remarks/>
    <GeneratedCodeAttribute("Director", "0.0.57.0"), _
     SerializableAttribute(), _
     XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"), _
     XmlIncludeAttribute(GetType(PositionType)), _
     XmlIncludeAttribute(GetType(AbstractPositionType)), _
     XmlIncludeAttribute(GetType(PointOfInterestType)), _
     XmlIncludeAttribute(GetType(AbstractPOIType)), _
     XmlIncludeAttribute(GetType(AddressType)), _
     XmlIncludeAttribute(GetType(AbstractAddressType)), _
     XmlIncludeAttribute(GetType(AbstractLocationType)), _
     XmlIncludeAttribute(GetType(AreaOfInterestType)), _
     XmlIncludeAttribute(GetType(MapType)), _
     XmlIncludeAttribute(GetType(RouteSummaryType)), _
     XmlIncludeAttribute(GetType(AbstractRouteSummaryType)), _
     XmlIncludeAttribute(GetType(RouteInstructionsListType)), _
     XmlIncludeAttribute(GetType(RouteMapType)), _
     XmlIncludeAttribute(GetType(RouteGeometryType)), _
     DebuggerStepThroughAttribute(), _
     DesignerCategoryAttribute("code"), _
     XmlRoot("_ADT", Namespace:="http://www.opengis.net/xls", IsNullable:=False)> _
    Public Class AbstractDataType

        ''' <summary>
        ''' Returns the Xml Serialized form of an object of this type. 
        ''' </summary>
        Public Overridable ReadOnly Property Xml() As String
            Get
                ' Me.GetType() makes a derived instance serialize under its own type and root
                ' element, not as AbstractDataType. The XmlInclude list lets the serializer write
                ' and read the listed derived types where this type is expected.
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property


        ''' <summary>
        ''' Creates an object of this type from a serialized xml string.
        ''' </summary>
        Public Shared Function FromXml(ByVal Xml As String) As AbstractDataType
            ' Accepts only a document whose root is _ADT in the xls namespace; use the derived
            ' type's FromXml for other roots.
            Return CType(Serializer.FromXml(Xml, GetType(AbstractDataType)), AbstractDataType)
        End Function

        ''this is a tricky way ot get around MS .NET CF's lack of a default namespace
        <XmlAttribute("schemaLocation", Namespace:="http://www.w3.org/2001/XMLSchema-instance")> _
        Public Overridable Property schemaLocation() As String
            Get
                ' Written as xsi:schemaLocation on every serialization: a namespace and its schema
                ' location separated by one space, as the attribute takes pairs. The setter
                ' ignores input so reading a document with this attribute does not fail.
                Return "http://www.opengis.net/xls" & " " _
                & "http://schemas.opengis.net/ols/1.1.0/RouteService.xsd"
            End Get
            Set(ByVal Value As String)
                '  do nothing
            End Set
        End Property

    End Class

    '''<remarks/>
    <GeneratedCodeAttribute("Director", "0.0.57.0"), _
     SerializableAttribute(), _
     XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"), _
     XmlIncludeAttribute(GetType(PositionType)), _
     XmlIncludeAttribute(GetType(AbstractPositionType)), _
     XmlIncludeAttribute(GetType(PointOfInterestType)), _
     XmlIncludeAttribute(GetType(AbstractPOIType)), _
     XmlIncludeAttribute(GetType(AddressType)), _
     XmlIncludeAttribute(GetType(AbstractAddressType)), _
     DebuggerStepThroughAttribute(), _
     DesignerCategoryAttribute("code"), _
     XmlRoot("_Location", Namespace:="http://www.opengis.net/xls", IsNullable:=False)> _
    Public MustInherit Class AbstractLocationType
        Inherits AbstractDataType

        Public Overrides ReadOnly Property Xml() As String
            Get
                ' Same body as the base; Me.GetType() already picks the runtime type.
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property


        ''' <summary>
        ''' Creates an object of this type from a serialized xml string.
        ''' </summary>
        Public Shadows Shared Function FromXml(ByVal Xml As String) As AbstractLocationType
            ' The type is MustInherit, so the root _Location must carry an xsi:type naming a
            ' concrete included type such as PositionType, otherwise Deserialize throws.
            Return CType(Serializer.FromXml(Xml, GetType(AbstractLocationType)), AbstractLocationType)
        End Function

    End Class

    '''<remarks/>
    <GeneratedCodeAttribute("Director", "0.0.57.0"), _
     SerializableAttribute(), _
     XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"), _
     XmlIncludeAttribute(GetType(PositionType)), _
     DebuggerStepThroughAttribute(), _
     DesignerCategoryAttribute("code"), _
     XmlRoot("_Position", Namespace:="http://www.opengis.net/xls", IsNullable:=False)> _
    Public MustInherit Class AbstractPositionType
        Inherits AbstractLocationType

        Public Overrides ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property

        ''' <summary>
        ''' Creates an object of this type from a serialized xml string.
        ''' </summary>
        Public Shadows Shared Function FromXml(ByVal Xml As String) As AbstractPositionType
            ' Same rule as AbstractLocationType: the root _Position needs an xsi:type for a
            ' concrete type.
            Return CType(Serializer.FromXml(Xml, GetType(AbstractPositionType)), AbstractPositionType)
        End Function


        <XmlAttribute("schemaLocation", Namespace:="http://www.w3.org/2001/XMLSchema-instance")> _
        Public Overrides Property schemaLocation() As String
            Get
                ' Must stay equal to the base value; both are written as the same attribute.
                Return "http://www.opengis.net/xls" & " " _
                & "http://schemas.opengis.net/ols/1.1.0/RouteService.xsd"
            End Get
            Set(ByVal Value As String)
                '  do nothing
            End Set
        End Property
    End Class

    '''<remarks/>
    <GeneratedCodeAttribute("Director", "0.0.57.0"), _
     SerializableAttribute(), _
     XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"), _
     DebuggerStepThroughAttribute(), _
     DesignerCategoryAttribute("code"), _
     XmlRoot("Position", Namespace:="http://www.opengis.net/xls", IsNullable:=False)> _
    Public Class PositionType
        Inherits AbstractPositionType

        Private __Point As PointType

        Private __Item As Object

        Private __QoP As QualityOfPositionType

        Private __Time As TimeType

        Private __Speed As SpeedType

        Private __Direction As AngleType1

        Private __levelOfConf As String

        
        '''<summary>
        ''' Used for xml serialization, when the parent object is serialized as an xml node
        '''</summary>
        <XmlElementAttribute("Point", Namespace:="http://www.opengis.net/gml", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property _Point() As PointType
            Get
                ' Serialized form; returns Nothing when unset, so no Point element is written.
                Return Me.__Point
            End Get
            Set(ByVal Value As PointType)
                Me.__Point = Value
            End Set
        End Property
        '''<summary>
        ''' Returns the point, creating it when it is not set
        '''</summary>
        <XmlIgnore()> _
        Public Property Point() As PointType
            Get
                ' Reading Point creates an empty PointType, which from then on is written as an
                ' empty Point element; check _Point to test presence without this side effect.
                If Me.__Point Is Nothing Then
                    Me.__Point = New PointType()
                End If
                Return Me.__Point
            End Get
            Set(ByVal Value As PointType)
                Me.__Point = Value
            End Set
        End Property

        ''' <remarks/>
        <XmlElementAttribute("Polygon", GetType(PolygonType), Namespace:="http://www.opengis.net/gml", Form:=System.Xml.Schema.XmlSchemaForm.Qualified),
            XmlElementAttribute("MultiPolygon", GetType(MultiPolygonType), Namespace:="http://www.opengis.net/gml", Form:=System.Xml.Schema.XmlSchemaForm.Qualified),
        XmlElementAttribute("CircleByCenterPoint", GetType(CircleByCenterPointType), Namespace:="http://www.opengis.net/gml", Form:=System.Xml.Schema.XmlSchemaForm.Qualified),
        XmlElementAttribute("Ellipse", GetType(EllipseType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified),
        XmlElementAttribute("CircularArc", GetType(CircularArcType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property Item() As Object
            Get
                ' Holds at most one of the five listed shapes; the element name is chosen from the
                ' runtime type, and any other type makes serialization throw. Ellipse and
                ' CircularArc give no namespace, so they are written in the xls namespace of this
                ' class.
                Return Me.__Item
            End Get
            Set(ByVal Value As Object)
                Me.__Item = Value
            End Set
        End Property

        '''<summary>
        ''' Used for xml serialization, when the parent object is serialized as an xml node
        '''</summary>
        <XmlElementAttribute("QoP", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property _QoP() As QualityOfPositionType
            Get
                Return Me.__QoP
            End Get
            Set(ByVal Value As QualityOfPositionType)
                Me.__QoP = Value
            End Set
        End Property
        '''<summary>
        ''' Returns the quality of position, creating it when it is not set
        '''</summary>
        <XmlIgnore()> _
        Public Property QoP() As QualityOfPositionType
            Get
                ' Same side effect as Point: reading QoP adds an empty QoP element to later
                ' output.
                If Me.__QoP Is Nothing Then
                    Me.__QoP = New QualityOfPositionType()
                End If
                Return Me.__QoP
            End Get
            Set(ByVal Value As QualityOfPositionType)
                Me.__QoP = Value
            End Set
        End Property

        '''<summary>
        ''' Used for xml serialization, when the parent object is serialized as an xml node
        '''</summary>
        <XmlElementAttribute("Time", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property _Time() As TimeType
            Get
                Return Me.__Time
            End Get
            Set(ByVal Value As TimeType)
                Me.__Time = Value
            End Set
        End Property
        '''<summary>
        ''' Returns the time, creating it when it is not set
        '''</summary>
        <XmlIgnore()> _
        Public Property Time() As TimeType
            Get
                ' Reading Time likewise adds an empty Time element to later output.
                If Me.__Time Is Nothing Then
                    Me.__Time = New TimeType()
                End If
                Return Me.__Time
            End Get
            Set(ByVal Value As TimeType)
                Me.__Time = Value
            End Set
        End Property

        '''<summary>
        ''' Used for xml serialization, when the parent object is serialized as an xml node
        '''</summary>
        <XmlElementAttribute("Speed", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property _Speed() As SpeedType
            Get
                Return Me.__Speed
            End Get
            Set(ByVal Value As SpeedType)
                Me.__Speed = Value
            End Set
        End Property
        '''<summary>
        ''' Returns the speed, creating it when it is not set
        '''</summary>
        <XmlIgnore()> _
        Public Property Speed() As SpeedType
            Get
                ' Reading Speed likewise adds an empty Speed element.
                If Me.__Speed Is Nothing Then
                    Me.__Speed = New SpeedType()
                End If
                Return Me.__Speed
            End Get
            Set(ByVal Value As SpeedType)
                Me.__Speed = Value
            End Set
        End Property


        '''<summary>
        ''' Used for xml serialization, when the parent object is serialized as an xml node
        '''</summary>
        <XmlElementAttribute("Direction", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property _Direction() As AngleType1
            Get
                Return Me.__Direction
            End Get
            Set(ByVal Value As AngleType1)
                Me.__Direction = Value
            End Set
        End Property
        '''<summary>
        ''' Returns the direction, creating it when it is not set
        '''</summary>
        <XmlIgnore()> _
        Public Property Direction() As AngleType1
            Get
                ' Reading Direction likewise adds an empty Direction element.
                If Me.__Direction Is Nothing Then
                    Me.__Direction = New AngleType1()
                End If
                Return Me.__Direction
            End Get
            Set(ByVal Value As AngleType1)
                Me.__Direction = Value
            End Set
        End Property


        '''<remarks/>
        <XmlAttributeAttribute()> _
        Public Property levelOfConf() As String
            Get
                ' Text attribute; omitted from output when Nothing.
                Return Me.__levelOfConf
            End Get
            Set(ByVal Value As String)
                Me.__levelOfConf = Value
            End Set
        End Property

        ''' <summary>
        ''' Returns the Xml Serialized form of an object of this type. 
        ''' </summary>
        Public Overrides ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property


        ''' <summary>
        ''' Creates an object of this type from a serialized xml string.
        ''' </summary>
        Public Shadows Shared Function FromXml(ByVal Xml As String) As PositionType
            ' Accepts a document whose root is Position in the xls namespace.
            Return CType(Serializer.FromXml(Xml, GetType(PositionType)), PositionType)
        End Function

        <XmlAttribute("schemaLocation", Namespace:="http://www.w3.org/2001/XMLSchema-instance")> _
        Public Overrides Property schemaLocation() As String
            Get
                ' Kept equal to the base value so every type writes the same xsi:schemaLocation.
                Return "http://www.opengis.net/xls" & " " _
                & "http://schemas.opengis.net/ols/1.1.0/RouteService.xsd"
            End Get
            Set(ByVal Value As String)
                '  do nothing
            End Set
        End Property

    End Class

#End Region
End Namespace
