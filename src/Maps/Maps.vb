Option Strict Off
Option Explicit On

Imports System.Xml.Serialization
Imports System


Namespace Maps 
    
    ''' <summary>
    ''' Root of the map source list: a version number and any number of map elements in the Maps.xsd
    ''' namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="http://maps.example/Maps.xsd"),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://maps.example/Maps.xsd", IsNullable:=false)>  _
    Public Class maps
        
        Private __version As Decimal
        
        Private __map As mapsMapCollection
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Property version() As Decimal
            Get
                Return Me.__version
            End Get
            Set
                Me.__version = value
            End Set
        End Property
        
        ''' <summary>
        ''' The serializer reads and writes this array form. Each get builds a new array, so
        ''' replacing a slot in it does not change the collection, while editing a mapsMap in it
        ''' does. When the field is Nothing, the getter returns Nothing and no map elements are
        ''' written.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("map", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property _map() As mapsMap()
            Get
                Return mapsMapCollection.ToArray(Me.__map)
            End Get
            Set
                Me.__map = mapsMapCollection.FromArray(value)
            End Set
        End Property
        
        ''' <summary>
        ''' Form for code. It creates an empty collection on first access, so it returns Nothing
        ''' only after it is set to Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property map() As mapsMapCollection
            Get
                If (Me.__map Is Nothing) Then
                    Me.__map = New mapsMapCollection()
                End If
                Return Me.__map
            End Get
            Set
                Me.__map = value
            End Set
        End Property
        
        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property
        
        Public Shared Function FromXml(ByVal Xml As String) As maps
            Return CType(Serializer.FromXml(Xml, GetType(maps)),maps)
        End Function
        
        ''' <summary>
        ''' The setter discards the value read from XML, and the getter always returns the same
        ''' fixed pair. The written xsi:schemaLocation is therefore the same for every instance.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")>  _
        Public Overridable Property schemaLocation() As String
            Get
                Return "http://maps.example/Maps.xsd http://maps.example/Maps.xsd"
            End Get
            Set
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One map source: an id, a display name, one or more url elements, a tile folder and a zoom
    ''' range.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="http://maps.example/Maps.xsd")>  _
    Public Class mapsMap
        
        Private __id As String
        
        Private __name As String
        
        Private __url As StringCollection
        
        Private __dir As String
        
        Private __zoom As mapsMapZoom
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
        End Sub
        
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
        
        ''' <summary>
        ''' Each url element in the XML becomes one entry, in document order.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("url", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property _url() As String()
            Get
                Return StringCollection.ToArray(Me.__url)
            End Get
            Set
                Me.__url = StringCollection.FromArray(value)
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property url() As StringCollection
            Get
                If (Me.__url Is Nothing) Then
                    Me.__url = New StringCollection()
                End If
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
        
        <System.Xml.Serialization.XmlElementAttribute("zoom", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property _zoom() As mapsMapZoom
            Get
                Return Me.__zoom
            End Get
            Set
                Me.__zoom = value
            End Set
        End Property
        
        ''' <summary>
        ''' Reading this property creates a zoom with min and max of 0 if none was loaded. Check
        ''' _zoom to tell a missing element apart from a real 0..0 range.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property zoom() As mapsMapZoom
            Get
                If (Me.__zoom Is Nothing) Then
                    Me.__zoom = New mapsMapZoom()
                End If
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
    
    ''' <summary>
    ''' SByte limits both bounds to -128..127; values outside that range cannot be read into these
    ''' fields.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="http://maps.example/Maps.xsd")>  _
    Public Class mapsMapZoom
        
        Private __min As SByte
        
        Private __max As SByte
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
        End Sub
        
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
    
    ''' <summary>
    ''' Typed wrapper over CollectionBase. Casts in Item and Current throw if something other than a
    ''' mapsMap was put in through the untyped IList.
    ''' </summary>
    Public Class mapsMapCollection
        Inherits System.Collections.CollectionBase
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Overridable Default Property Item(ByVal index As Integer) As mapsMap
            Get
                Return CType(Me.List(index),mapsMap)
            End Get
            Set
                Me.List(index) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Nothing maps to Nothing so the serializer omits the elements, while an empty collection
        ''' gives an empty array.
        ''' </summary>
        Public Shared Function ToArray(ByVal mapsMapCollection As mapsMapCollection) As mapsMap()
            If (mapsMapCollection Is Nothing) Then
                Return Nothing
            Else
                Return CType(mapsMapCollection.InnerList.ToArray(GetType(mapsMap)),mapsMap())
            End If
        End Function
        
        ''' <summary>
        ''' Nothing gives an empty collection, so a Nothing array read back through ToArray becomes
        ''' an empty array rather than Nothing.
        ''' </summary>
        Public Shared Function FromArray(ByVal Array() As mapsMap) As mapsMapCollection
            Dim coll As mapsMapCollection = New mapsMapCollection()
            If (Array Is Nothing) Then
                Return coll
            Else
                Dim intLoop As Integer
                For intLoop = 0 To Array.GetLength(0) - 1
                    coll.Add(Array(intLoop))
                Next
                Return coll
            End If
        End Function
        
        Public Overridable Function Add(ByVal mapsMap As mapsMap) As Integer
            Return Me.List.Add(mapsMap)
        End Function
        
        ''' <summary>
        ''' The argument must not be Nothing. Items are appended in enumeration order without checks
        ''' for duplicates.
        ''' </summary>
        Public Overridable Sub AddRange(ByVal mapsMapCollection As mapsMapCollection)
            Dim enumerator As System.Collections.IEnumerator = mapsMapCollection.GetEnumerator
            Dim current As mapsMap
            Do While enumerator.MoveNext
                current = CType(enumerator.Current,mapsMap)
                Me.List.Add(current)
            Loop
        End Sub
        
        ''' <summary>
        ''' mapsMap does not override Equals, so Contains, Remove and IndexOf match only the same
        ''' instance, not an equal-looking one.
        ''' </summary>
        Public Overridable Function Contains(ByVal mapsMap As mapsMap) As Boolean
            Return Me.List.Contains(mapsMap)
        End Function
        
        ''' <summary>
        ''' CollectionBase throws ArgumentException when the item is not in the list.
        ''' </summary>
        Public Overridable Sub Remove(ByVal mapsMap As mapsMap)
            Me.List.Remove(mapsMap)
        End Sub
        
        Public Overridable Sub Insert(ByVal index As Integer, ByVal mapsMap As mapsMap)
            Me.List.Insert(index, mapsMap)
        End Sub
        
        Public Overridable Function IndexOf(ByVal mapsMap As mapsMap) As Integer
            Return Me.List.IndexOf(mapsMap)
        End Function
        
        ''' <summary>
        ''' Shadows, not an override, so For Each over this type yields mapsMap. Code that holds a
        ''' CollectionBase or IEnumerable reference gets the base untyped enumerator instead.
        ''' </summary>
        Public Overridable Shadows Function GetEnumerator() As mapsMapCollection.Enumerator
            Return New mapsMapCollection.Enumerator(Me)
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
        ''' Thin typed view over the base enumerator. Changing the collection while enumerating
        ''' makes MoveNext throw.
        ''' </summary>
        Public Class Enumerator
            Inherits Object
            Implements System.Collections.IEnumerator
            
            Private _enumerator As System.Collections.IEnumerator
            
            Public Sub New(ByVal Collection As mapsMapCollection)
                MyBase.New
                ' The cast reaches the base GetEnumerator; calling the shadowed one here would
                ' create this Enumerator again without end.
                Me._enumerator = CType(Collection, System.Collections.CollectionBase).GetEnumerator
            End Sub
            
            Public Overridable ReadOnly Property Current() As mapsMap
                Get
                    Return CType(Me._enumerator.Current,mapsMap)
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
    
    ''' <summary>
    ''' Same pattern as mapsMapCollection, for the url strings. Strings compare by value, so Remove
    ''' and IndexOf act on the first equal entry.
    ''' </summary>
    Public Class StringCollection
        Inherits System.Collections.CollectionBase
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Overridable Default Property Item(ByVal index As Integer) As String
            Get
                Return CType(Me.List(index),String)
            End Get
            Set
                Me.List(index) = value
            End Set
        End Property
        
        Public Shared Function ToArray(ByVal StringCollection As StringCollection) As String()
            If (StringCollection Is Nothing) Then
                Return Nothing
            Else
                ' Nothing in gives Nothing out, so a map without url elements serializes none.
                Return CType(StringCollection.InnerList.ToArray(GetType(String)),String())
            End If
        End Function
        
        Public Shared Function FromArray(ByVal Array() As String) As StringCollection
            Dim coll As StringCollection = New StringCollection()
            If (Array Is Nothing) Then
                Return coll
            Else
                Dim intLoop As Integer
                For intLoop = 0 To Array.GetLength(0) - 1
                    coll.Add(Array(intLoop))
                Next
                Return coll
            End If
        End Function
        
        Public Overridable Function Add(ByVal [String] As String) As Integer
            Return Me.List.Add([String])
        End Function
        
        Public Overridable Sub AddRange(ByVal StringCollection As StringCollection)
            Dim enumerator As System.Collections.IEnumerator = StringCollection.GetEnumerator
            Dim current As String
            Do While enumerator.MoveNext
                current = CType(enumerator.Current,String)
                Me.List.Add(current)
            Loop
        End Sub
        
        Public Overridable Function Contains(ByVal [String] As String) As Boolean
            Return Me.List.Contains([String])
        End Function
        
        Public Overridable Sub Remove(ByVal [String] As String)
            Me.List.Remove([String])
        End Sub
        
        Public Overridable Sub Insert(ByVal index As Integer, ByVal [String] As String)
            Me.List.Insert(index, [String])
        End Sub
        
        Public Overridable Function IndexOf(ByVal [String] As String) As Integer
            Return Me.List.IndexOf([String])
        End Function
        
        Public Overridable Shadows Function GetEnumerator() As StringCollection.Enumerator
            Return New StringCollection.Enumerator(Me)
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
            Inherits Object
            Implements System.Collections.IEnumerator
            
            Private _enumerator As System.Collections.IEnumerator
            
            Public Sub New(ByVal Collection As StringCollection)
                MyBase.New
                ' The cast is needed for the same reason as in mapsMapCollection.Enumerator.
                Me._enumerator = CType(Collection, System.Collections.CollectionBase).GetEnumerator
            End Sub
            
            Public Overridable ReadOnly Property Current() As String
                Get
                    Return CType(Me._enumerator.Current,String)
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
