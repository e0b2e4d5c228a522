Namespace ORS.LUS
	''' <summary>
	''' The Building element. number, subdivision and buildingName are optional attributes, and an
	''' attribute left Nothing is not written.
	''' </summary>
	<Serializable(), System.ComponentModel.DesignerCategoryAttribute("code"), System.Diagnostics.DebuggerStepThroughAttribute(), System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), System.Xml.Serialization.XmlRootAttribute("Building", Namespace:="http://www.opengis.net/xls", IsNullable:=false), System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls")> _
	Public Class BuildingLocatorType
		Inherits AbstractStreetLocatorType

		Private __number As String
		Private __subdivision As String
		Private __buildingName As String

		'<xs:attribute name="number" type="xsd:string"/>
		<System.Xml.Serialization.XmlAttributeAttribute()> Public Property number() As String
			Get
				Return Me.__number
			End Get
			Set(ByVal Value As String)
				Me.__number = Value
			End Set
		End Property
		'<xs:attribute name="subdivision" type="xsd:string"/>
		<System.Xml.Serialization.XmlAttributeAttribute()> Public Property subdivision() As String
			Get
				Return Me.__subdivision
			End Get
			Set(ByVal Value As String)
				Me.__subdivision = Value
			End Set
		End Property
		'<xs:attribute name="buildingName" type="xsd:string"/>
		<System.Xml.Serialization.XmlAttributeAttribute()> Public Property buildingName() As String
			Get
				Return Me.__buildingName
			End Get
			Set(ByVal Value As String)
				Me.__buildingName = Value
			End Set
		End Property
		Public Overrides ReadOnly Property Xml() As String
			Get
				' Serializes with the runtime type, so an instance of a subclass is written with
				' that subclass's root and members.
				Return ZenvoRo.Utilities.Serializer.ToXml(Me, Me.GetType)
			End Get
		End Property
		''' <summary>
		''' Shadows the base class's shared FromXml to return this type. Calling FromXml through the
		''' base class name parses as the base type instead.
		''' </summary>
		Public Shadows Shared Function FromXml(ByVal Xml As String) As BuildingLocatorType
			Return ZenvoRo.Utilities.Serializer.FromXml(Xml, GetType(BuildingLocatorType))
		End Function
		''' <summary>
		''' The getter always returns the same fixed schema reference, and the setter drops whatever
		''' is read back. Every written Building therefore carries the same xsi:schemaLocation. The
		''' empty setter is there because the serializer writes only read/write properties.
		''' </summary>
		<System.Xml.Serialization.XmlAttributeAttribute("schemaLocation", Namespace:="http://www.w3.org/2001/XMLSchema-instance")> Public Overridable Property schemaLocation() As String
			Get
				Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/LocationUtilityService.xsd"
			End Get
			Set(ByVal Value As String)
			End Set
		End Property
	End Class
	''' <summary>
	''' The Street element: a text value with optional naming attributes and an optional muniOctant.
	''' </summary>
	<Serializable(), System.ComponentModel.DesignerCategoryAttribute("code"), System.Diagnostics.DebuggerStepThroughAttribute(), System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"), System.Xml.Serialization.XmlRootAttribute("Street", Namespace:="http://www.opengis.net/xls", IsNullable:=False)> _
	Public Class StreetNameType
		'<xs:restriction base="xs:string">
		'  <xs:attribute name="directionalPrefix" type="xs:string" use="optional"/>
		Private __directionalPrefix As String
		'  <xs:attribute name="typePrefix" type="xs:string" use="optional"/>
		Private __typePrefix As String
		'  <xs:attribute name="officialName" type="xs:string" use="optional"/>
		Private __officialName As String
		'  <xs:attribute name="typeSuffix" type="xs:string" use="optional"/>
		Private __typeSuffix As String
		'  <xs:attribute name="directionalSuffix" type="xs:string" use="optional"/>
		Private __directionalSuffix As String
		'  <xs:attribute name="muniOctant" type="CompassPointEnumeration" use="optional"/>
		Private __muniOctant As CompassPointEnumeration
		Private __muniOctantSpecified As Boolean
		'  <xs:attribute name="directionalPrefix" type="xs:string" use="optional"/>
		<System.Xml.Serialization.XmlAttributeAttribute()> Public Property directionalPrefix() As String
			Get
				Return Me.__directionalPrefix
			End Get
			Set(ByVal Value As String)
				Me.__directionalPrefix = Value
			End Set
		End Property
		'  <xs:attribute name="typePrefix" type="xs:string" use="optional"/>
		<System.Xml.Serialization.XmlAttributeAttribute()> Public Property typePrefix() As String
			Get
				Return Me.__typePrefix
			End Get
			Set(ByVal Value As String)
				Me.__typePrefix = Value
			End Set
		End Property
		' <xs:attribute name="officialName" type="xs:string" use="optional"/>
		<System.Xml.Serialization.XmlAttributeAttribute()> Public Property officialName() As String
			Get
				Return Me.__officialName
			End Get
			Set(ByVal Value As String)
				Me.__officialName = Value
			End Set
		End Property
		'<xs:attribute name="typeSuffix" type="xs:string" use="optional"/>
		<System.Xml.Serialization.XmlAttributeAttribute()> Public Property typeSuffix() As String
			Get
				Return Me.__typeSuffix
			End Get
			Set(ByVal Value As String)
				Me.__typeSuffix = Value
			End Set
		End Property
		'<xs:attribute name="directionalSuffix" type="xs:string" use="optional"/>
		<System.Xml.Serialization.XmlAttributeAttribute()> Public Property directionalSuffix() As String
			Get
				Return Me.__directionalSuffix
			End Get
			Set(ByVal Value As String)
				Me.__directionalSuffix = Value
			End Set
		End Property
		Public Sub New()
		End Sub
		'  <xs:attribute name="muniOctant" type="CompassPointEnumeration" use="optional"/>
		<System.Xml.Serialization.XmlAttributeAttribute()> Public Property muniOctant() As CompassPointEnumeration
			Get
				Return Me.__muniOctant
			End Get
			Set(ByVal Value As CompassPointEnumeration)
				Me.__muniOctant = Value
				' Assigning a value also marks it present. The serializer writes the attribute
				' only while muniOctantSpecified is True, because an enum has no Nothing to signal
				' absence. Set muniOctantSpecified back to False to drop the attribute without
				' clearing the value.
				Me.muniOctantSpecified = True
			End Set
		End Property
		''' <summary>
		''' The serializer pairs this with muniOctant by name. It sets it True when it reads the
		''' attribute, and it writes the attribute only while this is True.
		''' </summary>
		<System.Xml.Serialization.XmlIgnoreAttribute()> Public Property muniOctantSpecified() As Boolean
			Get
				Return Me.__muniOctantSpecified
			End Get
			Set(ByVal Value As Boolean)
				Me.__muniOctantSpecified = Value
			End Set
		End Property
		'    </xs:restriction>
		Private __Value As String
		''' <summary>
		''' Text of the Street element. The prefix, suffix and official-name parts are attributes
		''' beside it.
		''' </summary>
		<System.Xml.Serialization.XmlTextAttribute()> Public Property Value() As String
			Get
				Return Me.__Value
			End Get
			Set(ByVal Value As String)
				Me.__Value = Value
			End Set
		End Property

#Region "Serialization"
		Public Overridable ReadOnly Property Xml() As String
			Get
				Return ZenvoRo.Utilities.Serializer.ToXml(Me, Me.GetType)
			End Get
		End Property
		Public Shadows Shared Function FromXml(ByVal Xml As String) As StreetNameType
			Return ZenvoRo.Utilities.Serializer.FromXml(Xml, GetType(StreetNameType))
		End Function
#End Region
	End Class
	''' <summary>
	''' An Address element whose content is a list of choice items. Each item is written as
	''' freeFormAddress, Place, PostalCode or StreetAddress.
	''' </summary>
	<Serializable(), System.ComponentModel.DesignerCategoryAttribute("code"), System.Diagnostics.DebuggerStepThroughAttribute(), System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"), System.Xml.Serialization.XmlRootAttribute("Address", Namespace:="http://www.opengis.net/xls", IsNullable:=false)> _
	Public Class AddressType
		Inherits AbstractAddressType

		Private __Items As ObjectCollection
		Private __ItemsElementName As ItemsChoiceTypeCollection
		''' <summary>
		''' The serializer reads and writes only this array. Items and ItemsElementName are ignored
		''' wrappers over the same storage. Adding an entry through Items without adding its element
		''' name through ItemsElementName leaves the two lists out of step.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute("freeFormAddress", GetType(String), Form:=System.Xml.Schema.XmlSchemaForm.Qualified), System.Xml.Serialization.XmlElementAttribute("Place", GetType(NamedPlaceType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified), System.Xml.Serialization.XmlElementAttribute("PostalCode", GetType(String), Form:=System.Xml.Schema.XmlSchemaForm.Qualified), System.Xml.Serialization.XmlElementAttribute("StreetAddress", GetType(StreetAddressType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified), _
		   System.Xml.Serialization.XmlChoiceIdentifierAttribute("_ItemsElementName")> Public Property _Items() As Object()
			Get
				Return ObjectCollection.ToArray(Me.__Items)
			End Get
			Set(ByVal Value As Object())
				Me.__Items = ObjectCollection.FromArray(Value)
			End Set
		End Property
		<System.Xml.Serialization.XmlIgnoreAttribute()> Public Property Items() As ObjectCollection
			Get
				' Created on first read so callers can add entries directly. The returned
				' collection is the same one _Items serializes.
				If me.__Items Is Nothing Then Me.__Items = new ObjectCollection()
				Return Me.__Items
			End Get
			Set(ByVal Value As ObjectCollection)
				Me.__Items = Value
			End Set
		End Property
		''' <summary>
		''' Marked XmlIgnore so it is never written as an element of its own. The serializer reads
		''' it only as the choice identifier named on _Items. Entry i gives the element name for
		''' _Items entry i, so both arrays must have the same length and order. freeFormAddress and
		''' PostalCode both carry a String, so only this entry tells them apart.
		''' </summary>
		<System.Xml.Serialization.XmlIgnoreAttribute(), System.Xml.Serialization.XmlElementAttribute("ItemsElementName", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> Public Property _ItemsElementName() As ItemsChoiceType()
			Get
				Return ItemsChoiceTypeCollection.ToArray(Me.__ItemsElementName)
			End Get
			Set(ByVal Value As ItemsChoiceType())
				Me.__ItemsElementName = ItemsChoiceTypeCollection.FromArray(Value)
			End Set
		End Property
		<System.Xml.Serialization.XmlIgnoreAttribute()> Public Property ItemsElementName() As ItemsChoiceTypeCollection
			Get
				' Created on first read. Entries added here must line up by index with Items.
				If Me.__ItemsElementName Is Nothing Then Me.__ItemsElementName = New ItemsChoiceTypeCollection()
				Return Me.__ItemsElementName
			End Get
			Set(ByVal Value As ItemsChoiceTypeCollection)
				Me.__ItemsElementName = Value
			End Set
		End Property
		Public Overrides ReadOnly Property Xml() As String
			Get
				Return ZenvoRo.Utilities.Serializer.ToXml(Me, Me.GetType)
			End Get
		End Property
		Public Shadows Shared Function FromXml(ByVal Xml As String) As AddressType
			Return ZenvoRo.Utilities.Serializer.FromXml(Xml, GetType(AddressType))
		End Function
	End Class
	<Serializable(), System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"), System.Xml.Serialization.XmlRootAttribute("Place", Namespace:="http://www.opengis.net/xls", IsNullable:=false), System.ComponentModel.DesignerCategoryAttribute("code"), System.Diagnostics.DebuggerStepThroughAttribute(), System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0")> _
	Public Class NamedPlaceType
		Private __type As NamedPlaceClassification
		''' <summary>
		''' There is no typeSpecified member, so type is always written. An unset instance writes
		''' the enum's default member.
		''' </summary>
		<System.Xml.Serialization.XmlAttributeAttribute()> Public Property type() As NamedPlaceClassification
			Get
				Return Me.__type
			End Get
			Set(ByVal Value As NamedPlaceClassification)
				Me.__type = Value
			End Set
		End Property
		Private __Value As String
		''' <summary>
		''' Written as the element's text, beside the type attribute.
		''' </summary>
		<System.Xml.Serialization.XmlTextAttribute()> Public Property Value() As String
			Get
				Return Me.__Value
			End Get
			Set(ByVal Value As String)
				Me.__Value = Value
			End Set
		End Property

#Region "Serialization"
		Public Overridable ReadOnly Property Xml() As String
			Get
				Return ZenvoRo.Utilities.Serializer.ToXml(Me, Me.GetType)
			End Get
		End Property
		Public Shared Function FromXml(ByVal Xml As String) As NamedPlaceType
			Return ZenvoRo.Utilities.Serializer.FromXml(Xml, GetType(NamedPlaceType))
		End Function
#End Region
		''' <summary>
		''' Fixed value with a setter that discards input. The serializer needs the setter to
		''' include the attribute.
		''' </summary>
		<System.Xml.Serialization.XmlAttributeAttribute("schemaLocation", Namespace:="http://www.w3.org/2001/XMLSchema-instance")> Public Overridable Property schemaLocation() As String
			Get
				Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/LocationUtilityService.xsd"
			End Get
			Set(ByVal Value As String)
			End Set
		End Property
	End Class
	''' <summary>
	''' The GeocodeMatchCode element. accuracy is optional through accuracySpecified, while
	''' matchType is omitted when Nothing.
	''' </summary>
	<Serializable(), System.ComponentModel.DesignerCategoryAttribute("code"), System.Diagnostics.DebuggerStepThroughAttribute(), System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"), System.Xml.Serialization.XmlRootAttribute("GeocodeMatchCode", Namespace:="http://www.opengis.net/xls", IsNullable:=false)> _
	Public Class GeocodingQOSType
		Private __accuracy As Single
		Private __accuracySpecified As Boolean
		<System.Xml.Serialization.XmlAttributeAttribute()> Public Property accuracy() As Single
			Get
				Return Me.__accuracy
			End Get
			Set(ByVal Value As Single)
				Me.__accuracy = Value
				' Same rule as muniOctant. An accuracy of 0 assigned through this setter is still
				' written as accuracy="0". A value left unassigned is omitted.
				Me.accuracySpecified = True
			End Set
		End Property
		''' <summary>
		''' Pairs with accuracy by name. It is cleared only by setting it directly.
		''' </summary>
		<System.Xml.Serialization.XmlIgnoreAttribute()> Public Property accuracySpecified() As Boolean
			Get
				Return Me.__accuracySpecified
			End Get
			Set(ByVal Value As Boolean)
				Me.__accuracySpecified = Value
			End Set
		End Property
		Private __matchType As String
		<System.Xml.Serialization.XmlAttributeAttribute()> Public Property matchType() As String
			Get
				Return Me.__matchType
			End Get
			Set(ByVal Value As String)
				Me.__matchType = Value
			End Set
		End Property

#Region "Serialization"
		Public Overridable ReadOnly Property Xml() As String
			Get
				Return ZenvoRo.Utilities.Serializer.ToXml(Me, Me.GetType)
			End Get
		End Property
		Public Shared Function FromXml(ByVal Xml As String) As GeocodingQOSType
			Return ZenvoRo.Utilities.Serializer.FromXml(Xml, GetType(GeocodingQOSType))
		End Function
#End Region
	End Class
	''' <summary>
	''' The Map element: a Content part plus one context, either a bounding box or a center.
	''' </summary>
	<Serializable(), System.Xml.Serialization.XmlRootAttribute("Map", Namespace:="http://www.opengis.net/xls", IsNullable:=False), System.Diagnostics.DebuggerStepThroughAttribute(), System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"), System.ComponentModel.DesignerCategoryAttribute("code")> _
	Public Class MapType
		Inherits AbstractDataType

		Private __Content As ContentType
		Private __Item As Object
		<System.Xml.Serialization.XmlElementAttribute("Content", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> Public Property _Content() As ContentType
			Get
				Return Me.__Content
			End Get
			Set(ByVal Value As ContentType)
				Me.__Content = Value
			End Set
		End Property
		<System.Xml.Serialization.XmlIgnoreAttribute()> Public Property Content() As ContentType
			Get
				' Reading Content creates an empty ContentType. After that _Content is no longer
				' Nothing and an empty Content element is written. Test _Content, not Content, to
				' see whether one exists.
				If Me.__Content Is Nothing Then Me.__Content = new ContentType()
				Return Me.__Content
			End Get
			Set(ByVal Value As ContentType)
				Me.__Content = Value
			End Set
		End Property
		''' <summary>
		''' There is no choice identifier here, so the element name follows the runtime type of
		''' Item. An EnvelopeType is written as BBoxContext and a CenterContextType as
		''' CenterContext.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute("BBoxContext", GetType(EnvelopeType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified), System.Xml.Serialization.XmlElementAttribute("CenterContext", GetType(CenterContextType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> Public Property Item() As Object
			Get
				Return Me.__Item
			End Get
			Set(ByVal Value As Object)
				Me.__Item = value
			End Set
		End Property

#Region "Serialization"
		Public Overrides ReadOnly Property Xml() As String
			Get
				Return ZenvoRo.Utilities.Serializer.ToXml(Me, Me.GetType)
			End Get
		End Property
		Public Shadows Shared Function FromXml(ByVal Xml As String) As MapType
			Return ZenvoRo.Utilities.Serializer.FromXml(Xml, GetType(MapType))
		End Function
#End Region
		<System.Xml.Serialization.XmlAttributeAttribute("schemaLocation", Namespace:="http://www.w3.org/2001/XMLSchema-instance")> Public Overrides Property schemaLocation() As String
			Get
				Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/LocationUtilityService.xsd"
			End Get
			Set(ByVal Value As String)
			End Set
		End Property
	End Class
	''' <summary>
	''' Describes the map image: either a URL or inline Data, with format, width and height
	''' attributes.
	''' </summary>
	<Serializable(), System.ComponentModel.DesignerCategoryAttribute("code"), System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"), System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), System.Diagnostics.DebuggerStepThroughAttribute()> _
	Public Class ContentType
		Private __Item As String
		Private __ItemElementName As ItemChoiceType
		''' <summary>
		''' URL and Data both carry a String, so ItemElementName alone decides which element is
		''' written. Set it together with Item.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute("URL", GetType(String), Form:=System.Xml.Schema.XmlSchemaForm.Qualified), System.Xml.Serialization.XmlElementAttribute("Data", GetType(String), Form:=System.Xml.Schema.XmlSchemaForm.Qualified), System.Xml.Serialization.XmlChoiceIdentifierAttribute("ItemElementName")> Public Property Item() As String
			Get
				Return Me.__Item
			End Get
			Set(ByVal Value As String)
				Me.__Item = Value
			End Set
		End Property
		<System.Xml.Serialization.XmlIgnoreAttribute()> Public Property ItemElementName() As ItemChoiceType
			Get
				Return Me.__ItemElementName
			End Get
			Set(ByVal Value As ItemChoiceType)
				Me.__ItemElementName = Value
			End Set
		End Property
		Private __format As String
		<System.Xml.Serialization.XmlAttributeAttribute()> Public Property format() As String
			Get
				Return Me.__format
			End Get
			Set(ByVal Value As String)
				Me.__format = Value
			End Set
		End Property
		Private __width As String
		''' <summary>
		''' xsd:integer has no fixed range, so the value is kept as text. It must hold an integer
		''' literal such as "480", not "480px".
		''' </summary>
		<System.Xml.Serialization.XmlAttributeAttribute(DataType:="integer")> Public Property width() As String
			Get
				Return Me.__width
			End Get
			Set(ByVal Value As String)
				Me.__width = Value
			End Set
		End Property
		Private __height As String
		''' <summary>
		''' Same rule as width: integer text only, such as "320".
		''' </summary>
		<System.Xml.Serialization.XmlAttributeAttribute(DataType:="integer")> Public Property height() As String
			Get
				Return Me.__height
			End Get
			Set(ByVal Value As String)
				Me.__height = Value
			End Set
		End Property

#Region "Serialization"
		Public Overridable ReadOnly Property Xml() As String
			Get
				Return ZenvoRo.Utilities.Serializer.ToXml(Me, Me.GetType)
			End Get
		End Property
		Public Shared Function FromXml(ByVal Xml As String) As ContentType
			Return ZenvoRo.Utilities.Serializer.FromXml(Xml, GetType(ContentType))
		End Function
#End Region
	End Class
	''' <summary>
	''' A center point, a list of scale, DPI and radius items, and azimuth and SRS attributes.
	''' </summary>
	<Serializable(), System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), System.Diagnostics.DebuggerStepThroughAttribute(), System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"), System.ComponentModel.DesignerCategoryAttribute("code")> _
	Public Class CenterContextType
		Private __CenterPoint As PointType
		Private __Items As ObjectCollection
		Private __ItemsElementName As ItemsChoiceType1Collection
		<System.Xml.Serialization.XmlElementAttribute("CenterPoint", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> Public Property _CenterPoint() As PointType
			Get
				Return Me.__CenterPoint
			End Get
			Set(ByVal Value As PointType)
				Me.__CenterPoint = Value
			End Set
		End Property
		<System.Xml.Serialization.XmlIgnoreAttribute()> Public Property CenterPoint() As PointType
			Get
				' Reading CenterPoint creates an empty PointType, which is then written. Test
				' _CenterPoint to check for presence.
				If Me.__CenterPoint Is Nothing Then Me.__CenterPoint = New PointType()
				Return Me.__CenterPoint
			End Get
			Set(ByVal Value As PointType)
				Me.__CenterPoint = Value
			End Set
		End Property
		''' <summary>
		''' DisplayScale and DPI both carry integer text, so the matching _ItemsElementName entry
		''' decides which one an entry becomes. A Radius entry carries a RadiusType.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute("DisplayScale", GetType(String), DataType:="integer", Form:=System.Xml.Schema.XmlSchemaForm.Qualified), System.Xml.Serialization.XmlElementAttribute("DPI", GetType(String), DataType:="integer", Form:=System.Xml.Schema.XmlSchemaForm.Qualified), System.Xml.Serialization.XmlElementAttribute("Radius", GetType(RadiusType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified), _
		   System.Xml.Serialization.XmlChoiceIdentifierAttribute("_ItemsElementName")> Public Property _Items() As Object()
			Get
				Return ObjectCollection.ToArray(Me.__Items)
			End Get
			Set(ByVal Value As Object())
				Me.__Items = ObjectCollection.FromArray(Value)
			End Set
		End Property
		<System.Xml.Serialization.XmlIgnoreAttribute()> Public Property Items() As ObjectCollection
			Get
				' Created on first read. The returned collection is the same one _Items
				' serializes.
				If Me.__Items Is Nothing Then Me.__Items = New ObjectCollection()
				Return Me.__Items
			End Get
			Set(ByVal Value As ObjectCollection)
				Me.__Items = Value
			End Set
		End Property
		''' <summary>
		''' Never written as an element. Entry i names the element for _Items entry i, so the arrays
		''' must match in length and order.
		''' </summary>
		<System.Xml.Serialization.XmlIgnoreAttribute, System.Xml.Serialization.XmlElementAttribute("ItemsElementName", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> Public Property _ItemsElementName() As ItemsChoiceType1()
			Get
				Return ItemsChoiceType1Collection.ToArray(Me.__ItemsElementName)
			End Get
			Set(ByVal Value As ItemsChoiceType1())
				Me.__ItemsElementName = ItemsChoiceType1Collection.FromArray(Value)
			End Set
		End Property
		<System.Xml.Serialization.XmlIgnoreAttribute()> Public Property ItemsElementName() As ItemsChoiceType1Collection
			Get
				' Created on first read. Entries must line up by index with Items.
				If Me.__ItemsElementName Is Nothing Then Me.__ItemsElementName = New ItemsChoiceType1Collection()
				Return Me.__ItemsElementName
			End Get
			Set(ByVal Value As ItemsChoiceType1Collection)
				Me.__ItemsElementName = Value
			End Set
		End Property
		Private __azimuth As String
		''' <summary>
		''' Integer text, kept as a String for the same reason as width.
		''' </summary>
		<System.Xml.Serialization.XmlAttributeAttribute(DataType:="integer")> Public Property azimuth() As String
			Get
				Return Me.__azimuth
			End Get
			Set(ByVal Value As String)
				Me.__azimuth = Value
			End Set
		End Property
		Private __SRS As String
		<System.Xml.Serialization.XmlAttributeAttribute()> Public Property SRS() As String
			Get
				Return Me.__SRS
			End Get
			Set(ByVal Value As String)
				Me.__SRS = Value
			End Set
		End Property

#Region "Serialization"
		Public Overridable ReadOnly Property Xml() As String
			Get
				Return ZenvoRo.Utilities.Serializer.ToXml(Me, Me.GetType)
			End Get
		End Property
		Public Shared Function FromXml(ByVal Xml As String) As CenterContextType
			Return ZenvoRo.Utilities.Serializer.FromXml(Xml, GetType(CenterContextType))
		End Function
#End Region
	End Class
	<Serializable(), System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"), System.ComponentModel.DesignerCategoryAttribute("code"), System.Diagnostics.DebuggerStepThroughAttribute()> _
	Public Class RadiusType
		Private __unit As DistanceUnitType
		''' <summary>
		''' There is no unitSpecified member, so unit is always written, even when never assigned.
		''' </summary>
		<System.Xml.Serialization.XmlAttributeAttribute()> Public Property unit() As DistanceUnitType
			Get
				Return Me.__unit
			End Get
			Set(ByVal Value As DistanceUnitType)
				Me.__unit = Value
			End Set
		End Property
		Private __Value As Decimal
		''' <summary>
		''' Written as the element's text next to the unit attribute. Decimal keeps the number
		''' exact, so 2.5 is written as "2.5".
		''' </summary>
		<System.Xml.Serialization.XmlTextAttribute()> Public Property Value() As Decimal
			Get
				Return Me.__Value
			End Get
			Set(ByVal Value As Decimal)
				Me.__Value = Value
			End Set
		End Property

#Region "Serialization"
		Public Overridable ReadOnly Property Xml() As String
			Get
				Return ZenvoRo.Utilities.Serializer.ToXml(Me, Me.GetType)
			End Get
		End Property
		Public Shared Function FromXml(ByVal Xml As String) As RadiusType
			Return ZenvoRo.Utilities.Serializer.FromXml(Xml, GetType(RadiusType))
		End Function
#End Region
	End Class
	''' <summary>
	''' XmlInclude lets the serializer accept a RouteSummaryType wherever this abstract type is
	''' declared. It writes it with an xsi:type marker.
	''' </summary>
	<Serializable(), System.ComponentModel.DesignerCategoryAttribute("code"), System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), System.Xml.Serialization.XmlIncludeAttribute(GetType(RouteSummaryType)), System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"), System.Xml.Serialization.XmlRootAttribute("_RouteSummary", Namespace:="http://www.opengis.net/xls", IsNullable:=False), System.Diagnostics.DebuggerStepThroughAttribute()> _
	Public MustInherit Class AbstractRouteSummaryType
		Inherits AbstractDataType

		Private __TotalTime As String
		Private __TotalDistance As DistanceType
		Private __BoundingBox As EnvelopeType
		''' <summary>
		''' xsd:duration text, for example "PT1H30M" for 90 minutes. It is kept as a String, so
		''' nothing here converts or checks it.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(DataType:="duration", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> Public Property TotalTime() As String
			Get
				Return Me.__TotalTime
			End Get
			Set(ByVal Value As String)
				Me.__TotalTime = Value
			End Set
		End Property
		<System.Xml.Serialization.XmlElementAttribute("TotalDistance", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> Public Property _TotalDistance() As DistanceType
			Get
				Return Me.__TotalDistance
			End Get
			Set(ByVal Value As DistanceType)
				Me.__TotalDistance = Value
			End Set
		End Property
		<System.Xml.Serialization.XmlIgnoreAttribute()> Public Property TotalDistance() As DistanceType
			Get
				' Reading TotalDistance creates an empty DistanceType, which then appears in the
				' output. Test _TotalDistance to check for presence.
				If Me.__TotalDistance Is Nothing Then Me.__TotalDistance = New DistanceType()
				Return Me.__TotalDistance
			End Get
			Set(ByVal Value As DistanceType)
				Me.__TotalDistance = Value
			End Set
		End Property
		<System.Xml.Serialization.XmlElementAttribute("BoundingBox", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> Public Property _BoundingBox() As EnvelopeType
			Get
				Return Me.__BoundingBox
			End Get
			Set(ByVal Value As EnvelopeType)
				Me.__BoundingBox = Value
			End Set
		End Property
		<System.Xml.Serialization.XmlIgnoreAttribute()> Public Property BoundingBox() As EnvelopeType
			Get
				' Reading BoundingBox creates an empty EnvelopeType, which then appears in the
				' output. Test _BoundingBox to check for presence.
				If Me.__BoundingBox Is Nothing Then Me.__BoundingBox = new EnvelopeType()
				Return Me.__BoundingBox
			End Get
			Set(ByVal Value As EnvelopeType)
				Me.__BoundingBox = Value
			End Set
		End Property
		Public Overrides ReadOnly Property Xml() As String
			Get
				Return ZenvoRo.Utilities.Serializer.ToXml(Me, Me.GetType)
			End Get
		End Property
		Public Shadows Shared Function FromXml(ByVal Xml As String) As AbstractRouteSummaryType
			Return ZenvoRo.Utilities.Serializer.FromXml(Xml, GetType(AbstractRouteSummaryType))
		End Function
		<System.Xml.Serialization.XmlAttributeAttribute("schemaLocation", Namespace:="http://www.w3.org/2001/XMLSchema-instance")> Public Overrides Property schemaLocation() As String
			Get
				Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/LocationUtilityService.xsd"
			End Get
			Set(ByVal Value As String)
			End Set
		End Property
	End Class

	''' <summary>
	''' XmlInclude lets a RouteSegmentType stand where this abstract type is declared. The
	''' serializer marks it with xsi:type.
	''' </summary>
	<Serializable(), System.ComponentModel.DesignerCategoryAttribute("code"), System.Diagnostics.DebuggerStepThroughAttribute(), System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), System.Xml.Serialization.XmlIncludeAttribute(GetType(RouteSegmentType)), System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"), System.Xml.Serialization.XmlRootAttribute("_NextSegment", Namespace:="http://www.opengis.net/xls", IsNullable:=False)> _
	Public MustInherit Class AbstractRouteSegmentType
		Private __Distance As DistanceType
		Private __TravelTime As String
		Private __BoundingBox As EnvelopeType
		Private __name As String
		<System.Xml.Serialization.XmlElementAttribute("Distance", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> Public Property _Distance() As DistanceType
			Get
				Return Me.__Distance
			End Get
			Set(ByVal Value As DistanceType)
				Me.__Distance = Value
			End Set
		End Property
		<System.Xml.Serialization.XmlIgnoreAttribute()> Public Property Distance() As DistanceType
			Get
				' Reading Distance creates an empty DistanceType, which then appears in the
				' output. Test _Distance to check for presence.
				If Me.__Distance Is Nothing Then Me.__Distance = New DistanceType()
				Return Me.__Distance
			End Get
			Set(ByVal Value As DistanceType)
				Me.__Distance = Value
			End Set
		End Property
		''' <summary>
		''' xsd:duration text such as "PT5M" for five minutes. It is not parsed here.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(DataType:="duration", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> Public Property TravelTime() As String
			Get
				Return Me.__TravelTime
			End Get
			Set(ByVal Value As String)
				Me.__TravelTime = Value
			End Set
		End Property
		<System.Xml.Serialization.XmlElementAttribute("BoundingBox", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> Public Property _BoundingBox() As EnvelopeType
			Get
				Return Me.__BoundingBox
			End Get
			Set(ByVal Value As EnvelopeType)
				Me.__BoundingBox = Value
			End Set
		End Property
		<System.Xml.Serialization.XmlIgnoreAttribute()> Public Property BoundingBox() As EnvelopeType
			Get
				' Reading BoundingBox creates an empty EnvelopeType, which then appears in the
				' output. Test _BoundingBox to check for presence.
				If Me.__BoundingBox Is Nothing Then Me.__BoundingBox = New EnvelopeType()
				Return Me.__BoundingBox
			End Get
			Set(ByVal Value As EnvelopeType)
				Me.__BoundingBox = Value
			End Set
		End Property

		<System.Xml.Serialization.XmlAttributeAttribute()> Public Property name() As String
			Get
				Return Me.__name
			End Get
			Set(ByVal Value As String)
				Me.__name = Value
			End Set
		End Property
		Public Overridable ReadOnly Property Xml() As String
			Get
				Return ZenvoRo.Utilities.Serializer.ToXml(Me, Me.GetType)
			End Get
		End Property
		Public Shared Function FromXml(ByVal Xml As String) As AbstractRouteSegmentType
			Return ZenvoRo.Utilities.Serializer.FromXml(Xml, GetType(AbstractRouteSegmentType))
		End Function
		<System.Xml.Serialization.XmlAttributeAttribute("schemaLocation", Namespace:="http://www.w3.org/2001/XMLSchema-instance")> Public Overridable Property schemaLocation() As String
			Get
				Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/LocationUtilityService.xsd"
			End Get
			Set(ByVal Value As String)
			End Set
		End Property
	End Class
	''' <summary>
	''' XmlInclude lets a WayPointType stand where this abstract type is declared. The serializer
	''' marks it with xsi:type.
	''' </summary>
	<Serializable(), System.ComponentModel.DesignerCategoryAttribute("code"), System.Xml.Serialization.XmlIncludeAttribute(GetType(WayPointType)), System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"), System.Diagnostics.DebuggerStepThroughAttribute(), System.Xml.Serialization.XmlRootAttribute("_WayPoint", Namespace:="http://www.opengis.net/xls", IsNullable:=False), System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0")> _
	Public MustInherit Class AbstractWayPointType
		Public Overridable ReadOnly Property Xml() As String
			Get
				Return ZenvoRo.Utilities.Serializer.ToXml(Me, Me.GetType)
			End Get
		End Property
		Public Shared Function FromXml(ByVal Xml As String) As AbstractWayPointType
			Return ZenvoRo.Utilities.Serializer.FromXml(Xml, GetType(AbstractWayPointType))
		End Function
		<System.Xml.Serialization.XmlAttributeAttribute("schemaLocation", Namespace:="http://www.w3.org/2001/XMLSchema-instance")> Public Overridable Property schemaLocation() As String
			Get
				Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/LocationUtilityService.xsd"
			End Get
			Set(ByVal Value As String)
			End Set
		End Property
	End Class
	''' <summary>
	''' A RouteSummaryType serialized on its own is written under the root RouteSummary.
	''' </summary>
	<Serializable(), System.Diagnostics.DebuggerStepThroughAttribute(), System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"), System.ComponentModel.DesignerCategoryAttribute("code"), System.Xml.Serialization.XmlRootAttribute("RouteSummary", Namespace:="http://www.opengis.net/xls", IsNullable:=False)> _
	Public Class RouteSummaryType
		Inherits AbstractRouteSummaryType
		Public Overrides ReadOnly Property Xml() As String
			Get
				Return ZenvoRo.Utilities.Serializer.ToXml(Me, Me.GetType)
			End Get
		End Property
		Public Shadows Shared Function FromXml(ByVal Xml As String) As RouteSummaryType
			Return ZenvoRo.Utilities.Serializer.FromXml(Xml, GetType(RouteSummaryType))
		End Function
		<System.Xml.Serialization.XmlAttributeAttribute("schemaLocation", Namespace:="http://www.w3.org/2001/XMLSchema-instance")> Public Overrides Property schemaLocation() As String
			Get
				Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/LocationUtilityService.xsd"
			End Get
			Set(ByVal Value As String)
			End Set
		End Property
	End Class

	''' <summary>
	''' A RouteSegmentType serialized on its own is written under the root NextSegment.
	''' </summary>
	<Serializable(), System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"), System.Diagnostics.DebuggerStepThroughAttribute(), System.Xml.Serialization.XmlRootAttribute("NextSegment", Namespace:="http://www.opengis.net/xls", IsNullable:=False), System.ComponentModel.DesignerCategoryAttribute("code")> _
	Public Class RouteSegmentType
		Inherits AbstractRouteSegmentType
		Public Overrides ReadOnly Property Xml() As String
			Get
				Return ZenvoRo.Utilities.Serializer.ToXml(Me, Me.GetType)
			End Get
		End Property
		Public Shadows Shared Function FromXml(ByVal Xml As String) As RouteSegmentType
			Return ZenvoRo.Utilities.Serializer.FromXml(Xml, GetType(RouteSegmentType))
		End Function
		<System.Xml.Serialization.XmlAttributeAttribute("schemaLocation", Namespace:="http://www.w3.org/2001/XMLSchema-instance")> Public Overrides Property schemaLocation() As String
			Get
				Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/LocationUtilityService.xsd"
			End Get
			Set(ByVal Value As String)
			End Set
		End Property
	End Class

	''' <summary>
	''' A WayPointType serialized on its own is written under the root StartPoint.
	''' </summary>
	<Serializable(), System.Diagnostics.DebuggerStepThroughAttribute(), System.Xml.Serialization.XmlRootAttribute("StartPoint", Namespace:="http://www.opengis.net/xls", IsNullable:=False), System.ComponentModel.DesignerCategoryAttribute("code"), System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"), System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0")> _
	Public Class WayPointType
		Inherits AbstractWayPointType
		Private __Item As AbstractLocationType
		Private __GeocodeMatchCode As GeocodingQOSType
		Private __stop As Boolean
		Sub New()
			MyBase.New()
			' A new waypoint starts with stop True. The serializer runs this constructor before
			' applying attributes, so XML with no stop attribute reads back as True. There is no
			' stopSpecified, so the attribute is always written.
			Me.stop = True
		End Sub
		''' <summary>
		''' The element name follows the runtime type of Item. An AddressType is written as Address
		''' and an AbstractPOIType as _POI.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute("Address", GetType(AddressType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified), System.Xml.Serialization.XmlElementAttribute("_POI", GetType(AbstractPOIType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> Public Property Item() As AbstractLocationType
			Get
				Return Me.__Item
			End Get
			Set(ByVal Value As AbstractLocationType)
				Me.__Item = Value
			End Set
		End Property
		<System.Xml.Serialization.XmlElementAttribute("GeocodeMatchCode", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> Public Property _GeocodeMatchCode() As GeocodingQOSType
			Get
				Return Me.__GeocodeMatchCode
			End Get
			Set(ByVal Value As GeocodingQOSType)
				Me.__GeocodeMatchCode = Value
			End Set
		End Property
		<System.Xml.Serialization.XmlIgnoreAttribute()> Public Property GeocodeMatchCode() As GeocodingQOSType
			Get
				' Reading GeocodeMatchCode adds an empty GeocodeMatchCode element to this
				' waypoint's XML. Test _GeocodeMatchCode to check for presence.
				If Me.__GeocodeMatchCode Is Nothing Then Me.__GeocodeMatchCode = New GeocodingQOSType()
				Return Me.__GeocodeMatchCode
			End Get
			Set(ByVal Value As GeocodingQOSType)
				Me.__GeocodeMatchCode = Value
			End Set
		End Property
		<System.Xml.Serialization.XmlAttributeAttribute()> Public Property [stop]() As Boolean
			Get
				Return Me.__stop
			End Get
			Set(ByVal Value As Boolean)
				Me.__stop = Value
			End Set
		End Property
		Public Overrides ReadOnly Property Xml() As String
			Get
				Return ZenvoRo.Utilities.Serializer.ToXml(Me, Me.GetType)
			End Get
		End Property
		Public Shared Shadows Function FromXml(ByVal Xml As String) As WayPointType
			Return ZenvoRo.Utilities.Serializer.FromXml(Xml, GetType(WayPointType))
		End Function
	End Class

End Namespace
