Option Explicit On 
Option Strict On

Imports System.ComponentModel

Namespace ORS.LUS

''' <summary>
''' Root of every message: one header, then a list of request or response bodies, with version and
''' language attributes. To send, set Item, fill Items, then read Xml; to read a reply, pass its
''' text to FromXml and inspect Item and Items.
''' </summary>
<Serializable(), System.Diagnostics.DebuggerStepThrough(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
 Xml.Serialization.XmlRoot("XLS", Namespace:="http://www.opengis.net/xls", IsNullable:=False), _
 Xml.Serialization.XmlType(Namespace:="http://www.opengis.net/xls"), _
 DesignerCategory("code")> _
 Public Class XLSType
    ''' <summary>
    ''' Holds either header subclass. Its runtime type, not the declared type, decides which header
    ''' element is written.
    ''' </summary>
    Private __Item As AbstractHeaderType
    ''' <summary>
    ''' Backing list shared by _Items, which the serializer uses, and Items, which code uses. It
    ''' stays Nothing until one of them assigns it or Items is read.
    ''' </summary>
    Private __Items As AbstractBodyTypeCollection
    ''' <summary>
    ''' Decimal is a value type, so the version attribute is always written. A root whose version
    ''' was never set writes version="0".
    ''' </summary>
    Private __version As Decimal
    Private __lang As String
    Public Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' The serializer picks the element name from the runtime type: a RequestHeaderType is written
    ''' as RequestHeader and a ResponseHeaderType as ResponseHeader. On reading, each name maps back
    ''' to that class. Any other subclass has no element name here, and Nothing writes no header
    ''' element.
    ''' </summary>
    <Xml.Serialization.XmlElement("RequestHeader", GetType(RequestHeaderType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified), _
     Xml.Serialization.XmlElement("ResponseHeader", GetType(ResponseHeaderType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property Item() As AbstractHeaderType
        Get
            Return Me.__Item
        End Get
        Set(ByVal Value As AbstractHeaderType)
            Me.__Item = Value
        End Set
    End Property
    ''' <summary>
    ''' Serializer view of the bodies. Each array entry is written as Request or Response according
    ''' to its runtime type, in list order. The getter builds a new array on every call, so changing
    ''' its slots leaves the list unchanged; assign an array back or use Items. While the list is
    ''' Nothing, the getter returns Nothing and no body elements are written. On reading, the setter
    ''' rebuilds the list from the parsed array.
    ''' </summary>
    <Xml.Serialization.XmlElement("Response", GetType(ResponseType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified), _
     Xml.Serialization.XmlElement("Request", GetType(RequestType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _Items() As AbstractBodyType()
        Get
            Return AbstractBodyTypeCollection.ToArray(Me.__Items)
        End Get
        Set(ByVal Value() As AbstractBodyType)
            Me.__Items = AbstractBodyTypeCollection.FromArray(Value)
        End Set
    End Property
    ''' <summary>
    ''' Code view of the same list. It is hidden from the serializer so the bodies are not written
    ''' twice. The first read creates an empty list, so callers can Add without a null check; after
    ''' that, _Items returns an empty array instead of Nothing.
    ''' </summary>
    <Xml.Serialization.XmlIgnore()> _
    Public Property Items() As AbstractBodyTypeCollection
        Get
            If Me.__Items Is Nothing Then
                Me.__Items = New AbstractBodyTypeCollection
            End If
            Return Me.__Items
        End Get
        Set(ByVal Value As AbstractBodyTypeCollection)
            Me.__Items = Value
        End Set
    End Property
    <Xml.Serialization.XmlAttribute()> _
    Public Property version() As Decimal
        Get
            Return Me.__version
        End Get
        Set(ByVal Value As Decimal)
            Me.__version = Value
        End Set
    End Property
    ''' <summary>
    ''' Written as a namespace-qualified attribute typed xs:language, so the value should be a
    ''' language tag such as "en". Nothing leaves the attribute out.
    ''' </summary>
    <Xml.Serialization.XmlAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="language")> _
    Public Property lang() As String
        Get
            Return Me.__lang
        End Get
        Set(ByVal Value As String)
            Me.__lang = Value
        End Set
    End Property
    ''' <summary>
    ''' Passes Me.GetType rather than the declared class, so a subclass instance is handled as its
    ''' own type, with its own members and root element.
    ''' </summary>
    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    ''' <summary>
    ''' Rebuilds a whole message, header and bodies included, from text whose root element matches
    ''' this class's XmlRoot.
    ''' </summary>
    Public Shared Function FromXml(ByVal Xml As String) As XLSType
        Return CType(Serializer.FromXml(Xml, GetType(XLSType)), XLSType)
    End Function
    ''' <summary>
    ''' Fixed schema location in the XML Schema instance namespace. The serializer skips properties
    ''' that have no setter. The empty setter keeps the attribute in every output, while any
    ''' location read from incoming XML is dropped and the getter still returns the constant.
    ''' </summary>
    <Xml.Serialization.XmlAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")> _
    Public Overridable Property schemaLocation() As String
        Get
            Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/LocationUtilityService.xsd"
        End Get
        Set(ByVal Value As String)
        End Set
    End Property
End Class

''' <summary>
''' Abstract base of the two headers. XmlInclude registers both subclasses, so a serializer built
''' for this base type knows them and can carry either one with an xsi:type naming the concrete
''' class.
''' </summary>
<Serializable(), System.Diagnostics.DebuggerStepThrough(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
 Xml.Serialization.XmlRoot("_Header", Namespace:="http://www.opengis.net/xls", IsNullable:=False), _
 Xml.Serialization.XmlType(Namespace:="http://www.opengis.net/xls"), _
 DesignerCategory("code"), _
 Xml.Serialization.XmlInclude(GetType(ResponseHeaderType)), _
 Xml.Serialization.XmlInclude(GetType(RequestHeaderType))> _
Public MustInherit Class AbstractHeaderType
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Uses the runtime type, so calling this through an AbstractHeaderType reference still writes
    ''' the subclass's attributes.
    ''' </summary>
    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    ''' <summary>
    ''' Asks for the abstract type. The text must therefore identify which concrete header it holds,
    ''' because a MustInherit class can never be instantiated itself.
    ''' </summary>
    Public Shared Function FromXml(ByVal Xml As String) As AbstractHeaderType
        Return CType(Serializer.FromXml(Xml, GetType(AbstractHeaderType)), AbstractHeaderType)
    End Function
End Class

''' <summary>
''' Abstract base of message bodies. Like the header base, it registers RequestType and
''' ResponseType, the only two body classes that XLSType._Items maps to element names.
''' </summary>
<Serializable(), System.Diagnostics.DebuggerStepThrough(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
 Xml.Serialization.XmlRoot("_Body", Namespace:="http://www.opengis.net/xls", IsNullable:=False), _
 Xml.Serialization.XmlType(Namespace:="http://www.opengis.net/xls"), _
 DesignerCategory("code"), _
 Xml.Serialization.XmlInclude(GetType(ResponseType)), _
 Xml.Serialization.XmlInclude(GetType(RequestType))> _
Public MustInherit Class AbstractBodyType
    Public Sub New()
        MyBase.New()
    End Sub

    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    ''' <summary>
    ''' Same rule as the header base: the text must name a concrete body class, since this type
    ''' cannot be created.
    ''' </summary>
    Public Shared Function FromXml(ByVal Xml As String) As AbstractBodyType
        Return CType(Serializer.FromXml(Xml, GetType(AbstractBodyType)), AbstractBodyType)
    End Function
End Class

''' <summary>
''' Header sent with a request. It carries client identification, session and spatial reference as
''' optional string attributes, and each one is left out of the output while it is Nothing.
''' </summary>
<Serializable(), System.Diagnostics.DebuggerStepThrough(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
 Xml.Serialization.XmlRoot("RequestHeader", Namespace:="http://www.opengis.net/xls", IsNullable:=False), _
 Xml.Serialization.XmlType(Namespace:="http://www.opengis.net/xls"), _
 DesignerCategory("code")> _
 Public Class RequestHeaderType
    Inherits AbstractHeaderType

    Private __clientName As String
    Private __clientPassword As String
    Private __sessionID As String
    Private __srsName As String
    Private __MSID As String
    Public Sub New()
        MyBase.New()
    End Sub
    <Xml.Serialization.XmlAttribute()> _
    Public Property clientName() As String
        Get
            Return Me.__clientName
        End Get
        Set(ByVal Value As String)
            Me.__clientName = Value
        End Set
    End Property
    <Xml.Serialization.XmlAttribute()> _
    Public Property clientPassword() As String
        Get
            Return Me.__clientPassword
        End Get
        Set(ByVal Value As String)
            Me.__clientPassword = Value
        End Set
    End Property
    <Xml.Serialization.XmlAttribute()> _
    Public Property sessionID() As String
        Get
            Return Me.__sessionID
        End Get
        Set(ByVal Value As String)
            Me.__sessionID = Value
        End Set
    End Property
    ''' <summary>
    ''' Typed xs:anyURI, so the value is expected to be a URI. It is still stored and written as
    ''' plain text.
    ''' </summary>
    <Xml.Serialization.XmlAttribute(DataType:="anyURI")> _
    Public Property srsName() As String
        Get
            Return Me.__srsName
        End Get
        Set(ByVal Value As String)
            Me.__srsName = Value
        End Set
    End Property
    <Xml.Serialization.XmlAttribute()> _
    Public Property MSID() As String
        Get
            Return Me.__MSID
        End Get
        Set(ByVal Value As String)
            Me.__MSID = Value
        End Set
    End Property

    ''' <summary>
    ''' Overrides the base so the runtime type is used here too. It returns the same text the base
    ''' version would produce.
    ''' </summary>
    Public Overrides ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    ''' <summary>
    ''' Same name as the base's shared FromXml, but typed to return a RequestHeaderType directly, so
    ''' callers need no cast.
    ''' </summary>
    Public Shared Function FromXml(ByVal Xml As String) As RequestHeaderType
        Return CType(Serializer.FromXml(Xml, GetType(RequestHeaderType)), RequestHeaderType)
    End Function
    ''' <summary>
    ''' Same fixed-location rule as on XLSType: assignments are ignored and the constant is always
    ''' written.
    ''' </summary>
    <Xml.Serialization.XmlAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")> _
    Public Overridable Property schemaLocation() As String
        Get
            Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/LocationUtilityService.xsd"
        End Get
        Set(ByVal Value As String)
        End Set
    End Property
End Class

''' <summary>
''' One request body: method, version, ID and response-limit attributes, plus a single parameter
''' element that is either a geocode or a reverse-geocode request.
''' </summary>
<Serializable(), System.Diagnostics.DebuggerStepThrough(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
 Xml.Serialization.XmlRoot("Request", Namespace:="http://www.opengis.net/xls", IsNullable:=False), _
 Xml.Serialization.XmlType(Namespace:="http://www.opengis.net/xls"), _
 DesignerCategory("code")> _
Public Class RequestType
   Inherits AbstractBodyType

   Private __Item As AbstractRequestParametersType
   Private __methodName As String
   Private __version As String
   Private __requestID As String
   Private __maximumResponses As String
   Public Sub New()
      MyBase.New()
   End Sub
   ''' <summary>
   ''' The element name follows the runtime type: ReverseGeocodeRequestType is written as
   ''' ReverseGeocodeRequest and GeocodeRequestType as GeocodeRequest. Nothing writes no parameter
   ''' element.
   ''' </summary>
   <Xml.Serialization.XmlElement("ReverseGeocodeRequest", GetType(ReverseGeocodeRequestType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified), _
    Xml.Serialization.XmlElement("GeocodeRequest", GetType(GeocodeRequestType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
   Public Property Item() As AbstractRequestParametersType
      Get
         Return Me.__Item
      End Get
      Set(ByVal Value As AbstractRequestParametersType)
         Me.__Item = Value
      End Set
   End Property
   ''' <summary>
   ''' Typed NMTOKEN, so the value must be a single token with no spaces.
   ''' </summary>
   <Xml.Serialization.XmlAttribute(DataType:="NMTOKEN")> _
   Public Property methodName() As String
      Get
         Return Me.__methodName
      End Get
      Set(ByVal Value As String)
         Me.__methodName = Value
      End Set
   End Property
   ''' <summary>
   ''' Unlike XLSType's Decimal version, this is a String, so it is left out while it is Nothing.
   ''' </summary>
   <Xml.Serialization.XmlAttribute()> _
   Public Property version() As String
      Get
         Return Me.__version
      End Get
      Set(ByVal Value As String)
         Me.__version = Value
      End Set
   End Property
   <Xml.Serialization.XmlAttribute()> _
   Public Property requestID() As String
      Get
         Return Me.__requestID
      End Get
      Set(ByVal Value As String)
         Me.__requestID = Value
      End Set
   End Property
   ''' <summary>
   ''' Kept as text typed xs:nonNegativeInteger. Nothing leaves the attribute out, and a set value
   ''' must read as a whole number of zero or more, such as "5". The code never checks this.
   ''' </summary>
   <Xml.Serialization.XmlAttribute(DataType:="nonNegativeInteger")> _
   Public Property maximumResponses() As String
      Get
         Return Me.__maximumResponses
      End Get
      Set(ByVal Value As String)
         Me.__maximumResponses = Value
      End Set
   End Property

   Public Overrides ReadOnly Property Xml() As String
      Get
         Return Serializer.ToXml(Me, Me.GetType)
      End Get
   End Property
   ''' <summary>
   ''' Shadows hides the base's shared FromXml, so RequestType.FromXml returns a RequestType without
   ''' a cast at the call site.
   ''' </summary>
   Public Shadows Shared Function FromXml(ByVal Xml As String) As RequestType
      Return CType(Serializer.FromXml(Xml, GetType(RequestType)), RequestType)
   End Function
   ''' <summary>
   ''' The fixed location is written on every request body; values read in are dropped.
   ''' </summary>
   <Xml.Serialization.XmlAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")> _
   Public Overridable Property schemaLocation() As String
      Get
         Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/LocationUtilityService.xsd"
      End Get
      Set(ByVal Value As String)
      End Set
   End Property
End Class

''' <summary>
''' Abstract base of request parameters. XmlInclude names the geocode and reverse-geocode requests,
''' so a serializer built for this base can handle either one.
''' </summary>
<Serializable(), System.Diagnostics.DebuggerStepThrough(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
 Xml.Serialization.XmlRoot("_RequestParameters", Namespace:="http://www.opengis.net/xls", IsNullable:=False), _
 Xml.Serialization.XmlType(Namespace:="http://www.opengis.net/xls"), _
 DesignerCategory("code"), _
 Xml.Serialization.XmlInclude(GetType(ReverseGeocodeRequestType)), _
 Xml.Serialization.XmlInclude(GetType(GeocodeRequestType))> _
Public MustInherit Class AbstractRequestParametersType
    Public Sub New()
        MyBase.New()
    End Sub

    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    ''' <summary>
    ''' The text must name one of the included concrete request classes; the abstract class cannot
    ''' be created.
    ''' </summary>
    Public Shared Function FromXml(ByVal Xml As String) As AbstractRequestParametersType
        Return CType(Serializer.FromXml(Xml, GetType(AbstractRequestParametersType)), AbstractRequestParametersType)
    End Function
End Class

''' <summary>
''' Header returned with a response. It carries an optional error list and the session ID the
''' service assigned.
''' </summary>
<Serializable(), System.Diagnostics.DebuggerStepThrough(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
 Xml.Serialization.XmlRoot("ResponseHeader", Namespace:="http://www.opengis.net/xls", IsNullable:=False), _
 Xml.Serialization.XmlType(Namespace:="http://www.opengis.net/xls"), _
 DesignerCategory("code")> _
Public Class ResponseHeaderType
    Inherits AbstractHeaderType

    ''' <summary>
    ''' Shared by _ErrorList, which the serializer uses, and ErrorList, which code uses.
    ''' </summary>
    Private __ErrorList As ErrorListType
    Private __sessionID As String
    Public Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' Serializer view: written as an ErrorList element only while the field is set. Nothing writes
    ''' no element.
    ''' </summary>
    <Xml.Serialization.XmlElement("ErrorList", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _ErrorList() As ErrorListType
        Get
            Return Me.__ErrorList
        End Get
        Set(ByVal Value As ErrorListType)
            Me.__ErrorList = Value
        End Set
    End Property
    ''' <summary>
    ''' Code view that creates an empty list on first read. Reading it, even just to look for
    ''' errors, stores that list. The next Xml output then contains an ErrorList element carrying
    ''' its highestSeverity attribute, even though it holds no Error entries.
    ''' </summary>
    <Xml.Serialization.XmlIgnore()> _
    Public Property ErrorList() As ErrorListType
        Get
            If Me.__ErrorList Is Nothing Then
                Me.__ErrorList = New ErrorListType
            End If
            Return Me.__ErrorList
        End Get
        Set(ByVal Value As ErrorListType)
            Me.__ErrorList = Value
        End Set
    End Property
    <Xml.Serialization.XmlAttribute()> _
    Public Property sessionID() As String
        Get
            Return Me.__sessionID
        End Get
        Set(ByVal Value As String)
            Me.__sessionID = Value
        End Set
    End Property

    Public Overrides ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    Public Shared Function FromXml(ByVal Xml As String) As ResponseHeaderType
        Return CType(Serializer.FromXml(Xml, GetType(ResponseHeaderType)), ResponseHeaderType)
    End Function
    <Xml.Serialization.XmlAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")> _
    Public Overridable Property schemaLocation() As String
        Get
            Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/LocationUtilityService.xsd"
        End Get
        Set(ByVal Value As String)
        End Set
    End Property
End Class

''' <summary>
''' Response body: an optional error list, one result element and version, request-ID and
''' response-count attributes. Its error list behaves exactly as the one on ResponseHeaderType.
''' </summary>
<Serializable(), System.Diagnostics.DebuggerStepThrough(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
 Xml.Serialization.XmlRoot("Response", Namespace:="http://www.opengis.net/xls", IsNullable:=False), _
 Xml.Serialization.XmlType(Namespace:="http://www.opengis.net/xls"), _
 DesignerCategory("code")> _
Public Class ResponseType
   Inherits AbstractBodyType

   Private __ErrorList As ErrorListType
   Private __Item As AbstractResponseParametersType
   Private __version As String
   Private __requestID As String
   Private __numberOfResponses As String
   Public Sub New()
      MyBase.New()
   End Sub
   <Xml.Serialization.XmlElement("ErrorList", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
   Public Property _ErrorList() As ErrorListType
      Get
         Return Me.__ErrorList
      End Get
      Set(ByVal Value As ErrorListType)
         Me.__ErrorList = Value
      End Set
  End Property
   ''' <summary>
   ''' Lazy like ResponseHeaderType.ErrorList. Reading it adds an ErrorList element to any later
   ''' output of this body.
   ''' </summary>
   <Xml.Serialization.XmlIgnore()> _
   Public Property ErrorList() As ErrorListType
      Get
         If Me.__ErrorList Is Nothing Then
            Me.__ErrorList = New ErrorListType
         End If
         Return Me.__ErrorList
      End Get
      Set(ByVal Value As ErrorListType)
         Me.__ErrorList = Value
      End Set
  End Property
  ''' <summary>
  ''' When writing, GeocodeResponseType becomes GeocodeResponse and ReverseGeocodeResponseType
  ''' becomes ReverseGeocodeResponse. When reading, the element name selects the class, so callers
  ''' test Item's type to know which kind of result arrived.
  ''' </summary>
  <Xml.Serialization.XmlElement("GeocodeResponse", GetType(GeocodeResponseType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified), _
   Xml.Serialization.XmlElement("ReverseGeocodeResponse", GetType(ReverseGeocodeResponseType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
   Public Property Item() As AbstractResponseParametersType
       Get
           Return Me.__Item
       End Get
       Set(ByVal Value As AbstractResponseParametersType)
           Me.__Item = Value
       End Set
   End Property
   <Xml.Serialization.XmlAttribute()> _
   Public Property version() As String
      Get
         Return Me.__version
      End Get
      Set(ByVal Value As String)
         Me.__version = Value
      End Set
  End Property
   <Xml.Serialization.XmlAttribute()> _
   Public Property requestID() As String
      Get
         Return Me.__requestID
      End Get
      Set(ByVal Value As String)
         Me.__requestID = Value
      End Set
  End Property
   ''' <summary>
   ''' Text typed xs:nonNegativeInteger, like maximumResponses, for example "3". Nothing ties it to
   ''' the actual number of results held in Item.
   ''' </summary>
   <Xml.Serialization.XmlAttribute(DataType:="nonNegativeInteger")> _
   Public Property numberOfResponses() As String
      Get
         Return Me.__numberOfResponses
      End Get
      Set(ByVal Value As String)
         Me.__numberOfResponses = Value
      End Set
  End Property

   Public Overrides ReadOnly Property Xml() As String
      Get
         Return Serializer.ToXml(Me, Me.GetType)
      End Get
  End Property
   ''' <summary>
   ''' Shadows the base's shared FromXml so the result is already a ResponseType.
   ''' </summary>
   Public Shadows Shared Function FromXml(ByVal Xml As String) As ResponseType
      Return CType(Serializer.FromXml(Xml, GetType(ResponseType)), ResponseType)
   End Function
   <Xml.Serialization.XmlAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")> _
   Public Overridable Property schemaLocation() As String
      Get
         Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/LocationUtilityService.xsd"
      End Get
      Set(ByVal Value As String)
      End Set
  End Property
End Class

''' <summary>
''' Abstract base of response parameters. XmlInclude registers the geocode and reverse-geocode
''' responses so this base type can carry either one.
''' </summary>
<Serializable(), System.Diagnostics.DebuggerStepThrough(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
 Xml.Serialization.XmlRoot("_ResponseParameters", Namespace:="http://www.opengis.net/xls", IsNullable:=False), _
 Xml.Serialization.XmlType(Namespace:="http://www.opengis.net/xls"), _
 DesignerCategory("code"), _
 Xml.Serialization.XmlInclude(GetType(ReverseGeocodeResponseType)), _
 Xml.Serialization.XmlInclude(GetType(GeocodeResponseType))> _
Public MustInherit Class AbstractResponseParametersType

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    Public Shared Function FromXml(ByVal Xml As String) As AbstractResponseParametersType
        Return CType(Serializer.FromXml(Xml, GetType(AbstractResponseParametersType)), AbstractResponseParametersType)
    End Function
End Class

''' <summary>
''' Error list with an overall severity. Nothing in this class derives highestSeverity from the
''' errors it holds, so adding an Error leaves it unchanged; set it yourself to match the worst
''' entry.
''' </summary>
<Serializable(), System.Diagnostics.DebuggerStepThrough(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
 Xml.Serialization.XmlRoot("ErrorList", Namespace:="http://www.opengis.net/xls", IsNullable:=False), _
 Xml.Serialization.XmlType(Namespace:="http://www.opengis.net/xls"), _
 DesignerCategory("code")> _
Public Class ErrorListType
    Private __Error As ErrorTypeCollection
    ''' <summary>
    ''' Starts at Warning. Because it is an enum value type, it is always written, even when the
    ''' list is empty.
    ''' </summary>
    Private __highestSeverity As SeverityType = SeverityType.Warning
    Public Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' Each ErrorType is written as an Error element in list order. The getter returns a fresh
    ''' copy, so edits must go through [Error] or through a new assigned array.
    ''' </summary>
    <Xml.Serialization.XmlElement("Error", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _Error() As ErrorType()
        Get
            Return ErrorTypeCollection.ToArray(Me.__Error)
        End Get
        Set(ByVal Value() As ErrorType)
            Me.__Error = ErrorTypeCollection.FromArray(Value)
        End Set
    End Property
    ''' <summary>
    ''' Code view of the errors. It creates an empty collection on first read, so Add works on a new
    ''' list.
    ''' </summary>
    <Xml.Serialization.XmlIgnore()> _
    Public Property [Error]() As ErrorTypeCollection
        Get
            If Me.__Error Is Nothing Then
                Me.__Error = New ErrorTypeCollection
            End If
            Return Me.__Error
        End Get
        Set(ByVal Value As ErrorTypeCollection)
            Me.__Error = Value
        End Set
    End Property
    <Xml.Serialization.XmlAttribute()> _
    Public Property highestSeverity() As SeverityType
        Get
            Return Me.__highestSeverity
        End Get
        Set(ByVal Value As SeverityType)
            Me.__highestSeverity = Value
        End Set
    End Property

    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    Public Shared Function FromXml(ByVal Xml As String) As ErrorListType
        Return CType(Serializer.FromXml(Xml, GetType(ErrorListType)), ErrorListType)
    End Function
End Class

''' <summary>
''' One error entry, expressed entirely as attributes: code, severity, where in the message it
''' applies and a message text.
''' </summary>
<Serializable(), System.Diagnostics.DebuggerStepThrough(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
 Xml.Serialization.XmlRoot("Error", Namespace:="http://www.opengis.net/xls", IsNullable:=False), _
 Xml.Serialization.XmlType(Namespace:="http://www.opengis.net/xls"), _
 DesignerCategory("code")> _
Public Class ErrorType
   Private __errorCode As ErrorCodeType
   ''' <summary>
   ''' Starts at Warning and, as an enum, is always written.
   ''' </summary>
   Private __severity As SeverityType = SeverityType.Warning
   Private __locationID As String
   Private __locationPath As String
   Private __message As String
   Public Sub New()
      MyBase.New()
   End Sub
   <Xml.Serialization.XmlAttribute()> _
   Public Property errorCode() As ErrorCodeType
      Get
         Return Me.__errorCode
      End Get
      Set(ByVal Value As ErrorCodeType)
         Me.__errorCode = Value
      End Set
  End Property
   <Xml.Serialization.XmlAttribute()> _
   Public Property severity() As SeverityType
      Get
         Return Me.__severity
      End Get
      Set(ByVal Value As SeverityType)
         Me.__severity = Value
      End Set
  End Property
   ''' <summary>
   ''' Typed IDREF, so the value must equal an xs:ID value that appears elsewhere in the same
   ''' document.
   ''' </summary>
   <Xml.Serialization.XmlAttribute(DataType:="IDREF")> _
   Public Property locationID() As String
      Get
         Return Me.__locationID
      End Get
      Set(ByVal Value As String)
         Me.__locationID = Value
      End Set
  End Property
   <Xml.Serialization.XmlAttribute()> _
   Public Property locationPath() As String
      Get
         Return Me.__locationPath
      End Get
      Set(ByVal Value As String)
         Me.__locationPath = Value
      End Set
  End Property
   <Xml.Serialization.XmlAttribute()> _
   Public Property message() As String
      Get
         Return Me.__message
      End Get
      Set(ByVal Value As String)
         Me.__message = Value
      End Set
  End Property

   Public Overridable ReadOnly Property Xml() As String
      Get
         Return Serializer.ToXml(Me, Me.GetType)
      End Get
  End Property
   ''' <summary>
   ''' Parses a standalone Error element; errors inside a full message come back through
   ''' ErrorListType instead.
   ''' </summary>
   Public Shared Function FromXml(ByVal Xml As String) As ErrorType
      Return CType(Serializer.FromXml(Xml, GetType(ErrorType)), ErrorType)
   End Function
End Class

''' <summary>
''' Typed list of message bodies built on CollectionBase. Every accessor casts to or from
''' AbstractBodyType, and the shared ToArray and FromArray convert for XLSType._Items.
''' </summary>
Public Class AbstractBodyTypeCollection
   Inherits CollectionBase

   ''' <summary>
   ''' The index must lie from 0 to Count - 1; CollectionBase throws ArgumentOutOfRangeException
   ''' otherwise.
   ''' </summary>
   Public Overridable Default Property Item(ByVal index As Integer) As AbstractBodyType
      Get
         Return CType(List.Item(index), AbstractBodyType)
      End Get
      Set(ByVal Value As AbstractBodyType)
         List.Item(index) = Value
      End Set
  End Property
   ''' <summary>
   ''' A Nothing list gives Nothing, so an unset list writes no elements. Otherwise the result is a
   ''' new typed array in list order: a list holding one RequestType gives a one-element
   ''' AbstractBodyType array.
   ''' </summary>
   Public Shared Shadows Function ToArray(ByVal AbstractBodyTypeCollection As AbstractBodyTypeCollection) As AbstractBodyType()
      If (AbstractBodyTypeCollection Is Nothing) Then
         Return Nothing
      Else
         Return CType(AbstractBodyTypeCollection.InnerList.ToArray(GetType(AbstractBodyType)), AbstractBodyType())
      End If
   End Function
   ''' <summary>
   ''' Never returns Nothing. A Nothing array gives an empty list; otherwise each element is added
   ''' in array order, so FromArray(ToArray(x)) holds the same items in the same order.
   ''' </summary>
   Public Shared Function FromArray(ByVal Array() As AbstractBodyType) As AbstractBodyTypeCollection
      Dim list As New AbstractBodyTypeCollection
      If Array Is Nothing Then
         Return list
      End If
      Dim i As Integer
      For i = 0 To Array.GetLength(0) - 1
         list.Add(Array(i))
      Next
      Return list
   End Function

   ''' <summary>
   ''' Returns the position where the item landed, which is the Count before the call.
   ''' </summary>
   Public Overridable Function Add(ByVal AbstractBodyType As AbstractBodyType) As Integer
      Return List.Add(AbstractBodyType)
  End Function
   ''' <summary>
   ''' The argument must not be Nothing or this same collection, because adding to the list while
   ''' its own enumerator runs makes MoveNext throw. Items are appended in the order of the other
   ''' list.
   ''' </summary>
   Public Overridable Sub AddRange(ByVal AbstractBodyTypeCollection As AbstractBodyTypeCollection)
      Dim enumerator As System.Collections.IEnumerator = AbstractBodyTypeCollection.GetEnumerator
      Dim item As AbstractBodyType
      While enumerator.MoveNext
         item = CType(enumerator.Current, AbstractBodyType)
         List.Add(item)
      End While
  End Sub
   ''' <summary>
   ''' None of the body classes shown here override Equals, so Contains, Remove and IndexOf match
   ''' them by reference.
   ''' </summary>
   Public Overridable Function Contains(ByVal AbstractBodyType As AbstractBodyType) As Boolean
      Return List.Contains(AbstractBodyType)
    End Function
   Public Overridable Sub Remove(ByVal AbstractBodyType As AbstractBodyType)
      List.Remove(AbstractBodyType)
  End Sub
   ''' <summary>
   ''' The index may range from 0 to Count, and Count appends at the end.
   ''' </summary>
   Public Overridable Sub Insert(ByVal index As Integer, ByVal AbstractBodyType As AbstractBodyType)
      List.Insert(index, AbstractBodyType)
  End Sub
   Public Overridable Function IndexOf(ByVal AbstractBodyType As AbstractBodyType) As Integer
      Return List.IndexOf(AbstractBodyType)
  End Function

   ''' <summary>
   ''' Shadows the base enumerator with a typed one, so For Each over this collection yields
   ''' AbstractBodyType values without casts.
   ''' </summary>
   Public Overridable Shadows Function GetEnumerator() As Enumerator
      Return New Enumerator(Me)
  End Function
   Public Class Enumerator
      Implements System.Collections.IEnumerator

      Private _enumerator As System.Collections.IEnumerator
      Public Sub New(ByVal Collection As AbstractBodyTypeCollection)
         ' The cast reaches CollectionBase's own GetEnumerator. Calling the shadowing
         ' GetEnumerator here would construct another Enumerator and recurse without end.
         _enumerator = CType(Collection, CollectionBase).GetEnumerator
      End Sub
      ''' <summary>
      ''' Valid only after MoveNext has returned True. Before the first MoveNext, or after the end,
      ''' the inner list enumerator throws.
      ''' </summary>
      Public Overridable ReadOnly Property Current() As AbstractBodyType
         Get
            Return CType(_enumerator.Current, AbstractBodyType)
         End Get
  End Property
      ''' <summary>
      ''' Sends the untyped interface member to the typed Current, so both return the same item.
      ''' </summary>
      Private ReadOnly Property IEnumerator_Current() As Object Implements System.Collections.IEnumerator.Current
         Get
            Return Current
         End Get
      End Property
      Public Overridable Sub Reset() Implements System.Collections.IEnumerator.Reset
         _enumerator.Reset()
      End Sub
      ''' <summary>
      ''' Returns False after the last item. Changing the list during enumeration makes the next
      ''' call throw.
      ''' </summary>
      Public Overridable Function MoveNext() As Boolean Implements System.Collections.IEnumerator.MoveNext
         Return _enumerator.MoveNext
    End Function
   End Class

   Public Overridable ReadOnly Property Xml() As String
      Get
         Return Serializer.ToXml(Me, Me.GetType)
      End Get
    End Property
   Public Shared Shadows Function FromXml(ByVal Xml As String) As AbstractBodyTypeCollection
      Return CType(Serializer.FromXml(Xml, GetType(AbstractBodyTypeCollection)), AbstractBodyTypeCollection)
   End Function
End Class

''' <summary>
''' Same typed wrapper as AbstractBodyTypeCollection, for ErrorType entries. ErrorListType._Error
''' converts through its shared ToArray and FromArray.
''' </summary>
Public Class ErrorTypeCollection
    Inherits CollectionBase

    Public Overridable Default Property Item(ByVal index As Integer) As ErrorType
        Get
            Return CType(List.Item(index), ErrorType)
        End Get
        Set(ByVal Value As ErrorType)
            List.Item(index) = Value
        End Set
    End Property
    ''' <summary>
    ''' A Nothing collection gives Nothing, so no Error elements are written; otherwise it returns a
    ''' copy in list order.
    ''' </summary>
    Public Shared Shadows Function ToArray(ByVal ErrorTypeCollection As ErrorTypeCollection) As ErrorType()
        If (ErrorTypeCollection Is Nothing) Then
            Return Nothing
        Else
            Return CType(ErrorTypeCollection.InnerList.ToArray(GetType(ErrorType)), ErrorType())
        End If
    End Function
    ''' <summary>
    ''' A Nothing array gives an empty collection, so after deserialization [Error] is never
    ''' Nothing.
    ''' </summary>
    Public Shared Function FromArray(ByVal Array() As ErrorType) As ErrorTypeCollection
        Dim list As New ErrorTypeCollection
        If Array Is Nothing Then
            Return list
        End If
        Dim i As Integer
        For i = 0 To Array.GetLength(0) - 1
            list.Add(Array(i))
        Next
        Return list
    End Function

    Public Overridable Function Add(ByVal ErrorType As ErrorType) As Integer
        Return List.Add(ErrorType)
    End Function
    ''' <summary>
    ''' The same rules as AbstractBodyTypeCollection.AddRange apply: the argument must not be
    ''' Nothing or this same collection.
    ''' </summary>
    Public Overridable Sub AddRange(ByVal ErrorTypeCollection As ErrorTypeCollection)
        Dim enumerator As System.Collections.IEnumerator = ErrorTypeCollection.GetEnumerator
        Dim item As ErrorType
        While enumerator.MoveNext
            item = CType(enumerator.Current, ErrorType)
            List.Add(item)
        End While
    End Sub
    ''' <summary>
    ''' ErrorType does not override Equals, so two errors with identical attributes are still
    ''' different items here.
    ''' </summary>
    Public Overridable Function Contains(ByVal ErrorType As ErrorType) As Boolean
        Return List.Contains(ErrorType)
    End Function
    Public Overridable Sub Remove(ByVal ErrorType As ErrorType)
        List.Remove(ErrorType)
    End Sub
    Public Overridable Sub Insert(ByVal index As Integer, ByVal ErrorType As ErrorType)
        List.Insert(index, ErrorType)
    End Sub
    Public Overridable Function IndexOf(ByVal ErrorType As ErrorType) As Integer
        Return List.IndexOf(ErrorType)
    End Function

    Public Overridable Shadows Function GetEnumerator() As Enumerator
        Return New Enumerator(Me)
    End Function
    Public Class Enumerator
        Implements System.Collections.IEnumerator

        Private _enumerator As System.Collections.IEnumerator
        ''' <summary>
        ''' The cast to CollectionBase avoids recursing into the shadowing GetEnumerator.
        ''' </summary>
        Public Sub New(ByVal Collection As ErrorTypeCollection)
            _enumerator = CType(Collection, CollectionBase).GetEnumerator
        End Sub
        Public Overridable ReadOnly Property Current() As ErrorType
            Get
                Return CType(_enumerator.Current, ErrorType)
            End Get
        End Property
        Private ReadOnly Property IEnumerator_Current() As Object Implements System.Collections.IEnumerator.Current
            Get
                Return Current
            End Get
        End Property
        Public Overridable Sub Reset() Implements System.Collections.IEnumerator.Reset
            _enumerator.Reset()
        End Sub
        Public Overridable Function MoveNext() As Boolean Implements System.Collections.IEnumerator.MoveNext
            Return _enumerator.MoveNext
        End Function
    End Class

    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    ''' <summary>
    ''' Reads text whose root is this collection type, not an ErrorList element; an ErrorList
    ''' element goes through ErrorListType.FromXml.
    ''' </summary>
    Public Shared Shadows Function FromXml(ByVal Xml As String) As ErrorTypeCollection
        Return CType(Serializer.FromXml(Xml, GetType(ErrorTypeCollection)), ErrorTypeCollection)
    End Function
End Class

End Namespace
