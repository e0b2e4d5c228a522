Imports System.Xml
Imports System.Xml.Serialization
Imports System.ComponentModel

Namespace ORS.RS

    <SerializableAttribute(), _
     DesignerCategory("code"), _
     XmlRootAttribute("Building", Namespace:="http://www.opengis.net/xls", IsNullable:=False), _
     XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0")> _
    Partial Public Class BuildingLocatorType
        Inherits AbstractStreetLocatorType




        Public Sub New()
            MyBase.New()
        End Sub

        <XmlAttributeAttribute()> _
        Public Property number() As String
            Get
                Return __number
            End Get
            Set(ByVal Value As String)
                __number = Value
            End Set
        End Property


        <XmlAttributeAttribute()> _
        Public Property subdivision() As String
            Get
                Return __subdivision
            End Get
            Set(ByVal Value As String)
                __subdivision = Value
            End Set
        End Property


        <XmlAttributeAttribute()> _
        Public Property buildingName() As String
            Get
                Return __buildingName
            End Get
            Set(ByVal Value As String)
                __buildingName = Value
            End Set
        End Property


        Public Overrides ReadOnly Property Xml() As String
            Get
                ' Passing the runtime type means a subclass instance is serialized with its own
                ' mapping, not with BuildingLocatorType's.
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property


        Public Shadows Shared Function FromXml(ByVal Xml As String) As BuildingLocatorType
            ' Shadows hides any FromXml inherited from AbstractStreetLocatorType, so a call
            ' through this class gets a BuildingLocatorType.
            Return Serializer.FromXml(Xml, GetType(BuildingLocatorType))
        End Function


        ''' <summary>
        ''' The setter is empty but must exist, because the serializer handles only read/write
        ''' properties. Any xsi:schemaLocation read from a response is discarded.
        ''' </summary>
        <XmlAttributeAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")> _
        Public Overridable Property schemaLocation() As String
            Get
                ' The getter always returns this fixed pair of namespace and schema URL, so every
                ' serialized document carries the same xsi:schemaLocation.
                Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/RouteService.xsd"
            End Get
            Set(ByVal Value As String)
            End Set
        End Property
    End Class


    ''' <summary>
    ''' An XLS <c>Street</c> is regarded as a string.
    ''' </summary>
    <SerializableAttribute(), _
     XmlRootAttribute("Street", Namespace:="http://www.opengis.net/xls", IsNullable:=False), _
     XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"), _
     DesignerCategory("code"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0")> _
    Partial Public Class StreetNameType









        Public Sub New()
            MyBase.New()
        End Sub

        <XmlAttributeAttribute()> _
        Public Property directionalPrefix() As String
            Get
                Return __directionalPrefix
            End Get
            Set(ByVal Value As String)
                __directionalPrefix = Value
            End Set
        End Property


        <XmlAttributeAttribute()> _
        Public Property typePrefix() As String
            Get
                Return __typePrefix
            End Get
            Set(ByVal Value As String)
                __typePrefix = Value
            End Set
        End Property


        <XmlAttributeAttribute()> _
        Public Property officialName() As String
            Get
                Return __officialName
            End Get
            Set(ByVal Value As String)
                __officialName = Value
            End Set
        End Property


        <XmlAttributeAttribute()> _
        Public Property typeSuffix() As String
            Get
                Return __typeSuffix
            End Get
            Set(ByVal Value As String)
                __typeSuffix = Value
            End Set
        End Property


        <XmlAttributeAttribute()> _
        Public Property directionalSuffix() As String
            Get
                Return __directionalSuffix
            End Get
            Set(ByVal Value As String)
                __directionalSuffix = Value
            End Set
        End Property


        <XmlAttributeAttribute()> _
        Public Property muniOctant() As CompassPointEnumeration
            Get
                Return __muniOctant
            End Get
            Set(ByVal Value As CompassPointEnumeration)
                ' Setting muniOctant also raises muniOctantSpecified, and that flag is what makes
                ' the serializer write the muniOctant attribute. Without this line an assigned
                ' octant would be left out of the XML. Any assignment raises the flag, even one to
                ' the enum's default value. When reading, the setter runs only if the attribute is
                ' present, so an absent attribute leaves the flag False. To drop the attribute
                ' again, set muniOctantSpecified to False after the last assignment.
                __muniOctant = Value
                '*****WARNING: USER CODE BEYOND THIS LINE MAY BE LOST IF CODE IS REGENERATED
                '*****Added code here
                muniOctantSpecified = True
                '*****WARNING: DO NOT APPEND CODE BELOW THIS LINE AS IT MAY BE LOST IF CODE IS REGENERATED
            End Set
        End Property


        ''' <summary>
        ''' The serializer pairs this flag with muniOctant by name under the "Specified" convention,
        ''' so renaming either property breaks the pairing.
        ''' </summary>
        <XmlIgnoreAttribute()> _
        Public Property muniOctantSpecified() As Boolean
            Get
                Return __muniOctantSpecified
            End Get
            Set(ByVal Value As Boolean)
                __muniOctantSpecified = Value
            End Set
        End Property


        ''' <summary>
        ''' The street name itself is the element text. The prefix, suffix and octant attributes
        ''' qualify it.
        ''' </summary>
        <XmlTextAttribute()> _
        Public Property Value() As String
            Get
                Return __Value
            End Get
            Set(ByVal Value As String)
                __Value = Value
            End Set
        End Property


        Public Overridable ReadOnly Property Xml() As String
            Get
                ' MyClass changes nothing here, because GetType is not overridable; a derived
                ' instance still serializes under its own runtime type.
                Return Serializer.ToXml(Me, MyClass.GetType)
            End Get
        End Property


        Public Shared Function FromXml(ByVal Xml As String) As StreetNameType
            Return Serializer.FromXml(Xml, GetType(StreetNameType))
        End Function
    End Class


    <SerializableAttribute(), _
     XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"), _
     XmlRootAttribute("Address", Namespace:="http://www.opengis.net/xls", IsNullable:=False), _
     DesignerCategoryAttribute("code"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0")> _
    Partial Public Class AddressType
        Inherits AbstractAddressType



        Public Sub New()
            MyBase.New()
        End Sub


        ''' <summary>
        ''' The choice identifier is needed because freeFormAddress and PostalCode are both strings,
        ''' so the element name cannot be told from the item's type. _ItemsElementName must hold one
        ''' entry per item, in the same order, and entry i names the element written for item i.
        ''' Adding an item without its name, or a name without its item, leaves the two lists out of
        ''' step.
        ''' </summary>
        <XmlElementAttribute("freeFormAddress", GetType(String), Form:=Schema.XmlSchemaForm.Qualified), _
         XmlElementAttribute("StreetAddress", GetType(StreetAddressType), Form:=Schema.XmlSchemaForm.Qualified), _
         XmlChoiceIdentifierAttribute("_ItemsElementName"), _
         XmlElementAttribute("PostalCode", GetType(String), Form:=Schema.XmlSchemaForm.Qualified), _
         XmlElementAttribute("Place", GetType(NamedPlaceType), Form:=Schema.XmlSchemaForm.Qualified)> _
        Public Property _Items() As Object()
            Get
                Return ObjectCollection.ToArray(__Items)
            End Get
            Set(ByVal Value As Object())
                __Items = ObjectCollection.FromArray(Value)
            End Set
        End Property


        <XmlIgnoreAttribute()> _
        Public Property Items() As ObjectCollection
            Get
                ' Reading Items creates an empty collection when none exists, so callers can Add
                ' without a null check. After any read, __Items is no longer Nothing, even if
                ' nothing was added.
                If __Items Is Nothing Then
                    __Items = New ObjectCollection
                End If
                Return __Items
            End Get
            Set(ByVal Value As ObjectCollection)
                __Items = Value
            End Set
        End Property


        ''' <summary>
        ''' Ignored as an element of its own; the serializer reaches it only through the choice
        ''' identifier on _Items.
        ''' </summary>
        <XmlElementAttribute("ItemsElementName", Form:=Schema.XmlSchemaForm.Qualified), _
         XmlIgnoreAttribute()> _
        Public Property _ItemsElementName() As ItemsChoiceType()
            Get
                Return ItemsChoiceTypeCollection.ToArray(__ItemsElementName)
            End Get
            Set(ByVal Value As ItemsChoiceType())
                __ItemsElementName = ItemsChoiceTypeCollection.FromArray(Value)
            End Set
        End Property


        <XmlIgnoreAttribute()> _
        Public Property ItemsElementName() As ItemsChoiceTypeCollection
            Get
                ' Created lazily like Items; add to both collections together so they stay the
                ' same length.
                If __ItemsElementName Is Nothing Then
                    __ItemsElementName = New ItemsChoiceTypeCollection
                End If
                Return __ItemsElementName
            End Get
            Set(ByVal Value As ItemsChoiceTypeCollection)
                __ItemsElementName = Value
            End Set
        End Property


        Public Overrides ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property


        Public Shadows Shared Function FromXml(ByVal Xml As String) As AddressType
            Return Serializer.FromXml(Xml, GetType(AddressType))
        End Function
    End Class


    <SerializableAttribute(), _
     XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"), _
     XmlRootAttribute("Place", Namespace:="http://www.opengis.net/xls", IsNullable:=False), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
     DesignerCategory("code"), _
     DebuggerStepThroughAttribute()> _
    Partial Public Class NamedPlaceType



        Public Sub New()
            MyBase.New()
        End Sub


        ''' <summary>
        ''' type has no Specified flag, so it is always written; if it was never assigned, the
        ''' enum's default value is written.
        ''' </summary>
        <XmlAttributeAttribute()> _
        Public Property type() As NamedPlaceClassification
            Get
                Return __type
            End Get
            Set(ByVal Value As NamedPlaceClassification)
                __type = Value
            End Set
        End Property


        ''' <summary>
        ''' The place name is the element text; type is written as an attribute beside it.
        ''' </summary>
        <XmlTextAttribute()> _
        Public Property Value() As String
            Get
                Return __Value
            End Get
            Set(ByVal Value As String)
                __Value = Value
            End Set
        End Property


        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, MyClass.GetType)
            End Get
        End Property


        Public Shared Function FromXml(ByVal Xml As String) As NamedPlaceType
            Return Serializer.FromXml(Xml, GetType(NamedPlaceType))
        End Function


        <XmlAttributeAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")> _
        Public Overridable Property schemaLocation() As String
            Get
                Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/RouteService.xsd"
            End Get
            Set(ByVal Value As String)
            End Set
        End Property
    End Class

    <SerializableAttribute(), _
      XmlRootAttribute("GeocodeMatchCode", Namespace:="http://www.opengis.net/xls", IsNullable:=False), _
      DesignerCategory("code"), _
      System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
      XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"), _
      System.Diagnostics.DebuggerStepThroughAttribute()> _
    Partial Public Class GeocodingQOSType


        Public Sub New()
            MyBase.New()
        End Sub

        <XmlAttributeAttribute()> _
        Public Property accuracy() As Single
            Get
                Return __accuracy
            End Get
            Set(ByVal Value As Single)
                __accuracy = Value
                ' Same rule as muniOctant: assigning accuracy, even 0, raises accuracySpecified so
                ' the attribute is written. A response without an accuracy attribute leaves the
                ' flag False and accuracy at 0, which must not be read as a real accuracy of zero.
                accuracySpecified = True
            End Set
        End Property

        ''' <summary>
        ''' Paired by name with accuracy under the "Specified" convention; keep the two names in
        ''' step.
        ''' </summary>
        <XmlIgnoreAttribute()> _
        Public Property accuracySpecified() As Boolean
            Get
                Return __accuracySpecified
            End Get
            Set(ByVal Value As Boolean)
                __accuracySpecified = Value
            End Set
        End Property

        <XmlAttributeAttribute()> _
        Public Property matchType() As String
            Get
                Return __matchType
            End Get
            Set(ByVal Value As String)
                __matchType = Value
            End Set
        End Property

        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, MyClass.GetType)
            End Get
        End Property


        Public Shared Function FromXml(ByVal Xml As String) As GeocodingQOSType
            Return Serializer.FromXml(Xml, GetType(GeocodingQOSType))
        End Function
    End Class


    <SerializableAttribute(), _
     DesignerCategoryAttribute("code"), _
     XmlIncludeAttribute(GetType(RouteMapType)), _
     XmlRootAttribute("Map", Namespace:="http://www.opengis.net/xls", IsNullable:=False), _
     XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0")> _
    Partial Public Class MapType
        Inherits AbstractDataType


        Public Sub New()
            MyBase.New()
        End Sub


        ''' <summary>
        ''' The serializer goes through this property, which returns the raw field, so a map whose
        ''' Content was never touched writes no Content element.
        ''' </summary>
        <XmlElementAttribute("Content", Form:=Schema.XmlSchemaForm.Qualified)> _
        Public Property _Content() As ContentType
            Get
                Return __Content
            End Get
            Set(ByVal Value As ContentType)
                __Content = Value
            End Set
        End Property


        <XmlIgnoreAttribute()> _
        Public Property Content() As ContentType
            Get
                ' Reading Content creates an empty ContentType. After that, even a read with no
                ' change makes the next serialization include a Content element.
                If __Content Is Nothing Then
                    __Content = New ContentType
                End If
                Return __Content
            End Get
            Set(ByVal Value As ContentType)
                __Content = Value
            End Set
        End Property


        ''' <summary>
        ''' The element name follows the runtime type of Item: an EnvelopeType is written as
        ''' BBoxContext, a CenterContextType as CenterContext. A value of another type cannot be
        ''' serialized, and Nothing writes neither element.
        ''' </summary>
        <XmlElementAttribute("BBoxContext", GetType(EnvelopeType), Form:=Schema.XmlSchemaForm.Qualified), _
         XmlElementAttribute("CenterContext", GetType(CenterContextType), Form:=Schema.XmlSchemaForm.Qualified)> _
        Public Property Item() As Object
            Get
                Return __Item
            End Get
            Set(ByVal Value As Object)
                __Item = Value
            End Set
        End Property


        Public Overrides ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property


        ''' <summary>
        ''' A RouteMapType can be written or read where MapType is declared because of the
        ''' XmlInclude on this class.
        ''' </summary>
        Public Shadows Shared Function FromXml(ByVal Xml As String) As MapType
            Return Serializer.FromXml(Xml, GetType(MapType))
        End Function


        <XmlAttributeAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")> _
        Public Overrides Property schemaLocation() As String
            Get
                Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/RouteService.xsd"
            End Get
            Set(ByVal Value As String)
            End Set
        End Property
    End Class


    <SerializableAttribute(), _
     XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"), _
     DesignerCategoryAttribute("code"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0")> _
    Partial Public Class ContentType






        Public Sub New()
            MyBase.New()
        End Sub


        ''' <summary>
        ''' Data and URL are both strings, so ItemElementName decides which element the text is
        ''' written as. Set it together with Item, and on reading check it to know whether Item came
        ''' from a Data or a URL element.
        ''' </summary>
        <XmlChoiceIdentifierAttribute("ItemElementName"), _
         XmlElementAttribute("Data", GetType(String), Form:=Schema.XmlSchemaForm.Qualified), _
         XmlElementAttribute("URL", GetType(String), Form:=Schema.XmlSchemaForm.Qualified)> _
        Public Property Item() As String
            Get
                Return __Item
            End Get
            Set(ByVal Value As String)
                __Item = Value
            End Set
        End Property

        <XmlIgnoreAttribute()> _
        Public Property ItemElementName() As ItemChoiceType
            Get
                Return __ItemElementName
            End Get
            Set(ByVal Value As ItemChoiceType)
                __ItemElementName = Value
            End Set
        End Property

        <XmlAttributeAttribute()> _
        Public Property format() As String
            Get
                Return __format
            End Get
            Set(ByVal Value As String)
                __format = Value
            End Set
        End Property

        ''' <summary>
        ''' xs:integer has no fixed range, so width is kept as a String. It must hold an integer
        ''' literal such as "240"; Nothing leaves the attribute out.
        ''' </summary>
        <XmlAttributeAttribute(DataType:="integer")> _
        Public Property width() As String
            Get
                Return __width
            End Get
            Set(ByVal Value As String)
                __width = Value
            End Set
        End Property

        ''' <summary>
        ''' Same as width: a String holding an integer literal, omitted when Nothing.
        ''' </summary>
        <XmlAttributeAttribute(DataType:="integer")> _
        Public Property height() As String
            Get
                Return __height
            End Get
            Set(ByVal Value As String)
                __height = Value
            End Set
        End Property

        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, MyClass.GetType)
            End Get
        End Property


        Public Shared Function FromXml(ByVal Xml As String) As ContentType
            Return Serializer.FromXml(Xml, GetType(ContentType))
        End Function
    End Class


    <SerializableAttribute(), _
     XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
     DesignerCategory("code"), _
     System.Diagnostics.DebuggerStepThroughAttribute()> _
    Partial Public Class CenterContextType






        Public Sub New()
            MyBase.New()
        End Sub


        ''' <summary>
        ''' The serializer uses this raw accessor, so an unset CenterPoint is left out of the XML.
        ''' </summary>
        <XmlElementAttribute("CenterPoint", Form:=Schema.XmlSchemaForm.Qualified)> _
        Public Property _CenterPoint() As PointType
            Get
                Return __CenterPoint
            End Get
            Set(ByVal Value As PointType)
                __CenterPoint = Value
            End Set
        End Property


        <XmlIgnoreAttribute()> _
        Public Property CenterPoint() As PointType
            Get
                ' Reading CenterPoint creates an empty PointType, which is then written on
                ' serialization.
                If __CenterPoint Is Nothing Then
                    __CenterPoint = New PointType
                End If
                Return __CenterPoint
            End Get
            Set(ByVal Value As PointType)
                __CenterPoint = Value
            End Set
        End Property


        ''' <summary>
        ''' DisplayScale and DPI are both integer strings, so only the parallel _ItemsElementName
        ''' entry tells them apart. Entry i names the element for item i, and a RadiusType item must
        ''' be paired with the Radius choice.
        ''' </summary>
        <XmlElementAttribute("DisplayScale", GetType(String), DataType:="integer", Form:=Schema.XmlSchemaForm.Qualified), _
         XmlElementAttribute("Radius", GetType(RadiusType), Form:=Schema.XmlSchemaForm.Qualified), _
         XmlElementAttribute("DPI", GetType(String), DataType:="integer", Form:=Schema.XmlSchemaForm.Qualified), _
         XmlChoiceIdentifierAttribute("_ItemsElementName")> _
        Public Property _Items() As Object()
            Get
                Return ObjectCollection.ToArray(__Items)
            End Get
            Set(ByVal Value As Object())
                __Items = ObjectCollection.FromArray(Value)
            End Set
        End Property

        <XmlIgnoreAttribute()> _
        Public Property Items() As ObjectCollection
            Get
                If __Items Is Nothing Then
                    __Items = New ObjectCollection
                End If
                Return __Items
            End Get
            Set(ByVal Value As ObjectCollection)
                __Items = Value
            End Set
        End Property


        <XmlElementAttribute("ItemsElementName", Form:=Schema.XmlSchemaForm.Qualified), _
         XmlIgnoreAttribute()> _
        Public Property _ItemsElementName() As ItemsChoiceType1()
            Get
                Return ItemsChoiceType1Collection.ToArray(__ItemsElementName)
            End Get
            Set(ByVal Value As ItemsChoiceType1())
                __ItemsElementName = ItemsChoiceType1Collection.FromArray(Value)
            End Set
        End Property


        <XmlIgnoreAttribute()> _
        Public Property ItemsElementName() As ItemsChoiceType1Collection
            Get
                ' Created lazily; fill it together with Items so both keep the same count and
                ' order.
                If __ItemsElementName Is Nothing Then
                    __ItemsElementName = New ItemsChoiceType1Collection
                End If
                Return __ItemsElementName
            End Get
            Set(ByVal Value As ItemsChoiceType1Collection)
                __ItemsElementName = Value
            End Set
        End Property


        ''' <summary>
        ''' Same integer-as-string rule as width: the text must be an integer literal, and Nothing
        ''' omits the attribute.
        ''' </summary>
        <XmlAttributeAttribute(DataType:="integer")> _
        Public Property azimuth() As String
            Get
                Return __azimuth
            End Get
            Set(ByVal Value As String)
                __azimuth = Value
            End Set
        End Property


        <XmlAttributeAttribute()> _
        Public Property SRS() As String
            Get
                Return __SRS
            End Get
            Set(ByVal Value As String)
                __SRS = Value
            End Set
        End Property


        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, MyClass.GetType)
            End Get
        End Property


        Public Shared Function FromXml(ByVal Xml As String) As CenterContextType
            Return Serializer.FromXml(Xml, GetType(CenterContextType))
        End Function
    End Class


    <SerializableAttribute(), _
     XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
     DesignerCategory("code"), _
     System.Diagnostics.DebuggerStepThroughAttribute()> _
    Partial Public Class RadiusType



        Public Sub New()
            MyBase.New()
        End Sub


        ''' <summary>
        ''' unit has no Specified flag, so it is always written; if it was never assigned, the
        ''' enum's default value is written.
        ''' </summary>
        <XmlAttributeAttribute()> _
        Public Property unit() As DistanceUnitType
            Get
                Return __unit
            End Get
            Set(ByVal Value As DistanceUnitType)
                __unit = Value
            End Set
        End Property


        ''' <summary>
        ''' The decimal is exposed as text because it is the element's text content. Decimal.Parse
        ''' throws on Nothing, empty or non-numeric text, so a Radius element without a number fails
        ''' to deserialize. A radius whose value was never set is written as "0".
        ''' </summary>
        <XmlTextAttribute()> _
        Public Property Value() As String
            Get
                Return __Value.ToString(System.Globalization.CultureInfo.InvariantCulture)
            End Get
            Set(ByVal Value As String)
                __Value = Decimal.Parse(Value, System.Globalization.CultureInfo.InvariantCulture)
            End Set
        End Property


        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, MyClass.GetType)
            End Get
        End Property


        Public Shared Function FromXml(ByVal Xml As String) As RadiusType
            Return Serializer.FromXml(Xml, GetType(RadiusType))
        End Function
    End Class


End Namespace
