Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ORS.RS
	
	''' <summary>
	''' Each class mirrors one XML element or type of the xls address, place, map and
	''' area-of-interest schema, keeping its values in private fields behind public properties whose
	''' serialization attributes decide whether each value becomes an attribute, a child element or
	''' text. Every conversion runs through the shared Serializer: each Xml property passes the
	''' instance and its runtime type, and each shared FromXml passes a fixed target type and casts
	''' the result back. Lists are stored as collection objects but handed to the serializer as
	''' arrays, while the collection-facing twin is hidden from the serializer and created on first
	''' read. Optional value-type attributes carry a matching Specified flag, and choices between
	''' values of the same type carry a parallel name list or enum that must be set with them.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.SerializableAttribute(),  _
	 System.Xml.Serialization.XmlRootAttribute("SIC", [Namespace]:="http://www.opengis.net/xls", IsNullable:=false),  _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls"),  _
	 System.Diagnostics.DebuggerStepThroughAttribute()>  _
	Public Class SICType
		Inherits AbstractNamedReferenceSystem
		
		Private __type As String
		
		Private __subType As String
		
		Private __category As String
		
		Private __code As String
		
		<System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Sub New()
			MyBase.New
		End Sub
		
		''' <summary>
		''' Written as a plain type attribute on the SIC element and left out of the XML while
		''' Nothing, as are subType, category and code below.
		''' </summary>
		<System.Xml.Serialization.XmlAttributeAttribute()>  _
		Public Property type() As String
			Get
				Return Me.__type
			End Get
			Set
				Me.__type = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlAttributeAttribute()>  _
		Public Property subType() As String
			Get
				Return Me.__subType
			End Get
			Set
				Me.__subType = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlAttributeAttribute()>  _
		Public Property category() As String
			Get
				Return Me.__category
			End Get
			Set
				Me.__category = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlAttributeAttribute()>  _
		Public Property code() As String
			Get
				Return Me.__code
			End Get
			Set
				Me.__code = value
			End Set
		End Property
		
		''' <summary>
		''' Passes Me.GetType rather than GetType(SICType), so an instance of a derived class is
		''' written with its own members.
		''' </summary>
		Public Overrides ReadOnly Property Xml() As String
			Get
				Return Serializer.ToXml(Me, Me.GetType)
			End Get
		End Property
		
		''' <summary>
		''' Reads an SIC root element back, and the CType narrows the object Serializer built for
		''' SICType to its real type.
		''' </summary>
		Public Shared Function FromXml(ByVal Xml As String) As SICType
			Return CType(Serializer.FromXml(Xml, GetType(SICType)),SICType)
		End Function
		
		''' <summary>
		''' The getter always returns the same fixed pair of the xls namespace and its route-service
		''' schema, and the empty setter drops any assigned or read value. The setter is there
		''' because the XML serializer only writes public properties that can also be set, so
		''' without it the xsi:schemaLocation attribute would vanish from the output.
		''' </summary>
		<System.Xml.Serialization.XmlAttributeAttribute([Namespace]:="http://www.w3.org/2001/XMLSchema-instance")>  _
		Public Overridable Property schemaLocation() As String
			Get
				Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/RouteService.xsd"
			End Get
			Set
			End Set
		End Property
	End Class
	
	''' <summary>
	''' A second named reference-system record, written as a NACE root with four optional string
	''' attributes; it shares its base class and its Xml and schemaLocation handling with SICType.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.SerializableAttribute(),  _
	 System.Xml.Serialization.XmlRootAttribute("NACE", [Namespace]:="http://www.opengis.net/xls", IsNullable:=false),  _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls"),  _
	 System.Diagnostics.DebuggerStepThroughAttribute()>  _
	Public Class NACEType
		Inherits AbstractNamedReferenceSystem
		
		Private __division As String
		
		Private __group As String
		
		Private __class As String
		
		Private __description As String
		
		<System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Sub New()
			MyBase.New
		End Sub
		
		<System.Xml.Serialization.XmlAttributeAttribute()>  _
		Public Property division() As String
			Get
				Return Me.__division
			End Get
			Set
				Me.__division = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlAttributeAttribute()>  _
		Public Property group() As String
			Get
				Return Me.__group
			End Get
			Set
				Me.__group = value
			End Set
		End Property
		
		''' <summary>
		''' Bracketed because Class is a Visual Basic keyword; with no name given in the attribute,
		''' the XML attribute is still called class, taken from the member name.
		''' </summary>
		<System.Xml.Serialization.XmlAttributeAttribute()>  _
		Public Property [class]() As String
			Get
				Return Me.__class
			End Get
			Set
				Me.__class = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlAttributeAttribute()>  _
		Public Property description() As String
			Get
				Return Me.__description
			End Get
			Set
				Me.__description = value
			End Set
		End Property
		
		''' <summary>
		''' Uses the same runtime-type dispatch as SICType.Xml, so the root is NACE for an instance
		''' of this class.
		''' </summary>
		Public Overrides ReadOnly Property Xml() As String
			Get
				Return Serializer.ToXml(Me, Me.GetType)
			End Get
		End Property
		
		Public Shared Function FromXml(ByVal Xml As String) As NACEType
			Return CType(Serializer.FromXml(Xml, GetType(NACEType)),NACEType)
		End Function
		
		<System.Xml.Serialization.XmlAttributeAttribute([Namespace]:="http://www.w3.org/2001/XMLSchema-instance")>  _
		Public Overridable Property schemaLocation() As String
			Get
				Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/RouteService.xsd"
			End Get
			Set
			End Set
		End Property
	End Class
	
	''' <summary>
	''' Wraps exactly one geometry as the AOI element; the geometry lives in Item, and its element
	''' name comes from its runtime type.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.SerializableAttribute(),  _
	 System.Xml.Serialization.XmlRootAttribute("AOI", [Namespace]:="http://www.opengis.net/xls", IsNullable:=false),  _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls"),  _
	 System.Diagnostics.DebuggerStepThroughAttribute()>  _
	Public Class AreaOfInterestType
		Inherits AbstractDataType
		
		''' <summary>
		''' Typed as Object so it can hold any of the three gml geometries mapped on Item; while
		''' Nothing, AOI is written with no geometry child.
		''' </summary>
		Private __Item As Object
		
		<System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Sub New()
			MyBase.New
		End Sub
		
		''' <summary>
		''' The serializer picks the element by the stored value's type: a PolygonType becomes
		''' Polygon, an EnvelopeType becomes Envelope and a CircleByCenterPointType becomes
		''' CircleByCenterPoint, all in the gml namespace rather than the class's xls one. A value
		''' of any other type cannot be written.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute("Polygon", GetType(PolygonType), [Namespace]:="http://www.opengis.net/gml", Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
		 System.Xml.Serialization.XmlElementAttribute("Envelope", GetType(EnvelopeType), [Namespace]:="http://www.opengis.net/gml", Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
		 System.Xml.Serialization.XmlElementAttribute("CircleByCenterPoint", GetType(CircleByCenterPointType), [Namespace]:="http://www.opengis.net/gml", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
		Public Property Item() As Object
			Get
				Return Me.__Item
			End Get
			Set
				Me.__Item = value
			End Set
		End Property
		
		Public Overrides ReadOnly Property Xml() As String
			Get
				Return Serializer.ToXml(Me, Me.GetType)
			End Get
		End Property
		
		''' <summary>
		''' Expects an AOI root in the xls namespace holding one of the three gml geometries.
		''' </summary>
		Public Shared Function FromXml(ByVal Xml As String) As AreaOfInterestType
			Return CType(Serializer.FromXml(Xml, GetType(AreaOfInterestType)),AreaOfInterestType)
		End Function
		
		''' <summary>
		''' Overrides the base member, unlike SICType's Overridable one, but returns the same fixed
		''' string and ignores sets in the same way.
		''' </summary>
		<System.Xml.Serialization.XmlAttributeAttribute([Namespace]:="http://www.w3.org/2001/XMLSchema-instance")>  _
		Public Overrides Property schemaLocation() As String
			Get
				Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/RouteService.xsd"
			End Get
			Set
			End Set
		End Property
	End Class
	
	''' <summary>
	''' Cannot be created directly; XmlInclude registers AddressType so a member or document typed
	''' as this base can carry an AddressType. There is no XmlRoot, so a standalone root takes the
	''' type name.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.SerializableAttribute(),  _
	 System.Xml.Serialization.XmlIncludeAttribute(GetType(AddressType)),  _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls"),  _
	 System.Diagnostics.DebuggerStepThroughAttribute()>  _
	Public MustInherit Class AbstractAddressType
		Inherits AbstractLocationType
		
		Private __addressee As String
		
		Private __countryCode As String
		
		<System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Sub New()
			MyBase.New
		End Sub
		
		''' <summary>
		''' addressee and countryCode pass to AddressType and are written as attributes on its
		''' Address element while not Nothing.
		''' </summary>
		<System.Xml.Serialization.XmlAttributeAttribute()>  _
		Public Property addressee() As String
			Get
				Return Me.__addressee
			End Get
			Set
				Me.__addressee = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlAttributeAttribute()>  _
		Public Property countryCode() As String
			Get
				Return Me.__countryCode
			End Get
			Set
				Me.__countryCode = value
			End Set
		End Property
		
		Public Overrides ReadOnly Property Xml() As String
			Get
				Return Serializer.ToXml(Me, Me.GetType)
			End Get
		End Property
		
		''' <summary>
		''' Since the class is MustInherit, any object returned here is of a derived type such as
		''' AddressType; the cast only narrows it to this base.
		''' </summary>
		Public Shared Function FromXml(ByVal Xml As String) As AbstractAddressType
			Return CType(Serializer.FromXml(Xml, GetType(AbstractAddressType)),AbstractAddressType)
		End Function
	End Class
	
	''' <summary>
	''' Stands alone with no base class and holds one optional building or street locator plus a
	''' list of street names.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.SerializableAttribute(),  _
	 System.Xml.Serialization.XmlRootAttribute("StreetAddress", [Namespace]:="http://www.opengis.net/xls", IsNullable:=false),  _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls"),  _
	 System.Diagnostics.DebuggerStepThroughAttribute()>  _
	Public Class StreetAddressType
		
		''' <summary>
		''' Holds whichever locator subclass was assigned; its runtime type later decides the
		''' element name.
		''' </summary>
		Private __Item As AbstractStreetLocatorType
		
		''' <summary>
		''' Single backing store shared by the array-facing _Street and the collection-facing Street
		''' properties.
		''' </summary>
		Private __Street As StreetNameTypeCollection
		
		<System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Sub New()
			MyBase.New
		End Sub
		
		''' <summary>
		''' A BuildingLocatorType value is written as Building, and any other
		''' AbstractStreetLocatorType subclass as _StreetLocation; with no Namespace given, both
		''' take the class's xls namespace. Nothing leaves the locator out.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute("_StreetLocation", GetType(AbstractStreetLocatorType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
		 System.Xml.Serialization.XmlElementAttribute("Building", GetType(BuildingLocatorType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
		Public Property Item() As AbstractStreetLocatorType
			Get
				Return Me.__Item
			End Get
			Set
				Me.__Item = value
			End Set
		End Property
		
		''' <summary>
		''' Serializer-facing view of the same list: the getter converts through
		''' StreetNameTypeCollection.ToArray, and the setter replaces the stored collection with one
		''' built by FromArray, so code should add streets through Street instead.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute("Street", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
		Public Property _Street() As StreetNameType()
			Get
				Return StreetNameTypeCollection.ToArray(Me.__Street)
			End Get
			Set
				Me.__Street = StreetNameTypeCollection.FromArray(value)
			End Set
		End Property
		
		''' <summary>
		''' Hidden from the serializer; the getter creates an empty collection on first read so
		''' callers can Add without a null check, and that instance is the one _Street later
		''' serializes.
		''' </summary>
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property Street() As StreetNameTypeCollection
			Get
				If (Me.__Street Is Nothing) Then
					Me.__Street = New StreetNameTypeCollection()
				End If
				Return Me.__Street
			End Get
			Set
				Me.__Street = value
			End Set
		End Property
		
		''' <summary>
		''' Overridable rather than Overrides because this class has no base Xml to replace.
		''' </summary>
		Public Overridable ReadOnly Property Xml() As String
			Get
				Return Serializer.ToXml(Me, Me.GetType)
			End Get
		End Property
		
		''' <summary>
		''' Expects a StreetAddress root; the Street elements it finds arrive through the _Street
		''' setter.
		''' </summary>
		Public Shared Function FromXml(ByVal Xml As String) As StreetAddressType
			Return CType(Serializer.FromXml(Xml, GetType(StreetAddressType)),StreetAddressType)
		End Function
		
		<System.Xml.Serialization.XmlAttributeAttribute([Namespace]:="http://www.w3.org/2001/XMLSchema-instance")>  _
		Public Overridable Property schemaLocation() As String
			Get
				Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/RouteService.xsd"
			End Get
			Set
			End Set
		End Property
	End Class
	
	''' <summary>
	''' Base for street locators; its XmlRoot gives _StreetLocation as the root name, and XmlInclude
	''' lets the serializer recognise BuildingLocatorType wherever this base type is declared, as on
	''' StreetAddressType.Item.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.SerializableAttribute(),  _
	 System.Xml.Serialization.XmlIncludeAttribute(GetType(BuildingLocatorType)),  _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls"),  _
	 System.Xml.Serialization.XmlRootAttribute("_StreetLocation", [Namespace]:="http://www.opengis.net/xls", IsNullable:=false),  _
	 System.Diagnostics.DebuggerStepThroughAttribute()>  _
	Public MustInherit Class AbstractStreetLocatorType
		
		<System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Sub New()
			MyBase.New
		End Sub
		
		Public Overridable ReadOnly Property Xml() As String
			Get
				Return Serializer.ToXml(Me, Me.GetType)
			End Get
		End Property
		
		''' <summary>
		''' Any object returned is of a derived type such as BuildingLocatorType, since this class
		''' is MustInherit.
		''' </summary>
		Public Shared Function FromXml(ByVal Xml As String) As AbstractStreetLocatorType
			Return CType(Serializer.FromXml(Xml, GetType(AbstractStreetLocatorType)),AbstractStreetLocatorType)
		End Function
	End Class
	
	''' <summary>
	''' The only locator subclass registered here, written as a Building element whose three values
	''' are all optional string attributes.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.SerializableAttribute(),  _
	 System.Xml.Serialization.XmlRootAttribute("Building", [Namespace]:="http://www.opengis.net/xls", IsNullable:=false),  _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls"),  _
	 System.Diagnostics.DebuggerStepThroughAttribute()>  _
	Public Class BuildingLocatorType
		Inherits AbstractStreetLocatorType
		
		Private __number As String
		
		Private __subdivision As String
		
		Private __buildingName As String
		
		<System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Sub New()
			MyBase.New
		End Sub
		
		''' <summary>
		''' Kept as a string, so forms such as 12a or 7-9 pass through unchanged with no numeric
		''' check.
		''' </summary>
		<System.Xml.Serialization.XmlAttributeAttribute()>  _
		Public Property number() As String
			Get
				Return Me.__number
			End Get
			Set
				Me.__number = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlAttributeAttribute()>  _
		Public Property subdivision() As String
			Get
				Return Me.__subdivision
			End Get
			Set
				Me.__subdivision = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlAttributeAttribute()>  _
		Public Property buildingName() As String
			Get
				Return Me.__buildingName
			End Get
			Set
				Me.__buildingName = value
			End Set
		End Property
		
		''' <summary>
		''' Writes a Building root carrying only the attributes that are not Nothing, plus the fixed
		''' schemaLocation.
		''' </summary>
		Public Overrides ReadOnly Property Xml() As String
			Get
				Return Serializer.ToXml(Me, Me.GetType)
			End Get
		End Property
		
		Public Shared Function FromXml(ByVal Xml As String) As BuildingLocatorType
			Return CType(Serializer.FromXml(Xml, GetType(BuildingLocatorType)),BuildingLocatorType)
		End Function
		
		<System.Xml.Serialization.XmlAttributeAttribute([Namespace]:="http://www.w3.org/2001/XMLSchema-instance")>  _
		Public Overridable Property schemaLocation() As String
			Get
				Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/RouteService.xsd"
			End Get
			Set
			End Set
		End Property
	End Class
	
	''' <summary>
	''' One street name: the name itself is the element's text content, and the optional prefix,
	''' suffix and octant parts go in attributes.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.SerializableAttribute(),  _
	 System.Xml.Serialization.XmlRootAttribute("Street", [Namespace]:="http://www.opengis.net/xls", IsNullable:=false),  _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls"),  _
	 System.Diagnostics.DebuggerStepThroughAttribute()>  _
	Public Class StreetNameType
		
		Private __directionalPrefix As String
		
		Private __typePrefix As String
		
		Private __officialName As String
		
		Private __typeSuffix As String
		
		Private __directionalSuffix As String
		
		''' <summary>
		''' A value type, so it can never be Nothing; __muniOctantSpecified records whether it is
		''' written at all.
		''' </summary>
		Private __muniOctant As CompassPointEnumeration
		
		Private __muniOctantSpecified As Boolean
		
		Private __Value As String
		
		<System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Sub New()
			MyBase.New
		End Sub
		
		<System.Xml.Serialization.XmlAttributeAttribute()>  _
		Public Property directionalPrefix() As String
			Get
				Return Me.__directionalPrefix
			End Get
			Set
				Me.__directionalPrefix = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlAttributeAttribute()>  _
		Public Property typePrefix() As String
			Get
				Return Me.__typePrefix
			End Get
			Set
				Me.__typePrefix = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlAttributeAttribute()>  _
		Public Property officialName() As String
			Get
				Return Me.__officialName
			End Get
			Set
				Me.__officialName = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlAttributeAttribute()>  _
		Public Property typeSuffix() As String
			Get
				Return Me.__typeSuffix
			End Get
			Set
				Me.__typeSuffix = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlAttributeAttribute()>  _
		Public Property directionalSuffix() As String
			Get
				Return Me.__directionalSuffix
			End Get
			Set
				Me.__directionalSuffix = value
			End Set
		End Property
		
		''' <summary>
		''' Setting this also sets muniOctantSpecified to True, so an octant assigned in code is
		''' always written, even when it equals the enum's default value.
		''' </summary>
		<System.Xml.Serialization.XmlAttributeAttribute()>  _
		Public Property muniOctant() As CompassPointEnumeration
			Get
				Return Me.__muniOctant
			End Get
			Set
				Me.__muniOctant = value
				Me.muniOctantSpecified = true
			End Set
		End Property
		
		''' <summary>
		''' Follows the serializer's Specified convention: when False, the muniOctant attribute is
		''' left out on writing, and on reading it becomes True only if the attribute was present.
		''' Example: a fresh StreetNameType writes no muniOctant; once muniOctant is assigned it
		''' does; setting this back to False afterwards suppresses it again.
		''' </summary>
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property muniOctantSpecified() As Boolean
			Get
				Return Me.__muniOctantSpecified
			End Get
			Set
				Me.__muniOctantSpecified = value
			End Set
		End Property
		
		''' <summary>
		''' Becomes the element's text, so Value set to Main with every attribute left unset writes
		''' a Street element holding just Main.
		''' </summary>
		<System.Xml.Serialization.XmlTextAttribute()>  _
		Public Property Value() As String
			Get
				Return Me.__Value
			End Get
			Set
				Me.__Value = value
			End Set
		End Property
		
		Public Overridable ReadOnly Property Xml() As String
			Get
				Return Serializer.ToXml(Me, Me.GetType)
			End Get
		End Property
		
		Public Shared Function FromXml(ByVal Xml As String) As StreetNameType
			Return CType(Serializer.FromXml(Xml, GetType(StreetNameType)),StreetNameType)
		End Function
	End Class
	
	''' <summary>
	''' A concrete address: the addressee and countryCode attributes from its base plus an ordered
	''' mix of place, free-form text, postal code and street-address children, held in two parallel
	''' lists.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.SerializableAttribute(),  _
	 System.Xml.Serialization.XmlRootAttribute("Address", [Namespace]:="http://www.opengis.net/xls", IsNullable:=false),  _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls"),  _
	 System.Diagnostics.DebuggerStepThroughAttribute()>  _
	Public Class AddressType
		Inherits AbstractAddressType
		
		''' <summary>
		''' Each entry is a NamedPlaceType, a String or a StreetAddressType; the entry at the same
		''' index of __ItemsElementName names the element it is written as.
		''' </summary>
		Private __Items As ObjectCollection
		
		Private __ItemsElementName As ItemsChoiceTypeCollection
		
		<System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Sub New()
			MyBase.New
		End Sub
		
		''' <summary>
		''' freeFormAddress and PostalCode both hold strings, so the runtime type cannot tell them
		''' apart, and XmlChoiceIdentifier makes the serializer take the element name for entry i
		''' from entry i of _ItemsElementName. Example: Items holding the string 12345 with
		''' ItemsElementName holding the PostalCode choice writes a PostalCode element containing
		''' 12345; with the freeFormAddress choice, the same string becomes freeFormAddress. Both
		''' lists must keep the same length and order.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute("Place", GetType(NamedPlaceType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
		 System.Xml.Serialization.XmlElementAttribute("freeFormAddress", GetType(String), Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
		 System.Xml.Serialization.XmlElementAttribute("PostalCode", GetType(String), Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
		 System.Xml.Serialization.XmlChoiceIdentifierAttribute("_ItemsElementName"),  _
		 System.Xml.Serialization.XmlElementAttribute("StreetAddress", GetType(StreetAddressType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
		Public Property _Items() As Object()
			Get
				Return ObjectCollection.ToArray(Me.__Items)
			End Get
			Set
				Me.__Items = ObjectCollection.FromArray(value)
			End Set
		End Property
		
		''' <summary>
		''' Code-facing list, created empty on first read; add to it and to ItemsElementName
		''' together so the indexes still line up.
		''' </summary>
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property Items() As ObjectCollection
			Get
				If (Me.__Items Is Nothing) Then
					Me.__Items = New ObjectCollection()
				End If
				Return Me.__Items
			End Get
			Set
				Me.__Items = value
			End Set
		End Property
		
		''' <summary>
		''' Marked XmlIgnore, so the names are never written as elements of their own; the
		''' serializer only consults them through the choice identifier on _Items and fills them
		''' while reading.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute("ItemsElementName", Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
		 System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property _ItemsElementName() As ItemsChoiceType()
			Get
				Return ItemsChoiceTypeCollection.ToArray(Me.__ItemsElementName)
			End Get
			Set
				Me.__ItemsElementName = ItemsChoiceTypeCollection.FromArray(value)
			End Set
		End Property
		
		''' <summary>
		''' Created on first read like Items; the serializer reaches its entries through
		''' _ItemsElementName.
		''' </summary>
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property ItemsElementName() As ItemsChoiceTypeCollection
			Get
				If (Me.__ItemsElementName Is Nothing) Then
					Me.__ItemsElementName = New ItemsChoiceTypeCollection()
				End If
				Return Me.__ItemsElementName
			End Get
			Set
				Me.__ItemsElementName = value
			End Set
		End Property
		
		Public Overrides ReadOnly Property Xml() As String
			Get
				Return Serializer.ToXml(Me, Me.GetType)
			End Get
		End Property
		
		''' <summary>
		''' Shadows is needed because AbstractAddressType already has a shared FromXml with the same
		''' parameter list but a different return type.
		''' </summary>
		Public Shadows Shared Function FromXml(ByVal Xml As String) As AddressType
			Return CType(Serializer.FromXml(Xml, GetType(AddressType)),AddressType)
		End Function
	End Class
	
	''' <summary>
	''' A place name held as element text and classified by the type attribute.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.SerializableAttribute(),  _
	 System.Xml.Serialization.XmlRootAttribute("Place", [Namespace]:="http://www.opengis.net/xls", IsNullable:=false),  _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls"),  _
	 System.Diagnostics.DebuggerStepThroughAttribute()>  _
	Public Class NamedPlaceType
		
		Private __type As NamedPlaceClassification
		
		Private __Value As String
		
		<System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Sub New()
			MyBase.New
		End Sub
		
		''' <summary>
		''' An enum attribute with no Specified flag, so it is always written; when never assigned,
		''' it carries the enum's zero value.
		''' </summary>
		<System.Xml.Serialization.XmlAttributeAttribute()>  _
		Public Property type() As NamedPlaceClassification
			Get
				Return Me.__type
			End Get
			Set
				Me.__type = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlTextAttribute()>  _
		Public Property Value() As String
			Get
				Return Me.__Value
			End Get
			Set
				Me.__Value = value
			End Set
		End Property
		
		Public Overridable ReadOnly Property Xml() As String
			Get
				Return Serializer.ToXml(Me, Me.GetType)
			End Get
		End Property
		
		Public Shared Function FromXml(ByVal Xml As String) As NamedPlaceType
			Return CType(Serializer.FromXml(Xml, GetType(NamedPlaceType)),NamedPlaceType)
		End Function
		
		<System.Xml.Serialization.XmlAttributeAttribute([Namespace]:="http://www.w3.org/2001/XMLSchema-instance")>  _
		Public Overridable Property schemaLocation() As String
			Get
				Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/RouteService.xsd"
			End Get
			Set
			End Set
		End Property
	End Class
	
	''' <summary>
	''' Written as a GeocodeMatchCode root holding an optional accuracy number and an optional
	''' matchType string.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.SerializableAttribute(),  _
	 System.Xml.Serialization.XmlRootAttribute("GeocodeMatchCode", [Namespace]:="http://www.opengis.net/xls", IsNullable:=false),  _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls"),  _
	 System.Diagnostics.DebuggerStepThroughAttribute()>  _
	Public Class GeocodingQOSType
		
		Private __accuracy As Single
		
		Private __accuracySpecified As Boolean
		
		Private __matchType As String
		
		<System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Sub New()
			MyBase.New
		End Sub
		
		''' <summary>
		''' Assigning accuracy sets accuracySpecified, so an accuracy of 0 is written once assigned
		''' but left out on a fresh instance, where the field is also 0.
		''' </summary>
		<System.Xml.Serialization.XmlAttributeAttribute()>  _
		Public Property accuracy() As Single
			Get
				Return Me.__accuracy
			End Get
			Set
				Me.__accuracy = value
				Me.accuracySpecified = true
			End Set
		End Property
		
		''' <summary>
		''' The serializer's Specified flag for accuracy: False leaves the attribute out on writing,
		''' and reading sets it True only when the attribute is present.
		''' </summary>
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property accuracySpecified() As Boolean
			Get
				Return Me.__accuracySpecified
			End Get
			Set
				Me.__accuracySpecified = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlAttributeAttribute()>  _
		Public Property matchType() As String
			Get
				Return Me.__matchType
			End Get
			Set
				Me.__matchType = value
			End Set
		End Property
		
		Public Overridable ReadOnly Property Xml() As String
			Get
				Return Serializer.ToXml(Me, Me.GetType)
			End Get
		End Property
		
		Public Shared Function FromXml(ByVal Xml As String) As GeocodingQOSType
			Return CType(Serializer.FromXml(Xml, GetType(GeocodingQOSType)),GeocodingQOSType)
		End Function
	End Class
	
	''' <summary>
	''' A map result: one Content describing the image and one context that fixes the view either by
	''' a center or by a bounding box. XmlInclude registers RouteMapType so that subclass can appear
	''' where MapType is declared.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.SerializableAttribute(),  _
	 System.Xml.Serialization.XmlIncludeAttribute(GetType(RouteMapType)),  _
	 System.Xml.Serialization.XmlRootAttribute("Map", [Namespace]:="http://www.opengis.net/xls", IsNullable:=false),  _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls"),  _
	 System.Diagnostics.DebuggerStepThroughAttribute()>  _
	Public Class MapType
		Inherits AbstractDataType
		
		Private __Content As ContentType
		
		Private __Item As Object
		
		<System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Sub New()
			MyBase.New
		End Sub
		
		''' <summary>
		''' Serializer-facing Content; it stays Nothing, and no Content element is written, until
		''' something assigns it or reads the Content property below.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute("Content", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
		Public Property _Content() As ContentType
			Get
				Return Me.__Content
			End Get
			Set
				Me.__Content = value
			End Set
		End Property
		
		''' <summary>
		''' Reading this on a map without content creates an empty ContentType, which _Content then
		''' exposes, so even a read-only access makes a Content element appear in the next Xml
		''' output.
		''' </summary>
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property Content() As ContentType
			Get
				If (Me.__Content Is Nothing) Then
					Me.__Content = New ContentType()
				End If
				Return Me.__Content
			End Get
			Set
				Me.__Content = value
			End Set
		End Property
		
		''' <summary>
		''' A CenterContextType value is written as CenterContext and an EnvelopeType as
		''' BBoxContext; because the element name follows the runtime type, a value of any other
		''' type cannot be written.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute("CenterContext", GetType(CenterContextType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
		 System.Xml.Serialization.XmlElementAttribute("BBoxContext", GetType(EnvelopeType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
		Public Property Item() As Object
			Get
				Return Me.__Item
			End Get
			Set
				Me.__Item = value
			End Set
		End Property
		
		Public Overrides ReadOnly Property Xml() As String
			Get
				Return Serializer.ToXml(Me, Me.GetType)
			End Get
		End Property
		
		Public Shared Function FromXml(ByVal Xml As String) As MapType
			Return CType(Serializer.FromXml(Xml, GetType(MapType)),MapType)
		End Function
		
		''' <summary>
		''' Overrides the member from AbstractDataType; the fixed value and the ignored sets match
		''' the other classes here.
		''' </summary>
		<System.Xml.Serialization.XmlAttributeAttribute([Namespace]:="http://www.w3.org/2001/XMLSchema-instance")>  _
		Public Overrides Property schemaLocation() As String
			Get
				Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/RouteService.xsd"
			End Get
			Set
			End Set
		End Property
	End Class
	
	''' <summary>
	''' Describes the map image: either inline Data or a URL, chosen by ItemElementName, plus
	''' format, width and height attributes. It has no XmlRoot, so a standalone root takes the type
	''' name.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.SerializableAttribute(),  _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls"),  _
	 System.Diagnostics.DebuggerStepThroughAttribute()>  _
	Public Class ContentType
		
		''' <summary>
		''' A single string whose meaning depends on __ItemElementName: image data or a URL.
		''' </summary>
		Private __Item As String
		
		Private __ItemElementName As ItemChoiceType
		
		Private __format As String
		
		Private __width As String
		
		Private __height As String
		
		<System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Sub New()
			MyBase.New
		End Sub
		
		''' <summary>
		''' Data and URL are both strings, so the serializer takes the element name from
		''' ItemElementName rather than from the value's type; set both together, since
		''' ItemElementName otherwise keeps the enum's zero value.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute("Data", GetType(String), Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
		 System.Xml.Serialization.XmlElementAttribute("URL", GetType(String), Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
		 System.Xml.Serialization.XmlChoiceIdentifierAttribute("ItemElementName")>  _
		Public Property Item() As String
			Get
				Return Me.__Item
			End Get
			Set
				Me.__Item = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property ItemElementName() As ItemChoiceType
			Get
				Return Me.__ItemElementName
			End Get
			Set
				Me.__ItemElementName = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlAttributeAttribute()>  _
		Public Property format() As String
			Get
				Return Me.__format
			End Get
			Set
				Me.__format = value
			End Set
		End Property
		
		''' <summary>
		''' Declared as a schema integer but held as a string, so this class does no numeric
		''' parsing; a width of 256 is stored and returned as the text 256, and the same holds for
		''' height.
		''' </summary>
		<System.Xml.Serialization.XmlAttributeAttribute(DataType:="integer")>  _
		Public Property width() As String
			Get
				Return Me.__width
			End Get
			Set
				Me.__width = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlAttributeAttribute(DataType:="integer")>  _
		Public Property height() As String
			Get
				Return Me.__height
			End Get
			Set
				Me.__height = value
			End Set
		End Property
		
		Public Overridable ReadOnly Property Xml() As String
			Get
				Return Serializer.ToXml(Me, Me.GetType)
			End Get
		End Property
		
		Public Shared Function FromXml(ByVal Xml As String) As ContentType
			Return CType(Serializer.FromXml(Xml, GetType(ContentType)),ContentType)
		End Function
	End Class
	
	''' <summary>
	''' Fixes a map view by a center point plus any mix of display scale, DPI and radius entries,
	''' with optional azimuth and SRS attributes.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.SerializableAttribute(),  _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls"),  _
	 System.Diagnostics.DebuggerStepThroughAttribute()>  _
	Public Class CenterContextType
		
		Private __CenterPoint As PointType
		
		Private __Items As ObjectCollection
		
		Private __ItemsElementName As ItemsChoiceType1Collection
		
		Private __azimuth As String
		
		Private __SRS As String
		
		<System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Sub New()
			MyBase.New
		End Sub
		
		''' <summary>
		''' Serializer-facing center point; while Nothing, CenterPoint is left out, and reading
		''' fills it.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute("CenterPoint", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
		Public Property _CenterPoint() As PointType
			Get
				Return Me.__CenterPoint
			End Get
			Set
				Me.__CenterPoint = value
			End Set
		End Property
		
		''' <summary>
		''' Created empty on first read, after which _CenterPoint returns it, so reading this is
		''' enough to make a CenterPoint element appear in the output.
		''' </summary>
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property CenterPoint() As PointType
			Get
				If (Me.__CenterPoint Is Nothing) Then
					Me.__CenterPoint = New PointType()
				End If
				Return Me.__CenterPoint
			End Get
			Set
				Me.__CenterPoint = value
			End Set
		End Property
		
		''' <summary>
		''' DisplayScale and DPI are both integer-typed strings, so entry i of _ItemsElementName
		''' supplies the element name for entry i here, while a RadiusType entry is written as
		''' Radius. Example: Items holding 50000 and a RadiusType, with names DisplayScale then
		''' Radius, writes DisplayScale 50000 followed by a Radius element. Keep both lists the same
		''' length and order.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute("DisplayScale", GetType(String), DataType:="integer", Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
		 System.Xml.Serialization.XmlElementAttribute("DPI", GetType(String), DataType:="integer", Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
		 System.Xml.Serialization.XmlChoiceIdentifierAttribute("_ItemsElementName"),  _
		 System.Xml.Serialization.XmlElementAttribute("Radius", GetType(RadiusType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
		Public Property _Items() As Object()
			Get
				Return ObjectCollection.ToArray(Me.__Items)
			End Get
			Set
				Me.__Items = ObjectCollection.FromArray(value)
			End Set
		End Property
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property Items() As ObjectCollection
			Get
				If (Me.__Items Is Nothing) Then
					Me.__Items = New ObjectCollection()
				End If
				Return Me.__Items
			End Get
			Set
				Me.__Items = value
			End Set
		End Property
		
		''' <summary>
		''' XmlIgnore keeps the names out of the XML; they serve only as the choice identifier for
		''' _Items.
		''' </summary>
		<System.Xml.Serialization.XmlIgnoreAttribute(),  _
		 System.Xml.Serialization.XmlElementAttribute("ItemsElementName", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
		Public Property _ItemsElementName() As ItemsChoiceType1()
			Get
				Return ItemsChoiceType1Collection.ToArray(Me.__ItemsElementName)
			End Get
			Set
				Me.__ItemsElementName = ItemsChoiceType1Collection.FromArray(value)
			End Set
		End Property
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property ItemsElementName() As ItemsChoiceType1Collection
			Get
				If (Me.__ItemsElementName Is Nothing) Then
					Me.__ItemsElementName = New ItemsChoiceType1Collection()
				End If
				Return Me.__ItemsElementName
			End Get
			Set
				Me.__ItemsElementName = value
			End Set
		End Property
		
		''' <summary>
		''' Held as text even though it is declared an integer, and left out while Nothing.
		''' </summary>
		<System.Xml.Serialization.XmlAttributeAttribute(DataType:="integer")>  _
		Public Property azimuth() As String
			Get
				Return Me.__azimuth
			End Get
			Set
				Me.__azimuth = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlAttributeAttribute()>  _
		Public Property SRS() As String
			Get
				Return Me.__SRS
			End Get
			Set
				Me.__SRS = value
			End Set
		End Property
		
		Public Overridable ReadOnly Property Xml() As String
			Get
				Return Serializer.ToXml(Me, Me.GetType)
			End Get
		End Property
		
		Public Shared Function FromXml(ByVal Xml As String) As CenterContextType
			Return CType(Serializer.FromXml(Xml, GetType(CenterContextType)),CenterContextType)
		End Function
	End Class
	
	''' <summary>
	''' A distance: the number is the element's text and the unit an attribute.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.SerializableAttribute(),  _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls"),  _
	 System.Diagnostics.DebuggerStepThroughAttribute()>  _
	Public Class RadiusType
		
		''' <summary>
		''' An enum attribute with no Specified flag, so it is always written, carrying the zero
		''' value when never set.
		''' </summary>
		Private __unit As DistanceUnitType
		
		''' <summary>
		''' Stored as a Decimal and exposed to XML as text through Value; its default of 0 means
		''' Value reads 0 before any assignment.
		''' </summary>
		Private __Value As Decimal
		
		<System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Sub New()
			MyBase.New
		End Sub
		
		<System.Xml.Serialization.XmlAttributeAttribute()>  _
		Public Property unit() As DistanceUnitType
			Get
				Return Me.__unit
			End Get
			Set
				Me.__unit = value
			End Set
		End Property
		
		''' <summary>
		''' The getter formats the Decimal with ToString and the setter parses with Decimal.Parse,
		''' so numeric text is kept as a number. Non-numeric text throws a FormatException and
		''' Nothing throws an ArgumentNullException, during deserialization as well as on direct
		''' assignment.
		''' </summary>
		<System.Xml.Serialization.XmlTextAttribute()>  _
		Public Property Value() As String
			Get
				Return Me.__Value.ToString(System.Globalization.CultureInfo.InvariantCulture)
			End Get
			Set
				Me.__Value = Decimal.Parse(value, System.Globalization.CultureInfo.InvariantCulture)
			End Set
		End Property
		
		Public Overridable ReadOnly Property Xml() As String
			Get
				Return Serializer.ToXml(Me, Me.GetType)
			End Get
		End Property
		
		Public Shared Function FromXml(ByVal Xml As String) As RadiusType
			Return CType(Serializer.FromXml(Xml, GetType(RadiusType)),RadiusType)
		End Function
	End Class
End Namespace
