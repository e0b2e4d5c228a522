Imports System.Xml
Imports System.Xml.Serialization
Namespace ReverseNominatim
''' <summary>
''' Maps the XML reply of a reverse lookup onto objects for XML serialization. reversegeocode is the
''' root element. Its addressparts elements are set through the array-typed _addressparts property,
''' copied by FromArray into a reversegeocodeAddresspartsCollection in __addressparts, and read by
''' code through addressparts, which the serializer ignores. Each reversegeocodeAddressparts holds
''' the address parts of one location as plain strings from child elements. FromXml and the Xml
''' property on every type pass the text and the type to Serializer.
''' </summary>
<System.Serializable(),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:= true),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("cxsc", "0.58.0.0"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute([Namespace]:="", IsNullable:=false)>  _
Public Class reversegeocode


    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("addressparts", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property _addressparts() As reversegeocodeAddressparts()
        Get
            ' Builds a new array from the stored collection for the serializer. When no collection
            ' exists yet it yields Nothing, and no addressparts element is written.
            Return reversegeocodeAddresspartsCollection.ToArray(__addressparts)
        End Get
        Set(ByVal Value As reversegeocodeAddressparts())
            ' A Nothing array still results in an empty collection being stored, not Nothing.
            __addressparts = reversegeocodeAddresspartsCollection.FromArray(Value)
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property addressparts() As reversegeocodeAddresspartsCollection
    Get
    ' Because of this lazy creation, ReverseNominatimWorker can test addressparts.Count directly;
    ' a reply with no addressparts elements gives 0.
    If Me.__addressparts Is Nothing Then
        Me.__addressparts = New reversegeocodeAddresspartsCollection()
    End If
    Return Me.__addressparts
    End Get
    Set(ByVal Value As reversegeocodeAddresspartsCollection)
    ' Setting Nothing is allowed; the next read replaces it with a new empty collection.
    Me.__addressparts = value
    End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property timestamp() As String
    Get
    ' timestamp, attribution and querystring come from attributes of the root element and are kept
    ' as raw text.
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
    ''' Backing field for both addressparts and _addressparts. The collection handed out by
    ''' addressparts is this same object, so items added through it appear in the next array made by
    ''' _addressparts.
    ''' </summary>
    Private __addressparts As reversegeocodeAddresspartsCollection
    Private __timestamp As String
    Private __attribution As String
    Private __querystring As String
    ''' <summary>
    ''' Using the runtime type lets a derived class write its own members as well.
    ''' </summary>
    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType())
        End Get
    End Property
    ''' <summary>
    ''' The text must hold a reversegeocode root. The object that Serializer.FromXml returns is cast
    ''' to reversegeocode, so any other type makes the cast throw InvalidCastException.
    ''' </summary>
    Public Shared Overloads Function FromXml(ByVal Xml As String) As reversegeocode
        Return CType(Serializer.FromXml(Xml, GetType(reversegeocode)), reversegeocode)
    End Function

    ''' <summary>
    ''' Mapped to the noNamespaceSchemaLocation attribute in the XML Schema instance namespace.
    ''' </summary>
    <XmlAttributeAttribute([Namespace]:="http://www.w3.org/2001/XMLSchema-instance")>  _
    Public Overridable Property noNamespaceSchemaLocation() As String
    Get
        ' Always returns this fixed path. The setter is empty, so a value read from XML is
        ' dropped, while output always carries the path.
        Return "C:\tfs\GPS_EFA\Main\OMM\ZenvoRo\ZenvoRo\Services\schemas\ReverseNominatim\ReverseNominatim.xsd"
    End Get
    Set
    End Set
    End Property
End Class

End Namespace
Namespace ReverseNominatim
''' <summary>
''' Holds the address parts of one location from a reverse lookup. With no mapping attributes, every
''' property maps to a child element of its own name. There are no coordinates here; the worker
''' passes the requested coordinate alongside this object.
''' </summary>
<System.Serializable(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("cxsc", "0.58.0.0"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:= true),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class reversegeocodeAddressparts


    '''<remarks/>
    Public Property road() As String
    Get
    ' A part absent from the reply stays Nothing, so readers of any of these properties must be
    ' ready for Nothing.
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
    Public Property county() As String
    Get
    Return Me.__county
    End Get
    Set(ByVal Value As String)
    Me.__county = value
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
    ' This is a text child element of the address parts and has nothing to do with the place
    ' collection of the search reply.
    Return Me.__place
    End Get
    Set(ByVal Value As String)
    Me.__place = value
    End Set
    End Property

    Private __road As String
    Private __town As String
    Private __city As String
    Private __county As String
    Private __house As String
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
    ''' <summary>
    ''' Produces the XML for these address parts alone, using the runtime type.
    ''' </summary>
    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType())
        End Get
    End Property
    ''' <summary>
    ''' Used on its own, this expects XML for one set of address parts, not a whole reversegeocode
    ''' reply; the result is cast to reversegeocodeAddressparts.
    ''' </summary>
    Public Shared Overloads Function FromXml(ByVal Xml As String) As reversegeocodeAddressparts
        Return CType(Serializer.FromXml(Xml, GetType(reversegeocodeAddressparts)), reversegeocodeAddressparts)
    End Function

End Class

End Namespace
Namespace ReverseNominatim
''' <summary>
''' A typed wrapper over CollectionBase that keeps addressparts entries in document order. Index 0,
''' the first element read, is the only entry the reverse worker uses.
''' </summary>
Public Class reversegeocodeAddresspartsCollection
Inherits System.Collections.CollectionBase
    Default Public Overridable Property Item(ByVal index As Integer) As reversegeocodeAddressparts
        Get
            ' index must be from 0 to Count - 1; otherwise CollectionBase throws
            ' ArgumentOutOfRangeException.
            Return CType(List.Item(index), reversegeocodeAddressparts)
        End Get
        Set(ByVal Value As reversegeocodeAddressparts)
            List.Item(index) = value
        End Set
    End Property

    ''' <summary>
    ''' A Nothing collection gives a Nothing array, while an empty one gives a zero-length array.
    ''' Either way no addressparts elements are written.
    ''' </summary>
    Public Shared Function [ToArray](ByVal reversegeocodeAddresspartsCollection As reversegeocodeAddresspartsCollection) As reversegeocodeAddressparts()
        Dim reversegeocodeAddresspartsArray() As reversegeocodeAddressparts = Nothing
        If reversegeocodeAddresspartsCollection Is Nothing Then
            Return reversegeocodeAddresspartsArray
        End If
        Return CType(reversegeocodeAddresspartsCollection.InnerList.ToArray(GetType(reversegeocodeAddressparts)), reversegeocodeAddressparts())
    End Function

    Public Shared Function FromArray(ByVal Array() As reversegeocodeAddressparts) As reversegeocodeAddresspartsCollection
        Dim reversegeocodeAddresspartsCollection As New reversegeocodeAddresspartsCollection()
        If Array Is Nothing Then
            Return reversegeocodeAddresspartsCollection
        End If
        Dim i As Integer
        ' For a one-dimensional array, GetLength(0) is its length, so two entries are added at
        ' indices 0 and 1, in order.
        For i = 0 To Array.GetLength(0) - 1
            reversegeocodeAddresspartsCollection.Add(Array(i))
        Next i
        Return reversegeocodeAddresspartsCollection
    End Function

    Public Overridable Function Add(ByVal reversegeocodeAddressparts As reversegeocodeAddressparts) As Integer
        ' Returns the position of the new item, for example 1 when one entry is already present.
        Return MyBase.List.Add(reversegeocodeAddressparts)
    End Function
    Public Overridable Sub AddRange(ByVal reversegeocodeAddresspartsCollection As reversegeocodeAddresspartsCollection)
        ' Uses the argument's typed Enumerator and adds through MyBase.List, skipping the
        ' overridable Add. A Nothing argument throws NullReferenceException, and passing this same
        ' collection fails because the list changes during enumeration.
        Dim i As System.Collections.IEnumerator = reversegeocodeAddresspartsCollection.GetEnumerator()
        Dim current As reversegeocodeAddressparts
        While i.MoveNext()
            current = CType(i.Current, reversegeocodeAddressparts)
            MyBase.List.Add(current)
        End While
    End Sub

    Public Overridable Function Contains(ByVal reversegeocodeAddressparts As reversegeocodeAddressparts) As Boolean
        ' Contains, Remove and IndexOf rely on Equals, which reversegeocodeAddressparts does not
        ' override. Only the identical object is found, not an equal copy.
        Return List.Contains(reversegeocodeAddressparts)
    End Function

    Public Overridable Sub Remove(ByVal reversegeocodeAddressparts As reversegeocodeAddressparts)
        List.Remove(reversegeocodeAddressparts)
    End Sub

    Public Overridable Sub Insert(ByVal index As Integer, ByVal reversegeocodeAddressparts As reversegeocodeAddressparts)
        ' index may be from 0 to Count; inserting at Count appends.
        List.Insert(index, reversegeocodeAddressparts)
    End Sub

    Public Overridable Function IndexOf(ByVal reversegeocodeAddressparts As reversegeocodeAddressparts) As Integer
        Return List.IndexOf(reversegeocodeAddressparts)
    End Function

    Public Overridable Function GetEnumerator() As reversegeocodeAddresspartsCollection.Enumerator
        Return New reversegeocodeAddresspartsCollection.Enumerator(Me)
    End Function

    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType())
        End Get
    End Property
    Public Shared Overloads Function FromXml(ByVal Xml As String) As reversegeocodeAddresspartsCollection
        Return CType(Serializer.FromXml(Xml, GetType(reversegeocodeAddresspartsCollection)), reversegeocodeAddresspartsCollection)
    End Function

    Public Class Enumerator
    Implements System.Collections.IEnumerator
        Private _enumerator As System.Collections.IEnumerator
        Public Sub New(ByVal Collection As reversegeocodeAddresspartsCollection)
            ' The cast to CollectionBase makes this call the base GetEnumerator and not the typed
            ' one above, which would otherwise create another Enumerator endlessly.
            _enumerator = CType(Collection, System.Collections.CollectionBase).GetEnumerator()
        End Sub

        Public Overridable ReadOnly Property Current() As reversegeocodeAddressparts
            Get
                ' Valid only after MoveNext has returned True. Before the first MoveNext or past
                ' the end, the inner enumerator throws InvalidOperationException.
                Return CType(_enumerator.Current, reversegeocodeAddressparts)
            End Get
        End Property

        Private ReadOnly Property System_Collections_IEnumerator_Current() As Object Implements System.Collections.IEnumerator.Current
            Get
                ' The untyped Current returns the same typed item, so code that enumerates through
                ' the plain IEnumerator interface still gets reversegeocodeAddressparts objects.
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
