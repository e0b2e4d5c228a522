Option Strict On
Option Explicit On

Imports System
Imports System.Xml.Serialization

Namespace Maps
''' maps
<System.CodeDom.Compiler.GeneratedCodeAttribute("Director","0.0.57.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://mapcatalog.example/Maps.xsd"),  _
 System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://mapcatalog.example/Maps.xsd", IsNullable:=false),  _
 System.SerializableAttribute()>  _
Public Class maps
    
    ''' <summary>
    ''' Decimal value that XmlSerializer writes as the child element "version", since the property
    ''' has no attribute of its own; it has no range checks.
    ''' </summary>
    Private __version As [Decimal]
    
    ''' <summary>
    ''' Backing store shared by the _map array view, which XmlSerializer uses, and the map
    ''' collection view, which code uses; both read and write this one field.
    ''' </summary>
    Private __map As mapsMapCollection
    
    Public Property version() As [Decimal]
        Get
            Return Me.__version
        End Get
        Set
            Me.__version = value
        End Set
    End Property
    
    ''' map
    <System.Xml.Serialization.XmlElementAttribute("map", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property _map() As mapsMap()
        Get
            ' Builds a new array on each read, so changing the returned array's elements in place
            ' does not change the collection. While the field is still Nothing this returns
            ' Nothing, so no map elements are written.
            Return mapsMapCollection.ToArray(Me.__map)
        End Get
        Set
            ' XmlSerializer fills this by assigning an array, which replaces the whole collection.
            ' A Nothing array gives an empty collection rather than Nothing.
            Me.__map = mapsMapCollection.FromArray(value)
        End Set
    End Property
    
    ''' <summary>
    ''' Hidden from XmlSerializer so maps are written only once, through _map.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property map() As mapsMapCollection
        Get
            ' Creates the collection on first read, so callers can Add without a null check. After
            ' any read, _map returns a zero-length array instead of Nothing.
            If (Not (Me.__map) Is Nothing) Then
                Return Me.__map
            End If
            Me.__map = New mapsMapCollection
            Return Me.__map
        End Get
        Set
            Me.__map = value
        End Set
    End Property
    
    ''' <summary>
    ''' Passes the runtime type, so a subclass that overrides nothing is still written as that
    ''' subclass.
    ''' </summary>
    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    
    ''' <summary>
    ''' Casts whatever Serializer.FromXml returns to maps. Malformed input or a wrong root is
    ''' handled by that call, not here.
    ''' </summary>
    Public Shared Function FromXml(ByVal Xml As String) As maps
        Return CType(Serializer.FromXml(Xml, GetType(maps)),maps)
    End Function
    
    ''' <summary>
    ''' Written as the xsi:schemaLocation attribute. The setter is empty, so a value read from XML
    ''' is discarded and output always carries the fixed pair below.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute([Namespace]:="http://www.w3.org/2001/XMLSchema-instance")>  _
    Public Overridable Property schemaLocation() As String
        Get
            Return "http://mapcatalog.example/Maps.xsd http://mapcatalog.example/Maps.xsd"
        End Get
        Set
        End Set
    End Property
End Class

''' mapsMap
<System.CodeDom.Compiler.GeneratedCodeAttribute("Director","0.0.57.0"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://mapcatalog.example/Maps.xsd"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.SerializableAttribute()>  _
Public Class mapsMap
    
    Private __id As String
    
    Private __name As String
    
    ''' <summary>
    ''' Shared by the _url array view and the url collection view, in the same pattern as the map
    ''' field in maps.
    ''' </summary>
    Private __url As StringCollection
    
    Private __dir As String
    
    ''' <summary>
    ''' Unlike the other fields, the serialized view _zoom returns this field as it is, so it can be
    ''' Nothing and the zoom element is then left out.
    ''' </summary>
    Private __zoom As mapsMapZoom
    
    Public Property id() As String
        Get
            Return Me.__id
        End Get
        Set
            Me.__id = value
        End Set
    End Property
    
    Public Property name() As String
        Get
            Return Me.__name
        End Get
        Set
            Me.__name = value
        End Set
    End Property
    
    ''' url
    <System.Xml.Serialization.XmlElementAttribute("url", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property _url() As String()
        Get
            ' Builds a fresh String array from the collection, or returns Nothing while the field
            ' is unset. Each entry becomes one url element.
            Return StringCollection.ToArray(Me.__url)
        End Get
        Set
            ' A Nothing array gives an empty collection. A Nothing entry inside the array makes
            ' Add throw, because CollectionBase rejects null values.
            Me.__url = StringCollection.FromArray(value)
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property url() As StringCollection
        Get
            ' Reading url creates an empty collection on demand, so a later serialization finds a
            ' collection rather than Nothing.
            If (Not (Me.__url) Is Nothing) Then
                Return Me.__url
            End If
            Me.__url = New StringCollection
            Return Me.__url
        End Get
        Set
            Me.__url = value
        End Set
    End Property
    
    Public Property dir() As String
        Get
            Return Me.__dir
        End Get
        Set
            Me.__dir = value
        End Set
    End Property
    
    ''' zoom
    <System.Xml.Serialization.XmlElementAttribute("zoom", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property _zoom() As mapsMapZoom
        Get
            Return Me.__zoom
        End Get
        Set
            Me.__zoom = value
        End Set
    End Property
    
    ''' <summary>
    ''' Lazily creates a zoom whose min and max are both 0. Merely reading this property therefore
    ''' makes the map serialize a zoom element with those values.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property zoom() As mapsMapZoom
        Get
            If (Not (Me.__zoom) Is Nothing) Then
                Return Me.__zoom
            End If
            Me.__zoom = New mapsMapZoom
            Return Me.__zoom
        End Get
        Set
            Me.__zoom = value
        End Set
    End Property
    
    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    
    Public Shared Function FromXml(ByVal Xml As String) As mapsMap
        Return CType(Serializer.FromXml(Xml, GetType(mapsMap)),mapsMap)
    End Function
End Class

''' mapsMapZoom
<System.CodeDom.Compiler.GeneratedCodeAttribute("Director","0.0.57.0"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://mapcatalog.example/Maps.xsd"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.SerializableAttribute()>  _
Public Class mapsMapZoom
    
    ''' <summary>
    ''' SByte, so values run from -128 to 127. Nothing here checks that min is not greater than max.
    ''' </summary>
    Private __min As SByte
    
    Private __max As SByte
    
    Public Property min() As SByte
        Get
            Return Me.__min
        End Get
        Set
            Me.__min = value
        End Set
    End Property
    
    Public Property max() As SByte
        Get
            Return Me.__max
        End Get
        Set
            Me.__max = value
        End Set
    End Property
    
    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    
    Public Shared Function FromXml(ByVal Xml As String) As mapsMapZoom
        Return CType(Serializer.FromXml(Xml, GetType(mapsMapZoom)),mapsMapZoom)
    End Function
End Class

''' mapsMapCollection
Public Class mapsMapCollection
    Inherits System.Collections.CollectionBase
    
    ''' <summary>
    ''' Returns the index of the new item, for example 2 when the collection held two maps. Adding
    ''' Nothing throws ArgumentNullException from CollectionBase validation.
    ''' </summary>
    Public Overridable Function Add(ByVal mapsMap As mapsMap) As Integer
        Return MyBase.List.Add(mapsMap)
    End Function
    
    ''' <summary>
    ''' Iterates with the typed Enumerator. Passing this same collection throws
    ''' InvalidOperationException after the first Add, because the underlying list changes during
    ''' enumeration. Passing Nothing throws NullReferenceException.
    ''' </summary>
    Public Overridable Sub AddRange(ByVal mapsMapCollection As mapsMapCollection)
        For Each item As mapsMap In mapsMapCollection
            MyBase.List.Add(item)
        Next
    End Sub
    
    ''' <summary>
    ''' mapsMap does not override Equals, so Contains, IndexOf and Remove match by reference, not by
    ''' id or name.
    ''' </summary>
    Public Overridable Function Contains(ByVal mapsMap As mapsMap) As Boolean
        Return MyBase.List.Contains(mapsMap)
    End Function
    
    ''' <summary>
    ''' Removes only the first matching entry. CollectionBase throws ArgumentException when the map
    ''' is not present.
    ''' </summary>
    Public Overridable Sub Remove(ByVal mapsMap As mapsMap)
        MyBase.List.Remove(mapsMap)
    End Sub
    
    ''' <summary>
    ''' Valid indexes run from 0 to Count inclusive, and Count appends. Any other index throws
    ''' ArgumentOutOfRangeException.
    ''' </summary>
    Public Overridable Sub Insert(ByVal index As Integer, ByVal mapsMap As mapsMap)
        MyBase.List.Insert(index, mapsMap)
    End Sub
    
    Public Overridable Function IndexOf(ByVal mapsMap As mapsMap) As Integer
        Return MyBase.List.IndexOf(mapsMap)
    End Function
    
    ''' <summary>
    ''' Shadows the base method so For Each over this type yields mapsMap without casts; the base
    ''' IEnumerable path still yields Object.
    ''' </summary>
    Public Overridable Shadows Function GetEnumerator() As Enumerator
        Return New Enumerator(Me)
    End Function
    
    ''' <summary>
    ''' Index must be from 0 to Count minus 1. Setting Nothing throws, as Add does.
    ''' </summary>
    Public Overridable Default Property Item(ByVal index As Integer) As mapsMap
        Get
            Return CType(MyBase.List.Item(index),mapsMap)
        End Get
        Set
            MyBase.List.Item(index) = value
        End Set
    End Property
    
    Public Shared Function ToArray(ByVal mapsMapCollection As mapsMapCollection) As mapsMap()
        If (mapsMapCollection Is Nothing) Then
            Return Nothing
        End If
        ' InnerList.ToArray with the element type builds a typed mapsMap array, so the CType
        ' succeeds. An empty collection gives a zero-length array.
        Return CType(mapsMapCollection.InnerList.ToArray(GetType(mapsMap)),mapsMap())
    End Function
    
    Public Shared Function FromArray(ByVal Array() As mapsMap) As mapsMapCollection
        Dim result As mapsMapCollection = New mapsMapCollection
        If (Array Is Nothing) Then
            Return result
        End If
        ' Copies entries in order, so an array of three maps gives indexes 0, 1 and 2 in the same
        ' order.
        For i As Integer = 0 To (Array.GetLength(0) - 1)
            result.Add(Array(i))
        Next
        Return result
    End Function
    
    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    
    Public Shared Function FromXml(ByVal Xml As String) As mapsMapCollection
        Return CType(Serializer.FromXml(Xml, GetType(mapsMapCollection)),mapsMapCollection)
    End Function
    
    ''' <summary>
    ''' Wraps the base list enumerator so Current is typed. It shares that enumerator's rules, so
    ''' changing the collection while iterating makes MoveNext throw.
    ''' </summary>
    Public Class Enumerator
        Implements System.Collections.IEnumerator
        
        Private _enumerator As System.Collections.IEnumerator
        
        Public Sub New(ByVal Collection As mapsMapCollection)
            MyBase.New
            ' The DirectCast reaches CollectionBase.GetEnumerator; calling
            ' Collection.GetEnumerator directly would bind to the shadowing method and create
            ' another wrapper.
            Me._enumerator = DirectCast(Collection, System.Collections.CollectionBase).GetEnumerator
        End Sub
        
        Public Overridable ReadOnly Property Current() As mapsMap
            Get
                Return CType(Me._enumerator.Current,mapsMap)
            End Get
        End Property
        
        ''' <summary>
        ''' Serves the untyped IEnumerator contract by forwarding to the typed Current.
        ''' </summary>
        Private ReadOnly Property System_Collections_IEnumerator_Current() As Object Implements System.Collections.IEnumerator.Current
            Get
                Return Me.Current
            End Get
        End Property
        
        Public Overridable Sub Reset() Implements System.Collections.IEnumerator.Reset
            Me._enumerator.Reset
        End Sub
        
        Public Overridable Function MoveNext() As Boolean Implements System.Collections.IEnumerator.MoveNext
            Return Me._enumerator.MoveNext
        End Function
    End Class
End Class

''' StringCollection
Public Class StringCollection
    Inherits System.Collections.CollectionBase
    
    ''' <summary>
    ''' Holds this namespace's own string list, used for url entries. Adding Nothing throws, as in
    ''' mapsMapCollection.
    ''' </summary>
    Public Overridable Function Add(ByVal [String] As String) As Integer
        Return MyBase.List.Add([String])
    End Function
    
    Public Overridable Sub AddRange(ByVal StringCollection As StringCollection)
        For Each item As String In StringCollection
            MyBase.List.Add(item)
        Next
    End Sub
    
    ''' <summary>
    ''' Strings compare by value here, so Contains("a") finds an equal string that is a different
    ''' instance.
    ''' </summary>
    Public Overridable Function Contains(ByVal [String] As String) As Boolean
        Return MyBase.List.Contains([String])
    End Function
    
    Public Overridable Sub Remove(ByVal [String] As String)
        MyBase.List.Remove([String])
    End Sub
    
    Public Overridable Sub Insert(ByVal index As Integer, ByVal [String] As String)
        MyBase.List.Insert(index, [String])
    End Sub
    
    Public Overridable Function IndexOf(ByVal [String] As String) As Integer
        Return MyBase.List.IndexOf([String])
    End Function
    
    Public Overridable Shadows Function GetEnumerator() As Enumerator
        Return New Enumerator(Me)
    End Function
    
    Public Overridable Default Property Item(ByVal index As Integer) As String
        Get
            ' CStr returns the stored String unchanged. Entries can never be Nothing, because Add
            ' and Item reject null.
            Return CStr(MyBase.List.Item(index))
        End Get
        Set
            MyBase.List.Item(index) = value
        End Set
    End Property
    
    Public Shared Function ToArray(ByVal StringCollection As StringCollection) As String()
        If (StringCollection Is Nothing) Then
            Return Nothing
        End If
        ' Gives a typed String array in list order, for example two urls give a length-2 array.
        Return CType(StringCollection.InnerList.ToArray(GetType(String)),String())
    End Function
    
    ''' <summary>
    ''' The same copy rules as mapsMapCollection.FromArray: a Nothing array gives an empty
    ''' collection, and a Nothing entry throws.
    ''' </summary>
    Public Shared Function FromArray(ByVal Array() As String) As StringCollection
        Dim result As StringCollection = New StringCollection
        If (Array Is Nothing) Then
            Return result
        End If
        For i As Integer = 0 To (Array.GetLength(0) - 1)
            result.Add(Array(i))
        Next
        Return result
    End Function
    
    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    
    Public Shared Function FromXml(ByVal Xml As String) As StringCollection
        Return CType(Serializer.FromXml(Xml, GetType(StringCollection)),StringCollection)
    End Function
    
    Public Class Enumerator
        Implements System.Collections.IEnumerator
        
        Private _enumerator As System.Collections.IEnumerator
        
        Public Sub New(ByVal Collection As StringCollection)
            MyBase.New
            ' Wraps the base enumerator for the same reason as in mapsMapCollection, so iteration
            ' yields String.
            Me._enumerator = DirectCast(Collection, System.Collections.CollectionBase).GetEnumerator
        End Sub
        
        Public Overridable ReadOnly Property Current() As String
            Get
                Return CStr(Me._enumerator.Current)
            End Get
        End Property
        
        Private ReadOnly Property System_Collections_IEnumerator_Current() As Object Implements System.Collections.IEnumerator.Current
            Get
                Return Me.Current
            End Get
        End Property
        
        Public Overridable Sub Reset() Implements System.Collections.IEnumerator.Reset
            Me._enumerator.Reset
        End Sub
        
        Public Overridable Function MoveNext() As Boolean Implements System.Collections.IEnumerator.MoveNext
            Return Me._enumerator.MoveNext
        End Function
    End Class
End Class
End Namespace
