Imports System.Xml
Imports System.Xml.Serialization
Namespace Nominatim
''' <summary>
''' Maps the XML reply of an address search onto objects for XML serialization. searchresults is the
''' root element. Its place elements arrive through the array-typed _place property, which FromArray
''' copies into a searchresultsPlaceCollection stored in __place, while code reads them through the
''' place property, which the serializer ignores. Each searchresultsPlace keeps all its address
''' parts and coordinates as plain strings: lat and lon come from attributes, the other parts from
''' child elements. FromXml and the Xml property on each type hand the work to Serializer, together
''' with the type to use.
''' </summary>
<System.Serializable(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute([Namespace]:="", IsNullable:=false),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:= true),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("cxsc", "0.58.0.0")>  _
Public Class searchresults


    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("place", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property _place() As searchresultsPlace()
        Get
            ' Gives the serializer a new array built from the collection. When no collection
            ' exists yet it gives Nothing, and then no place elements are written.
            Return searchresultsPlaceCollection.ToArray(__place)
        End Get
        Set(ByVal Value As searchresultsPlace())
            ' Even a Nothing array stores an empty collection rather than Nothing.
            __place = searchresultsPlaceCollection.FromArray(Value)
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property place() As searchresultsPlaceCollection
    Get
    ' Creating the collection on first read lets callers such as the search worker read
    ' place.Count without checking for Nothing; a reply with no place elements gives 0.
    If Me.__place Is Nothing Then
        Me.__place = New searchresultsPlaceCollection()
    End If
    Return Me.__place
    End Get
    Set(ByVal Value As searchresultsPlaceCollection)
    ' Assigning Nothing is allowed; the next read replaces it with a new empty collection.
    Me.__place = value
    End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property timestamp() As String
    Get
    ' timestamp, attribution and querystring are read from attributes of the root element and kept
    ' as unparsed text.
    Return Me.__timestamp
    End Get
    Set(ByVal Value As String)
    Me.__timestamp = value
    End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property attribution() As String
    Get
    Return Me.__attribution
    End Get
    Set(ByVal Value As String)
    Me.__attribution = value
    End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property querystring() As String
    Get
    Return Me.__querystring
    End Get
    Set(ByVal Value As String)
    Me.__querystring = value
    End Set
    End Property

    ''' <summary>
    ''' Shared by place and _place. _place copies it to and from arrays, while place hands out the
    ''' stored collection itself, so changes made through place are what _place serializes later.
    ''' </summary>
    Private __place As searchresultsPlaceCollection
    Private __timestamp As String
    Private __attribution As String
    Private __querystring As String
    ''' <summary>
    ''' Using Me.GetType() rather than a fixed type lets a derived class serialize with its own
    ''' members.
    ''' </summary>
    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType())
        End Get
    End Property
    ''' <summary>
    ''' The text must hold a searchresults root. The object that Serializer.FromXml returns is cast
    ''' to searchresults, so an object of any other type makes the cast throw InvalidCastException.
    ''' </summary>
    Public Shared Overloads Function FromXml(ByVal Xml As String) As searchresults
        Return CType(Serializer.FromXml(Xml, GetType(searchresults)), searchresults)
    End Function

    ''' <summary>
    ''' Mapped to the noNamespaceSchemaLocation attribute in the XML Schema instance namespace.
    ''' </summary>
    <XmlAttributeAttribute([Namespace]:="http://www.w3.org/2001/XMLSchema-instance")>  _
    Public Overridable Property noNamespaceSchemaLocation() As String
    Get
        ' The getter always returns the same fixed path, and the empty setter discards what the
        ' XML carried. The attribute is written on output but never stored on input.
        Return "C:\tfs\GPS_EFA\Main\OMM\ZenvoRo\ZenvoRo\Services\schemas\Nominatim\Nominatim.xsd"
    End Get
    Set
    End Set
    End Property
End Class

End Namespace
Namespace Nominatim
''' <summary>
''' Represents one place in a search reply. Every property except lat and lon has no mapping
''' attribute, so each maps to a child element of the same name. All values stay strings and are
''' neither checked nor converted here.
''' </summary>
<System.Serializable(),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:= true),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("cxsc", "0.58.0.0")>  _
Public Class searchresultsPlace


    '''<remarks/>
    Public Property road() As String
    Get
    ' Any part that is missing from a place element stays Nothing, so readers must expect Nothing
    ' for each of these properties.
    Return Me.__road
    End Get
    Set(ByVal Value As String)
    Me.__road = value
    End Set
    End Property

    '''<remarks/>
    Public Property town() As String
    Get
    Return Me.__town
    End Get
    Set(ByVal Value As String)
    Me.__town = value
    End Set
    End Property

    '''<remarks/>
    Public Property city() As String
    Get
    Return Me.__city
    End Get
    Set(ByVal Value As String)
    Me.__city = value
    End Set
    End Property

    '''<remarks/>
    Public Property house() As String
    Get
    Return Me.__house
    End Get
    Set(ByVal Value As String)
    Me.__house = value
    End Set
    End Property

    '''<remarks/>
    Public Property county() As String
    Get
    Return Me.__county
    End Get
    Set(ByVal Value As String)
    Me.__county = value
    End Set
    End Property

    '''<remarks/>
    Public Property postcode() As String
    Get
    Return Me.__postcode
    End Get
    Set(ByVal Value As String)
    Me.__postcode = value
    End Set
    End Property

    '''<remarks/>
    Public Property state() As String
    Get
    Return Me.__state
    End Get
    Set(ByVal Value As String)
    Me.__state = value
    End Set
    End Property

    '''<remarks/>
    Public Property country() As String
    Get
    Return Me.__country
    End Get
    Set(ByVal Value As String)
    Me.__country = value
    End Set
    End Property

    '''<remarks/>
    Public Property country_code() As String
    Get
    Return Me.__country_code
    End Get
    Set(ByVal Value As String)
    Me.__country_code = value
    End Set
    End Property

    '''<remarks/>
    Public Property village() As String
    Get
    Return Me.__village
    End Get
    Set(ByVal Value As String)
    Me.__village = value
    End Set
    End Property

    '''<remarks/>
    Public Property suburb() As String
    Get
    Return Me.__suburb
    End Get
    Set(ByVal Value As String)
    Me.__suburb = value
    End Set
    End Property

    '''<remarks/>
    Public Property city_district() As String
    Get
    Return Me.__city_district
    End Get
    Set(ByVal Value As String)
    Me.__city_district = value
    End Set
    End Property

    '''<remarks/>
    Public Property residential() As String
    Get
    Return Me.__residential
    End Get
    Set(ByVal Value As String)
    Me.__residential = value
    End Set
    End Property

    '''<remarks/>
    Public Property state_district() As String
    Get
    Return Me.__state_district
    End Get
    Set(ByVal Value As String)
    Me.__state_district = value
    End Set
    End Property

    '''<remarks/>
    Public Property hamlet() As String
    Get
    Return Me.__hamlet
    End Get
    Set(ByVal Value As String)
    Me.__hamlet = value
    End Set
    End Property

    '''<remarks/>
    Public Property place() As String
    Get
    ' This is a text child element of one result and has nothing to do with the place collection
    ' on searchresults.
    Return Me.__place
    End Get
    Set(ByVal Value As String)
    Me.__place = value
    End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property lat() As String
    Get
    ' lat and lon come from attributes of the place element and stay text; turning them into
    ' numbers is left to the code that uses them.
    Return Me.__lat
    End Get
    Set(ByVal Value As String)
    Me.__lat = value
    End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property lon() As String
    Get
    Return Me.__lon
    End Get
    Set(ByVal Value As String)
    Me.__lon = value
    End Set
    End Property

    Private __road As String
    Private __town As String
    Private __city As String
    Private __house As String
    Private __county As String
    Private __postcode As String
    Private __state As String
    Private __country As String
    Private __country_code As String
    Private __village As String
    Private __suburb As String
    Private __city_district As String
    Private __residential As String
    Private __state_district As String
    Private __hamlet As String
    Private __place As String
    Private __lat As String
    Private __lon As String
    ''' <summary>
    ''' Produces the XML for this one place, using its runtime type.
    ''' </summary>
    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType())
        End Get
    End Property
    ''' <summary>
    ''' Used on its own, this expects XML for a single place rather than a whole searchresults
    ''' reply; the result is cast to searchresultsPlace.
    ''' </summary>
    Public Shared Overloads Function FromXml(ByVal Xml As String) As searchresultsPlace
        Return CType(Serializer.FromXml(Xml, GetType(searchresultsPlace)), searchresultsPlace)
    End Function

End Class

End Namespace
Namespace Nominatim
''' <summary>
''' A typed wrapper over CollectionBase that keeps the places of one reply in document order, so
''' index 0 is the first place element read.
''' </summary>
Public Class searchresultsPlaceCollection
Inherits System.Collections.CollectionBase
    Default Public Overridable Property Item(ByVal index As Integer) As searchresultsPlace
        Get
            ' index must be from 0 to Count - 1; outside that range CollectionBase throws
            ' ArgumentOutOfRangeException.
            Return CType(List.Item(index), searchresultsPlace)
        End Get
        Set(ByVal Value As searchresultsPlace)
            List.Item(index) = value
        End Set
    End Property

    ''' <summary>
    ''' Nothing in gives Nothing out, while an empty collection gives a zero-length array. Both
    ''' serialize the same way, with no place elements.
    ''' </summary>
    Public Shared Function [ToArray](ByVal searchresultsPlaceCollection As searchresultsPlaceCollection) As searchresultsPlace()
        Dim searchresultsPlaceArray() As searchresultsPlace = Nothing
        If searchresultsPlaceCollection Is Nothing Then
            Return searchresultsPlaceArray
        End If
        Return CType(searchresultsPlaceCollection.InnerList.ToArray(GetType(searchresultsPlace)), searchresultsPlace())
    End Function

    Public Shared Function FromArray(ByVal Array() As searchresultsPlace) As searchresultsPlaceCollection
        Dim searchresultsPlaceCollection As New searchresultsPlaceCollection()
        If Array Is Nothing Then
            Return searchresultsPlaceCollection
        End If
        Dim i As Integer
        ' GetLength(0) is the length of the one-dimensional array, so three places fill indices 0
        ' to 2 in their original order.
        For i = 0 To Array.GetLength(0) - 1
            searchresultsPlaceCollection.Add(Array(i))
        Next i
        Return searchresultsPlaceCollection
    End Function

    Public Overridable Function Add(ByVal searchresultsPlace As searchresultsPlace) As Integer
        ' Returns the index of the new item, for example 0 for the first place added.
        Return MyBase.List.Add(searchresultsPlace)
    End Function
    Public Overridable Sub AddRange(ByVal searchresultsPlaceCollection As searchresultsPlaceCollection)
        ' Walks the argument with its typed Enumerator and adds each item through MyBase.List,
        ' bypassing the overridable Add. A Nothing argument throws NullReferenceException. Passing
        ' the collection to itself fails because the list changes while it is being enumerated.
        Dim i As System.Collections.IEnumerator = searchresultsPlaceCollection.GetEnumerator()
        Dim current As searchresultsPlace
        While i.MoveNext()
            current = CType(i.Current, searchresultsPlace)
            MyBase.List.Add(current)
        End While
    End Sub

    Public Overridable Function Contains(ByVal searchresultsPlace As searchresultsPlace) As Boolean
        ' Contains, Remove and IndexOf compare with Equals, which searchresultsPlace does not
        ' override. Only the very same object matches, not another place with equal fields.
        Return List.Contains(searchresultsPlace)
    End Function

    Public Overridable Sub Remove(ByVal searchresultsPlace As searchresultsPlace)
        List.Remove(searchresultsPlace)
    End Sub

    Public Overridable Sub Insert(ByVal index As Integer, ByVal searchresultsPlace As searchresultsPlace)
        ' index may be from 0 to Count; inserting at Count appends.
        List.Insert(index, searchresultsPlace)
    End Sub

    Public Overridable Function IndexOf(ByVal searchresultsPlace As searchresultsPlace) As Integer
        Return List.IndexOf(searchresultsPlace)
    End Function

    Public Overridable Function GetEnumerator() As searchresultsPlaceCollection.Enumerator
        Return New searchresultsPlaceCollection.Enumerator(Me)
    End Function

    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType())
        End Get
    End Property
    Public Shared Overloads Function FromXml(ByVal Xml As String) As searchresultsPlaceCollection
        Return CType(Serializer.FromXml(Xml, GetType(searchresultsPlaceCollection)), searchresultsPlaceCollection)
    End Function

    Public Class Enumerator
    Implements System.Collections.IEnumerator
        Private _enumerator As System.Collections.IEnumerator
        Public Sub New(ByVal Collection As searchresultsPlaceCollection)
            ' The cast to CollectionBase binds to the base GetEnumerator rather than the typed one
            ' above, which would otherwise build another Enumerator endlessly.
            _enumerator = CType(Collection, System.Collections.CollectionBase).GetEnumerator()
        End Sub

        Public Overridable ReadOnly Property Current() As searchresultsPlace
            Get
                ' Current is valid only after MoveNext has returned True. Before the first
                ' MoveNext or after the end, the inner enumerator throws
                ' InvalidOperationException.
                Return CType(_enumerator.Current, searchresultsPlace)
            End Get
        End Property

        Private ReadOnly Property System_Collections_IEnumerator_Current() As Object Implements System.Collections.IEnumerator.Current
            Get
                ' The untyped Current returns the same typed element, so a For Each over the plain
                ' IEnumerator interface still gets searchresultsPlace objects.
                Return Current
            End Get
        End Property

        Public Overridable Sub Reset() Implements System.Collections.IEnumerator.Reset
            _enumerator.Reset()
        End Sub

        Public Overridable Function MoveNext() As Boolean Implements System.Collections.IEnumerator.MoveNext
            Return _enumerator.MoveNext()
        End Function

    End Class

End Class

End Namespace
