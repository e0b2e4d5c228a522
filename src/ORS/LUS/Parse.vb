Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace ORS.LUS

	''' <summary>
	''' One result list of a geocode response: the matched addresses plus the count attribute that
	''' comes with them.
	''' </summary>
	<System.Serializable(), _
	 System.Xml.Serialization.XmlRootAttribute("GeocodeResponseList", Namespace:="http://www.opengis.net/xls", IsNullable:=False), _
	 System.ComponentModel.DesignerCategoryAttribute("code"), _
	 System.Diagnostics.DebuggerStepThroughAttribute(), _
	 System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
	 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls")> _
	Public Class GeocodeResponseListType

		''' <summary>
		''' Stays Nothing until something assigns or reads GeocodedAddress. An untouched instance
		''' therefore writes no GeocodedAddress elements.
		''' </summary>
		Private __GeocodedAddress As GeocodedAddressTypeCollection
		Private __numberOfGeocodedAddresses As String

		''' <summary>
		''' XmlSerializer sees only this array form. While the field is unset it returns Nothing and
		''' no elements are written. Each set from the serializer replaces the whole list with a new
		''' collection.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute("GeocodedAddress", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
		Public Property _GeocodedAddress() As GeocodedAddressType()
			Get
				Return GeocodedAddressTypeCollection.ToArray(__GeocodedAddress)
			End Get
			Set(ByVal Value As GeocodedAddressType())
				__GeocodedAddress = GeocodedAddressTypeCollection.FromArray(Value)
			End Set
		End Property

		''' <summary>
		''' Hidden from XmlSerializer and meant for code. Reading it creates an empty list, after
		''' which the array form returns an empty array instead of Nothing. Neither case writes any
		''' element.
		''' </summary>
		<System.Xml.Serialization.XmlIgnoreAttribute()> _
		Public Property GeocodedAddress() As GeocodedAddressTypeCollection
			Get
				If __GeocodedAddress Is Nothing Then __GeocodedAddress = New GeocodedAddressTypeCollection
				Return __GeocodedAddress
			End Get
			Set(ByVal Value As GeocodedAddressTypeCollection)
				__GeocodedAddress = Value
			End Set
		End Property

		''' <summary>
		''' Kept as text and never derived from GeocodedAddress, so adding or removing addresses
		''' leaves it unchanged. Whoever fills the list must set it to match, e.g. "2" for two
		''' addresses.
		''' </summary>
		<System.Xml.Serialization.XmlAttributeAttribute(DataType:="nonNegativeInteger")> _
		Public Property numberOfGeocodedAddresses() As String
			Get
				Return __numberOfGeocodedAddresses
			End Get
			Set(ByVal Value As String)
				__numberOfGeocodedAddresses = Value
			End Set
		End Property

		''' <summary>
		''' Serializes the runtime type, so a subclass is written with its own members and root
		''' element rather than as this class.
		''' </summary>
		Public Overridable ReadOnly Property Xml() As String
			Get
				Return ZenvoRo.ORS.LUS.Serializer.ToXml(Me, Me.GetType)
			End Get
		End Property

		''' <summary>
		''' Malformed input, or input whose root element does not match, throws
		''' InvalidOperationException from the serializer.
		''' </summary>
		Public Shared Function FromXml(ByVal Xml As String) As GeocodeResponseListType
			Return DirectCast(ZenvoRo.ORS.LUS.Serializer.FromXml(Xml, GetType(GeocodeResponseListType)), GeocodeResponseListType)
		End Function

	End Class

	''' <summary>
	''' Geocode response body holding the result lists.
	''' </summary>
	<System.Serializable(), _
	 System.Xml.Serialization.XmlRootAttribute("GeocodeResponse", Namespace:="http://www.opengis.net/xls", IsNullable:=False), _
	 System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
	 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"), _
	 System.ComponentModel.DesignerCategoryAttribute("code"), _
	 System.Diagnostics.DebuggerStepThroughAttribute()> _
	Public Class GeocodeResponseType
		Inherits AbstractResponseParametersType

		''' <summary>
		''' Same lazy pattern as the address list: Nothing until assigned or read, and only then
		''' written out.
		''' </summary>
		Private __GeocodeResponseList As GeocodeResponseListTypeCollection

		<System.Xml.Serialization.XmlElementAttribute("GeocodeResponseList", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
		Public Property _GeocodeResponseList() As GeocodeResponseListType()
			Get
				Return GeocodeResponseListTypeCollection.ToArray(__GeocodeResponseList)
			End Get
			Set(ByVal Value As GeocodeResponseListType())
				__GeocodeResponseList = GeocodeResponseListTypeCollection.FromArray(Value)
			End Set
		End Property

		<System.Xml.Serialization.XmlIgnoreAttribute()> _
		Public Property GeocodeResponseList() As GeocodeResponseListTypeCollection
			Get
				If __GeocodeResponseList Is Nothing Then __GeocodeResponseList = New GeocodeResponseListTypeCollection
				Return __GeocodeResponseList
			End Get
			Set(ByVal Value As GeocodeResponseListTypeCollection)
				__GeocodeResponseList = Value
			End Set
		End Property

		Public Overrides ReadOnly Property Xml() As String
			Get
				Return ZenvoRo.ORS.LUS.Serializer.ToXml(Me, Me.GetType)
			End Get
		End Property

		Public Shared Function FromXml(ByVal Xml As String) As GeocodeResponseType
			Return DirectCast(ZenvoRo.ORS.LUS.Serializer.FromXml(Xml, GetType(GeocodeResponseType)), GeocodeResponseType)
		End Function

		''' <summary>
		''' XmlSerializer only writes public properties that have both a getter and a setter. The
		''' empty setter is what puts this fixed xsi:schemaLocation on the output, and any value
		''' read from incoming XML is dropped. Shadows hides any inherited member of the same name.
		''' </summary>
		<System.Xml.Serialization.XmlAttributeAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")> _
		Public Overridable Shadows Property schemaLocation() As String
			Get
				Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/LocationUtilityService.xsd"
			End Get
			Set(ByVal Value As String)
			End Set
		End Property

	End Class

	''' <summary>
	''' Reverse geocode request: the position to look up, plus optional preferences for what the
	''' service returns.
	''' </summary>
	<System.Serializable(), _
	 System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
	 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"), _
	 System.ComponentModel.DesignerCategoryAttribute("code"), _
	 System.Diagnostics.DebuggerStepThroughAttribute(), _
	 System.Xml.Serialization.XmlRootAttribute("ReverseGeocodeRequest", Namespace:="http://www.opengis.net/xls", IsNullable:=False)> _
	Public Class ReverseGeocodeRequestType
		Inherits AbstractRequestParametersType

		Private __Position As PositionType
		Private __ReverseGeocodePreference As ReverseGeocodePreferenceTypeCollection

		<System.Xml.Serialization.XmlElementAttribute("Position", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
		Public Property _Position() As PositionType
			Get
				Return __Position
			End Get
			Set(ByVal Value As PositionType)
				__Position = Value
			End Set
		End Property

		''' <summary>
		''' Reading this creates an empty PositionType when none is set. From then on _Position is
		''' no longer Nothing, so the request is written with a Position element even if nothing was
		''' filled in.
		''' </summary>
		<System.Xml.Serialization.XmlIgnoreAttribute()> _
		Public Property Position() As PositionType
			Get
				If __Position Is Nothing Then __Position = New PositionType
				Return __Position
			End Get
			Set(ByVal Value As PositionType)
				__Position = Value
			End Set
		End Property

		''' <summary>
		''' Same lazy list pattern as the response lists: no ReverseGeocodePreference elements are
		''' written while the field is Nothing or empty.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute("ReverseGeocodePreference", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
		Public Property _ReverseGeocodePreference() As ReverseGeocodePreferenceType()
			Get
				Return ReverseGeocodePreferenceTypeCollection.ToArray(__ReverseGeocodePreference)
			End Get
			Set(ByVal Value As ReverseGeocodePreferenceType())
				__ReverseGeocodePreference = ReverseGeocodePreferenceTypeCollection.FromArray(Value)
			End Set
		End Property

		<System.Xml.Serialization.XmlIgnoreAttribute()> _
		Public Property ReverseGeocodePreference() As ReverseGeocodePreferenceTypeCollection
			Get
				If __ReverseGeocodePreference Is Nothing Then __ReverseGeocodePreference = New ReverseGeocodePreferenceTypeCollection
				Return __ReverseGeocodePreference
			End Get
			Set(ByVal Value As ReverseGeocodePreferenceTypeCollection)
				__ReverseGeocodePreference = Value
			End Set
		End Property

		Public Overrides ReadOnly Property Xml() As String
			Get
				Return ZenvoRo.ORS.LUS.Serializer.ToXml(Me, Me.GetType)
			End Get
		End Property

		Public Shared Function FromXml(ByVal Xml As String) As ReverseGeocodeRequestType
			Return DirectCast(ZenvoRo.ORS.LUS.Serializer.FromXml(Xml, GetType(ReverseGeocodeRequestType)), ReverseGeocodeRequestType)
		End Function

		<System.Xml.Serialization.XmlAttributeAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")> _
		Public Overridable Shadows Property schemaLocation() As String
			Get
				Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/LocationUtilityService.xsd"
			End Get
			Set(ByVal Value As String)
			End Set
		End Property

	End Class

	''' <summary>
	''' Has no XmlRoot, so its own Xml and FromXml use the class name as the root element. Inside a
	''' response it appears as ReverseGeocodedLocation elements.
	''' </summary>
	<System.Serializable(), _
	 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"), _
	 System.Diagnostics.DebuggerStepThroughAttribute(), _
	 System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
	 System.ComponentModel.DesignerCategoryAttribute("code")> _
	Public Class ReverseGeocodedLocationType

		Private __Point As PointType
		Private __Address As AddressType
		Private __SearchCentreDistance As DistanceType

		''' <summary>
		''' Point belongs to the GML namespace rather than the xls one, so it is written with the
		''' gml prefix declared in Serializer.GetNamespaces.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute("Point", Namespace:="http://www.opengis.net/gml", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
		Public Property _Point() As PointType
			Get
				Return __Point
			End Get
			Set(ByVal Value As PointType)
				__Point = Value
			End Set
		End Property

		''' <summary>
		''' As with Position, a read here makes _Point non-Nothing and puts an empty Point element
		''' into the output. Address and SearchCentreDistance behave the same way.
		''' </summary>
		<System.Xml.Serialization.XmlIgnoreAttribute()> _
		Public Property Point() As PointType
			Get
				If __Point Is Nothing Then __Point = New PointType
				Return __Point
			End Get
			Set(ByVal Value As PointType)
				__Point = Value
			End Set
		End Property

		<System.Xml.Serialization.XmlElementAttribute("Address", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
		Public Property _Address() As AddressType
			Get
				Return __Address
			End Get
			Set(ByVal Value As AddressType)
				__Address = Value
			End Set
		End Property

		<System.Xml.Serialization.XmlIgnoreAttribute()> _
		Public Property Address() As AddressType
			Get
				If __Address Is Nothing Then __Address = New AddressType
				Return __Address
			End Get
			Set(ByVal Value As AddressType)
				__Address = Value
			End Set
		End Property

		<System.Xml.Serialization.XmlElementAttribute("SearchCentreDistance", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
		Public Property _SearchCentreDistance() As DistanceType
			Get
				Return __SearchCentreDistance
			End Get
			Set(ByVal Value As DistanceType)
				__SearchCentreDistance = Value
			End Set
		End Property

		<System.Xml.Serialization.XmlIgnoreAttribute()> _
		Public Property SearchCentreDistance() As DistanceType
			Get
				If __SearchCentreDistance Is Nothing Then __SearchCentreDistance = New DistanceType
				Return __SearchCentreDistance
			End Get
			Set(ByVal Value As DistanceType)
				__SearchCentreDistance = Value
			End Set
		End Property

		Public Overridable ReadOnly Property Xml() As String
			Get
				Return ZenvoRo.ORS.LUS.Serializer.ToXml(Me, Me.GetType)
			End Get
		End Property

		Public Shared Function FromXml(ByVal Xml As String) As ReverseGeocodedLocationType
			Return DirectCast(ZenvoRo.ORS.LUS.Serializer.FromXml(Xml, GetType(ReverseGeocodedLocationType)), ReverseGeocodedLocationType)
		End Function

	End Class

	''' <summary>
	''' Reverse geocode response: the locations found for the request's position.
	''' </summary>
	<System.Serializable(), _
	 System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
	 System.Xml.Serialization.XmlRootAttribute("ReverseGeocodeResponse", Namespace:="http://www.opengis.net/xls", IsNullable:=False), _
	 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"), _
	 System.Diagnostics.DebuggerStepThroughAttribute(), _
	 System.ComponentModel.DesignerCategoryAttribute("code")> _
	Public Class ReverseGeocodeResponseType
		Inherits AbstractResponseParametersType

		Private __ReverseGeocodedLocation As ReverseGeocodedLocationTypeCollection

		<System.Xml.Serialization.XmlElementAttribute("ReverseGeocodedLocation", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
		Public Property _ReverseGeocodedLocation() As ReverseGeocodedLocationType()
			Get
				Return ReverseGeocodedLocationTypeCollection.ToArray(__ReverseGeocodedLocation)
			End Get
			Set(ByVal Value As ReverseGeocodedLocationType())
				__ReverseGeocodedLocation = ReverseGeocodedLocationTypeCollection.FromArray(Value)
			End Set
		End Property

		<System.Xml.Serialization.XmlIgnoreAttribute()> _
		Public Property ReverseGeocodedLocation() As ReverseGeocodedLocationTypeCollection
			Get
				If __ReverseGeocodedLocation Is Nothing Then __ReverseGeocodedLocation = New ReverseGeocodedLocationTypeCollection
				Return __ReverseGeocodedLocation
			End Get
			Set(ByVal Value As ReverseGeocodedLocationTypeCollection)
				__ReverseGeocodedLocation = Value
			End Set
		End Property

		Public Overrides ReadOnly Property Xml() As String
			Get
				Return ZenvoRo.ORS.LUS.Serializer.ToXml(Me, Me.GetType)
			End Get
		End Property

		Public Shared Function FromXml(ByVal Xml As String) As ReverseGeocodeResponseType
			Return DirectCast(ZenvoRo.ORS.LUS.Serializer.FromXml(Xml, GetType(ReverseGeocodeResponseType)), ReverseGeocodeResponseType)
		End Function

		<System.Xml.Serialization.XmlAttributeAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")> _
		Public Overridable Shadows Property schemaLocation() As String
			Get
				Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/LocationUtilityService.xsd"
			End Get
			Set(ByVal Value As String)
			End Set
		End Property

	End Class

	''' <summary>
	''' Typed list over CollectionBase that backs the array-form XML properties. XmlSerializer
	''' handles it as a collection through the Integer indexer and the public Add, so both must stay
	''' for Xml and FromXml to work.
	''' </summary>
	Public Class AddressTypeCollection
		Inherits System.Collections.CollectionBase
		''' <summary>
		''' CollectionBase rejects Nothing with ArgumentNullException, so the list never holds
		''' Nothing. An index outside 0 to Count - 1 throws ArgumentOutOfRangeException.
		''' </summary>
		Default Public Overridable Property Item(ByVal index As Integer) As AddressType
			Get
				Return DirectCast(List(index), AddressType)
			End Get
			Set(ByVal Value As AddressType)
				List(index) = Value
			End Set
		End Property
		''' <summary>
		''' Returns Nothing for Nothing, so an unset field writes no elements. Otherwise it returns
		''' a new typed array, and changes to that array do not reach the collection.
		''' </summary>
		Public Shared Function ToArray(ByVal AddressTypeCollection As AddressTypeCollection) As AddressType()
			If AddressTypeCollection Is Nothing Then Return Nothing
			Return DirectCast(AddressTypeCollection.InnerList.ToArray(GetType(AddressType)), AddressType())
		End Function
		''' <summary>
		''' Never returns Nothing: a Nothing array gives an empty collection, which ToArray later
		''' returns as an empty array. A Nothing entry throws ArgumentNullException from Add.
		''' Duplicates are kept.
		''' </summary>
		Public Shared Function FromArray(ByVal Array As AddressType()) As AddressTypeCollection
			Dim Collection As New AddressTypeCollection
			If Array Is Nothing Then Return Collection
			For i As Integer = 0 To Array.GetLength(0) - 1
				Collection.Add(Array(i))
			Next
			Return Collection
		End Function
		Public Overridable Function Add(ByVal AddressType As AddressType) As Integer
			Return List.Add(AddressType)
		End Function
		''' <summary>
		''' A Nothing argument throws NullReferenceException. Passing this same collection throws
		''' InvalidOperationException, because the list changes while it is being enumerated.
		''' </summary>
		Public Overridable Sub AddRange(ByVal AddressTypeCollection As AddressTypeCollection)
			Dim Enumerator As System.Collections.IEnumerator = AddressTypeCollection.GetEnumerator
			Do While Enumerator.MoveNext
				List.Add(DirectCast(Enumerator.Current, AddressType))
			Loop
		End Sub
		''' <summary>
		''' Matches by Equals, which compares references unless AddressType overrides it.
		''' </summary>
		Public Overridable Function Contains(ByVal AddressType As AddressType) As Boolean
			Return List.Contains(AddressType)
		End Function
		''' <summary>
		''' Throws ArgumentException when the item is not in the list. Only the first match is
		''' removed.
		''' </summary>
		Public Overridable Sub Remove(ByVal AddressType As AddressType)
			List.Remove(AddressType)
		End Sub
		Public Overridable Sub Insert(ByVal index As Integer, ByVal AddressType As AddressType)
			List.Insert(index, AddressType)
		End Sub
		Public Overridable Function IndexOf(ByVal AddressType As AddressType) As Integer
			Return List.IndexOf(AddressType)
		End Function
		''' <summary>
		''' Shadows CollectionBase.GetEnumerator, so For Each over this type yields AddressType
		''' values without a cast.
		''' </summary>
		Public Overridable Shadows Function GetEnumerator() As Enumerator
			Return New Enumerator(Me)
		End Function
		Public Overridable ReadOnly Property Xml() As String
			Get
				Return ZenvoRo.ORS.LUS.Serializer.ToXml(Me, Me.GetType)
			End Get
		End Property
		Public Shared Function FromXml(ByVal Xml As String) As AddressTypeCollection
			Return DirectCast(ZenvoRo.ORS.LUS.Serializer.FromXml(Xml, GetType(AddressTypeCollection)), AddressTypeCollection)
		End Function
		Public Class Enumerator
			Implements System.Collections.IEnumerator
			Private _enumerator As System.Collections.IEnumerator
			Public Sub New(ByVal Collection As AddressTypeCollection)
				' The cast to CollectionBase reaches the base GetEnumerator. Calling GetEnumerator
				' on the collection itself would hit the shadowing method, which builds another
				' Enumerator, recursing until the stack overflows.
				_enumerator = DirectCast(Collection, System.Collections.CollectionBase).GetEnumerator
			End Sub
			Public Overridable ReadOnly Property Current() As AddressType
				Get
					Return DirectCast(_enumerator.Current, AddressType)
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
				' Adding or removing items during enumeration makes this throw
				' InvalidOperationException.
				Return _enumerator.MoveNext
			End Function
		End Class
	End Class

	''' <summary>
	''' Follows the same rules as AddressTypeCollection: Nothing entries are rejected, ToArray maps
	''' Nothing to Nothing, and FromArray never returns Nothing.
	''' </summary>
	Public Class GeocodedAddressTypeCollection
		Inherits System.Collections.CollectionBase
		Default Public Overridable Property Item(ByVal index As Integer) As GeocodedAddressType
			Get
				Return DirectCast(List(index), GeocodedAddressType)
			End Get
			Set(ByVal Value As GeocodedAddressType)
				List(index) = Value
			End Set
		End Property
		Public Shared Function ToArray(ByVal GeocodedAddressTypeCollection As GeocodedAddressTypeCollection) As GeocodedAddressType()
			If GeocodedAddressTypeCollection Is Nothing Then Return Nothing
			Return DirectCast(GeocodedAddressTypeCollection.InnerList.ToArray(GetType(GeocodedAddressType)), GeocodedAddressType())
		End Function
		Public Shared Function FromArray(ByVal Array As GeocodedAddressType()) As GeocodedAddressTypeCollection
			Dim Collection As New GeocodedAddressTypeCollection
			If Array Is Nothing Then Return Collection
			For i As Integer = 0 To Array.GetLength(0) - 1
				Collection.Add(Array(i))
			Next
			Return Collection
		End Function
		Public Overridable Function Add(ByVal GeocodedAddressType As GeocodedAddressType) As Integer
			Return List.Add(GeocodedAddressType)
		End Function
		Public Overridable Sub AddRange(ByVal GeocodedAddressTypeCollection As GeocodedAddressTypeCollection)
			Dim Enumerator As System.Collections.IEnumerator = GeocodedAddressTypeCollection.GetEnumerator
			Do While Enumerator.MoveNext
				List.Add(DirectCast(Enumerator.Current, GeocodedAddressType))
			Loop
		End Sub
		Public Overridable Function Contains(ByVal GeocodedAddressType As GeocodedAddressType) As Boolean
			Return List.Contains(GeocodedAddressType)
		End Function
		Public Overridable Sub Remove(ByVal GeocodedAddressType As GeocodedAddressType)
			List.Remove(GeocodedAddressType)
		End Sub
		Public Overridable Sub Insert(ByVal index As Integer, ByVal GeocodedAddressType As GeocodedAddressType)
			List.Insert(index, GeocodedAddressType)
		End Sub
		Public Overridable Function IndexOf(ByVal GeocodedAddressType As GeocodedAddressType) As Integer
			Return List.IndexOf(GeocodedAddressType)
		End Function
		Public Overridable Shadows Function GetEnumerator() As Enumerator
			Return New Enumerator(Me)
		End Function
		Public Overridable ReadOnly Property Xml() As String
			Get
				Return ZenvoRo.ORS.LUS.Serializer.ToXml(Me, Me.GetType)
			End Get
		End Property
		Public Shared Function FromXml(ByVal Xml As String) As GeocodedAddressTypeCollection
			Return DirectCast(ZenvoRo.ORS.LUS.Serializer.FromXml(Xml, GetType(GeocodedAddressTypeCollection)), GeocodedAddressTypeCollection)
		End Function
		Public Class Enumerator
			Implements System.Collections.IEnumerator
			Private _enumerator As System.Collections.IEnumerator
			Public Sub New(ByVal Collection As GeocodedAddressTypeCollection)
				_enumerator = DirectCast(Collection, System.Collections.CollectionBase).GetEnumerator
			End Sub
			Public Overridable ReadOnly Property Current() As GeocodedAddressType
				Get
					Return DirectCast(_enumerator.Current, GeocodedAddressType)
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
	End Class

	''' <summary>
	''' Same rules as AddressTypeCollection, here for the result lists of a geocode response.
	''' </summary>
	Public Class GeocodeResponseListTypeCollection
		Inherits System.Collections.CollectionBase
		Default Public Overridable Property Item(ByVal index As Integer) As GeocodeResponseListType
			Get
				Return DirectCast(List(index), GeocodeResponseListType)
			End Get
			Set(ByVal Value As GeocodeResponseListType)
				List(index) = Value
			End Set
		End Property
		Public Shared Function ToArray(ByVal GeocodeResponseListTypeCollection As GeocodeResponseListTypeCollection) As GeocodeResponseListType()
			If GeocodeResponseListTypeCollection Is Nothing Then Return Nothing
			Return DirectCast(GeocodeResponseListTypeCollection.InnerList.ToArray(GetType(GeocodeResponseListType)), GeocodeResponseListType())
		End Function
		Public Shared Function FromArray(ByVal Array As GeocodeResponseListType()) As GeocodeResponseListTypeCollection
			Dim Collection As New GeocodeResponseListTypeCollection
			If Array Is Nothing Then Return Collection
			For i As Integer = 0 To Array.GetLength(0) - 1
				Collection.Add(Array(i))
			Next
			Return Collection
		End Function
		Public Overridable Function Add(ByVal GeocodeResponseListType As GeocodeResponseListType) As Integer
			Return List.Add(GeocodeResponseListType)
		End Function
		Public Overridable Sub AddRange(ByVal GeocodeResponseListTypeCollection As GeocodeResponseListTypeCollection)
			Dim Enumerator As System.Collections.IEnumerator = GeocodeResponseListTypeCollection.GetEnumerator
			Do While Enumerator.MoveNext
				List.Add(DirectCast(Enumerator.Current, GeocodeResponseListType))
			Loop
		End Sub
		Public Overridable Function Contains(ByVal GeocodeResponseListType As GeocodeResponseListType) As Boolean
			Return List.Contains(GeocodeResponseListType)
		End Function
		Public Overridable Sub Remove(ByVal GeocodeResponseListType As GeocodeResponseListType)
			List.Remove(GeocodeResponseListType)
		End Sub
		Public Overridable Sub Insert(ByVal index As Integer, ByVal GeocodeResponseListType As GeocodeResponseListType)
			List.Insert(index, GeocodeResponseListType)
		End Sub
		Public Overridable Function IndexOf(ByVal GeocodeResponseListType As GeocodeResponseListType) As Integer
			Return List.IndexOf(GeocodeResponseListType)
		End Function
		Public Overridable Shadows Function GetEnumerator() As Enumerator
			Return New Enumerator(Me)
		End Function
		Public Overridable ReadOnly Property Xml() As String
			Get
				Return ZenvoRo.ORS.LUS.Serializer.ToXml(Me, Me.GetType)
			End Get
		End Property
		Public Shared Function FromXml(ByVal Xml As String) As GeocodeResponseListTypeCollection
			Return DirectCast(ZenvoRo.ORS.LUS.Serializer.FromXml(Xml, GetType(GeocodeResponseListTypeCollection)), GeocodeResponseListTypeCollection)
		End Function
		Public Class Enumerator
			Implements System.Collections.IEnumerator
			Private _enumerator As System.Collections.IEnumerator
			Public Sub New(ByVal Collection As GeocodeResponseListTypeCollection)
				_enumerator = DirectCast(Collection, System.Collections.CollectionBase).GetEnumerator
			End Sub
			Public Overridable ReadOnly Property Current() As GeocodeResponseListType
				Get
					Return DirectCast(_enumerator.Current, GeocodeResponseListType)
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
	End Class

	''' <summary>
	''' Same rules as AddressTypeCollection, here for the locations of a reverse geocode response.
	''' </summary>
	Public Class ReverseGeocodedLocationTypeCollection
		Inherits System.Collections.CollectionBase
		Default Public Overridable Property Item(ByVal index As Integer) As ReverseGeocodedLocationType
			Get
				Return DirectCast(List(index), ReverseGeocodedLocationType)
			End Get
			Set(ByVal Value As ReverseGeocodedLocationType)
				List(index) = Value
			End Set
		End Property
		Public Shared Function ToArray(ByVal ReverseGeocodedLocationTypeCollection As ReverseGeocodedLocationTypeCollection) As ReverseGeocodedLocationType()
			If ReverseGeocodedLocationTypeCollection Is Nothing Then Return Nothing
			Return DirectCast(ReverseGeocodedLocationTypeCollection.InnerList.ToArray(GetType(ReverseGeocodedLocationType)), ReverseGeocodedLocationType())
		End Function
		Public Shared Function FromArray(ByVal Array As ReverseGeocodedLocationType()) As ReverseGeocodedLocationTypeCollection
			Dim Collection As New ReverseGeocodedLocationTypeCollection
			If Array Is Nothing Then Return Collection
			For i As Integer = 0 To Array.GetLength(0) - 1
				Collection.Add(Array(i))
			Next
			Return Collection
		End Function
		Public Overridable Function Add(ByVal ReverseGeocodedLocationType As ReverseGeocodedLocationType) As Integer
			Return List.Add(ReverseGeocodedLocationType)
		End Function
		Public Overridable Sub AddRange(ByVal ReverseGeocodedLocationTypeCollection As ReverseGeocodedLocationTypeCollection)
			Dim Enumerator As System.Collections.IEnumerator = ReverseGeocodedLocationTypeCollection.GetEnumerator
			Do While Enumerator.MoveNext
				List.Add(DirectCast(Enumerator.Current, ReverseGeocodedLocationType))
			Loop
		End Sub
		Public Overridable Function Contains(ByVal ReverseGeocodedLocationType As ReverseGeocodedLocationType) As Boolean
			Return List.Contains(ReverseGeocodedLocationType)
		End Function
		Public Overridable Sub Remove(ByVal ReverseGeocodedLocationType As ReverseGeocodedLocationType)
			List.Remove(ReverseGeocodedLocationType)
		End Sub
		Public Overridable Sub Insert(ByVal index As Integer, ByVal ReverseGeocodedLocationType As ReverseGeocodedLocationType)
			List.Insert(index, ReverseGeocodedLocationType)
		End Sub
		Public Overridable Function IndexOf(ByVal ReverseGeocodedLocationType As ReverseGeocodedLocationType) As Integer
			Return List.IndexOf(ReverseGeocodedLocationType)
		End Function
		Public Overridable Shadows Function GetEnumerator() As Enumerator
			Return New Enumerator(Me)
		End Function
		Public Overridable ReadOnly Property Xml() As String
			Get
				Return ZenvoRo.ORS.LUS.Serializer.ToXml(Me, Me.GetType)
			End Get
		End Property
		Public Shared Function FromXml(ByVal Xml As String) As ReverseGeocodedLocationTypeCollection
			Return DirectCast(ZenvoRo.ORS.LUS.Serializer.FromXml(Xml, GetType(ReverseGeocodedLocationTypeCollection)), ReverseGeocodedLocationTypeCollection)
		End Function
		Public Class Enumerator
			Implements System.Collections.IEnumerator
			Private _enumerator As System.Collections.IEnumerator
			Public Sub New(ByVal Collection As ReverseGeocodedLocationTypeCollection)
				_enumerator = DirectCast(Collection, System.Collections.CollectionBase).GetEnumerator
			End Sub
			Public Overridable ReadOnly Property Current() As ReverseGeocodedLocationType
				Get
					Return DirectCast(_enumerator.Current, ReverseGeocodedLocationType)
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
	End Class

	''' <summary>
	''' Same rules as AddressTypeCollection, here for the preferences of a reverse geocode request.
	''' </summary>
	Public Class ReverseGeocodePreferenceTypeCollection
		Inherits System.Collections.CollectionBase
		Default Public Overridable Property Item(ByVal index As Integer) As ReverseGeocodePreferenceType
			Get
				Return CType(List(index), ReverseGeocodePreferenceType)
			End Get
			Set(ByVal Value As ReverseGeocodePreferenceType)
				List(index) = Value
			End Set
		End Property
		Public Shared Function ToArray(ByVal ReverseGeocodePreferenceTypeCollection As ReverseGeocodePreferenceTypeCollection) As ReverseGeocodePreferenceType()
			If ReverseGeocodePreferenceTypeCollection Is Nothing Then Return Nothing
			Return DirectCast(ReverseGeocodePreferenceTypeCollection.InnerList.ToArray(GetType(ReverseGeocodePreferenceType)), ReverseGeocodePreferenceType())
		End Function
		Public Shared Function FromArray(ByVal Array As ReverseGeocodePreferenceType()) As ReverseGeocodePreferenceTypeCollection
			Dim Collection As New ReverseGeocodePreferenceTypeCollection
			If Array Is Nothing Then Return Collection
			For i As Integer = 0 To Array.GetLength(0) - 1
				Collection.Add(Array(i))
			Next
			Return Collection
		End Function
		Public Overridable Function Add(ByVal ReverseGeocodePreferenceType As ReverseGeocodePreferenceType) As Integer
			Return List.Add(ReverseGeocodePreferenceType)
		End Function
		Public Overridable Sub AddRange(ByVal ReverseGeocodePreferenceTypeCollection As ReverseGeocodePreferenceTypeCollection)
			Dim Enumerator As System.Collections.IEnumerator = ReverseGeocodePreferenceTypeCollection.GetEnumerator
			Do While Enumerator.MoveNext
				List.Add(CType(Enumerator.Current, ReverseGeocodePreferenceType))
			Loop
		End Sub
		Public Overridable Function Contains(ByVal ReverseGeocodePreferenceType As ReverseGeocodePreferenceType) As Boolean
			Return List.Contains(ReverseGeocodePreferenceType)
		End Function
		Public Overridable Sub Remove(ByVal ReverseGeocodePreferenceType As ReverseGeocodePreferenceType)
			List.Remove(ReverseGeocodePreferenceType)
		End Sub
		Public Overridable Sub Insert(ByVal index As Integer, ByVal ReverseGeocodePreferenceType As ReverseGeocodePreferenceType)
			List.Insert(index, ReverseGeocodePreferenceType)
		End Sub
		Public Overridable Function IndexOf(ByVal ReverseGeocodePreferenceType As ReverseGeocodePreferenceType) As Integer
			Return List.IndexOf(ReverseGeocodePreferenceType)
		End Function
		Public Overridable Shadows Function GetEnumerator() As Enumerator
			Return New Enumerator(Me)
		End Function
		Public Overridable ReadOnly Property Xml() As String
			Get
				Return ZenvoRo.ORS.LUS.Serializer.ToXml(Me, Me.GetType)
			End Get
		End Property
		Public Shared Function FromXml(ByVal Xml As String) As ReverseGeocodePreferenceTypeCollection
			Return DirectCast(ZenvoRo.ORS.LUS.Serializer.FromXml(Xml, GetType(ReverseGeocodePreferenceTypeCollection)), ReverseGeocodePreferenceTypeCollection)
		End Function
		Public Class Enumerator
			Implements System.Collections.IEnumerator
			Private _enumerator As System.Collections.IEnumerator
			Public Sub New(ByVal Collection As ReverseGeocodePreferenceTypeCollection)
				_enumerator = DirectCast(Collection, System.Collections.CollectionBase).GetEnumerator
			End Sub
			Public Overridable ReadOnly Property Current() As ReverseGeocodePreferenceType
				Get
					Return CType(_enumerator.Current, ReverseGeocodePreferenceType)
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
	End Class

	''' <summary>
	''' Converts the message classes to and from XML text, using the OpenLS and GML prefixes.
	''' </summary>
	Public Class Serializer

		''' <summary>
		''' Shared by every caller of ToXml, so changing PrettyPrint affects all serialization in
		''' the process.
		''' </summary>
		Private Shared __PrettyPrint As Boolean

		Public Shared ReadOnly Property TargetNamespace() As String
			Get
				Return "http://www.opengis.net/xls"
			End Get
		End Property

		''' <summary>
		''' These are declared on the root of every ToXml result. xls maps to the OpenLS namespace,
		''' gml to GML, and xsi to the instance attributes such as schemaLocation. The XML Schema
		''' namespace gets no prefix.
		''' </summary>
		Public Shared Function GetNamespaces() As System.Xml.Serialization.XmlSerializerNamespaces
			Dim Namespaces As New System.Xml.Serialization.XmlSerializerNamespaces
			Namespaces.Add("xls", "http://www.opengis.net/xls")
			Namespaces.Add("gml", "http://www.opengis.net/gml")
			Namespaces.Add("", "http://www.w3.org/2001/XMLSchema")
			Namespaces.Add("xsi", "http://www.w3.org/2001/XMLSchema-instance")
			Return Namespaces
		End Function

		Public Shared Function ToXml( _
			ByVal Obj As Object, _
			ByVal ObjType As System.Type) As String

			' The default namespace applies to types that do not set their own. XmlSerializer
			' caches generated code for this constructor, so building one per call costs most on
			' the first use of each type.
			Dim Serializer As New System.Xml.Serialization.XmlSerializer(ObjType, TargetNamespace)
			Dim MemoryStream As New System.IO.MemoryStream
			Dim ReturnValue As String
			Dim XmlTextWriter As New System.Xml.XmlTextWriter(MemoryStream, System.Text.Encoding.UTF8)

			' Indented output puts one tab per nesting level, e.g. an element two levels below the
			' root starts with two tabs.
			If PrettyPrint Then
				XmlTextWriter.Formatting = System.Xml.Formatting.Indented
				XmlTextWriter.Indentation = 1
				XmlTextWriter.IndentChar = System.Convert.ToChar(9)
			End If
			XmlTextWriter.Namespaces = True

			Serializer.Serialize(XmlTextWriter, Obj, GetNamespaces)
			' GetBuffer returns the whole internal buffer, which is usually larger than what was
			' written. Length limits decoding to the written bytes, e.g. 300 bytes out of a
			' 512-byte buffer. This must run before the stream is closed, because Length throws on
			' a closed MemoryStream.
			ReturnValue = System.Text.Encoding.UTF8.GetString(MemoryStream.GetBuffer, 0, CInt(MemoryStream.Length))
			XmlTextWriter.Close()
			MemoryStream.Close()

			' Encoding.UTF8 makes the writer emit a byte order mark, which decodes as a leading
			' character. Cutting to the first "<" removes it.
			ReturnValue = ReturnValue.Substring(ReturnValue.IndexOf(System.Convert.ToChar(60)))
			' Drops anything after the last ">", so the result ends at the root element's closing
			' tag.
			ReturnValue = ReturnValue.Substring(0, ReturnValue.LastIndexOf(System.Convert.ToChar(62)) + 1)

			Return ReturnValue

		End Function

		Public Shared Function FromXml( _
			ByVal Xml As String, _
			ByVal ObjType As System.Type) As Object

			' No default namespace is given here. The classes' own XmlRoot and XmlType namespaces
			' decide which root element is accepted.
			Dim Serializer As New System.Xml.Serialization.XmlSerializer(ObjType)
			Dim StringReader As New System.IO.StringReader(Xml)
			Dim XmlTextReader As New System.Xml.XmlTextReader(StringReader)
			Dim ReturnValue As Object

			' With no resolver, DTDs and entities referenced outside the input are not fetched
			' while reading.
			XmlTextReader.XmlResolver = Nothing
			' Malformed XML, or a root element that does not match ObjType, throws
			' InvalidOperationException.
			ReturnValue = Serializer.Deserialize(XmlTextReader)
			XmlTextReader.Close()
			StringReader.Close()

			Return ReturnValue

		End Function

		''' <summary>
		''' Off by default. When on, ToXml indents with tabs.
		''' </summary>
		Public Shared Property PrettyPrint() As Boolean
			Get
				Return __PrettyPrint
			End Get
			Set(ByVal Value As Boolean)
				__PrettyPrint = Value
			End Set
		End Property

	End Class

End Namespace
