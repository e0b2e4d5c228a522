Option Strict Off
Option Explicit On

Imports System.Xml
Imports System.Xml.Serialization

Namespace ORS.RS

    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlRootAttribute("Altitude", Namespace:="http://www.opengis.net/xls", IsNullable:=false),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls")>  _
     Public Class AltitudeType
        Inherits DistanceType

        '''<remarks/>
        Public Overrides ReadOnly Property Xml() As String
            Get
                ' Uses the runtime type, so the root element comes from AltitudeType's XmlRoot
                ' ("Altitude") and the inherited value, accuracy and uom attributes are all
                ' written.
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property

        '''<remarks/>
        Public Overloads Shared Function FromXml(ByVal Xml As String) As AltitudeType
            ' The input's root element must be Altitude in the xls namespace. Any other root makes
            ' the serializer throw.
            Return CType(Serializer.FromXml(Xml, GetType(AltitudeType)), AltitudeType)
        End Function

        ''' <summary>
        ''' Written as xsi:schemaLocation wherever an Altitude appears, including when it is nested
        ''' inside another element, not only at a document root.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")>  _
        Public Overridable Property schemaLocation() As String
            Get
                ' The value is fixed, and the setter discards whatever a reply carries.
                ' Deserializing never changes what is written back.
                Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/RouteService.xsd"
            End Get
            Set(ByVal value As String)

            End Set
        End Property
    End Class

    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(SpeedType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(AltitudeType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(DistanceType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(AngleType1)),  _
     System.Xml.Serialization.XmlRootAttribute("_Measure", Namespace:="http://www.opengis.net/xls", IsNullable:=false),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls")>  _
    Public MustInherit Class AbstractMeasureType

        ''' <summary>
        ''' The XmlInclude list lets a member declared as this base hold any listed subclass, which
        ''' the serializer then writes with xsi:type. A subclass not in the list cannot be
        ''' serialized through this base.
        ''' </summary>
        Private __value As System.Decimal

        Private __accuracy As System.Decimal

        Private __accuracySpecified As Boolean

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property value() As Decimal
            Get
                ' value has no Specified flag, so it is always written. A measure never set goes
                ' out as value="0".
                Return __value
            End Get
            Set(ByVal Value As Decimal)
                __value = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property accuracy() As Decimal
            Get
                Return __accuracy
            End Get
            Set(ByVal Value As Decimal)
                __accuracy = Value
                ' The serializer writes the accuracy attribute only while accuracySpecified is
                ' True, so an unset accuracy is left out rather than written as 0. Setting the
                ' flag back to False after assigning drops the attribute again.
                Me.accuracySpecified = True
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property accuracySpecified() As Boolean
            Get
                ' XmlIgnore keeps the flag itself out of the XML. When a reply contains accuracy,
                ' the setter above runs and marks it as specified.
                Return __accuracySpecified
            End Get
            Set(ByVal Value As Boolean)
                __accuracySpecified = Value
            End Set
        End Property

        '''<remarks/>
        Public Overridable ReadOnly Property Xml() As String
            Get
                ' Always serializes the runtime subclass, because a MustInherit class has no
                ' instances of its own. The root name therefore comes from the subclass's XmlRoot.
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property

        '''<remarks/>
        Public Shared Function FromXml(ByVal Xml As String) As AbstractMeasureType
            ' Reading as the abstract type needs a root _Measure element whose xsi:type names one
            ' of the included subclasses. Without it the serializer has no concrete class to
            ' create.
            Return CType(Serializer.FromXml(Xml, GetType(AbstractMeasureType)), AbstractMeasureType)
        End Function
    End Class

    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(AltitudeType)),  _
     System.Xml.Serialization.XmlRootAttribute("Distance", Namespace:="http://www.opengis.net/xls", IsNullable:=false),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls")>  _
     Public Class DistanceType
        Inherits AbstractMeasureType

        ''' <summary>
        ''' The XmlInclude of AltitudeType lets a Distance member carry an Altitude, written with
        ''' xsi:type.
        ''' </summary>
        Private __uom As DistanceUnitType

        '''<remarks/>
        Public Sub New()
            MyBase.New()
            ' uom has no Specified flag or default-value attribute, so it is always written. A new
            ' distance is in metres (M) until changed. Deserializing runs this constructor first,
            ' so a reply without uom reads back as M.
            Me.uom = DistanceUnitType.M
        End Sub

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property uom() As DistanceUnitType
            Get
                Return __uom
            End Get
            Set(ByVal Value As DistanceUnitType)
                __uom = Value
            End Set
        End Property

        '''<remarks/>
        Public Overrides ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property

        '''<remarks/>
        Public Overloads Shared Function FromXml(ByVal Xml As String) As DistanceType
            Return CType(Serializer.FromXml(Xml, GetType(DistanceType)), DistanceType)
        End Function
    End Class

    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
     System.Xml.Serialization.XmlRootAttribute("Speed", Namespace:="http://www.opengis.net/xls", IsNullable:=false),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls")>  _
     Public Class SpeedType
        Inherits AbstractMeasureType

        Private __uom As SpeedUnitType

        '''<remarks/>
        Public Sub New()
            MyBase.New()
            ' As with DistanceType, the unit is always written. A new or deserialized speed
            ' without uom is in KPH.
            Me.uom = SpeedUnitType.KPH
        End Sub

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property uom() As SpeedUnitType
            Get
                Return __uom
            End Get
            Set(ByVal Value As SpeedUnitType)
                __uom = Value
            End Set
        End Property

        '''<remarks/>
        Public Overrides ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property

        '''<remarks/>
        Public Overloads Shared Function FromXml(ByVal Xml As String) As SpeedType
            Return CType(Serializer.FromXml(Xml, GetType(SpeedType)), SpeedType)
        End Function
    End Class

    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(TimeType)),  _
     System.Xml.Serialization.XmlRootAttribute("TimeStamp", Namespace:="http://www.opengis.net/xls", IsNullable:=false),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls")>  _
     Public Class TimeStampType

        ''' <summary>
        ''' The XmlInclude of TimeType lets a TimeStamp member carry a Time, written with xsi:type.
        ''' </summary>
        Private __begin As Date

        Private __duration As String

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property begin() As Date
            Get
                ' Date has no unset state and no Specified flag. A begin that was never assigned
                ' is still written, as the minimum Date value.
                Return __begin
            End Get
            Set(ByVal Value As Date)
                __begin = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="duration")> _
        Public Property duration() As String
            Get
                ' Nothing leaves the attribute out. The setter does not check the text, so it must
                ' already be in xs:duration form, e.g. PT1H30M for 90 minutes.
                Return __duration
            End Get
            Set(ByVal Value As String)
                __duration = Value
            End Set
        End Property

        '''<remarks/>
        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property

        '''<remarks/>
        Public Shared Function FromXml(ByVal Xml As String) As TimeStampType
            Return CType(Serializer.FromXml(Xml, GetType(TimeStampType)), TimeStampType)
        End Function

        <System.Xml.Serialization.XmlAttributeAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")>  _
        Public Overridable Property schemaLocation() As String
            Get
                ' Fixed value with an ignored setter, the same as on AltitudeType.
                Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/RouteService.xsd"
            End Get
            Set(ByVal value As String)

            End Set
        End Property
    End Class

    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlRootAttribute("Time", Namespace:="http://www.opengis.net/xls", IsNullable:=false),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls")>  _
     Public Class TimeType
        Inherits TimeStampType

        Private __utcOffset As String

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="integer")>  _
        Public Property utcOffset() As String
            Get
                ' Typed integer in the schema but held as text. The setter does not check it, so a
                ' value such as "-5" is written exactly as given, and Nothing leaves the attribute
                ' out.
                Return Me.__utcOffset
            End Get
            Set(ByVal Value As String)
                Me.__utcOffset = Value
            End Set
        End Property

        '''<remarks/>
        Public Overrides ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property

        '''<remarks/>
        Public Overloads Shared Function FromXml(ByVal Xml As String) As TimeType
            Return CType(Serializer.FromXml(Xml, GetType(TimeType)), TimeType)
        End Function
    End Class

    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlRootAttribute("XLS", Namespace:="http://www.opengis.net/xls", IsNullable:=false)>  _
     Public Class XLSType

        ''' <summary>
        ''' Holds exactly one header. The element name selects the class: RequestHeader maps to
        ''' RequestHeaderType and ResponseHeader to ResponseHeaderType. No other header subclass can
        ''' be written here.
        ''' </summary>
        Private __Item As AbstractHeaderType

        ''' <summary>
        ''' Body elements live in a collection for use from code. The serializer sees them only as
        ''' an array through _Items.
        ''' </summary>
        Private __Items As AbstractBodyTypeCollection

        Private __version As Decimal

        Private __lang As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("RequestHeader", GetType(RequestHeaderType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
         System.Xml.Serialization.XmlElementAttribute("ResponseHeader", GetType(ResponseHeaderType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
         Public Property Item() As AbstractHeaderType
            Get
                Return Me.__Item
            End Get
            Set(ByVal Value As AbstractHeaderType)
                Me.__Item = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Request", GetType(RequestType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
         System.Xml.Serialization.XmlElementAttribute("Response", GetType(ResponseType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
         Public Property _Items() As AbstractBodyType()
            Get
                ' Returns Nothing while no collection exists, so no Request or Response elements
                ' are written.
                Return AbstractBodyTypeCollection.ToArray(__Items)
            End Get
            Set(ByVal Value As AbstractBodyType())
                ' Replaces the stored collection with a new one built from the array. A collection
                ' obtained earlier from Items no longer reflects this object afterwards.
                __Items = AbstractBodyTypeCollection.FromArray(Value)
            End Set
        End Property

        ''' <summary>
        ''' XmlIgnore keeps this view out of the XML, so the body is written only through _Items.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Items() As AbstractBodyTypeCollection
            Get
                ' Created on first read so callers can Add without a null check. An empty
                ' collection still writes no body elements.
                If __Items Is Nothing Then __Items = New AbstractBodyTypeCollection()
                Return __Items
            End Get
            Set(ByVal Value As AbstractBodyTypeCollection)
                __Items = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()> _
         Public Property version() As Decimal
            Get
                ' Decimal with no Specified flag, so it is always written, as 0 if never set.
                Return __version
            End Get
            Set(ByVal Value As Decimal)
                __version = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="language")> _
         Public Property lang() As String
            Get
                Return __lang
            End Get
            Set(ByVal Value As String)
                __lang = Value
            End Set
        End Property

        '''<remarks/>
        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property

        '''<remarks/>
        Public Shared Function FromXml(ByVal Xml As String) As XLSType
            Return CType(Serializer.FromXml(Xml, GetType(XLSType)), XLSType)
        End Function

        <System.Xml.Serialization.XmlAttributeAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")>  _
        Public Overridable Property schemaLocation() As String
            Get
                ' Fixed value with an ignored setter. It is also written on XLS elements that are
                ' read from a reply.
                Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/RouteService.xsd"
            End Get
            Set(ByVal value As String)

            End Set
        End Property
    End Class

    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(RequestHeaderType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ResponseHeaderType)),  _
     System.Xml.Serialization.XmlRootAttribute("_Header", Namespace:="http://www.opengis.net/xls", IsNullable:=false),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls")>  _
     Public MustInherit Class AbstractHeaderType

        '''<remarks/>
        Public Overridable ReadOnly Property Xml() As String
            Get
                ' A header held as this base serializes with its real element name and xsi:type,
                ' through the XmlInclude list on the class.
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property

        '''<remarks/>
        Public Shared Function FromXml(ByVal Xml As String) As AbstractHeaderType
            ' A root _Header element needs xsi:type naming one of the included header types.
            Return CType(Serializer.FromXml(Xml, GetType(AbstractHeaderType)), AbstractHeaderType)
        End Function
    End Class

    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(RequestType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ResponseType)),  _
     System.Xml.Serialization.XmlRootAttribute("_Body", Namespace:="http://www.opengis.net/xls", IsNullable:=false),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls")>  _
     Public MustInherit Class AbstractBodyType

        '''<remarks/>
        Public Overridable ReadOnly Property Xml() As String
            Get
                ' A body held as this base serializes with its real element name and xsi:type,
                ' through the XmlInclude list on the class.
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property

        '''<remarks/>
        Public Shared Function FromXml(ByVal Xml As String) As AbstractBodyType
            ' A root _Body element needs xsi:type naming one of the included body types.
            Return CType(Serializer.FromXml(Xml, GetType(AbstractBodyType)), AbstractBodyType)
        End Function
    End Class

    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlRootAttribute("RequestHeader", Namespace:="http://www.opengis.net/xls", IsNullable:=false),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls")>  _
     Public Class RequestHeaderType
        Inherits AbstractHeaderType

        ''' <summary>
        ''' All five header attributes are strings that are left out when Nothing. None of them is
        ''' checked on set.
        ''' </summary>
        Private __clientName As String

        Private __clientPassword As String

        Private __sessionID As String

        Private __srsName As String

        Private __MSID As String

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property clientName() As String
            Get
                Return Me.__clientName
            End Get
            Set(ByVal Value As String)
                Me.__clientName = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property clientPassword() As String
            Get
                Return Me.__clientPassword
            End Get
            Set(ByVal Value As String)
                Me.__clientPassword = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property sessionID() As String
            Get
                Return Me.__sessionID
            End Get
            Set(ByVal Value As String)
                Me.__sessionID = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="anyURI")> _
        Public Property srsName() As String
            Get
                ' Typed anyURI but stored as plain text. No URI check happens on set.
                Return Me.__srsName
            End Get
            Set(ByVal Value As String)
                Me.__srsName = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property MSID() As String
            Get
                Return Me.__MSID
            End Get
            Set(ByVal Value As String)
                Me.__MSID = Value
            End Set
        End Property

        '''<remarks/>
        Public Overrides ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property

        '''<remarks/>
        Public Overloads Shared Function FromXml(ByVal Xml As String) As RequestHeaderType
            Return CType(Serializer.FromXml(Xml, GetType(RequestHeaderType)), RequestHeaderType)
        End Function

        ''' <summary>
        ''' Written on RequestHeader even when it is nested in XLS, so the header element carries
        ''' its own xsi:schemaLocation.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")>  _
        Public Overridable Property schemaLocation() As String
            Get
                Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/RouteService.xsd"
            End Get
            Set(ByVal value As String)

            End Set
        End Property
    End Class

    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlRootAttribute("Request", Namespace:="http://www.opengis.net/xls", IsNullable:=false),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls")>  _
     Public Class RequestType
        Inherits AbstractBodyType

        ''' <summary>
        ''' _Item is the member the serializer reads and writes. Item is the accessor for code and
        ''' never returns Nothing.
        ''' </summary>
        Private __Item As DetermineRouteRequestType

        Private __methodName As String

        Private __version As String

        Private __requestID As String

        Private __maximumResponses As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("DetermineRouteRequest", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
         Public Property _Item() As DetermineRouteRequestType
            Get
                Return __Item
            End Get
            Set(ByVal Value As DetermineRouteRequestType)
                __Item = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Item() As DetermineRouteRequestType
            Get
                ' Reading Item on a request without a route request creates an empty
                ' DetermineRouteRequestType, which is then written as a DetermineRouteRequest
                ' element. Test _Item for Nothing to check presence without that side effect.
                If __Item Is Nothing Then __Item = New DetermineRouteRequestType()
                Return __Item
            End Get
            Set(ByVal Value As DetermineRouteRequestType)
                __Item = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="NMTOKEN")> _
         Public Property methodName() As String
            Get
                Return __methodName
            End Get
            Set(ByVal Value As String)
                ' The schema requires a single NMTOKEN, so no spaces are allowed. The setter does
                ' not check it.
                __methodName = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()> _
         Public Property version() As String
            Get
                Return __version
            End Get
            Set(ByVal Value As String)
                __version = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()> _
         Public Property requestID() As String
            Get
                Return __requestID
            End Get
            Set(ByVal Value As String)
                __requestID = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="nonNegativeInteger")> _
         Public Property maximumResponses() As String
            Get
                ' Typed nonNegativeInteger but held as text. The setter does not check it, and
                ' Nothing leaves the attribute out.
                Return __maximumResponses
            End Get
            Set(ByVal Value As String)
                __maximumResponses = Value
            End Set
        End Property

        '''<remarks/>
        Public Overrides ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property

        '''<remarks/>
        Public Overloads Shared Function FromXml(ByVal Xml As String) As RequestType
            Return CType(Serializer.FromXml(Xml, GetType(RequestType)), RequestType)
        End Function

        <System.Xml.Serialization.XmlAttributeAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")>  _
        Public Overridable Property schemaLocation() As String
            Get
                Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/RouteService.xsd"
            End Get
            Set(ByVal value As String)

            End Set
        End Property
    End Class

    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(DetermineRouteRequestType)),  _
     System.Xml.Serialization.XmlRootAttribute("_RequestParameters", Namespace:="http://www.opengis.net/xls", IsNullable:=false),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls")>  _
     Public MustInherit Class AbstractRequestParametersType

        '''<remarks/>
        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property

        '''<remarks/>
        Public Shared Function FromXml(ByVal Xml As String) As AbstractRequestParametersType
            Return CType(Serializer.FromXml(Xml, GetType(AbstractRequestParametersType)), AbstractRequestParametersType)
        End Function

        <System.Xml.Serialization.XmlAttributeAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")>  _
        Public Overridable Property schemaLocation() As String
            Get
                Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/RouteService.xsd"
            End Get
            Set(ByVal value As String)

            End Set
        End Property
    End Class

    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlRootAttribute("ResponseHeader", Namespace:="http://www.opengis.net/xls", IsNullable:=false),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls")>  _
     Public Class ResponseHeaderType
        Inherits AbstractHeaderType

        ''' <summary>
        ''' _ErrorList is the member the serializer uses. ErrorList is the accessor for code and
        ''' never returns Nothing.
        ''' </summary>
        Private __ErrorList As ErrorListType

        Private __sessionID As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("ErrorList", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
         Public Property _ErrorList() As ErrorListType
            Get
                Return __ErrorList
            End Get
            Set(ByVal Value As ErrorListType)
                __ErrorList = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property ErrorList() As ErrorListType
            Get
                ' Reading ErrorList creates an empty ErrorListType when the reply had none. Test
                ' _ErrorList for Nothing to learn whether an ErrorList was received, because after
                ' this read it is never Nothing.
                If __ErrorList Is Nothing Then __ErrorList = New ErrorListType()
                Return __ErrorList
            End Get
            Set(ByVal Value As ErrorListType)
                __ErrorList = Value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property sessionID() As String
            Get
                Return Me.__sessionID
            End Get
            Set(ByVal Value As String)
                Me.__sessionID = Value
            End Set
        End Property

        '''<remarks/>
        Public Overrides ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property

        '''<remarks/>
        Public Overloads Shared Function FromXml(ByVal Xml As String) As ResponseHeaderType
            Return CType(Serializer.FromXml(Xml, GetType(ResponseHeaderType)), ResponseHeaderType)
        End Function

        <System.Xml.Serialization.XmlAttributeAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")>  _
        Public Overridable Property schemaLocation() As String
            Get
                Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/RouteService.xsd"
            End Get
            Set(ByVal value As String)

            End Set
        End Property
    End Class
End Namespace
