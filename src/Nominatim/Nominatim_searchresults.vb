Imports System.Xml.Serialization
Imports System.CodeDom.Compiler
Imports System.ComponentModel

Namespace Nominatim

    '''<remarks/>
    <GeneratedCodeAttribute("Director", "0.0.57.0")> _
    <SerializableAttribute()> _
    <DebuggerStepThroughAttribute()> _
    <DesignerCategoryAttribute("code")> _
    <XmlTypeAttribute(AnonymousType:=True)> _
    <XmlRootAttribute(Namespace:="", IsNullable:=False)> _
    Public Class searchresults
        ''' <summary>
        ''' Maps the root element of a search reply; elements and attributes not declared here are
        ''' skipped by XmlSerializer.
        ''' </summary>
        Private __place As searchresultsPlaceCollection
        Private __timestamp As String
        Private __attribution As String
        Private __querystring As String



        '''<summary>
        ''' Used for xml serialization, when the parent object is serialized as an xml node
        '''</summary>
        <XmlElementAttribute("place", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property _place() As searchresultsPlace()
            Get
                ' This array view is what XmlSerializer reads and writes; each place element
                ' becomes one item. When the collection is unset it returns Nothing and no place
                ' elements are written.
                Return searchresultsPlaceCollection.ToArray(Me.__place)
            End Get
            Set(ByVal Value As searchresultsPlace())
                ' Replaces the whole collection; Nothing becomes an empty collection rather than
                ' Nothing.
                Me.__place = searchresultsPlaceCollection.FromArray(Value)
            End Set
        End Property
        '''<summary>
        ''' Returns the collection, creating it when it is not set
        '''</summary>
        <XmlIgnore()> _
        Public Property place() As searchresultsPlaceCollection
            Get
                ' Never returns Nothing, so callers can use Count on a reply without results.
                ' Reading it on an unset object also makes the array view return an empty array
                ' instead of Nothing.
                If Me.__place Is Nothing Then
                    Me.__place = New searchresultsPlaceCollection()
                End If
                Return Me.__place
            End Get
            Set(ByVal Value As searchresultsPlaceCollection)
                ' Nothing may be assigned; the next read creates an empty collection.
                Me.__place = Value
            End Set
        End Property

        '''<remarks/>
        <XmlAttributeAttribute()> _
        Public Property timestamp() As String
            Get
                ' Kept as the raw attribute text; no date parsing is done here.
                Return Me.__timestamp
            End Get
            Set(ByVal Value As String)
                Me.__timestamp = Value
            End Set
        End Property

        '''<remarks/>
        <XmlAttributeAttribute()> _
        Public Property attribution() As String
            Get
                Return Me.__attribution
            End Get
            Set(ByVal Value As String)
                Me.__attribution = Value
            End Set
        End Property

        '''<remarks/>
        <XmlAttributeAttribute()> _
        Public Property querystring() As String
            Get
                Return Me.__querystring
            End Get
            Set(ByVal Value As String)
                Me.__querystring = Value
            End Set
        End Property

        ''' <summary>
        ''' Returns the Xml Serialized form of an object of this type. 
        ''' </summary>
        Public Overridable ReadOnly Property Xml() As String
            Get
                ' Serializes with the shared Serializer settings, so PrettyPrint changes the
                ' output.
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property


        ''' <summary>
        ''' Creates an object of this type from a serialized xml string.
        ''' </summary>
        Public Shared Function FromXml(ByVal Xml As String) As searchresults
            ' Expects the root element searchresults with no namespace; other or malformed input
            ' makes Deserialize throw InvalidOperationException.
            Return CType(Serializer.FromXml(Xml, GetType(searchresults)), searchresults)
        End Function

        ''this is a tricky way ot get around MS .NET CF's lack of a default namespace
        <XmlAttribute("noNamespaceSchemaLocation", Namespace:="http://www.w3.org/2001/XMLSchema-instance")> _
        Public Overridable Property noNamespaceSchemaLocation() As String
            Get
                ' A fixed value is written as xsi:noNamespaceSchemaLocation on every
                ' serialization. The setter discards the incoming value so that deserializing a
                ' reply with this attribute does not fail, and a round trip always writes the
                ' constant.
                Return "http://www.bware.biz/DotNet/Tools/CodeXS/WebClient/temp/CodeXS/m5mwyg45ohqsvpul2cup4lbe/Nominatim.xsd"
            End Get
            Set(ByVal Value As String)
                '  do nothing
            End Set
        End Property

    End Class

    '''<remarks/>
    <GeneratedCodeAttribute("Director", "0.0.57.0")> _
    <SerializableAttribute()> _
    <DebuggerStepThroughAttribute()> _
    <DesignerCategoryAttribute("code")> _
    <XmlTypeAttribute(AnonymousType:=True)> _
    Public Class searchresultsPlace
        ''' <summary>
        ''' One search result. Each address part below is read from a child element of the same
        ''' name; any part absent from the reply stays Nothing, so callers must allow for Nothing in
        ''' every field.
        ''' </summary>
        Private __road As String
        Private __town As String
        Private __city As String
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
        ''' <summary>
        ''' Maps a child element named place inside a result; distinct from the place collection of
        ''' searchresults.
        ''' </summary>
        Private __place As String
        Private __lat As String
        Private __lon As String


        '''<remarks/>
        Public Property road() As String
            Get
                Return Me.__road
            End Get
            Set(ByVal Value As String)
                Me.__road = Value
            End Set
        End Property

        '''<remarks/>
        Public Property town() As String
            Get
                Return Me.__town
            End Get
            Set(ByVal Value As String)
                Me.__town = Value
            End Set
        End Property

        '''<remarks/>
        Public Property city() As String
            Get
                Return Me.__city
            End Get
            Set(ByVal Value As String)
                Me.__city = Value
            End Set
        End Property

        '''<remarks/>
        Public Property county() As String
            Get
                Return Me.__county
            End Get
            Set(ByVal Value As String)
                Me.__county = Value
            End Set
        End Property

        '''<remarks/>
        Public Property postcode() As String
            Get
                Return Me.__postcode
            End Get
            Set(ByVal Value As String)
                Me.__postcode = Value
            End Set
        End Property

        '''<remarks/>
        Public Property state() As String
            Get
                Return Me.__state
            End Get
            Set(ByVal Value As String)
                Me.__state = Value
            End Set
        End Property

        '''<remarks/>
        Public Property country() As String
            Get
                Return Me.__country
            End Get
            Set(ByVal Value As String)
                Me.__country = Value
            End Set
        End Property

        '''<remarks/>
        Public Property country_code() As String
            Get
                Return Me.__country_code
            End Get
            Set(ByVal Value As String)
                Me.__country_code = Value
            End Set
        End Property

        '''<remarks/>
        Public Property village() As String
            Get
                Return Me.__village
            End Get
            Set(ByVal Value As String)
                Me.__village = Value
            End Set
        End Property

        '''<remarks/>
        Public Property suburb() As String
            Get
                Return Me.__suburb
            End Get
            Set(ByVal Value As String)
                Me.__suburb = Value
            End Set
        End Property

        '''<remarks/>
        Public Property city_district() As String
            Get
                Return Me.__city_district
            End Get
            Set(ByVal Value As String)
                Me.__city_district = Value
            End Set
        End Property

        '''<remarks/>
        Public Property residential() As String
            Get
                Return Me.__residential
            End Get
            Set(ByVal Value As String)
                Me.__residential = Value
            End Set
        End Property

        '''<remarks/>
        Public Property state_district() As String
            Get
                Return Me.__state_district
            End Get
            Set(ByVal Value As String)
                Me.__state_district = Value
            End Set
        End Property

        '''<remarks/>
        Public Property hamlet() As String
            Get
                Return Me.__hamlet
            End Get
            Set(ByVal Value As String)
                Me.__hamlet = Value
            End Set
        End Property

        '''<remarks/>
        Public Property place() As String
            Get
                Return Me.__place
            End Get
            Set(ByVal Value As String)
                Me.__place = Value
            End Set
        End Property

        '''<remarks/>
        <XmlAttributeAttribute()> _
        Public Property lat() As String
            Get
                ' Coordinates are attributes kept as text; no numeric conversion or range check is
                ' done here.
                Return Me.__lat
            End Get
            Set(ByVal Value As String)
                Me.__lat = Value
            End Set
        End Property

        '''<remarks/>
        <XmlAttributeAttribute()> _
        Public Property lon() As String
            Get
                ' Like lat, this stays Nothing when the attribute is missing.
                Return Me.__lon
            End Get
            Set(ByVal Value As String)
                Me.__lon = Value
            End Set
        End Property

        ''' <summary>
        ''' Returns the Xml Serialized form of an object of this type. 
        ''' </summary>
        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property


        ''' <summary>
        ''' Creates an object of this type from a serialized xml string.
        ''' </summary>
        Public Shared Function FromXml(ByVal Xml As String) As searchresultsPlace
            ' As with searchresults, malformed text makes Deserialize throw
            ' InvalidOperationException.
            Return CType(Serializer.FromXml(Xml, GetType(searchresultsPlace)), searchresultsPlace)
        End Function

    End Class


    ''' <summary>
    ''' Type specific collection of searchresultsPlace objects
    ''' </summary>
    Public Class searchresultsPlaceCollection
        Inherits System.Collections.CollectionBase

        ''' <summary>
        ''' Default property. Given a searchresultsPlace object, retreives/assigns the item
        ''' at the given index
        ''' </summary>
        Public Default Overridable Property Item(ByVal index As Integer) As searchresultsPlace
            Get
                ' Index must be within 0 to Count - 1, otherwise ArgumentOutOfRangeException is
                ' thrown.
                Return DirectCast(List(index), searchresultsPlace)
            End Get
            Set(ByVal Value As searchresultsPlace)
                List(index) = Value
            End Set
        End Property

        ''' <summary>
        ''' Turns a searchresultsPlaceCollection to a searchresultsPlace array
        ''' </summary>
        Public Shared Function ToArray(ByVal searchresultsPlaceCollection As searchresultsPlaceCollection) As searchresultsPlace()
            ' An unset collection maps to Nothing, which writes no place elements.
            If searchresultsPlaceCollection Is Nothing Then Return Nothing
            Return DirectCast(searchresultsPlaceCollection.InnerList.ToArray(GetType(searchresultsPlace)), searchresultsPlace())
        End Function
        ''' <summary>
        ''' Turns a searchresultsPlace array to a searchresultsPlaceCollection
        ''' </summary>
        Public Shared Function FromArray(ByVal Array() As searchresultsPlace) As searchresultsPlaceCollection
            Dim searchresultsPlaceCollection As New searchresultsPlaceCollection()
            ' Nothing gives an empty collection, so ToArray(FromArray(Nothing)) returns an empty
            ' array.
            If Array Is Nothing Then Return searchresultsPlaceCollection
            Dim Index As Integer
            For Index = 0 To Array.GetLength(0) - 1
                ' Items are added in array order, so the document order of place elements is kept.
                searchresultsPlaceCollection.Add(Array(Index))
            Next
            Return searchresultsPlaceCollection
        End Function

        ''' <summary>
        ''' Used to add a searchresultsPlace object to this collection
        ''' </summary>
        Public Overridable Function Add(ByVal searchresultsPlace As searchresultsPlace) As Integer
            ' Returns the index the item was added at, which equals the previous Count.
            Return List.Add(searchresultsPlace)
        End Function

        ''' <summary>
        ''' Adds the searchresultsPlace objects of another collection to this collection
        ''' </summary>
        Public Overridable Sub AddRange(ByVal searchresultsPlaceCollection As searchresultsPlaceCollection)
            Dim searchresultsPlace As searchresultsPlace
            ' The source must not be Nothing or this same collection; adding while enumerating it
            ' makes the enumerator throw.
            For Each searchresultsPlace In searchresultsPlaceCollection
                List.Add(searchresultsPlace)
            Next
        End Sub

        ''' <summary>
        ''' Used to check if a searchresultsPlace object exists in this collection
        ''' </summary>
        Public Overridable Function Contains(ByVal searchresultsPlace As searchresultsPlace) As Boolean
            Return List.Contains(searchresultsPlace)
        End Function

        ''' <summary>
        ''' Used to remove a searchresultsPlace object from this collection
        ''' </summary>
        Public Overridable Sub Remove(ByVal searchresultsPlace As searchresultsPlace)
            ' Only the first equal entry is removed; CollectionBase throws ArgumentException when
            ' none matches.
            List.Remove(searchresultsPlace)
        End Sub

        ''' <summary>
        ''' Used to insert a searchresultsPlace object at a certain index position to this collection
        ''' </summary>
        Public Overridable Sub Insert(ByVal index As Integer, ByVal searchresultsPlace As searchresultsPlace)
            List.Insert(index, searchresultsPlace)
        End Sub

        ''' <summary>
        ''' Used to find the index of a searchresultsPlace object in this collection
        ''' </summary>
        Public Overridable Function IndexOf(ByVal searchresultsPlace As searchresultsPlace) As Integer
            Return List.IndexOf(searchresultsPlace)
        End Function

        ''' <summary>
        ''' Returns a type specific enumerator
        ''' </summary>
        Public Overridable Shadows Function GetEnumerator() As Enumerator
            ' Shadows the base method so For Each yields typed items; through a CollectionBase
            ' reference the untyped enumerator is used.
            Return New Enumerator(Me)
        End Function

        '''<summary>
        ''' Returns the Xml Serialized form of a searchresultsPlaceCollection object. It is expected that
        ''' an searchresultsPlaceCollection will be serialized not by itself but 
        ''' as a child object of the containing object
        '''</summary>
        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property

        '''<summary>
        ''' Creates an searchresultsPlaceCollection instance from a serialized xml string.
        ''' It is expected that a searchresultsPlaceCollection will be deserialized 
        ''' as a child object.
        '''</summary>
        Public Shared Function FromXml(ByVal Xml As String) As searchresultsPlaceCollection
            Return DirectCast(Serializer.FromXml(Xml, GetType(searchresultsPlaceCollection)), searchresultsPlaceCollection)
        End Function

        '''<summary>
        ''' Type specific enumerator
        '''</summary>
        Public Class Enumerator
            Implements System.Collections.IEnumerator
            Private _enumerator As System.Collections.IEnumerator

            Public Sub New(ByVal Collection As searchresultsPlaceCollection)
                ' The cast calls the base GetEnumerator; the shadowed one would construct this
                ' class again and recurse without end.
                _enumerator = CType(Collection, System.Collections.CollectionBase).GetEnumerator()
            End Sub

            Public Overridable Shadows ReadOnly Property Current() As searchresultsPlace
                Get
                    ' Throws InvalidOperationException before the first MoveNext or after the end.
                    Return DirectCast(_enumerator.Current, searchresultsPlace)
                End Get
            End Property

            Private ReadOnly Property IEnumerator_Current() As Object Implements System.Collections.IEnumerator.Current
                Get
                    Return Me.Current
                End Get
            End Property

            Public Overridable Sub Reset() Implements System.Collections.IEnumerator.Reset
                _enumerator.Reset()
            End Sub

            Public Overridable Function MoveNext() As Boolean Implements System.Collections.IEnumerator.MoveNext
                ' Throws if the collection changed after this enumerator was created.
                Return _enumerator.MoveNext()
            End Function
        End Class
    End Class


End Namespace
