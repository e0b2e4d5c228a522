Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace ORS.LUS

    ''' <summary>
    ''' Base of all measures: a decimal value and an optional accuracy. XmlInclude lists the
    ''' subtypes XmlSerializer must accept where AbstractMeasureType is the declared type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
     System.SerializableAttribute(), System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(AltitudeType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(SpeedType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(DistanceType)), System.Xml.Serialization.XmlIncludeAttribute(GetType(AngleType1)), System.Xml.Serialization.XmlRootAttribute(Namespace:="http://www.opengis.net/xls", IsNullable:=false, ElementName:="_Measure")> _
    Public MustInherit Class AbstractMeasureType

        ''' <summary>
        ''' value has no Specified switch, so it is always written. An unset measure is written with
        ''' value 0.
        ''' </summary>
        Private valueField As Decimal

        Private accuracyField As Decimal

        Private accuracySpecifiedField As Boolean

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property value() As Decimal
            Get
                Return Me.valueField
            End Get
            Set(ByVal value As Decimal)
                Me.valueField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property accuracy() As Decimal
            Get
                Return Me.accuracyField
            End Get
            Set(ByVal value As Decimal)
                Me.accuracyField = value
                ' Marks the attribute as present. XmlSerializer writes accuracy only while
                ' accuracySpecified is True, so without this line a set accuracy would be dropped
                ' from the output.
                Me.accuracySpecified = True
            End Set
        End Property

        ''' <summary>
        ''' XmlIgnore keeps this flag out of the XML. XmlSerializer treats a Boolean named after a
        ''' member plus Specified as that member's on/off switch. Setting it to False hides accuracy
        ''' again without clearing the stored value.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property accuracySpecified() As Boolean
            Get
                Return Me.accuracySpecifiedField
            End Get
            Set(ByVal value As Boolean)
                Me.accuracySpecifiedField = value
            End Set
        End Property

        Public Overridable ReadOnly Property Xml() As String
            Get
                ' Passes the runtime type rather than the declared one, so a derived instance is
                ' written with its own root element and attributes.
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property

        Public Shared Function FromXml(ByVal Xml As String) As AbstractMeasureType
            Return CType(Serializer.FromXml(Xml, GetType(AbstractMeasureType)), AbstractMeasureType)
        End Function
    End Class

    ''' <summary>
    ''' A distance in uom units. XmlInclude lets members declared as DistanceType hold an
    ''' AltitudeType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
     System.SerializableAttribute(), System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"),  _
     System.Xml.Serialization.XmlRootAttribute(Namespace:="http://www.opengis.net/xls", IsNullable:=False, ElementName:="SearchCentreDistance"),  _
     System.Xml.Serialization.XmlInclude(GetType(AltitudeType))> _
    Public Class DistanceType
        Inherits AbstractMeasureType

        ''' <summary>
        ''' Defaults to DistanceUnitType.M. uom is always written, and input that lacks it is read
        ''' as M.
        ''' </summary>
        Private uomField As DistanceUnitType = DistanceUnitType.M

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property uom() As DistanceUnitType
            Get
                Return Me.uomField
            End Get
            Set(ByVal value As DistanceUnitType)
                Me.uomField = value
            End Set
        End Property

        Public Overrides ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property

        ''' <summary>
        ''' FromXml is Shared, so the class named at the call site decides which type is read.
        ''' Shadows hides the base FromXml rather than overriding it. As a document root this type
        ''' is the SearchCentreDistance element.
        ''' </summary>
        Public Shared Shadows Function FromXml(ByVal Xml As String) As DistanceType
            Return CType(Serializer.FromXml(Xml, GetType(DistanceType)), DistanceType)
        End Function
    End Class

    ''' <summary>
    ''' A DistanceType with the same value, accuracy and uom, written under the Altitude root
    ''' element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
     System.SerializableAttribute(), System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"),  _
     System.Xml.Serialization.XmlRootAttribute(Namespace:="http://www.opengis.net/xls", IsNullable:=False, ElementName:="Altitude")> _
    Public Class AltitudeType
        Inherits DistanceType

        Public Overrides ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property

        Public Shared Shadows Function FromXml(ByVal Xml As String) As AltitudeType
            Return CType(Serializer.FromXml(Xml, GetType(AltitudeType)), AltitudeType)
        End Function

        ''' <summary>
        ''' The getter always returns the fixed schema location and the setter discards its input.
        ''' Every serialized AltitudeType therefore carries xsi:schemaLocation, and any value read
        ''' from a document is lost. The empty setter exists because XmlSerializer only writes
        ''' read/write properties.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")> _
        Public Overridable Property schemaLocation() As String
            Get
                Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/LocationUtilityService.xsd"
            End Get
            Set(ByVal value As String)
            End Set
        End Property
    End Class

    ''' <summary>
    ''' A speed measure in uom units.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
     System.SerializableAttribute(), System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"),  _
     System.Xml.Serialization.XmlRootAttribute(Namespace:="http://www.opengis.net/xls", IsNullable:=False, ElementName:="Speed")> _
    Public Class SpeedType
        Inherits AbstractMeasureType

        ''' <summary>
        ''' Defaults to SpeedUnitType.KPH. It is always written, and input that lacks it is read as
        ''' KPH.
        ''' </summary>
        Private uomField As SpeedUnitType = SpeedUnitType.KPH

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property uom() As SpeedUnitType
            Get
                Return Me.uomField
            End Get
            Set(ByVal value As SpeedUnitType)
                Me.uomField = value
            End Set
        End Property

        Public Overrides ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property

        Public Shared Shadows Function FromXml(ByVal Xml As String) As SpeedType
            Return CType(Serializer.FromXml(Xml, GetType(SpeedType)), SpeedType)
        End Function
    End Class

    ''' <summary>
    ''' A time given as begin plus an optional duration. XmlInclude lets members declared as
    ''' TimeStampType hold a TimeType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
     System.SerializableAttribute(), System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"),  _
     System.Xml.Serialization.XmlRootAttribute(Namespace:="http://www.opengis.net/xls", IsNullable:=False, ElementName:="TimeStamp"),  _
     System.Xml.Serialization.XmlInclude(GetType(TimeType))> _
    Public Class TimeStampType

        Private beginField As Date

        Private durationField As String

        ''' <summary>
        ''' begin has no Specified switch, so it is always written. An unset instance writes
        ''' Date.MinValue.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property begin() As Date
            Get
                Return Me.beginField
            End Get
            Set(ByVal value As Date)
                Me.beginField = value
            End Set
        End Property

        ''' <summary>
        ''' Kept as text in xs:duration form, for example "PT1H30M" for one hour thirty minutes.
        ''' Nothing omits the attribute.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="duration")> _
        Public Property duration() As String
            Get
                Return Me.durationField
            End Get
            Set(ByVal value As String)
                Me.durationField = value
            End Set
        End Property

        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property

        Public Shared Function FromXml(ByVal Xml As String) As TimeStampType
            Return CType(Serializer.FromXml(Xml, GetType(TimeStampType)), TimeStampType)
        End Function

        ''' <summary>
        ''' The same fixed xsi:schemaLocation as AltitudeType; the incoming value is ignored.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")> _
        Public Overridable Property schemaLocation() As String
            Get
                Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/LocationUtilityService.xsd"
            End Get
            Set(ByVal value As String)
            End Set
        End Property
    End Class

    ''' <summary>
    ''' A TimeStampType that adds a UTC offset.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
     System.SerializableAttribute(), System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"),  _
     System.Xml.Serialization.XmlRootAttribute(Namespace:="http://www.opengis.net/xls", IsNullable:=False, ElementName:="Time")> _
    Public Class TimeType
        Inherits TimeStampType

        Private utcOffsetField As String

        ''' <summary>
        ''' An xs:integer held as text, so the caller supplies the literal, for example "-5".
        ''' Nothing omits the attribute.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="integer")> _
        Public Property utcOffset() As String
            Get
                Return Me.utcOffsetField
            End Get
            Set(ByVal value As String)
                Me.utcOffsetField = value
            End Set
        End Property

        Public Overrides ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property

        Public Shared Shadows Function FromXml(ByVal Xml As String) As TimeType
            Return CType(Serializer.FromXml(Xml, GetType(TimeType)), TimeType)
        End Function
    End Class

    ''' <summary>
    ''' The XLS root document: one header in Item and any number of request or response bodies in
    ''' Items.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
     System.SerializableAttribute(), System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"),  _
     System.Xml.Serialization.XmlRootAttribute(Namespace:="http://www.opengis.net/xls", IsNullable:=False, ElementName:="XLS")> _
    Public Class XLSType

        Private itemField As AbstractHeaderType

        Private itemsField As AbstractBodyTypeCollection

        ''' <summary>
        ''' version is always written; if never set it appears as 0. For example, 1.1D is written as
        ''' "1.1".
        ''' </summary>
        Private versionField As Decimal

        Private langField As String

        ''' <summary>
        ''' The element name selects the header type: RequestHeader or ResponseHeader. Nothing omits
        ''' the header element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("RequestHeader", GetType(RequestHeaderType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified), _
         System.Xml.Serialization.XmlElementAttribute("ResponseHeader", GetType(ResponseHeaderType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property Item() As AbstractHeaderType
            Get
                Return Me.itemField
            End Get
            Set(ByVal value As AbstractHeaderType)
                Me.itemField = value
            End Set
        End Property

        ''' <summary>
        ''' Code uses Items, while XmlSerializer skips it and goes through _Items. The getter
        ''' creates the collection on demand, so it never returns Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Items() As AbstractBodyTypeCollection
            Get
                If Me.itemsField Is Nothing Then
                    Me.itemsField = New AbstractBodyTypeCollection
                End If
                Return Me.itemsField
            End Get
            Set(ByVal value As AbstractBodyTypeCollection)
                Me.itemsField = value
            End Set
        End Property

        ''' <summary>
        ''' The element name selects the body type: Request for RequestType, Response for
        ''' ResponseType. Other AbstractBodyType subclasses cannot be written through this property.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Response", GetType(ResponseType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified), _
         System.Xml.Serialization.XmlElementAttribute("Request", GetType(RequestType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property _Items() As AbstractBodyType()
            Get
                ' Reads the field rather than Items, so serializing does not create a collection.
                ' A Nothing field yields Nothing and no Request or Response element.
                Return AbstractBodyTypeCollection.ToArray(Me.itemsField)
            End Get
            Set(ByVal value As AbstractBodyType())
                ' FromArray never returns Nothing, so after a read Items holds either the parsed
                ' bodies or an empty collection.
                Me.itemsField = AbstractBodyTypeCollection.FromArray(value)
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property version() As Decimal
            Get
                Return Me.versionField
            End Get
            Set(ByVal value As Decimal)
                Me.versionField = value
            End Set
        End Property

        ''' <summary>
        ''' Form Qualified places lang in the type's namespace, so it is written with a prefix.
        ''' DataType language expects a tag such as "en" or "de-DE".
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="language", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property lang() As String
            Get
                Return Me.langField
            End Get
            Set(ByVal value As String)
                Me.langField = value
            End Set
        End Property

        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property

        Public Shared Function FromXml(ByVal Xml As String) As XLSType
            Return CType(Serializer.FromXml(Xml, GetType(XLSType)), XLSType)
        End Function

        ''' <summary>
        ''' The same fixed xsi:schemaLocation; the value read from a document is discarded.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")> _
        Public Overridable Property schemaLocation() As String
            Get
                Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/LocationUtilityService.xsd"
            End Get
            Set(ByVal value As String)
            End Set
        End Property
    End Class

    ''' <summary>
    ''' XmlInclude lets the two header subtypes be written where AbstractHeaderType is declared.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
     System.SerializableAttribute(), System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"),  _
     System.Xml.Serialization.XmlRootAttribute(Namespace:="http://www.opengis.net/xls", IsNullable:=False, ElementName:="_Header"),  _
     System.Xml.Serialization.XmlInclude(GetType(ResponseHeaderType)),  _
     System.Xml.Serialization.XmlInclude(GetType(RequestHeaderType))> _
    Public MustInherit Class AbstractHeaderType

        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property

        Public Shared Function FromXml(ByVal Xml As String) As AbstractHeaderType
            Return CType(Serializer.FromXml(Xml, GetType(AbstractHeaderType)), AbstractHeaderType)
        End Function
    End Class

    ''' <summary>
    ''' XmlInclude lets RequestType and ResponseType be written where AbstractBodyType is declared.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
     System.SerializableAttribute(), System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"),  _
     System.Xml.Serialization.XmlRootAttribute(Namespace:="http://www.opengis.net/xls", IsNullable:=False, ElementName:="_Body"),  _
     System.Xml.Serialization.XmlInclude(GetType(ResponseType)),  _
     System.Xml.Serialization.XmlInclude(GetType(RequestType))> _
    Public MustInherit Class AbstractBodyType

        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property

        Public Shared Function FromXml(ByVal Xml As String) As AbstractBodyType
            Return CType(Serializer.FromXml(Xml, GetType(AbstractBodyType)), AbstractBodyType)
        End Function
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
     System.SerializableAttribute(), System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"),  _
     System.Xml.Serialization.XmlRootAttribute(Namespace:="http://www.opengis.net/xls", IsNullable:=False, ElementName:="RequestHeader")> _
    Public Class RequestHeaderType
        Inherits AbstractHeaderType

        Private clientNameField As String

        Private clientPasswordField As String

        Private sessionIDField As String

        Private srsNameField As String

        Private msidField As String

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property clientName() As String
            Get
                Return Me.clientNameField
            End Get
            Set(ByVal value As String)
                Me.clientNameField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property clientPassword() As String
            Get
                Return Me.clientPasswordField
            End Get
            Set(ByVal value As String)
                Me.clientPasswordField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property sessionID() As String
            Get
                Return Me.sessionIDField
            End Get
            Set(ByVal value As String)
                Me.sessionIDField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="anyURI")> _
        Public Property srsName() As String
            Get
                Return Me.srsNameField
            End Get
            Set(ByVal value As String)
                Me.srsNameField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property MSID() As String
            Get
                Return Me.msidField
            End Get
            Set(ByVal value As String)
                Me.msidField = value
            End Set
        End Property

        Public Overrides ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property

        Public Shared Shadows Function FromXml(ByVal Xml As String) As RequestHeaderType
            Return CType(Serializer.FromXml(Xml, GetType(RequestHeaderType)), RequestHeaderType)
        End Function

        <System.Xml.Serialization.XmlAttributeAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")> _
         Public Overridable Property schemaLocation() As String
            Get
                Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/LocationUtilityService.xsd"
            End Get
            Set(ByVal value As String)
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
     System.SerializableAttribute(), System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"),  _
     System.Xml.Serialization.XmlRootAttribute(Namespace:="http://www.opengis.net/xls", IsNullable:=False, ElementName:="Request")> _
    Public Class RequestType
        Inherits AbstractBodyType

        Private itemField As AbstractRequestParametersType

        Private methodNameField As String

        Private versionField As String

        Private requestIDField As String

        Private maximumResponsesField As String

        ''' <summary>
        ''' The element name selects GeocodeRequestType or ReverseGeocodeRequestType; other
        ''' subclasses cannot be written here.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("GeocodeRequest", GetType(GeocodeRequestType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified), _
         System.Xml.Serialization.XmlElementAttribute("ReverseGeocodeRequest", GetType(ReverseGeocodeRequestType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property Item() As AbstractRequestParametersType
            Get
                Return Me.itemField
            End Get
            Set(ByVal value As AbstractRequestParametersType)
                Me.itemField = value
            End Set
        End Property

        ''' <summary>
        ''' NMTOKEN: a single token with no spaces.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="NMTOKEN")> _
        Public Property methodName() As String
            Get
                Return Me.methodNameField
            End Get
            Set(ByVal value As String)
                Me.methodNameField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property version() As String
            Get
                Return Me.versionField
            End Get
            Set(ByVal value As String)
                Me.versionField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property requestID() As String
            Get
                Return Me.requestIDField
            End Get
            Set(ByVal value As String)
                Me.requestIDField = value
            End Set
        End Property

        ''' <summary>
        ''' A nonNegativeInteger held as text, for example "10". Nothing omits the attribute.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="nonNegativeInteger")> _
        Public Property maximumResponses() As String
            Get
                Return Me.maximumResponsesField
            End Get
            Set(ByVal value As String)
                Me.maximumResponsesField = value
            End Set
        End Property

        Public Overrides ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property

        Public Shared Shadows Function FromXml(ByVal Xml As String) As RequestType
            Return CType(Serializer.FromXml(Xml, GetType(RequestType)), RequestType)
        End Function

        <System.Xml.Serialization.XmlAttributeAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")> _
        Public Overridable Property schemaLocation() As String
            Get
                Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/LocationUtilityService.xsd"
            End Get
            Set(ByVal value As String)
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
     System.SerializableAttribute(), System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"),  _
     System.Xml.Serialization.XmlRootAttribute(Namespace:="http://www.opengis.net/xls", IsNullable:=False, ElementName:="_RequestParameters"),  _
     System.Xml.Serialization.XmlInclude(GetType(GeocodeRequestType)),  _
     System.Xml.Serialization.XmlInclude(GetType(ReverseGeocodeRequestType))> _
    Public MustInherit Class AbstractRequestParametersType

        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property

        Public Shared Function FromXml(ByVal Xml As String) As AbstractRequestParametersType
            Return CType(Serializer.FromXml(Xml, GetType(AbstractRequestParametersType)), AbstractRequestParametersType)
        End Function
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
     System.SerializableAttribute(), System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"),  _
     System.Xml.Serialization.XmlRootAttribute(Namespace:="http://www.opengis.net/xls", IsNullable:=False, ElementName:="ResponseHeader")> _
    Public Class ResponseHeaderType
        Inherits AbstractHeaderType

        Private errorListField As ErrorListType

        Private sessionIDField As String

        ''' <summary>
        ''' _ErrorList is the serialized view. While the field is Nothing, no ErrorList element is
        ''' written; on read, the element fills the same field.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("ErrorList", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property _ErrorList() As ErrorListType
            Get
                Return Me.errorListField
            End Get
            Set(ByVal value As ErrorListType)
                Me.errorListField = value
            End Set
        End Property

        ''' <summary>
        ''' Reading this property creates an empty list, which also makes _ErrorList non-null. After
        ''' a single read, the header is written with an ErrorList element that has highestSeverity
        ''' Warning and no errors.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property ErrorList() As ErrorListType
            Get
                If Me.errorListField Is Nothing Then
                    Me.errorListField = New ErrorListType
                End If
                Return Me.errorListField
            End Get
            Set(ByVal value As ErrorListType)
                Me.errorListField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property sessionID() As String
            Get
                Return Me.sessionIDField
            End Get
            Set(ByVal value As String)
                Me.sessionIDField = value
            End Set
        End Property

        Public Overrides ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property

        Public Shared Shadows Function FromXml(ByVal Xml As String) As ResponseHeaderType
            Return CType(Serializer.FromXml(Xml, GetType(ResponseHeaderType)), ResponseHeaderType)
        End Function

        <System.Xml.Serialization.XmlAttributeAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")> _
        Public Overridable Property schemaLocation() As String
            Get
                Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/LocationUtilityService.xsd"
            End Get
            Set(ByVal value As String)
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
     System.SerializableAttribute(), System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"),  _
     System.Xml.Serialization.XmlRootAttribute(Namespace:="http://www.opengis.net/xls", IsNullable:=False, ElementName:="Response")> _
    Public Class ResponseType
        Inherits AbstractBodyType

        Private errorListField As ErrorListType

        Private itemField As AbstractResponseParametersType

        Private versionField As String

        Private requestIDField As String

        Private numberOfResponsesField As String

        ''' <summary>
        ''' While the field is Nothing, no ErrorList element is written for this response.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("ErrorList", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property _ErrorList() As ErrorListType
            Get
                Return Me.errorListField
            End Get
            Set(ByVal value As ErrorListType)
                Me.errorListField = value
            End Set
        End Property

        ''' <summary>
        ''' Same rule as the header: one read here creates an empty list, so the response then
        ''' carries an ErrorList element.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property ErrorList() As ErrorListType
            Get
                If Me.errorListField Is Nothing Then
                    Me.errorListField = New ErrorListType
                End If
                Return Me.errorListField
            End Get
            Set(ByVal value As ErrorListType)
                Me.errorListField = value
            End Set
        End Property

        ''' <summary>
        ''' The element name selects GeocodeResponseType or ReverseGeocodeResponseType; other
        ''' subclasses cannot be written here.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("GeocodeResponse", GetType(GeocodeResponseType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified), _
         System.Xml.Serialization.XmlElementAttribute("ReverseGeocodeResponse", GetType(ReverseGeocodeResponseType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property Item() As AbstractResponseParametersType
            Get
                Return Me.itemField
            End Get
            Set(ByVal value As AbstractResponseParametersType)
                Me.itemField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property version() As String
            Get
                Return Me.versionField
            End Get
            Set(ByVal value As String)
                Me.versionField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property requestID() As String
            Get
                Return Me.requestIDField
            End Get
            Set(ByVal value As String)
                Me.requestIDField = value
            End Set
        End Property

        ''' <summary>
        ''' A nonNegativeInteger held as text, for example "3". Nothing omits the attribute.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="nonNegativeInteger")> _
        Public Property numberOfResponses() As String
            Get
                Return Me.numberOfResponsesField
            End Get
            Set(ByVal value As String)
                Me.numberOfResponsesField = value
            End Set
        End Property

        Public Overrides ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property

        Public Shared Shadows Function FromXml(ByVal Xml As String) As ResponseType
            Return CType(Serializer.FromXml(Xml, GetType(ResponseType)), ResponseType)
        End Function

        <System.Xml.Serialization.XmlAttributeAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")> _
        Public Overridable Property schemaLocation() As String
            Get
                Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/LocationUtilityService.xsd"
            End Get
            Set(ByVal value As String)
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
     System.SerializableAttribute(), System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"),  _
     System.Xml.Serialization.XmlRootAttribute(Namespace:="http://www.opengis.net/xls", IsNullable:=False, ElementName:="_ResponseParameters"),  _
     System.Xml.Serialization.XmlInclude(GetType(GeocodeResponseType)), System.Xml.Serialization.XmlInclude(GetType(ReverseGeocodeResponseType))> _
    Public MustInherit Class AbstractResponseParametersType

        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property

        Public Shared Function FromXml(ByVal Xml As String) As AbstractResponseParametersType
            Return CType(Serializer.FromXml(Xml, GetType(AbstractResponseParametersType)), AbstractResponseParametersType)
        End Function
    End Class

    ''' <summary>
    ''' A list of errors plus a highest severity. highestSeverity is not computed from the entries;
    ''' it only holds what was set or read.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
     System.SerializableAttribute(), System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"),  _
     System.Xml.Serialization.XmlRootAttribute(Namespace:="http://www.opengis.net/xls", IsNullable:=False, ElementName:="ErrorList")> _
     Public Class ErrorListType

        Private errorField As ErrorTypeCollection

        Private highestSeverityField As SeverityType

        ''' <summary>
        ''' highestSeverity starts as Warning. With no Specified switch the attribute is always
        ''' written, and a document without it reads back as Warning.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.highestSeverityField = SeverityType.Warning
        End Sub

        ''' <summary>
        ''' One Error element is written per entry, and none when the field is Nothing or empty.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Error", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property _Error() As ErrorType()
            Get
                Return ErrorTypeCollection.ToArray(Me.errorField)
            End Get
            Set(ByVal value As ErrorType())
                Me.errorField = ErrorTypeCollection.FromArray(value)
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property [Error]() As ErrorTypeCollection
            Get
                ' Created on demand, so this getter never returns Nothing.
                If Me.errorField Is Nothing Then
                    Me.errorField = New ErrorTypeCollection
                End If
                Return Me.errorField
            End Get
            Set(ByVal value As ErrorTypeCollection)
                Me.errorField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property highestSeverity() As SeverityType
            Get
                Return Me.highestSeverityField
            End Get
            Set(ByVal value As SeverityType)
                Me.highestSeverityField = value
            End Set
        End Property

        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property

        Public Shared Function FromXml(ByVal Xml As String) As ErrorListType
            Return CType(Serializer.FromXml(Xml, GetType(ErrorListType)), ErrorListType)
        End Function
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
     System.SerializableAttribute(), System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"),  _
     System.Xml.Serialization.XmlRootAttribute(Namespace:="http://www.opengis.net/xls", IsNullable:=False, ElementName:="Error")> _
     Public Class ErrorType

        Private errorCodeField As ErrorCodeType

        Private severityField As SeverityType

        Private locationIDField As String

        Private locationPathField As String

        Private messageField As String

        ''' <summary>
        ''' severity starts as Warning. It is always written, and an Error without the attribute
        ''' reads back as Warning.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.severityField = SeverityType.Warning
        End Sub

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property errorCode() As ErrorCodeType
            Get
                Return Me.errorCodeField
            End Get
            Set(ByVal value As ErrorCodeType)
                Me.errorCodeField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property severity() As SeverityType
            Get
                Return Me.severityField
            End Get
            Set(ByVal value As SeverityType)
                Me.severityField = value
            End Set
        End Property

        ''' <summary>
        ''' IDREF: the value must name an ID attribute present in the same document.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="IDREF")> _
        Public Property locationID() As String
            Get
                Return Me.locationIDField
            End Get
            Set(ByVal value As String)
                Me.locationIDField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property locationPath() As String
            Get
                Return Me.locationPathField
            End Get
            Set(ByVal value As String)
                Me.locationPathField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property message() As String
            Get
                Return Me.messageField
            End Get
            Set(ByVal value As String)
                Me.messageField = value
            End Set
        End Property

        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property

        Public Shared Function FromXml(ByVal Xml As String) As ErrorType
            Return CType(Serializer.FromXml(Xml, GetType(ErrorType)), ErrorType)
        End Function
    End Class

    ''' <summary>
    ''' A typed list of AbstractBodyType built on CollectionBase. Every change goes through List, so
    ''' CollectionBase validation applies to adds, inserts, sets and removes.
    ''' </summary>
    Public Class AbstractBodyTypeCollection
        Inherits CollectionBase

        ''' <summary>
        ''' index must be from 0 to Count - 1. Assigning Nothing is rejected by CollectionBase.
        ''' </summary>
        Default Public Overridable Property Item(ByVal index As Integer) As AbstractBodyType
            Get
                Return CType(Me.List(index), AbstractBodyType)
            End Get
            Set(ByVal value As AbstractBodyType)
                Me.List(index) = value
            End Set
        End Property

        ''' <summary>
        ''' Nothing in gives Nothing out. FromArray maps Nothing to an empty collection, so Nothing
        ''' passed through FromArray and then ToArray ends as a zero-length array.
        ''' </summary>
        Public Shared Function ToArray(ByVal AbstractBodyTypeCollection As AbstractBodyTypeCollection) As AbstractBodyType()
            If AbstractBodyTypeCollection Is Nothing Then
                Return Nothing
            End If
            ' Passing the element type makes ArrayList build an AbstractBodyType() array. Without
            ' it the result would be Object() and the CType would fail. Two bodies give a
            ' two-element array; an empty collection gives a zero-length array, not Nothing.
            Return CType(AbstractBodyTypeCollection.InnerList.ToArray(GetType(AbstractBodyType)), AbstractBodyType())
        End Function

        Public Shared Function FromArray(ByVal Array As AbstractBodyType()) As AbstractBodyTypeCollection
            Dim coll As AbstractBodyTypeCollection = New AbstractBodyTypeCollection
            If Array Is Nothing Then
                Return coll
            End If
            Dim i As Integer
            For i = 0 To Array.GetLength(0) - 1
                ' CollectionBase rejects Nothing. An array with a Nothing entry throws
                ' ArgumentNullException partway through, and the partly filled collection is never
                ' returned.
                coll.Add(Array(i))
            Next i
            Return coll
        End Function

        Public Overridable Overloads Function Add(ByVal AbstractBodyType As AbstractBodyType) As Integer
            Return Me.List.Add(AbstractBodyType)
        End Function

        Public Overridable Overloads Sub AddRange(ByVal AbstractBodyTypeCollection As AbstractBodyTypeCollection)
            Dim item As AbstractBodyType
            ' The argument must not be Nothing and must not be this collection. Adding to the list
            ' while enumerating that same list throws InvalidOperationException.
            For Each item In AbstractBodyTypeCollection
                Me.List.Add(item)
            Next
        End Sub

        Public Overridable Overloads Function Contains(ByVal AbstractBodyType As AbstractBodyType) As Boolean
            Return Me.List.Contains(AbstractBodyType)
        End Function

        Public Overridable Overloads Sub Remove(ByVal AbstractBodyType As AbstractBodyType)
            ' CollectionBase throws ArgumentException when the item is not in the list, and
            ' ArgumentNullException for Nothing.
            Me.List.Remove(AbstractBodyType)
        End Sub

        Public Overridable Overloads Sub Insert(ByVal index As Integer, ByVal AbstractBodyType As AbstractBodyType)
            ' index may range from 0 to Count, where Count appends. Outside that range,
            ' ArgumentOutOfRangeException is thrown.
            Me.List.Insert(index, AbstractBodyType)
        End Sub

        Public Overridable Overloads Function IndexOf(ByVal AbstractBodyType As AbstractBodyType) As Integer
            Return Me.List.IndexOf(AbstractBodyType)
        End Function

        ''' <summary>
        ''' Shadows the base enumerator so For Each yields AbstractBodyType without casts. A caller
        ''' holding the collection as CollectionBase or IEnumerable still gets the untyped base
        ''' enumerator.
        ''' </summary>
        Public Overridable Shadows Function GetEnumerator() As Enumerator
            Return New Enumerator(Me)
        End Function

        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property

        Public Shared Function FromXml(ByVal Xml As String) As AbstractBodyTypeCollection
            Return CType(Serializer.FromXml(Xml, GetType(AbstractBodyTypeCollection)), AbstractBodyTypeCollection)
        End Function

        Public Class Enumerator
            Implements IEnumerator

            Private _enumerator As IEnumerator

            Public Sub New(ByVal Collection As AbstractBodyTypeCollection)

                ' Cast to CollectionBase so the base enumerator is used. Calling the shadowing
                ' GetEnumerator here would build another Enumerator, which would call it again and
                ' recurse without end.
                Me._enumerator = CType(Collection, CollectionBase).GetEnumerator()
            End Sub

            Public Overridable ReadOnly Property Current() As AbstractBodyType
                Get
                    Return CType(Me._enumerator.Current, AbstractBodyType)
                End Get
            End Property

            ''' <summary>
            ''' The IEnumerator.Current implementation forwards to the typed Current.
            ''' </summary>
            ReadOnly Property System_Collections_IEnumerator_Current() As Object Implements System.Collections.IEnumerator.Current
                Get
                    Return Me.Current
                End Get
            End Property

            Public Overridable Sub Reset() Implements System.Collections.IEnumerator.Reset
                Me._enumerator.Reset()
            End Sub

            Public Overridable Function MoveNext() As Boolean Implements System.Collections.IEnumerator.MoveNext
                Return Me._enumerator.MoveNext()
            End Function
        End Class
    End Class

End Namespace
