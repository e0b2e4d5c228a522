#Region "Imports directives"
Imports System
Imports System.ComponentModel
Imports System.Xml
Imports System.Xml.Serialization
#End Region


Namespace ORS.RS


    ''' <summary>
    ''' Root of the serializable hierarchy. The XmlInclude list registers each of these subclasses
    ''' with the XML serializer. A property or FromXml call typed as AbstractDataType can then write
    ''' and read any of them, and the concrete class is named by an xsi:type attribute. Unlike the
    ''' abstract types below, this class is not MustInherit, so a plain instance can be created and
    ''' serialized under the "_ADT" root element. A new subclass that must travel through a
    ''' base-typed member has to be added to this list.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls"), _
     XmlIncludeAttribute(GetType(AbstractPositionType)), _
     XmlIncludeAttribute(GetType(AddressType)), _
     XmlIncludeAttribute(GetType(RouteGeometryType)), _
     XmlIncludeAttribute(GetType(PositionType)), _
     XmlIncludeAttribute(GetType(PointOfInterestType)), _
     XmlIncludeAttribute(GetType(AbstractPOIType)), _
     XmlIncludeAttribute(GetType(AbstractAddressType)), _
     XmlIncludeAttribute(GetType(AbstractLocationType)), _
     XmlIncludeAttribute(GetType(AreaOfInterestType)), _
     XmlIncludeAttribute(GetType(RouteMapType)), _
     XmlIncludeAttribute(GetType(MapType)), _
     XmlIncludeAttribute(GetType(RouteSummaryType)), _
     XmlIncludeAttribute(GetType(AbstractRouteSummaryType)), _
     XmlIncludeAttribute(GetType(RouteInstructionsListType)), _
     XmlRoot("_ADT", [Namespace]:="http://www.opengis.net/xls", IsNullable:=False)> _
    Public Class AbstractDataType

#Region "Serialization"
        ''' <summary>
        ''' Serializes current AbstractDataType object into an XML encoded string.
        ''' </summary>
        Public Overridable ReadOnly Property Xml() As [String]
            Get
                ' Passes the runtime type from [GetType](), not the declared one. Calling Xml
                ' through an AbstractDataType reference on a PositionType therefore hands the
                ' serializer the concrete class and all of its members.
                Return Serializer.ToXml(Me, [GetType]())
            End Get
        End Property

        ''' <summary>
        ''' Deserializes XML into an AbstractDataType object.
        ''' </summary>
        ''' <param name="Xml">String XML.</param>
        ''' <returns>Deserialized AbstractDataType object.</returns>
        Public Shared Function FromXml(ByVal Xml As String) As AbstractDataType
            ' Deserializes against AbstractDataType. DirectCast passes a Nothing result through
            ' unchanged and throws InvalidCastException for an object of an unrelated type.
            ' Callers that need a subclass must cast the result themselves or call that subclass's
            ' own FromXml.
            Return DirectCast(Serializer.FromXml(Xml, GetType(AbstractDataType)), AbstractDataType)
        End Function

#End Region

        ''' <summary>
        ''' Maps to the xsi:schemaLocation attribute. The getter returns a fixed value and the
        ''' setter discards its input, so every serialized object carries the same schema hint and
        ''' any schemaLocation read from incoming XML is dropped. The empty setter keeps the
        ''' property read/write, which the XML serializer needs before it will write a property.
        ''' Subclasses override it with the same constant, so changing the schema reference means
        ''' editing every override.
        ''' </summary>
        <XmlAttribute("schemaLocation",  _
         [Namespace]:="http://www.w3.org/2001/XMLSchema-instance")> _
        Public Overridable Property schemaLocation() As [String]
            Get
                Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/RouteService.xsd"
            End Get
            Set(ByVal value As [String])
            End Set
        End Property
    End Class


    ''' <summary>
    ''' Abstract base for the location-like types: positions, addresses and points of interest. Its
    ''' XmlInclude list registers those subclasses so a member typed as AbstractLocationType can
    ''' hold any of them. It adds no data of its own and inherits schemaLocation unchanged from
    ''' AbstractDataType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls"), _
     XmlIncludeAttribute(GetType(PositionType)), _
     XmlIncludeAttribute(GetType(AbstractAddressType)), _
     XmlIncludeAttribute(GetType(AbstractPositionType)), _
     XmlIncludeAttribute(GetType(PointOfInterestType)), _
     XmlIncludeAttribute(GetType(AbstractPOIType)), _
     XmlIncludeAttribute(GetType(AddressType)), _
     XmlRoot("_Location", [Namespace]:="http://www.opengis.net/xls", IsNullable:=False)> _
    Public MustInherit Class AbstractLocationType
        Inherits AbstractDataType

#Region "Serialization"
        ''' <summary>
        ''' Serializes current AbstractLocationType object into an XML encoded string.
        ''' </summary>
        Public Overrides ReadOnly Property Xml() As [String]
            Get
                Return Serializer.ToXml(Me, [GetType]())
            End Get
        End Property

        ''' <summary>
        ''' Deserializes XML into an AbstractLocationType object.
        ''' </summary>
        ''' <param name="Xml">String XML.</param>
        ''' <returns>Deserialized AbstractLocationType object.</returns>
        Public Shared Shadows Function FromXml(ByVal Xml As String) As AbstractLocationType
            ' Shared members cannot be overridden, so this Shadows AbstractDataType.FromXml and
            ' narrows the return type. Since AbstractLocationType is MustInherit, a non-Nothing
            ' result is necessarily an instance of a concrete subclass, and the incoming XML has
            ' to identify which one.
            Return DirectCast(Serializer.FromXml(Xml, GetType(AbstractLocationType)), AbstractLocationType)
        End Function

#End Region

    End Class


    ''' <summary>
    ''' Abstract base for positions. Its only registered subclass is PositionType, so that is the
    ''' one concrete class a member typed as AbstractPositionType can carry through the serializer.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls"), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     XmlIncludeAttribute(GetType(PositionType)), _
     XmlRoot("_Position", [Namespace]:="http://www.opengis.net/xls", IsNullable:=False)> _
    Public MustInherit Class AbstractPositionType
        Inherits AbstractLocationType

#Region "Serialization"
        ''' <summary>
        ''' Serializes current AbstractPositionType object into an XML encoded string.
        ''' </summary>
        Public Overrides ReadOnly Property Xml() As [String]
            Get
                Return Serializer.ToXml(Me, [GetType]())
            End Get
        End Property

        ''' <summary>
        ''' Deserializes XML into an AbstractPositionType object.
        ''' </summary>
        ''' <param name="Xml">String XML.</param>
        ''' <returns>Deserialized AbstractPositionType object.</returns>
        Public Shared Shadows Function FromXml(ByVal Xml As String) As AbstractPositionType
            ' Because this class is MustInherit, a non-Nothing result is a PositionType or another
            ' concrete subclass.
            Return DirectCast(Serializer.FromXml(Xml, GetType(AbstractPositionType)), AbstractPositionType)
        End Function

#End Region

        ''' <summary>
        ''' The override repeats the XmlAttribute mapping and the base constant. Serialized
        ''' positions therefore carry the same xsi:schemaLocation value as every other type here,
        ''' and assigning to it has no effect.
        ''' </summary>
        <XmlAttribute("schemaLocation",  _
         [Namespace]:="http://www.w3.org/2001/XMLSchema-instance")> _
        Public Overrides Property schemaLocation() As [String]
            Get
                Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/RouteService.xsd"
            End Get
            Set(ByVal value As [String])
            End Set
        End Property
    End Class


    ''' <summary>
    ''' A concrete position serialized under the root element "Position". It holds a GML point, an
    ''' optional shape around it, quality-of-position figures, a time, a speed, a direction and a
    ''' levelOfConf attribute. Each complex member comes as a pair. An underscore-prefixed property
    ''' is what the serializer reads and writes, and an XmlIgnore property creates the child on
    ''' first read for use from code.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls"), _
     XmlRoot("Position", [Namespace]:="http://www.opengis.net/xls", IsNullable:=False)> _
    Public Class PositionType
        Inherits AbstractPositionType

#Region "Serialization"
        ''' <summary>
        ''' Serializes current PositionType object into an XML encoded string.
        ''' </summary>
        Public Overrides ReadOnly Property Xml() As [String]
            Get
                Return Serializer.ToXml(Me, [GetType]())
            End Get
        End Property

        ''' <summary>
        ''' Deserializes XML into a PositionType object.
        ''' </summary>
        ''' <param name="Xml">String XML.</param>
        ''' <returns>Deserialized PositionType object.</returns>
        Public Shared Shadows Function FromXml(ByVal Xml As String) As PositionType
            ' A Nothing result is returned unchanged; any object that is not a PositionType makes
            ' DirectCast throw InvalidCastException.
            Return DirectCast(Serializer.FromXml(Xml, GetType(PositionType)), PositionType)
        End Function

#End Region

        ''' <summary>
        ''' Backing field shared by _Point and Point. Nothing means the position has no Point
        ''' element.
        ''' </summary>
        Private __PointField As PointType

        ''' <summary>
        ''' Holds the shape chosen for Item. It is typed Object, so anything can be stored, but only
        ''' the five classes listed on Item have an element name.
        ''' </summary>
        Private __ItemField As Object

        ''' <summary>
        ''' Like __PointField, each of these fields backs one serialized property and one
        ''' create-on-read property. Nothing keeps the matching element out of the XML.
        ''' </summary>
        Private __QoPField As QualityOfPositionType

        Private __TimeField As TimeType

        Private __SpeedField As SpeedType

        ''' <summary>
        ''' AngleType1 is also one of the two types HorAccType.Item accepts, so a direction and an
        ''' angular accuracy use the same class.
        ''' </summary>
        Private __DirectionField As AngleType1

        ''' <summary>
        ''' Written as the levelOfConf attribute. The XML serializer leaves out string attributes
        ''' that are Nothing, so the attribute appears only once a value is set.
        ''' </summary>
        Private _levelOfConf As [String]

        ''' <summary>
        ''' The serializer's view of the point, written as a Point element in the GML namespace. It
        ''' returns the field as is. A position whose point was never set or read through Point
        ''' produces no Point element, and XML without one leaves the field Nothing.
        ''' </summary>
        <XmlElement("Point",  _
         [Namespace]:="http://www.opengis.net/gml", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property _Point() As PointType
            Get
                Return Me.__PointField
            End Get
            Set(ByVal value As PointType)
                Me.__PointField = value
            End Set
        End Property

        ''' <summary>
        ''' Accessor for code. On first read it stores a new empty PointType in the shared field, so
        ''' callers can chain member access without a null check. Side effect: merely reading this
        ''' property makes _Point non-Nothing, and the next serialization emits a Point element even
        ''' if nothing was assigned. Test _Point for Nothing to find out whether a point is present.
        ''' </summary>
        <XmlIgnore()> _
        Public Property Point() As PointType
            Get
                If Me.__PointField Is Nothing Then
                    ' The new object is stored, not just returned. Changes made through Point
                    ' therefore persist, and later reads return the same instance.
                    Me.__PointField = New PointType()
                End If

                Return Me.__PointField
            End Get
            Set(ByVal value As PointType)
                Me.__PointField = value
            End Set
        End Property

        ''' <summary>
        ''' Optional area around the point. The serializer picks the element name from the runtime
        ''' type of the value: a PolygonType becomes Polygon, a CircleByCenterPointType becomes
        ''' CircleByCenterPoint, and so on. Polygon, CircleByCenterPoint and MultiPolygon go in the
        ''' GML namespace. Ellipse and CircularArc name no namespace, so they fall in the class's
        ''' own xls namespace. A value of any other type has no mapping and makes serialization
        ''' fail. There is no create-on-read companion; callers assign an instance of the wanted
        ''' shape class.
        ''' </summary>
        <XmlElement("Polygon",  _
         GetType(PolygonType),  _
         [Namespace]:="http://www.opengis.net/gml", Form:=System.Xml.Schema.XmlSchemaForm.Qualified), _
         XmlElement("CircleByCenterPoint",  _
         GetType(CircleByCenterPointType),  _
         [Namespace]:="http://www.opengis.net/gml", Form:=System.Xml.Schema.XmlSchemaForm.Qualified), _
         XmlElement("Ellipse", GetType(EllipseType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
         XmlElement("MultiPolygon",  _
         GetType(MultiPolygonType),  _
         [Namespace]:="http://www.opengis.net/gml", Form:=System.Xml.Schema.XmlSchemaForm.Qualified), _
         XmlElement("CircularArc", GetType(CircularArcType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property Item() As Object
            Get
                Return Me.__ItemField
            End Get
            Set(ByVal value As Object)
                Me.__ItemField = value
            End Set
        End Property

        ''' <summary>
        ''' Written as a QoP element in the class namespace; Nothing omits it.
        ''' </summary>
        <XmlElement("QoP", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property _QoP() As QualityOfPositionType
            Get
                Return Me.__QoPField
            End Get
            Set(ByVal value As QualityOfPositionType)
                Me.__QoPField = value
            End Set
        End Property

        ''' <summary>
        ''' Companion of _QoP. Reading it creates a QualityOfPositionType whose responseReq starts
        ''' at Delay_Tol. That object is then serialized as a QoP element on the next write, with
        ''' the responseReq attribute present.
        ''' </summary>
        <XmlIgnore()> _
        Public Property QoP() As QualityOfPositionType
            Get
                If Me.__QoPField Is Nothing Then
                    Me.__QoPField = New QualityOfPositionType()
                End If

                Return Me.__QoPField
            End Get
            Set(ByVal value As QualityOfPositionType)
                Me.__QoPField = value
            End Set
        End Property

        <XmlElement("Time", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property _Time() As TimeType
            Get
                Return Me.__TimeField
            End Get
            Set(ByVal value As TimeType)
                Me.__TimeField = value
            End Set
        End Property

        ''' <summary>
        ''' Same create-on-read pattern. Reading Time before serializing adds a Time element built
        ''' from a default TimeType to the output.
        ''' </summary>
        <XmlIgnore()> _
        Public Property Time() As TimeType
            Get
                If Me.__TimeField Is Nothing Then
                    Me.__TimeField = New TimeType()
                End If

                Return Me.__TimeField
            End Get
            Set(ByVal value As TimeType)
                Me.__TimeField = value
            End Set
        End Property

        <XmlElement("Speed", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property _Speed() As SpeedType
            Get
                Return Me.__SpeedField
            End Get
            Set(ByVal value As SpeedType)
                Me.__SpeedField = value
            End Set
        End Property

        ''' <summary>
        ''' As with Point, reading Speed to check for a value creates one. Test _Speed for Nothing
        ''' when a missing speed must stay missing.
        ''' </summary>
        <XmlIgnore()> _
        Public Property Speed() As SpeedType
            Get
                If Me.__SpeedField Is Nothing Then
                    Me.__SpeedField = New SpeedType()
                End If

                Return Me.__SpeedField
            End Get
            Set(ByVal value As SpeedType)
                Me.__SpeedField = value
            End Set
        End Property

        <XmlElement("Direction", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property _Direction() As AngleType1
            Get
                Return Me.__DirectionField
            End Get
            Set(ByVal value As AngleType1)
                Me.__DirectionField = value
            End Set
        End Property

        ''' <summary>
        ''' Creates a default AngleType1 on first read, and that object then serializes as a
        ''' Direction element.
        ''' </summary>
        <XmlIgnore()> _
        Public Property Direction() As AngleType1
            Get
                If Me.__DirectionField Is Nothing Then
                    Me.__DirectionField = New AngleType1()
                End If

                Return Me.__DirectionField
            End Get
            Set(ByVal value As AngleType1)
                Me.__DirectionField = value
            End Set
        End Property

        ''' <summary>
        ''' A plain string attribute. Nothing here validates it, so any text assigned is written as
        ''' is.
        ''' </summary>
        <XmlAttribute()> _
        Public Property levelOfConf() As [String]
            Get
                Return Me._levelOfConf
            End Get
            Set(ByVal value As [String])
                Me._levelOfConf = value
            End Set
        End Property

        ''' <summary>
        ''' Same fixed xsi:schemaLocation as the base types; setting it has no effect.
        ''' </summary>
        <XmlAttribute("schemaLocation",  _
         [Namespace]:="http://www.w3.org/2001/XMLSchema-instance")> _
        Public Overrides Property schemaLocation() As [String]
            Get
                Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/RouteService.xsd"
            End Get
            Set(ByVal value As [String])
            End Set
        End Property
    End Class


    ''' <summary>
    ''' Quality-of-position data: optional horizontal and vertical accuracy elements plus
    ''' responseReq and responseTimer attributes. It does not derive from AbstractDataType. It has
    ''' its own Overridable Xml and a plain Shared FromXml, and it carries no schemaLocation
    ''' attribute.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls")> _
    Public Class QualityOfPositionType

        ''' <summary>
        ''' Backing field for both HorizontalAcc accessors; Nothing omits the HorizontalAcc element.
        ''' </summary>
        Private __HorizontalAccField As HorAccType

        Private __VerticalAccField As VerAccType

        ''' <summary>
        ''' Starts at Delay_Tol, so a new instance reports that value until it is changed, including
        ''' one created by PositionType.QoP on first read. When reading XML, an absent responseReq
        ''' attribute leaves this initial value in place, because the serializer assigns only the
        ''' attributes it finds.
        ''' </summary>
        Private _responseReq As QualityOfPositionTypeResponseReq = QualityOfPositionTypeResponseReq.Delay_Tol

        ''' <summary>
        ''' Kept as a string, not a number or duration. Nothing here parses or checks it, and
        ''' Nothing omits the attribute.
        ''' </summary>
        Private _responseTimer As [String]

        <XmlElement("HorizontalAcc", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property _HorizontalAcc() As HorAccType
            Get
                Return Me.__HorizontalAccField
            End Get
            Set(ByVal value As HorAccType)
                Me.__HorizontalAccField = value
            End Set
        End Property

        ''' <summary>
        ''' Create-on-read companion of _HorizontalAcc. As with PositionType.Point, reading it makes
        ''' the element appear on the next serialization.
        ''' </summary>
        <XmlIgnore()> _
        Public Property HorizontalAcc() As HorAccType
            Get
                If Me.__HorizontalAccField Is Nothing Then
                    Me.__HorizontalAccField = New HorAccType()
                End If

                Return Me.__HorizontalAccField
            End Get
            Set(ByVal value As HorAccType)
                Me.__HorizontalAccField = value
            End Set
        End Property

        <XmlElement("VerticalAcc", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property _VerticalAcc() As VerAccType
            Get
                Return Me.__VerticalAccField
            End Get
            Set(ByVal value As VerAccType)
                Me.__VerticalAccField = value
            End Set
        End Property

        ''' <summary>
        ''' Create-on-read companion of _VerticalAcc, with the same serialization side effect.
        ''' </summary>
        <XmlIgnore()> _
        Public Property VerticalAcc() As VerAccType
            Get
                If Me.__VerticalAccField Is Nothing Then
                    Me.__VerticalAccField = New VerAccType()
                End If

                Return Me.__VerticalAccField
            End Get
            Set(ByVal value As VerAccType)
                Me.__VerticalAccField = value
            End Set
        End Property

        ''' <summary>
        ''' An enum attribute. It is a value type with no DefaultValue or Specified companion, so
        ''' the serializer writes it on every serialization and never omits it.
        ''' </summary>
        <XmlAttribute()> _
        Public Property responseReq() As QualityOfPositionTypeResponseReq
            Get
                Return Me._responseReq
            End Get
            Set(ByVal value As QualityOfPositionTypeResponseReq)
                Me._responseReq = value
            End Set
        End Property

        <XmlAttribute()> _
        Public Property responseTimer() As [String]
            Get
                Return Me._responseTimer
            End Get
            Set(ByVal value As [String])
                Me._responseTimer = value
            End Set
        End Property

#Region "Serialization"
        ''' <summary>
        ''' Serializes current QualityOfPositionType object into an XML encoded string.
        ''' </summary>
        Public Overridable ReadOnly Property Xml() As [String]
            Get
                ' This class is outside the AbstractDataType chain, so its Xml is a separate
                ' Overridable root for its own subclasses. It still hands the runtime type to
                ' Serializer.
                Return Serializer.ToXml(Me, [GetType]())
            End Get
        End Property

        ''' <summary>
        ''' Deserializes XML into a QualityOfPositionType object.
        ''' </summary>
        ''' <param name="Xml">String XML.</param>
        ''' <returns>Deserialized QualityOfPositionType object.</returns>
        Public Shared Function FromXml(ByVal Xml As String) As QualityOfPositionType
            Return DirectCast(Serializer.FromXml(Xml, GetType(QualityOfPositionType)), QualityOfPositionType)
        End Function

#End Region

    End Class


    ''' <summary>
    ''' Horizontal accuracy as a single measure, either a distance or an angle.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls")> _
    Public Class HorAccType

        ''' <summary>
        ''' Typed AbstractMeasureType, but only a DistanceType or AngleType1 value has an element
        ''' name under Item.
        ''' </summary>
        Private __ItemField As AbstractMeasureType

#Region "Serialization"
        ''' <summary>
        ''' Serializes current HorAccType object into an XML encoded string.
        ''' </summary>
        Public Overridable ReadOnly Property Xml() As [String]
            Get
                Return Serializer.ToXml(Me, [GetType]())
            End Get
        End Property

        ''' <summary>
        ''' Deserializes XML into a HorAccType object.
        ''' </summary>
        ''' <param name="Xml">String XML.</param>
        ''' <returns>Deserialized HorAccType object.</returns>
        Public Shared Function FromXml(ByVal Xml As String) As HorAccType
            Return DirectCast(Serializer.FromXml(Xml, GetType(HorAccType)), HorAccType)
        End Function

#End Region


        ''' <summary>
        ''' The element name follows the runtime type: a DistanceType is written as Distance and an
        ''' AngleType1 as Angle. On read, the element name decides which class is created. Any other
        ''' AbstractMeasureType subclass makes serialization fail. XmlElementAttribute is the same
        ''' attribute as XmlElement under its full name.
        ''' </summary>
        <XmlElement("Distance", GetType(DistanceType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified), _
         XmlElementAttribute("Angle", GetType(AngleType1), Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property Item() As AbstractMeasureType
            Get
                Return Me.__ItemField
            End Get
            Set(ByVal value As AbstractMeasureType)
                Me.__ItemField = value
            End Set
        End Property
    End Class


    ''' <summary>
    ''' Vertical accuracy, carried only as a distance. Unlike HorAccType, it has no angle
    ''' alternative.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls")> _
    Public Class VerAccType

        Private __DistanceField As DistanceType

#Region "Serialization"
        ''' <summary>
        ''' Serializes current VerAccType object into an XML encoded string.
        ''' </summary>
        Public Overridable ReadOnly Property Xml() As [String]
            Get
                Return Serializer.ToXml(Me, [GetType]())
            End Get
        End Property

        ''' <summary>
        ''' Deserializes XML into a VerAccType object.
        ''' </summary>
        ''' <param name="Xml">String XML.</param>
        ''' <returns>Deserialized VerAccType object.</returns>
        Public Shared Function FromXml(ByVal Xml As String) As VerAccType
            Return DirectCast(Serializer.FromXml(Xml, GetType(VerAccType)), VerAccType)
        End Function

#End Region


        <XmlElement("Distance", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property _Distance() As DistanceType
            Get
                Return Me.__DistanceField
            End Get
            Set(ByVal value As DistanceType)
                Me.__DistanceField = value
            End Set
        End Property

        ''' <summary>
        ''' Create-on-read companion of _Distance. Reading it adds a Distance element to the next
        ''' serialization.
        ''' </summary>
        <XmlIgnore()> _
        Public Property Distance() As DistanceType
            Get
                If Me.__DistanceField Is Nothing Then
                    Me.__DistanceField = New DistanceType()
                End If

                Return Me.__DistanceField
            End Get
            Set(ByVal value As DistanceType)
                Me.__DistanceField = value
            End Set
        End Property
    End Class


    ''' <summary>
    ''' Abstract base for points of interest, registering PointOfInterestType as its concrete
    ''' subclass. AbstractLocationType and AbstractDataType also list PointOfInterestType, so a POI
    ''' can travel through a member typed as any of the three.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
     System.SerializableAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(PointOfInterestType)), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls"), _
     XmlRoot("_POI", [Namespace]:="http://www.opengis.net/xls", IsNullable:=False)> _
    Public MustInherit Class AbstractPOIType
        Inherits AbstractLocationType

#Region "Serialization"
        ''' <summary>
        ''' Serializes current AbstractPOIType object into an XML encoded string.
        ''' </summary>
        Public Overrides ReadOnly Property Xml() As [String]
            Get
                Return Serializer.ToXml(Me, [GetType]())
            End Get
        End Property

        ''' <summary>
        ''' Deserializes XML into an AbstractPOIType object.
        ''' </summary>
        ''' <param name="Xml">String XML.</param>
        ''' <returns>Deserialized AbstractPOIType object.</returns>
        Public Shared Shadows Function FromXml(ByVal Xml As String) As AbstractPOIType
            ' Since this class is MustInherit, a non-Nothing result is a concrete subclass such as
            ' PointOfInterestType.
            Return DirectCast(Serializer.FromXml(Xml, GetType(AbstractPOIType)), AbstractPOIType)
        End Function

#End Region

        ''' <summary>
        ''' Same fixed xsi:schemaLocation constant; the setter discards its input.
        ''' </summary>
        <XmlAttribute("schemaLocation",  _
         [Namespace]:="http://www.w3.org/2001/XMLSchema-instance")> _
        Public Overrides Property schemaLocation() As [String]
            Get
                Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/RouteService.xsd"
            End Get
            Set(ByVal value As [String])
            End Set
        End Property
    End Class


    ''' <summary>
    ''' A point of interest serialized under the "POI" root. It holds an attribute list, a GML point
    ''' and an address, plus ID, POIName, phoneNumber and description attributes. Complex members
    ''' use the same pairing as PositionType: an underscore property for the serializer and a
    ''' create-on-read property for code.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls"), _
     XmlRoot("POI", [Namespace]:="http://www.opengis.net/xls", IsNullable:=False)> _
    Public Class PointOfInterestType
        Inherits AbstractPOIType

#Region "Serialization"
        ''' <summary>
        ''' Serializes current PointOfInterestType object into an XML encoded string.
        ''' </summary>
        Public Overrides ReadOnly Property Xml() As [String]
            Get
                Return Serializer.ToXml(Me, [GetType]())
            End Get
        End Property

        ''' <summary>
        ''' Deserializes XML into a PointOfInterestType object.
        ''' </summary>
        ''' <param name="Xml">String XML.</param>
        ''' <returns>Deserialized PointOfInterestType object.</returns>
        Public Shared Shadows Function FromXml(ByVal Xml As String) As PointOfInterestType
            Return DirectCast(Serializer.FromXml(Xml, GetType(PointOfInterestType)), PointOfInterestType)
        End Function

#End Region

        ''' <summary>
        ''' Nothing in this field omits the POIAttributeList element.
        ''' </summary>
        Private __POIAttributeListField As POIAttributeListType

        Private __PointField As PointType

        Private __AddressField As AddressType

        ''' <summary>
        ''' ID, POIName, phoneNumber and description are stored as given. Nothing checks their
        ''' format or the uniqueness of ID, and a Nothing value omits that attribute.
        ''' </summary>
        Private _ID As [String]

        Private _POIName As [String]

        Private _phoneNumber As [String]

        Private _description As [String]

        ''' <summary>
        ''' Written in the class namespace as a POIAttributeList element holding reference-system
        ''' codes and name/value pairs.
        ''' </summary>
        <XmlElement("POIAttributeList", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property _POIAttributeList() As POIAttributeListType
            Get
                Return Me.__POIAttributeListField
            End Get
            Set(ByVal value As POIAttributeListType)
                Me.__POIAttributeListField = value
            End Set
        End Property

        ''' <summary>
        ''' On a POI read from XML without a POIAttributeList, reading this adds an empty list
        ''' object. That object is then serialized back as a POIAttributeList element.
        ''' </summary>
        <XmlIgnore()> _
        Public Property POIAttributeList() As POIAttributeListType
            Get
                If Me.__POIAttributeListField Is Nothing Then
                    Me.__POIAttributeListField = New POIAttributeListType()
                End If

                Return Me.__POIAttributeListField
            End Get
            Set(ByVal value As POIAttributeListType)
                Me.__POIAttributeListField = value
            End Set
        End Property

        ''' <summary>
        ''' The point lives in the GML namespace, while Address stays in the class's own namespace.
        ''' </summary>
        <XmlElement("Point",  _
         [Namespace]:="http://www.opengis.net/gml", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property _Point() As PointType
            Get
                Return Me.__PointField
            End Get
            Set(ByVal value As PointType)
                Me.__PointField = value
            End Set
        End Property

        ''' <summary>
        ''' Create-on-read companion of _Point; reading it makes a Point element appear in later
        ''' output.
        ''' </summary>
        <XmlIgnore()> _
        Public Property Point() As PointType
            Get
                If Me.__PointField Is Nothing Then
                    Me.__PointField = New PointType()
                End If

                Return Me.__PointField
            End Get
            Set(ByVal value As PointType)
                Me.__PointField = value
            End Set
        End Property

        ''' <summary>
        ''' AddressType is also registered under AbstractLocationType, so the same class can serve
        ''' as a location on its own.
        ''' </summary>
        <XmlElement("Address", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property _Address() As AddressType
            Get
                Return Me.__AddressField
            End Get
            Set(ByVal value As AddressType)
                Me.__AddressField = value
            End Set
        End Property

        ''' <summary>
        ''' Create-on-read. A POI built only from a point gains an Address element once this
        ''' accessor is read.
        ''' </summary>
        <XmlIgnore()> _
        Public Property Address() As AddressType
            Get
                If Me.__AddressField Is Nothing Then
                    Me.__AddressField = New AddressType()
                End If

                Return Me.__AddressField
            End Get
            Set(ByVal value As AddressType)
                Me.__AddressField = value
            End Set
        End Property

        <XmlAttribute()> _
        Public Property ID() As [String]
            Get
                Return Me._ID
            End Get
            Set(ByVal value As [String])
                Me._ID = value
            End Set
        End Property

        <XmlAttribute()> _
        Public Property POIName() As [String]
            Get
                Return Me._POIName
            End Get
            Set(ByVal value As [String])
                Me._POIName = value
            End Set
        End Property

        <XmlAttribute()> _
        Public Property phoneNumber() As [String]
            Get
                Return Me._phoneNumber
            End Get
            Set(ByVal value As [String])
                Me._phoneNumber = value
            End Set
        End Property

        <XmlAttribute()> _
        Public Property description() As [String]
            Get
                Return Me._description
            End Get
            Set(ByVal value As [String])
                Me._description = value
            End Set
        End Property

        ''' <summary>
        ''' Same fixed xsi:schemaLocation constant as the rest of the hierarchy.
        ''' </summary>
        <XmlAttribute("schemaLocation",  _
         [Namespace]:="http://www.w3.org/2001/XMLSchema-instance")> _
        Public Overrides Property schemaLocation() As [String]
            Get
                Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/RouteService.xsd"
            End Get
            Set(ByVal value As [String])
            End Set
        End Property
    End Class


    ''' <summary>
    ''' Extra POI data: a wrapped list of reference-system codes and a wrapped list of name/value
    ''' pairs. Both are kept in collection objects for code and exposed to the serializer as arrays
    ''' through the underscore properties.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls"), _
     XmlRoot("POIAttributeList", [Namespace]:="http://www.opengis.net/xls", IsNullable:=False)> _
    Public Class POIAttributeListType

        ''' <summary>
        ''' Collection holding the reference-system entries. The serializer reaches it only through
        ''' _ReferenceSystem.
        ''' </summary>
        Private __ReferenceSystemField As AbstractNamedReferenceSystemCollection

        Private __POIInfoListField As POIInfoTypeCollection

#Region "Serialization"
        ''' <summary>
        ''' Serializes current POIAttributeListType object into an XML encoded string.
        ''' </summary>
        Public Overridable ReadOnly Property Xml() As [String]
            Get
                Return Serializer.ToXml(Me, [GetType]())
            End Get
        End Property

        ''' <summary>
        ''' Deserializes XML into a POIAttributeListType object.
        ''' </summary>
        ''' <param name="Xml">String XML.</param>
        ''' <returns>Deserialized POIAttributeListType object.</returns>
        Public Shared Function FromXml(ByVal Xml As String) As POIAttributeListType
            Return DirectCast(Serializer.FromXml(Xml, GetType(POIAttributeListType)), POIAttributeListType)
        End Function

#End Region


        ''' <summary>
        ''' Written as a ReferenceSystem wrapper element containing one _NamedReferenceSystem
        ''' element per entry. Because the item type is abstract, each entry's concrete class is
        ''' carried by xsi:type, not by the element name. ReferenceSystemType differs here: it names
        ''' each entry after its class. On read, the serializer builds an array and passes it to the
        ''' setter.
        ''' </summary>
        <XmlArray("ReferenceSystem"), _
         XmlArrayItem("_NamedReferenceSystem", IsNullable:=False)> _
        Public Property _ReferenceSystem() As AbstractNamedReferenceSystem()
            Get
                ' The serializer calls this getter when writing, so the list it writes is whatever
                ' ToArray builds from the field at that moment.
                Return AbstractNamedReferenceSystemCollection.ToArray(Me.__ReferenceSystemField)
            End Get
            Set(ByVal value As AbstractNamedReferenceSystem())
                ' Replaces the whole collection. A collection obtained earlier through
                ' ReferenceSystem is no longer the one this object holds after this setter runs.
                Me.__ReferenceSystemField = AbstractNamedReferenceSystemCollection.FromArray(value)
            End Set
        End Property

        ''' <summary>
        ''' Create-on-read collection for code. Entries added to it are what _ReferenceSystem
        ''' converts when the object is next serialized.
        ''' </summary>
        <XmlIgnore()> _
        Public Property ReferenceSystem() As AbstractNamedReferenceSystemCollection
            Get
                If Me.__ReferenceSystemField Is Nothing Then
                    Me.__ReferenceSystemField = New AbstractNamedReferenceSystemCollection()
                End If

                Return Me.__ReferenceSystemField
            End Get
            Set(ByVal value As AbstractNamedReferenceSystemCollection)
                Me.__ReferenceSystemField = value
            End Set
        End Property

        ''' <summary>
        ''' A POIInfoList wrapper element with one POIInfo element per name/value pair. A Nothing
        ''' entry is not expected, since IsNullable is False.
        ''' </summary>
        <XmlArrayItem("POIInfo", IsNullable:=False), _
         XmlArray("POIInfoList")> _
        Public Property _POIInfoList() As POIInfoType()
            Get
                Return POIInfoTypeCollection.ToArray(Me.__POIInfoListField)
            End Get
            Set(ByVal value As POIInfoType())
                ' Swaps in a new collection built from the array. References to the old collection
                ' taken from POIInfoList before this call stop reflecting this object.
                Me.__POIInfoListField = POIInfoTypeCollection.FromArray(value)
            End Set
        End Property

        ''' <summary>
        ''' Create-on-read collection used by code; the serializer reaches the same field through
        ''' _POIInfoList.
        ''' </summary>
        <XmlIgnore()> _
        Public Property POIInfoList() As POIInfoTypeCollection
            Get
                If Me.__POIInfoListField Is Nothing Then
                    Me.__POIInfoListField = New POIInfoTypeCollection()
                End If

                Return Me.__POIInfoListField
            End Get
            Set(ByVal value As POIInfoTypeCollection)
                Me.__POIInfoListField = value
            End Set
        End Property
    End Class


    ''' <summary>
    ''' The same name/value pairs as POIAttributeListType.POIInfoList, as a type of its own with
    ''' POIInfoList as its root element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls"), _
     XmlRoot("POIInfoList", [Namespace]:="http://www.opengis.net/xls", IsNullable:=False)> _
    Public Class POIInfoListType

        Private __POIInfoField As POIInfoTypeCollection

#Region "Serialization"
        ''' <summary>
        ''' Serializes current POIInfoListType object into an XML encoded string.
        ''' </summary>
        Public Overridable ReadOnly Property Xml() As [String]
            Get
                Return Serializer.ToXml(Me, [GetType]())
            End Get
        End Property

        ''' <summary>
        ''' Deserializes XML into a POIInfoListType object.
        ''' </summary>
        ''' <param name="Xml">String XML.</param>
        ''' <returns>Deserialized POIInfoListType object.</returns>
        Public Shared Function FromXml(ByVal Xml As String) As POIInfoListType
            Return DirectCast(Serializer.FromXml(Xml, GetType(POIInfoListType)), POIInfoListType)
        End Function

#End Region


        ''' <summary>
        ''' XmlElement on an array means no inner wrapper. Each entry is a POIInfo element placed
        ''' directly under the parent, repeated once per pair.
        ''' </summary>
        <XmlElement("POIInfo", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property _POIInfo() As POIInfoType()
            Get
                Return POIInfoTypeCollection.ToArray(Me.__POIInfoField)
            End Get
            Set(ByVal value As POIInfoType())
                Me.__POIInfoField = POIInfoTypeCollection.FromArray(value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property POIInfo() As POIInfoTypeCollection
            Get
                If Me.__POIInfoField Is Nothing Then
                    Me.__POIInfoField = New POIInfoTypeCollection()
                End If

                Return Me.__POIInfoField
            End Get
            Set(ByVal value As POIInfoTypeCollection)
                Me.__POIInfoField = value
            End Set
        End Property

        ''' <summary>
        ''' This class does not inherit AbstractDataType, so it declares schemaLocation itself. It
        ''' uses the same fixed constant, and its setter drops its input.
        ''' </summary>
        <XmlAttribute("schemaLocation",  _
         [Namespace]:="http://www.w3.org/2001/XMLSchema-instance")> _
        Public Overridable Property schemaLocation() As [String]
            Get
                Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/RouteService.xsd"
            End Get
            Set(ByVal value As [String])
            End Set
        End Property
    End Class


    ''' <summary>
    ''' One name/value pair, both carried as attributes. Neither is required, and a Nothing string
    ''' omits its attribute.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls"), _
     XmlRoot("POIInfo", [Namespace]:="http://www.opengis.net/xls", IsNullable:=False)> _
    Public Class POIInfoType

        Private _name As [String]

        Private _value As [String]

#Region "Serialization"
        ''' <summary>
        ''' Serializes current POIInfoType object into an XML encoded string.
        ''' </summary>
        Public Overridable ReadOnly Property Xml() As [String]
            Get
                Return Serializer.ToXml(Me, [GetType]())
            End Get
        End Property

        ''' <summary>
        ''' Deserializes XML into a POIInfoType object.
        ''' </summary>
        ''' <param name="Xml">String XML.</param>
        ''' <returns>Deserialized POIInfoType object.</returns>
        Public Shared Function FromXml(ByVal Xml As String) As POIInfoType
            Return DirectCast(Serializer.FromXml(Xml, GetType(POIInfoType)), POIInfoType)
        End Function

#End Region


        <XmlAttribute()> _
        Public Property name() As [String]
            Get
                Return Me._name
            End Get
            Set(ByVal value As [String])
                Me._name = value
            End Set
        End Property

        ''' <summary>
        ''' Inside the setter, value refers to the parameter, not to this property, so the
        ''' assignment stores the incoming string.
        ''' </summary>
        <XmlAttribute()> _
        Public Property value() As [String]
            Get
                Return Me._value
            End Get
            Set(ByVal value As [String])
                Me._value = value
            End Set
        End Property
    End Class


    ''' <summary>
    ''' A reference-system list whose entries are written under element names that match their
    ''' classes: NAICS, NACE or SIC. POIAttributeListType._ReferenceSystem writes the same classes
    ''' as generic _NamedReferenceSystem items with xsi:type instead.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls"), _
     XmlRoot("ReferenceSystem", [Namespace]:="http://www.opengis.net/xls", IsNullable:=False)> _
    Public Class ReferenceSystemType

        Private __ItemsField As AbstractNamedReferenceSystemCollection

#Region "Serialization"
        ''' <summary>
        ''' Serializes current ReferenceSystemType object into an XML encoded string.
        ''' </summary>
        Public Overridable ReadOnly Property Xml() As [String]
            Get
                Return Serializer.ToXml(Me, [GetType]())
            End Get
        End Property

        ''' <summary>
        ''' Deserializes XML into a ReferenceSystemType object.
        ''' </summary>
        ''' <param name="Xml">String XML.</param>
        ''' <returns>Deserialized ReferenceSystemType object.</returns>
        Public Shared Function FromXml(ByVal Xml As String) As ReferenceSystemType
            Return DirectCast(Serializer.FromXml(Xml, GetType(ReferenceSystemType)), ReferenceSystemType)
        End Function

#End Region


        ''' <summary>
        ''' Each array entry becomes a NAICS, NACE or SIC element, chosen from its runtime type,
        ''' with no wrapper around them. On read, the element name decides which class is created.
        ''' An AbstractNamedReferenceSystem subclass outside these three makes serialization fail.
        ''' </summary>
        <XmlElement("NAICS", GetType(NAICSType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified), _
         XmlElement("NACE", GetType(NACEType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified), _
         XmlElement("SIC", GetType(SICType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property _Items() As AbstractNamedReferenceSystem()
            Get
                Return AbstractNamedReferenceSystemCollection.ToArray(Me.__ItemsField)
            End Get
            Set(ByVal value As AbstractNamedReferenceSystem())
                ' The collection is rebuilt from the array and replaces the field. Items taken
                ' earlier through Items belong to the old collection.
                Me.__ItemsField = AbstractNamedReferenceSystemCollection.FromArray(value)
            End Set
        End Property

        ''' <summary>
        ''' Create-on-read collection for code. The serializer uses the same field through _Items.
        ''' </summary>
        <XmlIgnore()> _
        Public Property Items() As AbstractNamedReferenceSystemCollection
            Get
                If Me.__ItemsField Is Nothing Then
                    Me.__ItemsField = New AbstractNamedReferenceSystemCollection()
                End If

                Return Me.__ItemsField
            End Get
            Set(ByVal value As AbstractNamedReferenceSystemCollection)
                Me.__ItemsField = value
            End Set
        End Property

        ''' <summary>
        ''' Same fixed xsi:schemaLocation constant; the setter ignores its input.
        ''' </summary>
        <XmlAttribute("schemaLocation",  _
         [Namespace]:="http://www.w3.org/2001/XMLSchema-instance")> _
        Public Overridable Property schemaLocation() As [String]
            Get
                Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/RouteService.xsd"
            End Get
            Set(ByVal value As [String])
            End Set
        End Property
    End Class


    ''' <summary>
    ''' Abstract base for industry classification codes. XmlInclude registers SICType, NACEType and
    ''' NAICSType, so a member or array typed with this base can carry any of them. It does not
    ''' derive from AbstractDataType and declares no schemaLocation.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls"), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(SICType)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(NACEType)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(NAICSType)), _
     XmlRoot("_NamedReferenceSystem", [Namespace]:="http://www.opengis.net/xls", IsNullable:=False)> _
    Public MustInherit Class AbstractNamedReferenceSystem

#Region "Serialization"
        ''' <summary>
        ''' Serializes current AbstractNamedReferenceSystem object into an XML encoded string.
        ''' </summary>
        Public Overridable ReadOnly Property Xml() As [String]
            Get
                ' Hands the runtime type to Serializer, so a NAICSType held through this base type
                ' serializes with its own attributes.
                Return Serializer.ToXml(Me, [GetType]())
            End Get
        End Property

        ''' <summary>
        ''' Deserializes XML into an AbstractNamedReferenceSystem object.
        ''' </summary>
        ''' <param name="Xml">String XML.</param>
        ''' <returns>Deserialized AbstractNamedReferenceSystem object.</returns>
        Public Shared Function FromXml(ByVal Xml As String) As AbstractNamedReferenceSystem
            ' Because the class is MustInherit, a non-Nothing result is one of its concrete
            ' subclasses.
            Return DirectCast(Serializer.FromXml(Xml, GetType(AbstractNamedReferenceSystem)), AbstractNamedReferenceSystem)
        End Function

#End Region

    End Class


    ''' <summary>
    ''' A NAICS classification with type, subType and category attributes, all plain strings.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
     System.SerializableAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls"), _
     XmlRoot("NAICS", [Namespace]:="http://www.opengis.net/xls", IsNullable:=False)> _
    Public Class NAICSType
        Inherits AbstractNamedReferenceSystem

#Region "Serialization"
        ''' <summary>
        ''' Serializes current NAICSType object into an XML encoded string.
        ''' </summary>
        Public Overrides ReadOnly Property Xml() As [String]
            Get
                Return Serializer.ToXml(Me, [GetType]())
            End Get
        End Property

        ''' <summary>
        ''' Deserializes XML into a NAICSType object.
        ''' </summary>
        ''' <param name="Xml">String XML.</param>
        ''' <returns>Deserialized NAICSType object.</returns>
        Public Shared Shadows Function FromXml(ByVal Xml As String) As NAICSType
            Return DirectCast(Serializer.FromXml(Xml, GetType(NAICSType)), NAICSType)
        End Function

#End Region

        ''' <summary>
        ''' The three strings are stored without parsing. A Nothing value omits its attribute.
        ''' </summary>
        Private _type As [String]

        Private _subType As [String]

        Private _category As [String]

        <XmlAttribute()> _
        Public Property type() As [String]
            Get
                Return Me._type
            End Get
            Set(ByVal value As [String])
                Me._type = value
            End Set
        End Property

        <XmlAttribute()> _
        Public Property subType() As [String]
            Get
                Return Me._subType
            End Get
            Set(ByVal value As [String])
                Me._subType = value
            End Set
        End Property

        <XmlAttribute()> _
        Public Property category() As [String]
            Get
                Return Me._category
            End Get
            Set(ByVal value As [String])
                Me._category = value
            End Set
        End Property

        ''' <summary>
        ''' Declared Overridable, not Overrides, because the base class has no schemaLocation, so
        ''' this starts a new member that subclasses of NAICSType could override. The getter returns
        ''' the shared constant and the setter discards input.
        ''' </summary>
        <XmlAttribute("schemaLocation",  _
         [Namespace]:="http://www.w3.org/2001/XMLSchema-instance")> _
        Public Overridable Property schemaLocation() As [String]
            Get
                Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/RouteService.xsd"
            End Get
            Set(ByVal value As [String])
            End Set
        End Property
    End Class


End Namespace
