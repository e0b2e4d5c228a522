Imports System
Imports System.Collections.Generic
Imports System.Diagnostics
Imports System.Xml.Serialization
Imports System.Xml
Imports System.IO


Namespace ORS.LUS
    
    ''' <summary>
    ''' Root element of a geocoding answer. XmlSerializer reads and writes the result lists through
    ''' the array-typed _GeocodeResponseList, while callers use the collection-typed
    ''' GeocodeResponseList, and both share one backing field.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls"),  _
     System.Xml.Serialization.XmlRootAttribute("GeocodeResponse", [Namespace]:="http://www.opengis.net/xls", IsNullable:=false)>  _
    Public Class GeocodeResponseType
        Inherits ZenvoRo.ORS.LUS.AbstractResponseParametersType
        
        ''' <summary>
        ''' Backing store for both list properties. It stays Nothing until the lazy getter or a
        ''' deserialized array fills it; while it is Nothing the array view is Nothing too, so no
        ''' GeocodeResponseList elements are written.
        ''' </summary>
        Private __GeocodeResponseList As ZenvoRo.ORS.LUS.GeocodeResponseListTypeCollection
        
        ''' <summary>
        ''' Serializer-facing view. Each get copies the collection into a new array, so adding or
        ''' replacing slots in that array leaves the object unchanged. Each set replaces the whole
        ''' collection. With no wrapper element, every item becomes a sibling GeocodeResponseList
        ''' element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("GeocodeResponseList", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
        Public Property _GeocodeResponseList() As ZenvoRo.ORS.LUS.GeocodeResponseListType()
            Get
                Return ZenvoRo.ORS.LUS.GeocodeResponseListTypeCollection.ToArray(__GeocodeResponseList)
            End Get
            Set
                ' A Nothing array becomes an empty collection rather than Nothing, so once this
                ' setter has run the field is never Nothing.
                __GeocodeResponseList = ZenvoRo.ORS.LUS.GeocodeResponseListTypeCollection.FromArray(value)
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps this view out of the XML so the list is not written twice; all XML
        ''' traffic goes through _GeocodeResponseList.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property GeocodeResponseList() As ZenvoRo.ORS.LUS.GeocodeResponseListTypeCollection
            Get
                ' Reading this property is enough to make the field non-Nothing. That is harmless
                ' for output, since an empty collection turns into a zero-length array and writes
                ' no elements.
                If (__GeocodeResponseList Is Nothing) Then
                    __GeocodeResponseList = New ZenvoRo.ORS.LUS.GeocodeResponseListTypeCollection
                End If
                Return __GeocodeResponseList
            End Get
            Set
                __GeocodeResponseList = value
            End Set
        End Property
        
        ''' <summary>
        ''' Serializes with the runtime type, so an instance of a subclass is written with that
        ''' subclass's own members and root.
        ''' </summary>
        Public Overrides ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property
        
        ''' <summary>
        ''' Returns a typed object by casting Serializer.FromXml's result. The deserializer throws
        ''' if the text's root is not a GeocodeResponse element in the namespace named by XmlRoot.
        ''' </summary>
        Public Overloads Shared Function FromXml(ByVal Xml As String) As GeocodeResponseType
            Return CType(Serializer.FromXml(Xml, GetType(GeocodeResponseType)),GeocodeResponseType)
        End Function
        
        ''' <summary>
        ''' Written as the xsi:schemaLocation attribute on every serialization. The getter always
        ''' returns the same fixed pair of namespace and schema location, and the empty setter drops
        ''' whatever value incoming XML carries.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute([Namespace]:="http://www.w3.org/2001/XMLSchema-instance")>  _
        Public Overridable Property schemaLocation() As String
            Get
                Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/LocationUtilityService.xsd"
            End Get
            Set
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Request asking for addresses around one position, with an optional list of preferences. It
    ''' uses the same pairing of a raw underscore property for XML and a lazily creating property
    ''' for callers.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls"),  _
     System.Xml.Serialization.XmlRootAttribute("ReverseGeocodeRequest", [Namespace]:="http://www.opengis.net/xls", IsNullable:=false)>  _
    Public Class ReverseGeocodeRequestType
        Inherits ZenvoRo.ORS.LUS.AbstractRequestParametersType
        
        ''' <summary>
        ''' Single Position child; while it is Nothing, the Position element is left out of the
        ''' request XML.
        ''' </summary>
        Private __Position As ZenvoRo.ORS.LUS.PositionType
        
        ''' <summary>
        ''' Preference list; each item is written as one ReverseGeocodePreference element, in
        ''' collection order.
        ''' </summary>
        Private __ReverseGeocodePreference As ZenvoRo.ORS.LUS.ReverseGeocodePreferenceTypeCollection
        
        ''' <summary>
        ''' Returns the raw field without creating anything, so an unset position stays absent from
        ''' the XML instead of appearing as an empty element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Position", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
        Public Property _Position() As ZenvoRo.ORS.LUS.PositionType
            Get
                Return __Position
            End Get
            Set
                __Position = value
            End Set
        End Property
        
        ''' <summary>
        ''' Creates an empty PositionType on first read. Example: merely reading Position on a fresh
        ''' request sets the field, and the next Xml call then writes an empty Position element.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Overloads Property Position() As ZenvoRo.ORS.LUS.PositionType
            Get
                If (__Position Is Nothing) Then
                    __Position = New ZenvoRo.ORS.LUS.PositionType
                End If
                Return __Position
            End Get
            Set
                __Position = value
            End Set
        End Property
        
        ''' <summary>
        ''' Converts between array and collection on every access: the getter copies out a new
        ''' array, and Nothing in the field gives Nothing here.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("ReverseGeocodePreference", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
        Public Property _ReverseGeocodePreference() As ZenvoRo.ORS.LUS.ReverseGeocodePreferenceType()
            Get
                Return ZenvoRo.ORS.LUS.ReverseGeocodePreferenceTypeCollection.ToArray(__ReverseGeocodePreference)
            End Get
            Set
                ' Replaces any preferences already held instead of merging with them; a Nothing
                ' array leaves an empty collection.
                __ReverseGeocodePreference = ZenvoRo.ORS.LUS.ReverseGeocodePreferenceTypeCollection.FromArray(value)
            End Set
        End Property
        
        ''' <summary>
        ''' Hidden from XmlSerializer; the caller-facing collection for building or reading
        ''' preferences.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ReverseGeocodePreference() As ZenvoRo.ORS.LUS.ReverseGeocodePreferenceTypeCollection
            Get
                ' Lazy creation, so callers can Add straight away without checking for Nothing.
                If (__ReverseGeocodePreference Is Nothing) Then
                    __ReverseGeocodePreference = New ZenvoRo.ORS.LUS.ReverseGeocodePreferenceTypeCollection
                End If
                Return __ReverseGeocodePreference
            End Get
            Set
                __ReverseGeocodePreference = value
            End Set
        End Property
        
        ''' <summary>
        ''' Writes the request with its runtime type under the ReverseGeocodeRequest root, using
        ''' Serializer's shared prefix map and PrettyPrint setting.
        ''' </summary>
        Public Overrides ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property
        
        ''' <summary>
        ''' Throws from the deserializer when the root element is not ReverseGeocodeRequest in the
        ''' declared namespace.
        ''' </summary>
        Public Overloads Shared Function FromXml(ByVal Xml As String) As ReverseGeocodeRequestType
            Return CType(Serializer.FromXml(Xml, GetType(ReverseGeocodeRequestType)),ReverseGeocodeRequestType)
        End Function
        
        ''' <summary>
        ''' Fixed xsi:schemaLocation value; the setter ignores its input, so the output always
        ''' carries the same text.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute([Namespace]:="http://www.w3.org/2001/XMLSchema-instance")>  _
        Public Overridable Property schemaLocation() As String
            Get
                Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/LocationUtilityService.xsd"
            End Get
            Set
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One result of a reverse geocode: the found point, its address and its distance from the
    ''' searched position. It has no base type and no XmlRoot, so it normally appears as a child
    ''' element of ReverseGeocodeResponseType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls")>  _
    Public Class ReverseGeocodedLocationType
        
        ''' <summary>
        ''' Point is the only member placed in the GML namespace, which GetNamespaces maps to the
        ''' gml prefix.
        ''' </summary>
        Private __Point As ZenvoRo.ORS.LUS.PointType
        
        Private __Address As ZenvoRo.ORS.LUS.AddressType
        
        ''' <summary>
        ''' Distance of this result from the search position; a DistanceType carries a value, an
        ''' optional accuracy and a unit.
        ''' </summary>
        Private __SearchCentreDistance As ZenvoRo.ORS.LUS.DistanceType
        
        ''' <summary>
        ''' Raw accessor used by XmlSerializer; Nothing omits the gml Point element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Point", [Namespace]:="http://www.opengis.net/gml", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
        Public Property _Point() As ZenvoRo.ORS.LUS.PointType
            Get
                Return __Point
            End Get
            Set
                __Point = value
            End Set
        End Property
        
        ''' <summary>
        ''' Lazily creates an empty PointType, which will then be written as an element on the next
        ''' serialization.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Overloads Property Point() As ZenvoRo.ORS.LUS.PointType
            Get
                If (__Point Is Nothing) Then
                    __Point = New ZenvoRo.ORS.LUS.PointType
                End If
                Return __Point
            End Get
            Set
                __Point = value
            End Set
        End Property
        
        ''' <summary>
        ''' Raw accessor for the Address element; Nothing keeps it out of the XML.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Address", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
        Public Property _Address() As ZenvoRo.ORS.LUS.AddressType
            Get
                Return __Address
            End Get
            Set
                __Address = value
            End Set
        End Property
        
        ''' <summary>
        ''' Creates an empty AddressType on first read, so reading alone is enough to make an empty
        ''' Address element appear in the output.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Overloads Property Address() As ZenvoRo.ORS.LUS.AddressType
            Get
                If (__Address Is Nothing) Then
                    __Address = New ZenvoRo.ORS.LUS.AddressType
                End If
                Return __Address
            End Get
            Set
                __Address = value
            End Set
        End Property
        
        ''' <summary>
        ''' Raw accessor for SearchCentreDistance; Nothing omits it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("SearchCentreDistance", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
        Public Property _SearchCentreDistance() As ZenvoRo.ORS.LUS.DistanceType
            Get
                Return __SearchCentreDistance
            End Get
            Set
                __SearchCentreDistance = value
            End Set
        End Property
        
        ''' <summary>
        ''' Caller-facing accessor that never returns Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Overloads Property SearchCentreDistance() As ZenvoRo.ORS.LUS.DistanceType
            Get
                ' A newly created DistanceType already has uom M from its constructor and value 0.
                ' So after only reading this property, serialization writes a SearchCentreDistance
                ' with value 0 and uom M.
                If (__SearchCentreDistance Is Nothing) Then
                    __SearchCentreDistance = New ZenvoRo.ORS.LUS.DistanceType
                End If
                Return __SearchCentreDistance
            End Get
            Set
                __SearchCentreDistance = value
            End Set
        End Property
        
        ''' <summary>
        ''' Overridable rather than Overrides, because this class has no base type that declares
        ''' Xml.
        ''' </summary>
        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property
        
        ''' <summary>
        ''' Deserializes a standalone location; the root element must match the name XmlSerializer
        ''' derives for this type.
        ''' </summary>
        Public Overloads Shared Function FromXml(ByVal Xml As String) As ReverseGeocodedLocationType
            Return CType(Serializer.FromXml(Xml, GetType(ReverseGeocodedLocationType)),ReverseGeocodedLocationType)
        End Function
    End Class
    
    ''' <summary>
    ''' Root element of a reverse geocoding answer, holding zero or more found locations. Callers
    ''' use the ReverseGeocodedLocation collection, and the serializer uses the array view.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls"),  _
     System.Xml.Serialization.XmlRootAttribute("ReverseGeocodeResponse", [Namespace]:="http://www.opengis.net/xls", IsNullable:=false)>  _
    Public Class ReverseGeocodeResponseType
        Inherits ZenvoRo.ORS.LUS.AbstractResponseParametersType
        
        ''' <summary>
        ''' Shared by both views; Nothing until the lazy getter runs or deserialization assigns an
        ''' array.
        ''' </summary>
        Private __ReverseGeocodedLocation As ZenvoRo.ORS.LUS.ReverseGeocodedLocationTypeCollection
        
        ''' <summary>
        ''' Each get copies the collection into a new array, and each set rebuilds the collection
        ''' from the array. Every location becomes a sibling ReverseGeocodedLocation element with no
        ''' wrapper.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("ReverseGeocodedLocation", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
        Public Property _ReverseGeocodedLocation() As ZenvoRo.ORS.LUS.ReverseGeocodedLocationType()
            Get
                Return ZenvoRo.ORS.LUS.ReverseGeocodedLocationTypeCollection.ToArray(__ReverseGeocodedLocation)
            End Get
            Set
                ' A Nothing array gives an empty collection, so a response with no locations still
                ' has a usable collection afterwards.
                __ReverseGeocodedLocation = ZenvoRo.ORS.LUS.ReverseGeocodedLocationTypeCollection.FromArray(value)
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps this collection from being written a second time alongside
        ''' _ReverseGeocodedLocation.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ReverseGeocodedLocation() As ZenvoRo.ORS.LUS.ReverseGeocodedLocationTypeCollection
            Get
                ' Lazy creation; an empty collection serializes to no location elements at all.
                If (__ReverseGeocodedLocation Is Nothing) Then
                    __ReverseGeocodedLocation = New ZenvoRo.ORS.LUS.ReverseGeocodedLocationTypeCollection
                End If
                Return __ReverseGeocodedLocation
            End Get
            Set
                __ReverseGeocodedLocation = value
            End Set
        End Property
        
        ''' <summary>
        ''' Serializes with the runtime type under the ReverseGeocodeResponse root.
        ''' </summary>
        Public Overrides ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property
        
        ''' <summary>
        ''' The deserializer throws when the root is not ReverseGeocodeResponse in the declared
        ''' namespace.
        ''' </summary>
        Public Overloads Shared Function FromXml(ByVal Xml As String) As ReverseGeocodeResponseType
            Return CType(Serializer.FromXml(Xml, GetType(ReverseGeocodeResponseType)),ReverseGeocodeResponseType)
        End Function
        
        ''' <summary>
        ''' Always writes the same xsi:schemaLocation text; incoming values are dropped by the empty
        ''' setter.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute([Namespace]:="http://www.w3.org/2001/XMLSchema-instance")>  _
        Public Overridable Property schemaLocation() As String
            Get
                Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/LocationUtilityService.xsd"
            End Get
            Set
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Strongly typed list over CollectionBase. Every member forwards to List, which runs
    ''' CollectionBase's validation hooks, and only ToArray reads InnerList directly. The four
    ''' collection classes below repeat this pattern for their own item types.
    ''' </summary>
    Public Class AddressTypeCollection
        Inherits System.Collections.CollectionBase
        ''' <summary>
        ''' Index must be from 0 to Count-1, or List throws ArgumentOutOfRangeException. The
        ''' getter's cast throws InvalidCastException if some other object was put in through the
        ''' untyped IList interface.
        ''' </summary>
        Default Public Overridable Property Item(ByVal index As Integer) As ZenvoRo.ORS.LUS.AddressType
            Get
                Return CType(List(index),ZenvoRo.ORS.LUS.AddressType)
            End Get
            Set
                List(index) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Preserves Nothing: Nothing in gives Nothing out, so the serializer omits the elements,
        ''' while an empty collection gives a zero-length array. The array is a fresh copy, but its
        ''' items are the same object references.
        ''' </summary>
        Public Shared Function ToArray(ByVal AddressTypeCollection As ZenvoRo.ORS.LUS.AddressTypeCollection) As ZenvoRo.ORS.LUS.AddressType()
            If (AddressTypeCollection Is Nothing) Then
                Return Nothing
            Else
                Return CType(AddressTypeCollection.InnerList.ToArray(GetType(ZenvoRo.ORS.LUS.AddressType)),ZenvoRo.ORS.LUS.AddressType())
            End If
        End Function
        
        ''' <summary>
        ''' Always returns a new collection, never Nothing. Example: an array of three addresses
        ''' gives Count 3 in the same order; a Nothing array gives Count 0.
        ''' </summary>
        Public Shared Function FromArray(ByVal Array() As ZenvoRo.ORS.LUS.AddressType) As ZenvoRo.ORS.LUS.AddressTypeCollection
            Dim c As AddressTypeCollection = New AddressTypeCollection()
            If (Array Is Nothing) Then
                Return c
            Else
                Dim i As Integer
                ' GetLength(0) is the length of this one-dimensional array. Items go through Add,
                ' where CollectionBase validation rejects a Nothing entry with
                ' ArgumentNullException.
                For i = 0 To Array.GetLength(0)-1
                    c.Add(Array(i))
                Next
            End If
            
            Return c
        End Function
        
        ''' <summary>
        ''' Returns the zero-based position of the new item; a Nothing item is rejected by
        ''' CollectionBase validation.
        ''' </summary>
        Overridable Function Add(ByVal AddressType As ZenvoRo.ORS.LUS.AddressType) As Integer
            Return List.Add(AddressType)
        End Function
        
        ''' <summary>
        ''' Appends the argument's items in order using its typed enumerator. A Nothing argument
        ''' throws NullReferenceException. Passing this same collection fails on the next MoveNext
        ''' once the first Add has changed the list under the running enumerator.
        ''' </summary>
        Overridable Sub AddRange(ByVal AddressTypeCollection As ZenvoRo.ORS.LUS.AddressTypeCollection)
            Dim e As System.Collections.IEnumerator = AddressTypeCollection.GetEnumerator()
            While (e.MoveNext())
                List.Add(CType(e.Current,ZenvoRo.ORS.LUS.AddressType))
            End While
        End Sub
        
        ''' <summary>
        ''' Matching goes through the underlying list, which compares items with Equals.
        ''' </summary>
        Overridable Function Contains(ByVal AddressType As ZenvoRo.ORS.LUS.AddressType) As Boolean
            Return List.Contains(AddressType)
        End Function
        
        ''' <summary>
        ''' Removes the first item that compares equal; later duplicates stay.
        ''' </summary>
        Overridable Sub Remove(ByVal AddressType As ZenvoRo.ORS.LUS.AddressType)
            List.Remove(AddressType)
        End Sub
        
        ''' <summary>
        ''' index may equal Count, which appends; a negative index or one above Count throws.
        ''' </summary>
        Overridable Sub Insert(ByVal index As Integer, ByVal AddressType As ZenvoRo.ORS.LUS.AddressType)
            List.Insert(index, AddressType)
        End Sub
        
        ''' <summary>
        ''' Returns -1 when no item compares equal.
        ''' </summary>
        Overridable Function IndexOf(ByVal AddressType As ZenvoRo.ORS.LUS.AddressType) As Integer
            Return List.IndexOf(AddressType)
        End Function
        
        ''' <summary>
        ''' Shadows hides the base method only when the call is made through this class's type. For
        ''' Each over a variable of this type gets the typed Enumerator, while code holding a
        ''' CollectionBase or IEnumerable reference gets the base enumerator.
        ''' </summary>
        Overridable Shadows Function GetEnumerator() As ZenvoRo.ORS.LUS.AddressTypeCollection.Enumerator
            Return New Enumerator(Me)
        End Function
        
        ''' <summary>
        ''' Serializes the collection on its own; since the collection has no XmlRoot, the element
        ''' names come from XmlSerializer's defaults for this type.
        ''' </summary>
        Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property
        
        ''' <summary>
        ''' Reverses Xml by casting the deserialized object to this collection type.
        ''' </summary>
        Public Overloads Shared Function FromXml(ByVal Xml As String) As AddressTypeCollection
            Return CType(Serializer.FromXml(Xml, GetType(AddressTypeCollection)),AddressTypeCollection)
        End Function
        
        ''' <summary>
        ''' Thin typed adapter around the base list enumerator; it adds only a cast on Current.
        ''' </summary>
        Public Class Enumerator
            Implements System.Collections.IEnumerator
            
            Private _enumerator As System.Collections.IEnumerator
            
            Public Sub New(ByVal Collection As AddressTypeCollection)
                MyBase.New
                ' The cast to CollectionBase makes this call reach the base enumerator. Calling
                ' GetEnumerator on the typed collection instead would hit the shadowing method,
                ' build another Enumerator and recurse without end.
                Me._enumerator = CType(Collection, System.Collections.CollectionBase).GetEnumerator()
            End Sub
            
            Public Overridable ReadOnly Property Current() As ZenvoRo.ORS.LUS.AddressType
                Get
                    ' Before the first MoveNext or after the last item, the wrapped enumerator
                    ' throws InvalidOperationException.
                    Return CType(_enumerator.Current,ZenvoRo.ORS.LUS.AddressType)
                End Get
            End Property
            
            ''' <summary>
            ''' Untyped Current for the IEnumerator interface; it returns the same object as the
            ''' typed Current.
            ''' </summary>
            Private ReadOnly Property IEnumerator_Current() As Object Implements System.Collections.IEnumerator.Current
                Get
                    Return Current
                End Get
            End Property
            
            ''' <summary>
            ''' Goes back to before the first item; the next MoveNext returns the first item again.
            ''' </summary>
            Public Overridable Sub Reset() Implements System.Collections.IEnumerator.Reset
                _enumerator.Reset
            End Sub
            
            ''' <summary>
            ''' Returns False once past the last item, and throws once the collection has been
            ''' changed since enumeration began.
            ''' </summary>
            Public Overridable Function MoveNext() As Boolean Implements System.Collections.IEnumerator.MoveNext
                Return _enumerator.MoveNext
            End Function
        End Class
    End Class
    
    ''' <summary>
    ''' Typed list of GeocodedAddressType items, built the same way as AddressTypeCollection.
    ''' </summary>
    Public Class GeocodedAddressTypeCollection
        Inherits System.Collections.CollectionBase
        ''' <summary>
        ''' Index range and cast rules are the same as AddressTypeCollection.Item.
        ''' </summary>
        Default Public Overridable Property Item(ByVal index As Integer) As ZenvoRo.ORS.LUS.GeocodedAddressType
            Get
                Return CType(List(index),ZenvoRo.ORS.LUS.GeocodedAddressType)
            End Get
            Set
                List(index) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Nothing stays Nothing so the serializer writes nothing; otherwise it returns a new array
        ''' sharing the item references.
        ''' </summary>
        Public Shared Function ToArray(ByVal GeocodedAddressTypeCollection As ZenvoRo.ORS.LUS.GeocodedAddressTypeCollection) As ZenvoRo.ORS.LUS.GeocodedAddressType()
            If (GeocodedAddressTypeCollection Is Nothing) Then
                Return Nothing
            Else
                Return CType(GeocodedAddressTypeCollection.InnerList.ToArray(GetType(ZenvoRo.ORS.LUS.GeocodedAddressType)),ZenvoRo.ORS.LUS.GeocodedAddressType())
            End If
        End Function
        
        ''' <summary>
        ''' Never returns Nothing; a Nothing entry inside the array throws ArgumentNullException
        ''' through Add.
        ''' </summary>
        Public Shared Function FromArray(ByVal Array() As ZenvoRo.ORS.LUS.GeocodedAddressType) As ZenvoRo.ORS.LUS.GeocodedAddressTypeCollection
            Dim c As GeocodedAddressTypeCollection = New GeocodedAddressTypeCollection()
            If (Array Is Nothing) Then
                Return c
            Else
                Dim i As Integer
                For i = 0 To Array.GetLength(0)-1
                    c.Add(Array(i))
                Next
            End If
            
            Return c
        End Function
        
        Overridable Function Add(ByVal GeocodedAddressType As ZenvoRo.ORS.LUS.GeocodedAddressType) As Integer
            Return List.Add(GeocodedAddressType)
        End Function
        
        ''' <summary>
        ''' Passing this same collection throws once the first Add changes the list during
        ''' enumeration.
        ''' </summary>
        Overridable Sub AddRange(ByVal GeocodedAddressTypeCollection As ZenvoRo.ORS.LUS.GeocodedAddressTypeCollection)
            Dim e As System.Collections.IEnumerator = GeocodedAddressTypeCollection.GetEnumerator()
            While (e.MoveNext())
                List.Add(CType(e.Current,ZenvoRo.ORS.LUS.GeocodedAddressType))
            End While
        End Sub
        
        Overridable Function Contains(ByVal GeocodedAddressType As ZenvoRo.ORS.LUS.GeocodedAddressType) As Boolean
            Return List.Contains(GeocodedAddressType)
        End Function
        
        Overridable Sub Remove(ByVal GeocodedAddressType As ZenvoRo.ORS.LUS.GeocodedAddressType)
            List.Remove(GeocodedAddressType)
        End Sub
        
        Overridable Sub Insert(ByVal index As Integer, ByVal GeocodedAddressType As ZenvoRo.ORS.LUS.GeocodedAddressType)
            List.Insert(index, GeocodedAddressType)
        End Sub
        
        Overridable Function IndexOf(ByVal GeocodedAddressType As ZenvoRo.ORS.LUS.GeocodedAddressType) As Integer
            Return List.IndexOf(GeocodedAddressType)
        End Function
        
        ''' <summary>
        ''' Typed enumerator only when the call is made through this class's type.
        ''' </summary>
        Overridable Shadows Function GetEnumerator() As ZenvoRo.ORS.LUS.GeocodedAddressTypeCollection.Enumerator
            Return New Enumerator(Me)
        End Function
        
        Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property
        
        Public Overloads Shared Function FromXml(ByVal Xml As String) As GeocodedAddressTypeCollection
            Return CType(Serializer.FromXml(Xml, GetType(GeocodedAddressTypeCollection)),GeocodedAddressTypeCollection)
        End Function
        
        Public Class Enumerator
            Implements System.Collections.IEnumerator
            
            Private _enumerator As System.Collections.IEnumerator
            
            ''' <summary>
            ''' Casts to CollectionBase so it reaches the base enumerator rather than recursing into
            ''' the shadowing GetEnumerator.
            ''' </summary>
            Public Sub New(ByVal Collection As GeocodedAddressTypeCollection)
                MyBase.New
                Me._enumerator = CType(Collection, System.Collections.CollectionBase).GetEnumerator()
            End Sub
            
            Public Overridable ReadOnly Property Current() As ZenvoRo.ORS.LUS.GeocodedAddressType
                Get
                    Return CType(_enumerator.Current,ZenvoRo.ORS.LUS.GeocodedAddressType)
                End Get
            End Property
            
            Private ReadOnly Property IEnumerator_Current() As Object Implements System.Collections.IEnumerator.Current
                Get
                    Return Current
                End Get
            End Property
            
            Public Overridable Sub Reset() Implements System.Collections.IEnumerator.Reset
                _enumerator.Reset
            End Sub
            
            Public Overridable Function MoveNext() As Boolean Implements System.Collections.IEnumerator.MoveNext
                Return _enumerator.MoveNext
            End Function
        End Class
    End Class
    
    ''' <summary>
    ''' Typed list behind GeocodeResponseType's result lists, built the same way as
    ''' AddressTypeCollection.
    ''' </summary>
    Public Class GeocodeResponseListTypeCollection
        Inherits System.Collections.CollectionBase
        Default Public Overridable Property Item(ByVal index As Integer) As ZenvoRo.ORS.LUS.GeocodeResponseListType
            Get
                Return CType(List(index),ZenvoRo.ORS.LUS.GeocodeResponseListType)
            End Get
            Set
                List(index) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Called by GeocodeResponseType's array getter at every serialization. Nothing maps to
        ''' Nothing, and an empty collection maps to an empty array; either way no elements are
        ''' written.
        ''' </summary>
        Public Shared Function ToArray(ByVal GeocodeResponseListTypeCollection As ZenvoRo.ORS.LUS.GeocodeResponseListTypeCollection) As ZenvoRo.ORS.LUS.GeocodeResponseListType()
            If (GeocodeResponseListTypeCollection Is Nothing) Then
                Return Nothing
            Else
                Return CType(GeocodeResponseListTypeCollection.InnerList.ToArray(GetType(ZenvoRo.ORS.LUS.GeocodeResponseListType)),ZenvoRo.ORS.LUS.GeocodeResponseListType())
            End If
        End Function
        
        ''' <summary>
        ''' Called by GeocodeResponseType's array setter when deserialization assigns the parsed
        ''' items. The items are kept in document order.
        ''' </summary>
        Public Shared Function FromArray(ByVal Array() As ZenvoRo.ORS.LUS.GeocodeResponseListType) As ZenvoRo.ORS.LUS.GeocodeResponseListTypeCollection
            Dim c As GeocodeResponseListTypeCollection = New GeocodeResponseListTypeCollection()
            If (Array Is Nothing) Then
                Return c
            Else
                Dim i As Integer
                For i = 0 To Array.GetLength(0)-1
                    c.Add(Array(i))
                Next
            End If
            
            Return c
        End Function
        
        Overridable Function Add(ByVal GeocodeResponseListType As ZenvoRo.ORS.LUS.GeocodeResponseListType) As Integer
            Return List.Add(GeocodeResponseListType)
        End Function
        
        ''' <summary>
        ''' Items are appended in the argument's order; a Nothing argument throws
        ''' NullReferenceException.
        ''' </summary>
        Overridable Sub AddRange(ByVal GeocodeResponseListTypeCollection As ZenvoRo.ORS.LUS.GeocodeResponseListTypeCollection)
            Dim e As System.Collections.IEnumerator = GeocodeResponseListTypeCollection.GetEnumerator()
            While (e.MoveNext())
                List.Add(CType(e.Current,ZenvoRo.ORS.LUS.GeocodeResponseListType))
            End While
        End Sub
        
        Overridable Function Contains(ByVal GeocodeResponseListType As ZenvoRo.ORS.LUS.GeocodeResponseListType) As Boolean
            Return List.Contains(GeocodeResponseListType)
        End Function
        
        Overridable Sub Remove(ByVal GeocodeResponseListType As ZenvoRo.ORS.LUS.GeocodeResponseListType)
            List.Remove(GeocodeResponseListType)
        End Sub
        
        Overridable Sub Insert(ByVal index As Integer, ByVal GeocodeResponseListType As ZenvoRo.ORS.LUS.GeocodeResponseListType)
            List.Insert(index, GeocodeResponseListType)
        End Sub
        
        Overridable Function IndexOf(ByVal GeocodeResponseListType As ZenvoRo.ORS.LUS.GeocodeResponseListType) As Integer
            Return List.IndexOf(GeocodeResponseListType)
        End Function
        
        ''' <summary>
        ''' Typed enumerator only through a reference of this class's type.
        ''' </summary>
        Overridable Shadows Function GetEnumerator() As ZenvoRo.ORS.LUS.GeocodeResponseListTypeCollection.Enumerator
            Return New Enumerator(Me)
        End Function
        
        Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property
        
        Public Overloads Shared Function FromXml(ByVal Xml As String) As GeocodeResponseListTypeCollection
            Return CType(Serializer.FromXml(Xml, GetType(GeocodeResponseListTypeCollection)),GeocodeResponseListTypeCollection)
        End Function
        
        Public Class Enumerator
            Implements System.Collections.IEnumerator
            
            Private _enumerator As System.Collections.IEnumerator
            
            ''' <summary>
            ''' The cast to CollectionBase avoids calling this class's shadowing GetEnumerator,
            ''' which would recurse.
            ''' </summary>
            Public Sub New(ByVal Collection As GeocodeResponseListTypeCollection)
                MyBase.New
                Me._enumerator = CType(Collection, System.Collections.CollectionBase).GetEnumerator()
            End Sub
            
            Public Overridable ReadOnly Property Current() As ZenvoRo.ORS.LUS.GeocodeResponseListType
                Get
                    Return CType(_enumerator.Current,ZenvoRo.ORS.LUS.GeocodeResponseListType)
                End Get
            End Property
            
            Private ReadOnly Property IEnumerator_Current() As Object Implements System.Collections.IEnumerator.Current
                Get
                    Return Current
                End Get
            End Property
            
            Public Overridable Sub Reset() Implements System.Collections.IEnumerator.Reset
                _enumerator.Reset
            End Sub
            
            Public Overridable Function MoveNext() As Boolean Implements System.Collections.IEnumerator.MoveNext
                Return _enumerator.MoveNext
            End Function
        End Class
    End Class
    
    ''' <summary>
    ''' Typed list behind ReverseGeocodeResponseType's locations, built the same way as
    ''' AddressTypeCollection.
    ''' </summary>
    Public Class ReverseGeocodedLocationTypeCollection
        Inherits System.Collections.CollectionBase
        Default Public Overridable Property Item(ByVal index As Integer) As ZenvoRo.ORS.LUS.ReverseGeocodedLocationType
            Get
                Return CType(List(index),ZenvoRo.ORS.LUS.ReverseGeocodedLocationType)
            End Get
            Set
                List(index) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Used at every serialization of a reverse geocode response; each array entry becomes one
        ''' ReverseGeocodedLocation element.
        ''' </summary>
        Public Shared Function ToArray(ByVal ReverseGeocodedLocationTypeCollection As ZenvoRo.ORS.LUS.ReverseGeocodedLocationTypeCollection) As ZenvoRo.ORS.LUS.ReverseGeocodedLocationType()
            If (ReverseGeocodedLocationTypeCollection Is Nothing) Then
                Return Nothing
            Else
                Return CType(ReverseGeocodedLocationTypeCollection.InnerList.ToArray(GetType(ZenvoRo.ORS.LUS.ReverseGeocodedLocationType)),ZenvoRo.ORS.LUS.ReverseGeocodedLocationType())
            End If
        End Function
        
        ''' <summary>
        ''' Used when deserialization assigns parsed locations. Example: a response with two
        ''' ReverseGeocodedLocation elements yields Count 2, with item 0 being the first in the
        ''' document.
        ''' </summary>
        Public Shared Function FromArray(ByVal Array() As ZenvoRo.ORS.LUS.ReverseGeocodedLocationType) As ZenvoRo.ORS.LUS.ReverseGeocodedLocationTypeCollection
            Dim c As ReverseGeocodedLocationTypeCollection = New ReverseGeocodedLocationTypeCollection()
            If (Array Is Nothing) Then
                Return c
            Else
                Dim i As Integer
                For i = 0 To Array.GetLength(0)-1
                    c.Add(Array(i))
                Next
            End If
            
            Return c
        End Function
        
        Overridable Function Add(ByVal ReverseGeocodedLocationType As ZenvoRo.ORS.LUS.ReverseGeocodedLocationType) As Integer
            Return List.Add(ReverseGeocodedLocationType)
        End Function
        
        ''' <summary>
        ''' Passing this same collection throws once the first Add changes the list during
        ''' enumeration.
        ''' </summary>
        Overridable Sub AddRange(ByVal ReverseGeocodedLocationTypeCollection As ZenvoRo.ORS.LUS.ReverseGeocodedLocationTypeCollection)
            Dim e As System.Collections.IEnumerator = ReverseGeocodedLocationTypeCollection.GetEnumerator()
            While (e.MoveNext())
                List.Add(CType(e.Current,ZenvoRo.ORS.LUS.ReverseGeocodedLocationType))
            End While
        End Sub
        
        Overridable Function Contains(ByVal ReverseGeocodedLocationType As ZenvoRo.ORS.LUS.ReverseGeocodedLocationType) As Boolean
            Return List.Contains(ReverseGeocodedLocationType)
        End Function
        
        Overridable Sub Remove(ByVal ReverseGeocodedLocationType As ZenvoRo.ORS.LUS.ReverseGeocodedLocationType)
            List.Remove(ReverseGeocodedLocationType)
        End Sub
        
        Overridable Sub Insert(ByVal index As Integer, ByVal ReverseGeocodedLocationType As ZenvoRo.ORS.LUS.ReverseGeocodedLocationType)
            List.Insert(index, ReverseGeocodedLocationType)
        End Sub
        
        Overridable Function IndexOf(ByVal ReverseGeocodedLocationType As ZenvoRo.ORS.LUS.ReverseGeocodedLocationType) As Integer
            Return List.IndexOf(ReverseGeocodedLocationType)
        End Function
        
        ''' <summary>
        ''' Typed enumerator only when the call is made through this class's type.
        ''' </summary>
        Overridable Shadows Function GetEnumerator() As ZenvoRo.ORS.LUS.ReverseGeocodedLocationTypeCollection.Enumerator
            Return New Enumerator(Me)
        End Function
        
        Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property
        
        Public Overloads Shared Function FromXml(ByVal Xml As String) As ReverseGeocodedLocationTypeCollection
            Return CType(Serializer.FromXml(Xml, GetType(ReverseGeocodedLocationTypeCollection)),ReverseGeocodedLocationTypeCollection)
        End Function
        
        Public Class Enumerator
            Implements System.Collections.IEnumerator
            
            Private _enumerator As System.Collections.IEnumerator
            
            ''' <summary>
            ''' The cast reaches the base enumerator and avoids recursing into the shadowing
            ''' GetEnumerator.
            ''' </summary>
            Public Sub New(ByVal Collection As ReverseGeocodedLocationTypeCollection)
                MyBase.New
                Me._enumerator = CType(Collection, System.Collections.CollectionBase).GetEnumerator()
            End Sub
            
            Public Overridable ReadOnly Property Current() As ZenvoRo.ORS.LUS.ReverseGeocodedLocationType
                Get
                    Return CType(_enumerator.Current,ZenvoRo.ORS.LUS.ReverseGeocodedLocationType)
                End Get
            End Property
            
            Private ReadOnly Property IEnumerator_Current() As Object Implements System.Collections.IEnumerator.Current
                Get
                    Return Current
                End Get
            End Property
            
            Public Overridable Sub Reset() Implements System.Collections.IEnumerator.Reset
                _enumerator.Reset
            End Sub
            
            Public Overridable Function MoveNext() As Boolean Implements System.Collections.IEnumerator.MoveNext
                Return _enumerator.MoveNext
            End Function
        End Class
    End Class
    
    ''' <summary>
    ''' Typed list behind ReverseGeocodeRequestType's preferences, built the same way as
    ''' AddressTypeCollection.
    ''' </summary>
    Public Class ReverseGeocodePreferenceTypeCollection
        Inherits System.Collections.CollectionBase
        Default Public Overridable Property Item(ByVal index As Integer) As ZenvoRo.ORS.LUS.ReverseGeocodePreferenceType
            Get
                Return CType(List(index),ZenvoRo.ORS.LUS.ReverseGeocodePreferenceType)
            End Get
            Set
                List(index) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Nothing maps to Nothing so the request omits every preference element; otherwise it
        ''' returns a new array in list order.
        ''' </summary>
        Public Shared Function ToArray(ByVal ReverseGeocodePreferenceTypeCollection As ZenvoRo.ORS.LUS.ReverseGeocodePreferenceTypeCollection) As ZenvoRo.ORS.LUS.ReverseGeocodePreferenceType()
            If (ReverseGeocodePreferenceTypeCollection Is Nothing) Then
                Return Nothing
            Else
                Return CType(ReverseGeocodePreferenceTypeCollection.InnerList.ToArray(GetType(ZenvoRo.ORS.LUS.ReverseGeocodePreferenceType)),ZenvoRo.ORS.LUS.ReverseGeocodePreferenceType())
            End If
        End Function
        
        ''' <summary>
        ''' Rebuilds the list from a deserialized array, keeping document order; a Nothing entry
        ''' throws through Add.
        ''' </summary>
        Public Shared Function FromArray(ByVal Array() As ZenvoRo.ORS.LUS.ReverseGeocodePreferenceType) As ZenvoRo.ORS.LUS.ReverseGeocodePreferenceTypeCollection
            Dim c As ReverseGeocodePreferenceTypeCollection = New ReverseGeocodePreferenceTypeCollection()
            If (Array Is Nothing) Then
                Return c
            Else
                Dim i As Integer
                For i = 0 To Array.GetLength(0)-1
                    c.Add(Array(i))
                Next
            End If
            
            Return c
        End Function
        
        Overridable Function Add(ByVal ReverseGeocodePreferenceType As ZenvoRo.ORS.LUS.ReverseGeocodePreferenceType) As Integer
            Return List.Add(ReverseGeocodePreferenceType)
        End Function
        
        ''' <summary>
        ''' A Nothing argument throws NullReferenceException before anything is added.
        ''' </summary>
        Overridable Sub AddRange(ByVal ReverseGeocodePreferenceTypeCollection As ZenvoRo.ORS.LUS.ReverseGeocodePreferenceTypeCollection)
            Dim e As System.Collections.IEnumerator = ReverseGeocodePreferenceTypeCollection.GetEnumerator()
            While (e.MoveNext())
                List.Add(CType(e.Current,ZenvoRo.ORS.LUS.ReverseGeocodePreferenceType))
            End While
        End Sub
        
        Overridable Function Contains(ByVal ReverseGeocodePreferenceType As ZenvoRo.ORS.LUS.ReverseGeocodePreferenceType) As Boolean
            Return List.Contains(ReverseGeocodePreferenceType)
        End Function
        
        Overridable Sub Remove(ByVal ReverseGeocodePreferenceType As ZenvoRo.ORS.LUS.ReverseGeocodePreferenceType)
            List.Remove(ReverseGeocodePreferenceType)
        End Sub
        
        Overridable Sub Insert(ByVal index As Integer, ByVal ReverseGeocodePreferenceType As ZenvoRo.ORS.LUS.ReverseGeocodePreferenceType)
            List.Insert(index, ReverseGeocodePreferenceType)
        End Sub
        
        Overridable Function IndexOf(ByVal ReverseGeocodePreferenceType As ZenvoRo.ORS.LUS.ReverseGeocodePreferenceType) As Integer
            Return List.IndexOf(ReverseGeocodePreferenceType)
        End Function
        
        ''' <summary>
        ''' Typed enumerator only when the call is made through this class's type.
        ''' </summary>
        Overridable Shadows Function GetEnumerator() As ZenvoRo.ORS.LUS.ReverseGeocodePreferenceTypeCollection.Enumerator
            Return New Enumerator(Me)
        End Function
        
        Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property
        
        Public Overloads Shared Function FromXml(ByVal Xml As String) As ReverseGeocodePreferenceTypeCollection
            Return CType(Serializer.FromXml(Xml, GetType(ReverseGeocodePreferenceTypeCollection)),ReverseGeocodePreferenceTypeCollection)
        End Function
        
        Public Class Enumerator
            Implements System.Collections.IEnumerator
            
            Private _enumerator As System.Collections.IEnumerator
            
            ''' <summary>
            ''' The cast to CollectionBase reaches the base enumerator rather than this class's
            ''' shadowing GetEnumerator.
            ''' </summary>
            Public Sub New(ByVal Collection As ReverseGeocodePreferenceTypeCollection)
                MyBase.New
                Me._enumerator = CType(Collection, System.Collections.CollectionBase).GetEnumerator()
            End Sub
            
            Public Overridable ReadOnly Property Current() As ZenvoRo.ORS.LUS.ReverseGeocodePreferenceType
                Get
                    Return CType(_enumerator.Current,ZenvoRo.ORS.LUS.ReverseGeocodePreferenceType)
                End Get
            End Property
            
            Private ReadOnly Property IEnumerator_Current() As Object Implements System.Collections.IEnumerator.Current
                Get
                    Return Current
                End Get
            End Property
            
            Public Overridable Sub Reset() Implements System.Collections.IEnumerator.Reset
                _enumerator.Reset
            End Sub
            
            Public Overridable Function MoveNext() As Boolean Implements System.Collections.IEnumerator.MoveNext
                Return _enumerator.MoveNext
            End Function
        End Class
    End Class
    
    ''' <summary>
    ''' Shared helpers behind every type's Xml and FromXml. The only state is the shared PrettyPrint
    ''' flag, which affects every later ToXml call in the process.
    ''' </summary>
    Public Class Serializer
        ''' <summary>
        ''' Default namespace given to each XmlSerializer that ToXml builds, so members with no
        ''' namespace of their own land in the service namespace.
        ''' </summary>
        Shared ReadOnly Property TargetNamespace() As String
            Get
                Return "http://www.opengis.net/xls" 
            End Get
        End Property
    
        ''' <summary>
        ''' Builds a new prefix map on every call, used only for writing. Because the empty prefix
        ''' is bound to the XML Schema namespace, elements in the service namespace are written with
        ''' an explicit xls prefix.
        ''' </summary>
        Public Shared Function GetNamespaces() As System.Xml.Serialization.XmlSerializerNamespaces
            Dim ns As XmlSerializerNamespaces = New XmlSerializerNamespaces
            ns.Add("xls", "http://www.opengis.net/xls")
            ns.Add("gml", "http://www.opengis.net/gml")
            ns.Add("", "http://www.w3.org/2001/XMLSchema")
            ns.Add("xsi", "http://www.w3.org/2001/XMLSchema-instance")
            Return ns
        End Function
    
        ''' <summary>
        ''' Runs the whole write path: a serializer for ObjType, a UTF-8 text writer over a memory
        ''' stream, optional indenting, decoding the bytes back into a string, then trimming. The
        ''' same process is used for every type in this namespace.
        ''' </summary>
        Public Shared Function ToXml(ByVal Obj As Object, ByVal ObjType As Type) As String
            ' A new serializer is built on every call.
            Dim ser As XmlSerializer = New XmlSerializer(ObjType, TargetNamespace)
            Dim stream As MemoryStream = New MemoryStream()
            ' With Encoding.UTF8 the writer emits a byte-order mark before the XML declaration;
            ' the first Substring below removes its decoded character.
            Dim xmlText As XmlTextWriter = New XmlTextWriter(stream, System.Text.Encoding.UTF8)
            ' When PrettyPrint is on, each nesting level is indented by one tab; when it is off,
            ' the writer adds no whitespace between elements.
            If PrettyPrint = True Then
                xmlText.Formatting = Formatting.Indented
                xmlText.Indentation = 1
                xmlText.IndentChar = ControlChars.Tab
            End If
    
            ' Namespace support must be on for the prefixes from GetNamespaces to be written.
            xmlText.Namespaces = True
            ' The prefix map passed here decides the prefixes in the output; the types' attributes
            ' decide which namespace each element and attribute belongs to.
            ser.Serialize(xmlText, Obj, GetNamespaces)
            ' GetBuffer returns the whole internal buffer, which is usually longer than the data;
            ' decoding only stream.Length bytes keeps the unused tail out. This read comes before
            ' Close because closing the writer closes the stream, after which Length throws.
            Dim xml As String = System.Text.Encoding.UTF8.GetString(stream.GetBuffer, 0, CInt(stream.Length))
            xmlText.Close()
            stream.Close()
            ' Example: decoded text made of a mark character followed by the XML declaration and
            ' the root element becomes the same text starting at the declaration's opening angle
            ' bracket.
            xml = xml.Substring(xml.IndexOf("<"c))
            ' Drops anything after the final closing angle bracket, keeping the last end tag.
            xml = xml.Substring(0, (xml.LastIndexOf(">"c) + 1))
            Return xml
        End Function
    
        ''' <summary>
        ''' Builds a serializer with no default namespace, so element and attribute namespaces come
        ''' only from each type's attributes. Returns Object, which each typed FromXml casts.
        ''' </summary>
        Public Shared Function FromXml(ByVal Xml As String, ByVal ObjType As Type) As Object
            Dim ser As XmlSerializer = New XmlSerializer(ObjType)
            Dim sr As StringReader = New StringReader(Xml)
            Dim xmlText As XmlTextReader = New XmlTextReader(sr)
            ' With no resolver set, external resources that the text refers to, such as a DTD, are
            ' not fetched while reading.
            xmlText.XmlResolver = Nothing
            ' Throws InvalidOperationException when the text is not well-formed or its root does
            ' not match ObjType's root name and namespace.
            Dim obj As Object = ser.Deserialize(xmlText)
            xmlText.Close()
            sr.Close()
            Return obj
        End Function
    
        ''' <summary>
        ''' Process-wide setting: one change applies to every type's Xml output afterwards. It
        ''' starts as False, which gives unindented output.
        ''' </summary>
        Shared Property PrettyPrint() As Boolean
            Get
                Return Serializer.__PrettyPrint
            End Get
            Set
                Serializer.__PrettyPrint = value
            End Set
        End Property
    
        ''' <summary>
        ''' Backing field for PrettyPrint; as a shared Boolean it starts False.
        ''' </summary>
        Private Shared __PrettyPrint As Boolean
    End Class
    
    ''' <summary>
    ''' Common base for measurements that carry a decimal value and an optional accuracy. The
    ''' XmlInclude list tells XmlSerializer about the four named types, so a member declared as this
    ''' base can hold any of them, written with an xsi:type attribute.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls"),  _
     System.Xml.Serialization.XmlRootAttribute("_Measure", [Namespace]:="http://www.opengis.net/xls", IsNullable:=false),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ZenvoRo.ORS.LUS.AltitudeType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ZenvoRo.ORS.LUS.DistanceType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ZenvoRo.ORS.LUS.AngleType1)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ZenvoRo.ORS.LUS.SpeedType))>  _
    Public MustInherit Class AbstractMeasureType
        
        ''' <summary>
        ''' Has no Specified companion, so the value attribute is always written, including 0.
        ''' </summary>
        Private __value As Decimal
        
        ''' <summary>
        ''' Written only while accuracySpecified is True.
        ''' </summary>
        Private __accuracy As Decimal
        
        ''' <summary>
        ''' Follows XmlSerializer's Specified convention: False leaves the accuracy attribute out.
        ''' On reading, it ends up True whenever the attribute is present.
        ''' </summary>
        Private __accuracySpecified As Boolean
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property value() As Decimal
            Get
                Return __value
            End Get
            Set
                __value = value
            End Set
        End Property
        
        ''' <summary>
        ''' Written as an attribute, but only while accuracySpecified is True.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property accuracy() As Decimal
            Get
                Return __accuracy
            End Get
            Set
                __accuracy = value
                ' Any assignment, even 0, turns the flag on. Example: after m.accuracy = 5
                ' followed by m.accuracySpecified = False, no accuracy attribute is written.
                accuracySpecified = true
            End Set
        End Property
        
        ''' <summary>
        ''' Hidden from XML itself; it only controls whether accuracy is emitted.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property accuracySpecified() As Boolean
            Get
                Return __accuracySpecified
            End Get
            Set
                __accuracySpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Serializes with the runtime type, so a subclass instance writes its own members, such as
        ''' DistanceType's uom.
        ''' </summary>
        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property
        
        ''' <summary>
        ''' The class cannot be created itself, so the text must name a concrete included type
        ''' through xsi:type for this to succeed.
        ''' </summary>
        Public Overloads Shared Function FromXml(ByVal Xml As String) As AbstractMeasureType
            Return CType(Serializer.FromXml(Xml, GetType(AbstractMeasureType)),AbstractMeasureType)
        End Function
    End Class
    
    ''' <summary>
    ''' Distance measurement adding a unit of measure to the base value and accuracy; it is also the
    ''' type of ReverseGeocodedLocationType.SearchCentreDistance.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls"),  _
     System.Xml.Serialization.XmlRootAttribute("SearchCentreDistance", [Namespace]:="http://www.opengis.net/xls", IsNullable:=false),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ZenvoRo.ORS.LUS.AltitudeType))>  _
    Public Class DistanceType
        Inherits ZenvoRo.ORS.LUS.AbstractMeasureType
        
        ''' <summary>
        ''' Unit of measure for the value; the constructor sets it to M.
        ''' </summary>
        Private __uom As ZenvoRo.ORS.LUS.DistanceUnitType
        
        ''' <summary>
        ''' Has no Specified companion, so the uom attribute is always written, including when it
        ''' still holds the default M.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Overloads Property uom() As ZenvoRo.ORS.LUS.DistanceUnitType
            Get
                Return __uom
            End Get
            Set
                __uom = value
            End Set
        End Property
        
        ''' <summary>
        ''' Writes the distance standalone under the SearchCentreDistance root.
        ''' </summary>
        Public Overrides ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property
        
        ''' <summary>
        ''' The root must be SearchCentreDistance in the declared namespace, or deserialization
        ''' throws.
        ''' </summary>
        Public Overloads Shared Function FromXml(ByVal Xml As String) As DistanceType
            Return CType(Serializer.FromXml(Xml, GetType(DistanceType)),DistanceType)
        End Function
        
        ''' <summary>
        ''' XmlSerializer creates instances through this parameterless constructor before applying
        ''' attributes, so XML with no uom attribute leaves uom at M. Objects made in code start at
        ''' M as well.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.uom = ZenvoRo.ORS.LUS.DistanceUnitType.M
        End Sub
    End Class
    
End Namespace
