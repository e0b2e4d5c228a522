Imports System.Xml.Serialization
Imports System.ComponentModel



Namespace ORS.LUS
''' <summary>
''' Maps the point-of-interest part of the location-utility XML schema onto classes that
''' XmlSerializer can read and write, with PointOfInterestType as the root holding an attribute
''' list, a GML point, an address and plain string attributes. Most child objects are exposed twice:
''' an underscore-named property the serializer uses, returning the raw field or converting a typed
''' collection to and from an array, and a hidden property for code that creates an empty child on
''' first read. Xml and the shared FromXml hand an object and a type to Serializer. Polymorphic
''' slots choose their element name from the runtime type of the value.
''' </summary>
<System.SerializableAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Xml.Serialization.XmlRootAttribute("POI", Namespace:="http://www.opengis.net/xls", IsNullable:=false),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls")>  _
Public Class PointOfInterestType
	Inherits AbstractPOIType
	
	''' <summary>
	''' Backing field shared by _POIAttributeList and POIAttributeList; while it stays Nothing the
	''' serializer writes no POIAttributeList element at all.
	''' </summary>
	Private __POIAttributeList As POIAttributeListType
	
	''' <summary>
	''' Shared by _Point and Point; Nothing here means no gml:Point child is written.
	''' </summary>
	Private __Point As PointType
	
	Private __Address As AddressType
	 
	''' <summary>
	''' ID, POIName, phoneNumber and description hold plain text with no format check; a field left
	''' Nothing produces no attribute, and a missing attribute on reading leaves the field Nothing.
	''' </summary>
	Private __ID As String
	
	Private __POIName As String
	
	Private __phoneNumber As String
	
	Private __description As String
	
	''' <summary>
	''' Serialized view of the attribute list: it returns the raw field without creating anything,
	''' so an untouched list is left out of the XML, and on reading the serializer assigns the
	''' parsed object straight into the field.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute("POIAttributeList", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
	Public Property _POIAttributeList() As POIAttributeListType
		Get
			' The cast is to the field's own type, so the value comes back unchanged, Nothing
			' included.
			Return CType(Me.__POIAttributeList,POIAttributeListType)
		End Get
		Set
			Me.__POIAttributeList = value
		End Set
	End Property
	
	''' <summary>
	''' Code-facing accessor hidden from XML; the first read stores a new empty
	''' POIAttributeListType, so after any read the element will be written even if nothing was
	''' added to it.
	''' </summary>
	<System.Xml.Serialization.XmlIgnoreAttribute()>  _
	Public Property POIAttributeList() As POIAttributeListType
		Get
			If (Me.__POIAttributeList Is Nothing) Then
				Me.__POIAttributeList = New POIAttributeListType
			End If
			Return Me.__POIAttributeList
		End Get
		Set
			Me.__POIAttributeList = value
		End Set
	End Property
	
	''' <summary>
	''' The Point element is qualified with the GML namespace rather than the XLS namespace used by
	''' the class, so it is written with a different namespace prefix than its siblings.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute("Point", Namespace:="http://www.opengis.net/gml", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
	Public Property _Point() As PointType
		Get
			Return CType(Me.__Point,PointType)
		End Get
		Set
			Me.__Point = value
		End Set
	End Property
	
	''' <summary>
	''' Same lazy pattern as POIAttributeList: merely reading Point on a fresh instance creates an
	''' empty PointType that will then be serialized.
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
	''' Raw access for the serializer; stays Nothing until an address is assigned here or Address is
	''' read.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute("Address", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
	Public Property _Address() As AddressType
		Get
			Return CType(Me.__Address,AddressType)
		End Get
		Set
			Me.__Address = value
		End Set
	End Property
	
	''' <summary>
	''' Creates and keeps an AddressType on first read, so later reads return the same object and
	''' edits made through it reach the XML.
	''' </summary>
	<System.Xml.Serialization.XmlIgnoreAttribute()>  _
	Public Property Address() As AddressType
		Get
			If (Me.__Address Is Nothing) Then
				Me.__Address = New AddressType
			End If
			Return Me.__Address
		End Get
		Set
			Me.__Address = value
		End Set
	End Property
	
	''' <summary>
	''' Written as an unqualified attribute of POI; the brackets only escape the identifier in VB
	''' and do not change the attribute name.
	''' </summary>
	<System.Xml.Serialization.XmlAttributeAttribute()>  _
	Public Property [ID]() As String
		Get
			Return Me.__ID
		End Get
		Set
			Me.__ID = value
		End Set
	End Property
	
	<System.Xml.Serialization.XmlAttributeAttribute()>  _
	Public Property [POIName]() As String
		Get
			Return Me.__POIName
		End Get
		Set
			Me.__POIName = value
		End Set
	End Property
	
	<System.Xml.Serialization.XmlAttributeAttribute()>  _
	Public Property [phoneNumber]() As String
		Get
			Return Me.__phoneNumber
		End Get
		Set
			Me.__phoneNumber = value
		End Set
	End Property
	
	<System.Xml.Serialization.XmlAttributeAttribute()>  _
	Public Property [description]() As String
		Get
			Return Me.__description
		End Get
		Set
			Me.__description = value
		End Set
	End Property
	
	''' <summary>
    ''' Converts the serializable tree to an XML string. 
    ''' </summary>
    ''' <returns>String containing the XML representation.</returns>
	Public Overrides ReadOnly Property Xml() As String
		Get
			' Passes the runtime type rather than GetType(PointOfInterestType), so an instance of
			' a derived class is written with that class's own mapping and members.
			Return Serializer.ToXml(Me, Me.GetType)
		End Get
	End Property
	
	''' <summary>
    ''' Deserializes the instance from the specified XML. 
    ''' </summary>
    ''' <param name="Xml">String containing the XML representation of an instance of PointOfInterestType.</param>
    ''' <returns>Instance of PointOfInterestType.</returns>
	Public Shared Function FromXml(Xml As String) As PointOfInterestType
		' Serializer returns an Object that is cast back; CType raises an InvalidCastException if
		' the result is of another type, and a Nothing result passes through as Nothing.
		Return CType(Serializer.FromXml(Xml, GetType(PointOfInterestType)),PointOfInterestType)
	End Function
    
    ''' <summary>
    ''' Overrides the declaration inherited from AbstractPOIType and places the attribute in the
    ''' XMLSchema-instance namespace, so it appears as xsi:schemaLocation on the root.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")>  _
    Public Overrides Property schemaLocation() As String
    Get
        ' Always returns the same namespace-and-location pair; the empty setter drops whatever is
        ' assigned, so a schemaLocation read from incoming XML is not kept and every output
        ' carries this value.
        Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/LocationUtilityService.xsd"
    End Get
    Set(ByVal value As String)
    End Set
    End Property
End Class

''' <summary>
''' Type defining a list of customizable point of interest specifications.
''' </summary>
<System.SerializableAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Xml.Serialization.XmlRootAttribute("POIAttributeList", Namespace:="http://www.opengis.net/xls", IsNullable:=false),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls")>  _
Public Class POIAttributeListType
	
	''' <summary>
	''' Reference-system entries shared by _ReferenceSystem, which converts them to and from an
	''' array for the serializer, and ReferenceSystem, which hands the collection to code.
	''' </summary>
	Private __ReferenceSystem As AbstractNamedReferenceSystemCollection
	
	Private __POIInfoList As POIInfoTypeCollection
	
	''' <summary>
	''' Reference system list
	''' </summary>
	<System.Xml.Serialization.XmlArrayItemAttribute("_NamedReferenceSystem", IsNullable:=false),  _
	 System.Xml.Serialization.XmlArrayAttribute("ReferenceSystem")>  _
	Public Property _ReferenceSystem() As AbstractNamedReferenceSystem()
		Get
			' Written as one ReferenceSystem wrapper element with a _NamedReferenceSystem child
			' per entry; because every entry is a subclass of the abstract type, each child is
			' tagged with xsi:type naming NAICSType, SICType or NACEType, which the XmlInclude
			' list on AbstractNamedReferenceSystem allows.
			Return AbstractNamedReferenceSystemCollection.ToArray(Me.__ReferenceSystem)
		End Get
		Set
			' On reading, the serializer builds the array and assigns it here, so the field is
			' replaced by whatever FromArray returns rather than being added to.
			Me.__ReferenceSystem = AbstractNamedReferenceSystemCollection.FromArray(value)
		End Set
	End Property
	
	<System.Xml.Serialization.XmlIgnoreAttribute()>  _
	Public Property ReferenceSystem() As AbstractNamedReferenceSystemCollection
		Get
			' Creates an empty collection on first read so callers can add entries without a null
			' check; that empty collection is then what _ReferenceSystem converts on the next
			' write.
			If (Me.__ReferenceSystem Is Nothing) Then
				Me.__ReferenceSystem = New AbstractNamedReferenceSystemCollection
			End If
			Return Me.__ReferenceSystem
		End Get
		Set
			Me.__ReferenceSystem = value
		End Set
	End Property
	
	''' <summary>
	''' Point of interest information list
	''' </summary>
	<System.Xml.Serialization.XmlArrayItemAttribute("POIInfo", IsNullable:=false),  _
	 System.Xml.Serialization.XmlArrayAttribute("POIInfoList")>  _
	Public Property _POIInfoList() As POIInfoType()
		Get
			' POIInfoList is written as a wrapper element holding one POIInfo child per entry,
			' unlike POIInfoListType below, which writes its POIInfo children without a wrapper.
			Return POIInfoTypeCollection.ToArray(Me.__POIInfoList)
		End Get
		Set
			' Set by the serializer after it has read every POIInfo child; the array is turned
			' into the typed collection through FromArray.
			Me.__POIInfoList = POIInfoTypeCollection.FromArray(value)
		End Set
	End Property
	
	<System.Xml.Serialization.XmlIgnoreAttribute()>  _
	Public Property POIInfoList() As POIInfoTypeCollection
		Get
			' Lazily creates the collection so code can call Add straight away.
			If (Me.__POIInfoList Is Nothing) Then
				Me.__POIInfoList = New POIInfoTypeCollection
			End If
			Return Me.__POIInfoList
		End Get
		Set
			Me.__POIInfoList = value
		End Set
	End Property
	
	''' <summary>
    ''' Converts the serializable tree to an XML string. 
    ''' </summary>
    ''' <returns>String containing the XML representation.</returns>
	Public Overridable ReadOnly Property Xml() As String
		Get
			' Uses the runtime type so a derived instance serializes with its extra members.
			Return Serializer.ToXml(Me, Me.GetType)
		End Get
	End Property
	
	''' <summary>
    ''' Deserializes the instance from the specified XML. 
    ''' </summary>
    ''' <param name="Xml">String containing the XML representation of an instance of POIAttributeListType.</param>
    ''' <returns>Instance of POIAttributeListType.</returns>
	Public Shared Function FromXml(Xml As String) As POIAttributeListType
		' The cast raises an InvalidCastException if Serializer yields an object of another type.
		Return CType(Serializer.FromXml(Xml, GetType(POIAttributeListType)),POIAttributeListType)
	End Function
End Class

''' <summary>
''' The POIInfoList element is used to indicate information about the POI not covered by the established POIAttributes
''' </summary>
<System.SerializableAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Xml.Serialization.XmlRootAttribute("POIInfoList", Namespace:="http://www.opengis.net/xls", IsNullable:=false),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls")>  _
Public Class POIInfoListType
	
	''' <summary>
	''' Entries are written as repeated POIInfo elements directly under the POIInfoList root.
	''' </summary>
	Private __POIInfo As POIInfoTypeCollection
	
	<System.Xml.Serialization.XmlElementAttribute("POIInfo", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
	Public Property _POIInfo() As POIInfoType()
		Get
			' Because the array property carries XmlElement rather than XmlArray, each entry
			' becomes a sibling POIInfo element with no extra wrapper; a Nothing or empty array
			' produces no children.
			Return POIInfoTypeCollection.ToArray(Me.__POIInfo)
		End Get
		Set
			Me.__POIInfo = POIInfoTypeCollection.FromArray(value)
		End Set
	End Property
	
	<System.Xml.Serialization.XmlIgnoreAttribute()>  _
	Public Property POIInfo() As POIInfoTypeCollection
		Get
			' Lazily creates the collection on first read, as the other list accessors do.
			If (Me.__POIInfo Is Nothing) Then
				Me.__POIInfo = New POIInfoTypeCollection
			End If
			Return Me.__POIInfo
		End Get
		Set
			Me.__POIInfo = value
		End Set
	End Property
	
	''' <summary>
    ''' Converts the serializable tree to an XML string. 
    ''' </summary>
    ''' <returns>String containing the XML representation.</returns>
	Public Overridable ReadOnly Property Xml() As String
		Get
			Return Serializer.ToXml(Me, Me.GetType)
		End Get
	End Property
	
	''' <summary>
    ''' Deserializes the instance from the specified XML. 
    ''' </summary>
    ''' <param name="Xml">String containing the XML representation of an instance of POIInfoListType.</param>
    ''' <returns>Instance of POIInfoListType.</returns>
	Public Shared Function FromXml(Xml As String) As POIInfoListType
		Return CType(Serializer.FromXml(Xml, GetType(POIInfoListType)),POIInfoListType)
	End Function
	
	''' <summary>
	''' Overridable here, so a derived class may supply a different location; the getter still
	''' returns a fixed string and the setter ignores input.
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
''' The POIInfo element provides generic capability for expansion and includes a name for specificity.
''' </summary>
<System.SerializableAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Xml.Serialization.XmlRootAttribute("POIInfo", Namespace:="http://www.opengis.net/xls", IsNullable:=false),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls")>  _
Public Class POIInfoType
	
	''' <summary>
	''' name and value form a free-form pair written as two attributes of POIInfo; neither is
	''' checked, and either one left Nothing is omitted.
	''' </summary>
	Private __name As String
	
	Private __value As String
	
	<System.Xml.Serialization.XmlAttributeAttribute()>  _
	Public Property [name]() As String
		Get
			Return Me.__name
		End Get
		Set
			Me.__name = value
		End Set
	End Property
	
	<System.Xml.Serialization.XmlAttributeAttribute()>  _
	Public Property [value]() As String
		Get
			Return Me.__value
		End Get
		Set
			' Inside this setter the bare name resolves to the implicit setter parameter, not to
			' the property of the same name, so the incoming value is what gets stored.
			Me.__value = value
		End Set
	End Property
	
	''' <summary>
    ''' Converts the serializable tree to an XML string. 
    ''' </summary>
    ''' <returns>String containing the XML representation.</returns>
	Public Overridable ReadOnly Property Xml() As String
		Get
			Return Serializer.ToXml(Me, Me.GetType)
		End Get
	End Property
	
	''' <summary>
    ''' Deserializes the instance from the specified XML. 
    ''' </summary>
    ''' <param name="Xml">String containing the XML representation of an instance of POIInfoType.</param>
    ''' <returns>Instance of POIInfoType.</returns>
	Public Shared Function FromXml(Xml As String) As POIInfoType
		Return CType(Serializer.FromXml(Xml, GetType(POIInfoType)),POIInfoType)
	End Function
End Class

''' <summary>
''' A coded reference used to describe a POI using established standards (NAICS, SIC, etc).  Can be repeated to reference equivalent codes in different systems.
''' </summary>
<System.SerializableAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Xml.Serialization.XmlRootAttribute("ReferenceSystem", Namespace:="http://www.opengis.net/xls", IsNullable:=false),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls")>  _
Public Class ReferenceSystemType
	
	''' <summary>
	''' Reference system specification
	''' </summary>
	Private __Items As AbstractNamedReferenceSystemCollection
	
	''' <summary>
	''' The element name decides the concrete type: NAICSType, SICType and NACEType entries are
	''' written under their own names and read back into the matching class; an entry of any other
	''' AbstractNamedReferenceSystem subclass has no name here and cannot be serialized.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute("NAICS", GetType(NAICSType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
	 System.Xml.Serialization.XmlElementAttribute("SIC", GetType(SICType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
	 System.Xml.Serialization.XmlElementAttribute("NACE", GetType(NACEType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
	Public Property _Items() As AbstractNamedReferenceSystem()
		Get
			' Entries appear directly as NAICS, SIC or NACE children of ReferenceSystem, in
			' collection order, so equivalent codes from several systems can sit side by side.
			Return AbstractNamedReferenceSystemCollection.ToArray(Me.__Items)
		End Get
		Set
			' On reading, the parsed array replaces the field through FromArray.
			Me.__Items = AbstractNamedReferenceSystemCollection.FromArray(value)
		End Set
	End Property
	
	<System.Xml.Serialization.XmlIgnoreAttribute()>  _
	Public Property Items() As AbstractNamedReferenceSystemCollection
		Get
			' Lazily creates the collection on first read so entries can be added without a null
			' check.
			If (Me.__Items Is Nothing) Then
				Me.__Items = New AbstractNamedReferenceSystemCollection
			End If
			Return Me.__Items
		End Get
		Set
			Me.__Items = value
		End Set
	End Property
	
	''' <summary>
    ''' Converts the serializable tree to an XML string. 
    ''' </summary>
    ''' <returns>String containing the XML representation.</returns>
	Public Overridable ReadOnly Property Xml() As String
		Get
			Return Serializer.ToXml(Me, Me.GetType)
		End Get
	End Property
	
	''' <summary>
    ''' Deserializes the instance from the specified XML. 
    ''' </summary>
    ''' <param name="Xml">String containing the XML representation of an instance of ReferenceSystemType.</param>
    ''' <returns>Instance of ReferenceSystemType.</returns>
	Public Shared Function FromXml(Xml As String) As ReferenceSystemType
		Return CType(Serializer.FromXml(Xml, GetType(ReferenceSystemType)),ReferenceSystemType)
	End Function
	
	''' <summary>
	''' Fixed xsi:schemaLocation for a ReferenceSystem root; the setter discards any assigned or
	''' parsed value.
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
''' Primes offset from AbstractNamedReference for specific codings (SIC, NAICS)
''' </summary>
<System.SerializableAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(NAICSType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(SICType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(NACEType)),  _
 System.Xml.Serialization.XmlRootAttribute("_NamedReferenceSystem", Namespace:="http://www.opengis.net/xls", IsNullable:=false),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls")>  _
Public MustInherit Class AbstractNamedReferenceSystem
	
	''' <summary>
    ''' Converts the serializable tree to an XML string. 
    ''' </summary>
    ''' <returns>String containing the XML representation.</returns>
	Public Overridable ReadOnly Property Xml() As String
		Get
			' The runtime type is passed, so calling Xml on a NAICSType held through this base
			' reference still writes with NAICSType's own mapping and root name.
			Return Serializer.ToXml(Me, Me.GetType)
		End Get
	End Property
	
	''' <summary>
    ''' Deserializes the instance from the specified XML. 
    ''' </summary>
    ''' <param name="Xml">String containing the XML representation of an instance of AbstractNamedReferenceSystem.</param>
    ''' <returns>Instance of AbstractNamedReferenceSystem.</returns>
	Public Shared Function FromXml(Xml As String) As AbstractNamedReferenceSystem
		' Deserializes against the abstract type, which cannot be instantiated; the serializer can
		' only return an object when the XML names one of the included subclasses through
		' xsi:type.
		Return CType(Serializer.FromXml(Xml, GetType(AbstractNamedReferenceSystem)),AbstractNamedReferenceSystem)
	End Function
End Class

''' <summary>
''' Describes the POI NAICS Coding System
''' </summary>
<System.SerializableAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Xml.Serialization.XmlRootAttribute("NAICS", Namespace:="http://www.opengis.net/xls", IsNullable:=false),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls")>  _
Public Class NAICSType
	Inherits AbstractNamedReferenceSystem
	
	''' <summary>
	''' NAICS codes are kept as three free strings, type, subType and category; nothing checks their
	''' format or their consistency with each other.
	''' </summary>
	Private __type As String
	
	Private __subType As String
	
	Private __category As String
	
	<System.Xml.Serialization.XmlAttributeAttribute()>  _
	Public Property [type]() As String
		Get
			Return Me.__type
		End Get
		Set
			Me.__type = value
		End Set
	End Property
	
	<System.Xml.Serialization.XmlAttributeAttribute()>  _
	Public Property [subType]() As String
		Get
			Return Me.__subType
		End Get
		Set
			Me.__subType = value
		End Set
	End Property
	
	<System.Xml.Serialization.XmlAttributeAttribute()>  _
	Public Property [category]() As String
		Get
			Return Me.__category
		End Get
		Set
			Me.__category = value
		End Set
	End Property
	
	''' <summary>
    ''' Converts the serializable tree to an XML string. 
    ''' </summary>
    ''' <returns>String containing the XML representation.</returns>
	Public Overrides ReadOnly Property Xml() As String
		Get
			' Overrides the base Xml but does the same thing; both pass the runtime type.
			Return Serializer.ToXml(Me, Me.GetType)
		End Get
	End Property
	
	''' <summary>
    ''' Deserializes the instance from the specified XML. 
    ''' </summary>
    ''' <param name="Xml">String containing the XML representation of an instance of NAICSType.</param>
    ''' <returns>Instance of NAICSType.</returns>
	Public Shared Function FromXml(Xml As String) As NAICSType
		Return CType(Serializer.FromXml(Xml, GetType(NAICSType)),NAICSType)
	End Function
	
	''' <summary>
	''' The abstract base declares no schemaLocation, so each coding class adds its own fixed one.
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
''' Describes the POI SIC Coding System
''' </summary>
<System.SerializableAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Xml.Serialization.XmlRootAttribute("SIC", Namespace:="http://www.opengis.net/xls", IsNullable:=false),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls")>  _
Public Class SICType
	Inherits AbstractNamedReferenceSystem
	
	''' <summary>
	''' Same three attributes as NAICSType plus code; the two classes share no base members, so a
	''' change to one is not carried over to the other.
	''' </summary>
	Private __type As String
	
	Private __subType As String
	
	Private __category As String
	
	Private __code As String
	
	<System.Xml.Serialization.XmlAttributeAttribute()>  _
	Public Property [type]() As String
		Get
			Return Me.__type
		End Get
		Set
			Me.__type = value
		End Set
	End Property
	
	<System.Xml.Serialization.XmlAttributeAttribute()>  _
	Public Property [subType]() As String
		Get
			Return Me.__subType
		End Get
		Set
			Me.__subType = value
		End Set
	End Property
	
	<System.Xml.Serialization.XmlAttributeAttribute()>  _
	Public Property [category]() As String
		Get
			Return Me.__category
		End Get
		Set
			Me.__category = value
		End Set
	End Property
	
	<System.Xml.Serialization.XmlAttributeAttribute()>  _
	Public Property [code]() As String
		Get
			Return Me.__code
		End Get
		Set
			Me.__code = value
		End Set
	End Property
	
	''' <summary>
    ''' Converts the serializable tree to an XML string. 
    ''' </summary>
    ''' <returns>String containing the XML representation.</returns>
	Public Overrides ReadOnly Property Xml() As String
		Get
			' Serializes this SICType with its own mapping, root SIC.
			Return Serializer.ToXml(Me, Me.GetType)
		End Get
	End Property
	
	''' <summary>
    ''' Deserializes the instance from the specified XML. 
    ''' </summary>
    ''' <param name="Xml">String containing the XML representation of an instance of SICType.</param>
    ''' <returns>Instance of SICType.</returns>
	Public Shared Function FromXml(Xml As String) As SICType
		Return CType(Serializer.FromXml(Xml, GetType(SICType)),SICType)
	End Function
	
	''' <summary>
	''' Fixed xsi:schemaLocation; the setter ignores input.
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
''' Describes the Classification of Business Coding System
''' </summary>
<System.SerializableAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Xml.Serialization.XmlRootAttribute("NACE", Namespace:="http://www.opengis.net/xls", IsNullable:=false),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls")>  _
Public Class NACEType
	Inherits AbstractNamedReferenceSystem
	
	''' <summary>
	''' NACE uses division, group, class and description in place of the type fields of NAICS and
	''' SIC.
	''' </summary>
	Private __division As String
	
	Private __group As String
	
	Private __class As String
	
	Private __description As String
	
	<System.Xml.Serialization.XmlAttributeAttribute()>  _
	Public Property [division]() As String
		Get
			Return Me.__division
		End Get
		Set
			Me.__division = value
		End Set
	End Property
	
	<System.Xml.Serialization.XmlAttributeAttribute()>  _
	Public Property [group]() As String
		Get
			Return Me.__group
		End Get
		Set
			Me.__group = value
		End Set
	End Property
	
	''' <summary>
	''' The brackets are required because Class is a VB keyword; the XML attribute is still named
	''' class.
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
	Public Property [description]() As String
		Get
			Return Me.__description
		End Get
		Set
			Me.__description = value
		End Set
	End Property
	
	''' <summary>
    ''' Converts the serializable tree to an XML string. 
    ''' </summary>
    ''' <returns>String containing the XML representation.</returns>
	Public Overrides ReadOnly Property Xml() As String
		Get
			' Serializes with NACEType's mapping, root NACE.
			Return Serializer.ToXml(Me, Me.GetType)
		End Get
	End Property
	
	''' <summary>
    ''' Deserializes the instance from the specified XML. 
    ''' </summary>
    ''' <param name="Xml">String containing the XML representation of an instance of NACEType.</param>
    ''' <returns>Instance of NACEType.</returns>
	Public Shared Function FromXml(Xml As String) As NACEType
		Return CType(Serializer.FromXml(Xml, GetType(NACEType)),NACEType)
	End Function
	
	''' <summary>
	''' Fixed xsi:schemaLocation; the setter ignores input.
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
''' Identifies an ‘area of interest’ that is used as a spatial filter on the request.
''' </summary>
<System.SerializableAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Xml.Serialization.XmlRootAttribute("AOI", Namespace:="http://www.opengis.net/xls", IsNullable:=false),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls")>  _
Public Class AreaOfInterestType
	Inherits AbstractDataType
	
	''' <summary>
	''' Area of Interest – serves as the spatial extents to constrain the query.
	''' </summary>
	Private __Item As Object
	
	''' <summary>
	''' Item is typed Object, so any value compiles, but only PolygonType, EnvelopeType and
	''' CircleByCenterPointType have an element name; the GML element name both records the type on
	''' writing and selects it on reading, and a value of any other type cannot be serialized.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute("Polygon", GetType(PolygonType), Namespace:="http://www.opengis.net/gml", Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
	 System.Xml.Serialization.XmlElementAttribute("Envelope", GetType(EnvelopeType), Namespace:="http://www.opengis.net/gml", Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
	 System.Xml.Serialization.XmlElementAttribute("CircleByCenterPoint", GetType(CircleByCenterPointType), Namespace:="http://www.opengis.net/gml", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
	Public Property Item() As Object
		Get
			' Returns the stored shape as Object; callers test its type to learn which of the
			' three shapes was read.
			Return Me.__Item
		End Get
		Set
			Me.__Item = value
		End Set
	End Property
	
	''' <summary>
    ''' Converts the serializable tree to an XML string. 
    ''' </summary>
    ''' <returns>String containing the XML representation.</returns>
	Public Overrides ReadOnly Property Xml() As String
		Get
			' Writes the AOI root with whichever shape Item holds; Item left Nothing writes no
			' shape child.
			Return Serializer.ToXml(Me, Me.GetType)
		End Get
	End Property
	
	''' <summary>
    ''' Deserializes the instance from the specified XML. 
    ''' </summary>
    ''' <param name="Xml">String containing the XML representation of an instance of AreaOfInterestType.</param>
    ''' <returns>Instance of AreaOfInterestType.</returns>
	Public Shared Function FromXml(Xml As String) As AreaOfInterestType
		' The cast raises an InvalidCastException if Serializer yields an object of another type.
		Return CType(Serializer.FromXml(Xml, GetType(AreaOfInterestType)),AreaOfInterestType)
	End Function
	
	''' <summary>
	''' Overrides the declaration inherited from AbstractDataType; the getter always returns the
	''' same pair and the setter drops any value.
	''' </summary>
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
''' Primes next part of offset from AbstractLocation to incorporate Address components and permit "pure" Address instance elements
''' </summary>
<System.SerializableAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(AddressType)),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls")>  _
Public MustInherit Class AbstractAddressType
	Inherits AbstractLocationType
	
	''' <summary>
	''' addressee and countryCode are attributes carried by every address subclass, of which
	''' AddressType is the only one listed for inclusion.
	''' </summary>
	Private __addressee As String
	
	Private __countryCode As String
	
	''' <summary>
	''' Name of the person, company or other entity to whom shipment is being directed.
	''' </summary>
	<System.Xml.Serialization.XmlAttributeAttribute()>  _
	Public Property [addressee]() As String
		Get
			Return Me.__addressee
		End Get
		Set
			Me.__addressee = value
		End Set
	End Property
	
	''' <summary>
	''' Kept as a free string; no country-code format is checked.
	''' </summary>
	<System.Xml.Serialization.XmlAttributeAttribute()>  _
	Public Property [countryCode]() As String
		Get
			Return Me.__countryCode
		End Get
		Set
			Me.__countryCode = value
		End Set
	End Property
	
	''' <summary>
    ''' Converts the serializable tree to an XML string. 
    ''' </summary>
    ''' <returns>String containing the XML representation.</returns>
	Public Overrides ReadOnly Property Xml() As String
		Get
			' Overrides the Xml inherited from AbstractLocationType and passes the runtime type,
			' so an AddressType writes its own members.
			Return Serializer.ToXml(Me, Me.GetType)
		End Get
	End Property
	
	''' <summary>
    ''' Deserializes the instance from the specified XML. 
    ''' </summary>
    ''' <param name="Xml">String containing the XML representation of an instance of AbstractAddressType.</param>
    ''' <returns>Instance of AbstractAddressType.</returns>
	Public Shared Function FromXml(Xml As String) As AbstractAddressType
		' This class declares no XmlRoot and cannot be instantiated, so reading only yields an
		' object when the XML names a concrete subclass such as AddressType through xsi:type.
		Return CType(Serializer.FromXml(Xml, GetType(AbstractAddressType)),AbstractAddressType)
	End Function
End Class

''' <summary>
''' Addresses to a specific building or street name
''' </summary>
<System.SerializableAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Xml.Serialization.XmlRootAttribute("StreetAddress", Namespace:="http://www.opengis.net/xls", IsNullable:=false),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls")>  _
Public Class StreetAddressType
	
	''' <summary>
	''' Building location
	''' </summary>
	Private __Item As AbstractStreetLocatorType
	
	''' <summary>
	''' street name on which the address is located.
	''' </summary>
	Private __Street As StreetNameTypeCollection
	
	''' <summary>
	''' A BuildingLocatorType value is written as Building and a Building element is read back into
	''' one; _StreetLocation maps the abstract base, so on reading it only yields an object when an
	''' xsi:type names a concrete class.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute("Building", GetType(BuildingLocatorType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
	 System.Xml.Serialization.XmlElementAttribute("_StreetLocation", GetType(AbstractStreetLocatorType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
	Public Property Item() As AbstractStreetLocatorType
		Get
			' Holds at most one locator; assigning a new one replaces the previous one.
			Return Me.__Item
		End Get
		Set
			Me.__Item = value
		End Set
	End Property
	
	<System.Xml.Serialization.XmlElementAttribute("Street", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
	Public Property _Street() As StreetNameType()
		Get
			' Each street name becomes a repeated Street element directly under StreetAddress, in
			' collection order.
			Return StreetNameTypeCollection.ToArray(Me.__Street)
		End Get
		Set
			' On reading, the parsed array replaces the field through FromArray.
			Me.__Street = StreetNameTypeCollection.FromArray(value)
		End Set
	End Property
	
	<System.Xml.Serialization.XmlIgnoreAttribute()>  _
	Public Property Street() As StreetNameTypeCollection
		Get
			' Lazily creates the collection so code can add streets without a null check.
			If (Me.__Street Is Nothing) Then
				Me.__Street = New StreetNameTypeCollection
			End If
			Return Me.__Street
		End Get
		Set
			Me.__Street = value
		End Set
	End Property
	
	''' <summary>
    ''' Converts the serializable tree to an XML string. 
    ''' </summary>
    ''' <returns>String containing the XML representation.</returns>
	Public Overridable ReadOnly Property Xml() As String
		Get
			' Writes a StreetAddress root using the runtime type.
			Return Serializer.ToXml(Me, Me.GetType)
		End Get
	End Property
	
	''' <summary>
    ''' Deserializes the instance from the specified XML. 
    ''' </summary>
    ''' <param name="Xml">String containing the XML representation of an instance of StreetAddressType.</param>
    ''' <returns>Instance of StreetAddressType.</returns>
	Public Shared Function FromXml(Xml As String) As StreetAddressType
		Return CType(Serializer.FromXml(Xml, GetType(StreetAddressType)),StreetAddressType)
	End Function
	
	''' <summary>
	''' Fixed xsi:schemaLocation; the setter discards assigned or parsed values.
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
''' Prime type supporting further derivation of street location attributes
''' </summary>
<System.SerializableAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(BuildingLocatorType)),  _
 System.Xml.Serialization.XmlRootAttribute("_StreetLocation", Namespace:="http://www.opengis.net/xls", IsNullable:=false),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls")>  _
Public MustInherit Class AbstractStreetLocatorType
	
	''' <summary>
    ''' Converts the serializable tree to an XML string. 
    ''' </summary>
    ''' <returns>String containing the XML representation.</returns>
	Public Overridable ReadOnly Property Xml() As String
		Get
			' The runtime type is passed, so a BuildingLocatorType referenced through this base
			' still serializes as Building.
			Return Serializer.ToXml(Me, Me.GetType)
		End Get
	End Property
	
	''' <summary>
    ''' Deserializes the instance from the specified XML. 
    ''' </summary>
    ''' <param name="Xml">String containing the XML representation of an instance of AbstractStreetLocatorType.</param>
    ''' <returns>Instance of AbstractStreetLocatorType.</returns>
	Public Shared Function FromXml(Xml As String) As AbstractStreetLocatorType
		' Reading against the abstract type only succeeds when the XML names BuildingLocatorType,
		' the one included subclass, because this class cannot be instantiated.
		Return CType(Serializer.FromXml(Xml, GetType(AbstractStreetLocatorType)),AbstractStreetLocatorType)
	End Function
End Class

''' <summary>
''' Street locator may either be a building name or number
''' </summary>
<System.SerializableAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Xml.Serialization.XmlRootAttribute("Building", Namespace:="http://www.opengis.net/xls", IsNullable:=false),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls")>  _
Public Class BuildingLocatorType
	Inherits AbstractStreetLocatorType
	
	''' <summary>
	''' Building number (754, 7/11 foo).
	''' </summary>
	Private __number As String
	
	''' <summary>
	''' Designates a sub-identification of an address (apartment, office suite, etc.)
	''' </summary>
	Private __subdivision As String
	
	''' <summary>
	''' Name of a building (Pentagon for example).
	''' </summary>
	Private __buildingName As String
	
	''' <summary>
	''' Kept as a string, so letters and fractions pass unchanged and no numeric parsing or range
	''' check applies.
	''' </summary>
	<System.Xml.Serialization.XmlAttributeAttribute()>  _
	Public Property [number]() As String
		Get
			Return Me.__number
		End Get
		Set
			Me.__number = value
		End Set
	End Property
	
	''' <summary>
	''' Written as a subdivision attribute of Building; Nothing omits it.
	''' </summary>
	<System.Xml.Serialization.XmlAttributeAttribute()>  _
	Public Property [subdivision]() As String
		Get
			Return Me.__subdivision
		End Get
		Set
			Me.__subdivision = value
		End Set
	End Property
	
	''' <summary>
	''' Written as a buildingName attribute; a building may be given by name, number or both, and
	''' nothing here requires either.
	''' </summary>
	<System.Xml.Serialization.XmlAttributeAttribute()>  _
	Public Property [buildingName]() As String
		Get
			Return Me.__buildingName
		End Get
		Set
			Me.__buildingName = value
		End Set
	End Property
	
	''' <summary>
    ''' Converts the serializable tree to an XML string. 
    ''' </summary>
    ''' <returns>String containing the XML representation.</returns>
	Public Overrides ReadOnly Property Xml() As String
		Get
			' Writes a Building root with this class's attributes.
			Return Serializer.ToXml(Me, Me.GetType)
		End Get
	End Property
	
	''' <summary>
    ''' Deserializes the instance from the specified XML. 
    ''' </summary>
    ''' <param name="Xml">String containing the XML representation of an instance of BuildingLocatorType.</param>
    ''' <returns>Instance of BuildingLocatorType.</returns>
	Public Shared Function FromXml(Xml As String) As BuildingLocatorType
		Return CType(Serializer.FromXml(Xml, GetType(BuildingLocatorType)),BuildingLocatorType)
	End Function
	
	''' <summary>
	''' Fixed xsi:schemaLocation; the setter ignores input.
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
''' Street name as defined in the FGDC and TIGER specifications
''' </summary>
<System.SerializableAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Xml.Serialization.XmlRootAttribute("Street", Namespace:="http://www.opengis.net/xls", IsNullable:=false),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls")>  _
Public Class StreetNameType
	
	''' <summary>
	''' Each part of the street name is a separate attribute of Street, while the name text itself
	''' goes into Value as element content.
	''' </summary>
	Private __directionalPrefix As String
	
	Private __typePrefix As String
	
	Private __officialName As String
	
	Private __typeSuffix As String
	
	Private __directionalSuffix As String
	
	''' <summary>
	''' An enum field always has a value, its default being the zero value, so the separate
	''' Specified flag is what tells "not given" apart from that value.
	''' </summary>
	Private __muniOctant As CompassPointEnumeration
	
	''' <summary>
	''' Follows the XmlSerializer Specified convention: while False, muniOctant is left out of the
	''' XML, and on reading the serializer sets it True when the attribute is present.
	''' </summary>
	Private __muniOctantSpecified As Boolean
	
	Private __Value As String
	
	''' <summary>
	''' First term identifying a road (N., S. for example).
	''' </summary>
	<System.Xml.Serialization.XmlAttributeAttribute()>  _
	Public Property [directionalPrefix]() As String
		Get
			Return Me.__directionalPrefix
		End Get
		Set
			Me.__directionalPrefix = value
		End Set
	End Property
	
	''' <summary>
	''' First term identifying a road (E.G, 'Via').
	''' </summary>
	<System.Xml.Serialization.XmlAttributeAttribute()>  _
	Public Property [typePrefix]() As String
		Get
			Return Me.__typePrefix
		End Get
		Set
			Me.__typePrefix = value
		End Set
	End Property
	
	''' <summary>
	''' Final term identifying a road (E.G., 'Dellwood');.
	''' </summary>
	<System.Xml.Serialization.XmlAttributeAttribute()>  _
	Public Property [officialName]() As String
		Get
			Return Me.__officialName
		End Get
		Set
			Me.__officialName = value
		End Set
	End Property
	
	''' <summary>
	''' Second term identifying a road (E.G. St, Ave, Road).
	''' </summary>
	<System.Xml.Serialization.XmlAttributeAttribute()>  _
	Public Property [typeSuffix]() As String
		Get
			Return Me.__typeSuffix
		End Get
		Set
			Me.__typeSuffix = value
		End Set
	End Property
	
	''' <summary>
	''' Second term identifying a road (Way, Pike for example)
	''' </summary>
	<System.Xml.Serialization.XmlAttributeAttribute()>  _
	Public Property [directionalSuffix]() As String
		Get
			Return Me.__directionalSuffix
		End Get
		Set
			Me.__directionalSuffix = value
		End Set
	End Property
	
	''' <summary>
	''' Indicates location in a municipality by compass point (Central Alexandria, for example).
	''' </summary>
	<System.Xml.Serialization.XmlAttributeAttribute()>  _
	Public Property [muniOctant]() As CompassPointEnumeration
		Get
			Return Me.__muniOctant
		End Get
		Set
			' Stores the octant first and then marks it specified in the next line.
			Me.__muniOctant = value
			' Assigning any octant, even the default one, marks it specified, so callers need not
			' set the flag themselves; to drop the attribute again, set muniOctantSpecified to
			' False after assigning.
			Me.muniOctantSpecified = True
		End Set
	End Property
	
	''' <summary>
	''' Hidden from XML itself; it only decides whether muniOctant is written.
	''' </summary>
	<System.Xml.Serialization.XmlIgnoreAttribute()>  _
	Public Property [muniOctantSpecified]() As Boolean
		Get
			Return Me.__muniOctantSpecified
		End Get
		Set
			Me.__muniOctantSpecified = value
		End Set
	End Property
	
	''' <summary>
	''' Street name.
	''' </summary>
	<System.Xml.Serialization.XmlTextAttribute()>  _
	Public Property Value() As String
		Get
			' Serialized as the text content of Street rather than as an attribute, so the
			' attributes above and this text describe the same name together.
			Return Me.__Value
		End Get
		Set
			' As in POIInfoType, the bare name here is the implicit setter parameter, so the
			' incoming text is stored.
			Me.__Value = value
		End Set
	End Property
	
	''' <summary>
    ''' Converts the serializable tree to an XML string. 
    ''' </summary>
    ''' <returns>String containing the XML representation.</returns>
	Public Overridable ReadOnly Property Xml() As String
		Get
			' Writes a Street root with its attributes and text using the runtime type.
			Return Serializer.ToXml(Me, Me.GetType)
		End Get
	End Property
	
	''' <summary>
    ''' Deserializes the instance from the specified XML. 
    ''' </summary>
    ''' <param name="Xml">String containing the XML representation of an instance of StreetNameType.</param>
    ''' <returns>Instance of StreetNameType.</returns>
	Public Shared Function FromXml(Xml As String) As StreetNameType
		' The cast raises an InvalidCastException if Serializer yields an object of another type;
		' a Nothing result passes through as Nothing.
		Return CType(Serializer.FromXml(Xml, GetType(StreetNameType)),StreetNameType)
	End Function
End Class

End Namespace
