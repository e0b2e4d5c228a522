Namespace GPX.GPX11

''' <summary>
''' Strongly typed list of linkType built on CollectionBase. Every change goes through the base
''' class's List wrapper, while ToArray reads InnerList directly. The same shape repeats below for
''' routes, segments, tracks, waypoints and raw XML elements, and each collection can round-trip
''' itself through Serializer.
''' </summary>
Public Class linkTypeCollection
   Inherits System.Collections.CollectionBase

   #Region "Collection stuff"

   ''' <summary>
   ''' This is the default indexer, so items are read as coll(i). Valid indexes run from 0 to Count
   ''' - 1, and any other index makes the underlying list throw ArgumentOutOfRangeException. The
   ''' getter casts back from Object, so only linkType values should be stored through List.
   ''' </summary>
   Default Public Overridable Property Item(ByVal index As Integer) As linkType
      Get
         Return CType(Me.List.Item(index), linkType)
      End Get
      Set(ByVal Value As linkType)
         Me.List.Item(index) = Value
      End Set
   End Property

   ''' <summary>
   ''' It is Shared so it can accept Nothing. A null collection gives a null array, unlike
   ''' FromArray, which turns a null array into an empty collection. The typed ToArray of the inner
   ''' ArrayList builds a linkType() of length Count, copying references in list order. Replacing
   ''' slots in the returned array leaves the collection alone, but changing an element changes it
   ''' in both.
   ''' </summary>
   Public Shared Function ToArray(ByVal linkTypeCollection As linkTypeCollection) As linkType()
      If linkTypeCollection Is Nothing Then
         Return Nothing
      End If

      Return CType(linkTypeCollection.InnerList.ToArray(GetType(linkType)), linkType())
   End Function

   Public Shared Function FromArray(ByVal Array As linkType()) As linkTypeCollection
      Dim collection As New linkTypeCollection()

      ' A null array is treated as empty, so the result is a new collection with Count 0 and never
      ' Nothing.
      If Array Is Nothing Then
         Return collection
      End If

      ' For a one-dimensional array GetLength(0) is its length. An array of three links adds
      ' indexes 0, 1 and 2 in that order, so the collection keeps the array's order.
      For i As Integer = 0 To Array.GetLength(0) - 1
         collection.Add(Array(i))
      Next

      Return collection
   End Function

   ''' <summary>
   ''' Returns the zero-based position of the new item, which is Count - 1 after the call.
   ''' Duplicates are allowed, so adding the same object twice stores it twice.
   ''' </summary>
   Public Overridable Function Add(ByVal linkType As linkType) As Integer
      Return Me.List.Add(linkType)
   End Function

   ''' <summary>
   ''' Appends every item of the argument in its enumeration order. The argument must be a separate,
   ''' non-null collection. Nothing fails at GetEnumerator, and passing this same collection grows
   ''' the list while it is being enumerated, which makes the enumerator throw.
   ''' </summary>
   Public Overridable Sub AddRange(ByVal linkTypeCollection As linkTypeCollection)
      Dim e As System.Collections.IEnumerator = linkTypeCollection.GetEnumerator()
      Do While e.MoveNext
         Me.List.Add(CType(e.Current, linkType))
      Loop
   End Sub

   ''' <summary>
   ''' Contains, Remove and IndexOf compare with the element type's Equals, which is object identity
   ''' unless that type overrides it.
   ''' </summary>
   Public Overridable Function Contains(ByVal linkType As linkType) As Boolean
      Return Me.List.Contains(linkType)
   End Function

   ''' <summary>
   ''' Only the first matching item is deleted, so later duplicates stay in the list.
   ''' </summary>
   Public Overridable Sub Remove(ByVal linkType As linkType)
      Me.List.Remove(linkType)
   End Sub

   ''' <summary>
   ''' The index may run from 0 to Count. Count appends at the end, and items at or after the index
   ''' move up by one.
   ''' </summary>
   Public Overridable Sub Insert(ByVal index As Integer, ByVal linkType As linkType)
      Me.List.Insert(index, linkType)
   End Sub

   ''' <summary>
   ''' Returns -1 when no item matches.
   ''' </summary>
   Public Overridable Function IndexOf(ByVal linkType As linkType) As Integer
      Return Me.List.IndexOf(linkType)
   End Function

   ''' <summary>
   ''' Returns the typed Enumerator so For Each yields linkType without a cast. Adding or removing
   ''' items during that loop makes the next MoveNext throw.
   ''' </summary>
   Public Overridable Function GetEnumerator() As Enumerator
      Return New Enumerator(Me)
   End Function

   #End Region

   ''' <summary>
   ''' Serializes the whole collection under its runtime type, so a subclass is written as itself.
   ''' Indentation follows the shared Serializer.PrettyPrint value at the moment of the call.
   ''' </summary>
   Public Overridable ReadOnly Property Xml() As String
      Get
         Return Serializer.ToXml(Me, Me.GetType())
      End Get
   End Property

   ''' <summary>
   ''' Inverse of Xml. The string must hold a document whose root matches this collection type, or
   ''' the XmlSerializer throws. The result is always a new collection.
   ''' </summary>
   Public Shared Function FromXml(ByVal Xml As String) As linkTypeCollection
      Return CType(Serializer.FromXml(Xml, GetType(linkTypeCollection)), linkTypeCollection)
   End Function


   ''' <summary>
   ''' Typed wrapper over the base class's list enumerator. It starts before the first item, so
   ''' MoveNext must return True before Current is read.
   ''' </summary>
   Public Class Enumerator
      Implements System.Collections.IEnumerator
      Private _enumerator As System.Collections.IEnumerator
      Public Sub New(ByVal Collection As linkTypeCollection)
         ' The cast to CollectionBase selects the base class's GetEnumerator. Calling the typed
         ' one here would build another Enumerator, whose constructor would do the same again
         ' without end.
         _enumerator = DirectCast(Collection, System.Collections.CollectionBase).GetEnumerator()
      End Sub
      Public Overridable ReadOnly Property Current() As linkType
         Get
            Return CType(_enumerator.Current, linkType)
         End Get
      End Property
      ''' <summary>
      ''' The untyped IEnumerator.Current hands back the same object as the typed Current, so code
      ''' that sees only IEnumerator gets identical items.
      ''' </summary>
      Private ReadOnly Property System_Collections_IEnumerator_Current() As Object _
            Implements System.Collections.IEnumerator.Current
         Get
            Return Current
         End Get
      End Property
      Public Overridable Sub Reset() Implements System.Collections.IEnumerator.Reset
         _enumerator.Reset()
      End Sub
      Public Overridable Function MoveNext() As Boolean _
            Implements System.Collections.IEnumerator.MoveNext
         Return _enumerator.MoveNext
      End Function
   End Class

End Class

''' <summary>
''' Route.
''' </summary>
Public Class rteTypeCollection
   Inherits System.Collections.CollectionBase

   #Region "Collection stuff"

   ''' <summary>
   ''' Same rules as the link indexer: 0 to Count - 1. The setter replaces the route in that slot
   ''' rather than inserting one.
   ''' </summary>
   Default Public Overridable Property Item(ByVal index As Integer) As rteType
      Get
         Return CType(Me.List.Item(index), rteType)
      End Get
      Set(ByVal Value As rteType)
         Me.List.Item(index) = Value
      End Set
   End Property

   ''' <summary>
   ''' For a collection holding routes A and B this returns a two-element rteType() with A first.
   ''' Nothing in gives Nothing out.
   ''' </summary>
   Public Shared Function ToArray(ByVal rteTypeCollection As rteTypeCollection) As rteType()
      If rteTypeCollection Is Nothing Then
         Return Nothing
      End If

      Return CType(rteTypeCollection.InnerList.ToArray(GetType(rteType)), rteType())
   End Function

   Public Shared Function FromArray(ByVal Array As rteType()) As rteTypeCollection
      Dim collection As New rteTypeCollection()

      ' An empty collection is returned for Nothing, so callers get Count 0 instead of a null
      ' reference.
      If Array Is Nothing Then
         Return collection
      End If

      For i As Integer = 0 To Array.GetLength(0) - 1
         collection.Add(Array(i))
      Next

      Return collection
   End Function

   Public Overridable Function Add(ByVal rteType As rteType) As Integer
      Return Me.List.Add(rteType)
   End Function

   ''' <summary>
   ''' The argument must be a separate, non-null collection, as with linkTypeCollection.AddRange.
   ''' </summary>
   Public Overridable Sub AddRange(ByVal rteTypeCollection As rteTypeCollection)
      Dim e As System.Collections.IEnumerator = rteTypeCollection.GetEnumerator()
      Do While e.MoveNext
         Me.List.Add(CType(e.Current, rteType))
      Loop
   End Sub

   Public Overridable Function Contains(ByVal rteType As rteType) As Boolean
      Return Me.List.Contains(rteType)
   End Function

   Public Overridable Sub Remove(ByVal rteType As rteType)
      Me.List.Remove(rteType)
   End Sub

   Public Overridable Sub Insert(ByVal index As Integer, ByVal rteType As rteType)
      Me.List.Insert(index, rteType)
   End Sub

   Public Overridable Function IndexOf(ByVal rteType As rteType) As Integer
      Return Me.List.IndexOf(rteType)
   End Function

   ''' <summary>
   ''' The typed enumerator lets For Each read each route as rteType directly.
   ''' </summary>
   Public Overridable Function GetEnumerator() As Enumerator
      Return New Enumerator(Me)
   End Function

   #End Region

   Public Overridable ReadOnly Property Xml() As String
      Get
         Return Serializer.ToXml(Me, Me.GetType())
      End Get
   End Property

   Public Shared Function FromXml(ByVal Xml As String) As rteTypeCollection
      Return CType(Serializer.FromXml(Xml, GetType(rteTypeCollection)), rteTypeCollection)
   End Function


   Public Class Enumerator
      Implements System.Collections.IEnumerator
      Private _enumerator As System.Collections.IEnumerator
      Public Sub New(ByVal Collection As rteTypeCollection)
         ' Casting to CollectionBase avoids this class's own GetEnumerator, which would recurse
         ' through New Enumerator.
         _enumerator = DirectCast(Collection, System.Collections.CollectionBase).GetEnumerator()
      End Sub
      Public Overridable ReadOnly Property Current() As rteType
         Get
            Return CType(_enumerator.Current, rteType)
         End Get
      End Property
      Private ReadOnly Property System_Collections_IEnumerator_Current() As Object _
            Implements System.Collections.IEnumerator.Current
         Get
            Return Current
         End Get
      End Property
      Public Overridable Sub Reset() Implements System.Collections.IEnumerator.Reset
         _enumerator.Reset()
      End Sub
      Public Overridable Function MoveNext() As Boolean _
            Implements System.Collections.IEnumerator.MoveNext
         Return _enumerator.MoveNext
      End Function
   End Class

End Class

''' <summary>
''' A Track Segment holds a list of Track Points which are logically connected
''' in order. To represent a single GPS track where GPS reception was lost, or
''' the GPS receiver was turned off, start a new Track Segment for each continuous
''' span of track data.
''' </summary>
Public Class trksegTypeCollection
   Inherits System.Collections.CollectionBase

   #Region "Collection stuff"

   Default Public Overridable Property Item(ByVal index As Integer) As trksegType
      Get
         Return CType(Me.List.Item(index), trksegType)
      End Get
      Set(ByVal Value As trksegType)
         Me.List.Item(index) = Value
      End Set
   End Property

   ''' <summary>
   ''' Null in gives null out. Otherwise the segments come back in list order, which keeps the order
   ''' of the separate spans of track data.
   ''' </summary>
   Public Shared Function ToArray(ByVal trksegTypeCollection As trksegTypeCollection) As trksegType()
      If trksegTypeCollection Is Nothing Then
         Return Nothing
      End If

      Return CType(trksegTypeCollection.InnerList.ToArray(GetType(trksegType)), trksegType())
   End Function

   Public Shared Function FromArray(ByVal Array As trksegType()) As trksegTypeCollection
      Dim collection As New trksegTypeCollection()

      If Array Is Nothing Then
         Return collection
      End If

      ' Segments are added in array order, index 0 first.
      For i As Integer = 0 To Array.GetLength(0) - 1
         collection.Add(Array(i))
      Next

      Return collection
   End Function

   Public Overridable Function Add(ByVal trksegType As trksegType) As Integer
      Return Me.List.Add(trksegType)
   End Function

   ''' <summary>
   ''' Appends the other collection's segments after the existing ones and keeps their order. The
   ''' other collection must not be this one.
   ''' </summary>
   Public Overridable Sub AddRange(ByVal trksegTypeCollection As trksegTypeCollection)
      Dim e As System.Collections.IEnumerator = trksegTypeCollection.GetEnumerator()
      Do While e.MoveNext
         Me.List.Add(CType(e.Current, trksegType))
      Loop
   End Sub

   Public Overridable Function Contains(ByVal trksegType As trksegType) As Boolean
      Return Me.List.Contains(trksegType)
   End Function

   Public Overridable Sub Remove(ByVal trksegType As trksegType)
      Me.List.Remove(trksegType)
   End Sub

   ''' <summary>
   ''' Inserting at index 0 puts a segment first, and an index above Count throws.
   ''' </summary>
   Public Overridable Sub Insert(ByVal index As Integer, ByVal trksegType As trksegType)
      Me.List.Insert(index, trksegType)
   End Sub

   Public Overridable Function IndexOf(ByVal trksegType As trksegType) As Integer
      Return Me.List.IndexOf(trksegType)
   End Function

   Public Overridable Function GetEnumerator() As Enumerator
      Return New Enumerator(Me)
   End Function

   #End Region

   ''' <summary>
   ''' Me.GetType() hands XmlSerializer the object's actual class rather than the declared one.
   ''' </summary>
   Public Overridable ReadOnly Property Xml() As String
      Get
         Return Serializer.ToXml(Me, Me.GetType())
      End Get
   End Property

   Public Shared Function FromXml(ByVal Xml As String) As trksegTypeCollection
      Return CType(Serializer.FromXml(Xml, GetType(trksegTypeCollection)), trksegTypeCollection)
   End Function


   Public Class Enumerator
      Implements System.Collections.IEnumerator
      Private _enumerator As System.Collections.IEnumerator
      Public Sub New(ByVal Collection As trksegTypeCollection)
         ' Takes the base-class enumerator through the cast, so this class's typed GetEnumerator
         ' is not entered again.
         _enumerator = DirectCast(Collection, System.Collections.CollectionBase).GetEnumerator()
      End Sub
      Public Overridable ReadOnly Property Current() As trksegType
         Get
            Return CType(_enumerator.Current, trksegType)
         End Get
      End Property
      Private ReadOnly Property System_Collections_IEnumerator_Current() As Object _
            Implements System.Collections.IEnumerator.Current
         Get
            Return Current
         End Get
      End Property
      Public Overridable Sub Reset() Implements System.Collections.IEnumerator.Reset
         _enumerator.Reset()
      End Sub
      Public Overridable Function MoveNext() As Boolean _
            Implements System.Collections.IEnumerator.MoveNext
         Return _enumerator.MoveNext
      End Function
   End Class

End Class

''' <summary>
''' A Track represents an ordered list of points describing a path.
''' </summary>
Public Class trkTypeCollection
   Inherits System.Collections.CollectionBase

   #Region "Collection stuff"

   Default Public Overridable Property Item(ByVal index As Integer) As trkType
      Get
         Return CType(Me.List.Item(index), trkType)
      End Get
      Set(ByVal Value As trkType)
         Me.List.Item(index) = Value
      End Set
   End Property

   ''' <summary>
   ''' Same contract as the other ToArray methods: Nothing for a null collection, otherwise a new
   ''' trkType() of length Count.
   ''' </summary>
   Public Shared Function ToArray(ByVal trkTypeCollection As trkTypeCollection) As trkType()
      If trkTypeCollection Is Nothing Then
         Return Nothing
      End If

      Return CType(trkTypeCollection.InnerList.ToArray(GetType(trkType)), trkType())
   End Function

   Public Shared Function FromArray(ByVal Array As trkType()) As trkTypeCollection
      Dim collection As New trkTypeCollection()

      If Array Is Nothing Then
         Return collection
      End If

      ' Tracks are appended one by one through Add, so each goes through the base class's List
      ' wrapper.
      For i As Integer = 0 To Array.GetLength(0) - 1
         collection.Add(Array(i))
      Next

      Return collection
   End Function

   Public Overridable Function Add(ByVal trkType As trkType) As Integer
      Return Me.List.Add(trkType)
   End Function

   Public Overridable Sub AddRange(ByVal trkTypeCollection As trkTypeCollection)
      Dim e As System.Collections.IEnumerator = trkTypeCollection.GetEnumerator()
      Do While e.MoveNext
         Me.List.Add(CType(e.Current, trkType))
      Loop
   End Sub

   ''' <summary>
   ''' Matches by Equals, so a different track object with equal contents is found only if trkType
   ''' overrides Equals.
   ''' </summary>
   Public Overridable Function Contains(ByVal trkType As trkType) As Boolean
      Return Me.List.Contains(trkType)
   End Function

   Public Overridable Sub Remove(ByVal trkType As trkType)
      Me.List.Remove(trkType)
   End Sub

   Public Overridable Sub Insert(ByVal index As Integer, ByVal trkType As trkType)
      Me.List.Insert(index, trkType)
   End Sub

   Public Overridable Function IndexOf(ByVal trkType As trkType) As Integer
      Return Me.List.IndexOf(trkType)
   End Function

   Public Overridable Function GetEnumerator() As Enumerator
      Return New Enumerator(Me)
   End Function

   #End Region

   Public Overridable ReadOnly Property Xml() As String
      Get
         Return Serializer.ToXml(Me, Me.GetType())
      End Get
   End Property

   ''' <summary>
   ''' Deserialization builds a fresh collection and its tracks from the string and shares nothing
   ''' with existing objects.
   ''' </summary>
   Public Shared Function FromXml(ByVal Xml As String) As trkTypeCollection
      Return CType(Serializer.FromXml(Xml, GetType(trkTypeCollection)), trkTypeCollection)
   End Function


   Public Class Enumerator
      Implements System.Collections.IEnumerator
      Private _enumerator As System.Collections.IEnumerator
      Public Sub New(ByVal Collection As trkTypeCollection)
         _enumerator = DirectCast(Collection, System.Collections.CollectionBase).GetEnumerator()
      End Sub
      ''' <summary>
      ''' Reading Current before the first MoveNext, or after MoveNext has returned False, throws
      ''' from the underlying enumerator.
      ''' </summary>
      Public Overridable ReadOnly Property Current() As trkType
         Get
            Return CType(_enumerator.Current, trkType)
         End Get
      End Property
      Private ReadOnly Property System_Collections_IEnumerator_Current() As Object _
            Implements System.Collections.IEnumerator.Current
         Get
            Return Current
         End Get
      End Property
      Public Overridable Sub Reset() Implements System.Collections.IEnumerator.Reset
         _enumerator.Reset()
      End Sub
      Public Overridable Function MoveNext() As Boolean _
            Implements System.Collections.IEnumerator.MoveNext
         Return _enumerator.MoveNext
      End Function
   End Class

End Class

''' <summary>
''' wpt represents a waypoint, point of interest, or named feature on a map.
''' </summary>
Public Class wptTypeCollection
   Inherits System.Collections.CollectionBase

   #Region "Collection stuff"

   Default Public Overridable Property Item(ByVal index As Integer) As wptType
      Get
         Return CType(Me.List.Item(index), wptType)
      End Get
      Set(ByVal Value As wptType)
         Me.List.Item(index) = Value
      End Set
   End Property

   ''' <summary>
   ''' A null collection gives Nothing, and an empty one gives a zero-length wptType().
   ''' </summary>
   Public Shared Function ToArray(ByVal wptTypeCollection As wptTypeCollection) As wptType()
      If wptTypeCollection Is Nothing Then
         Return Nothing
      End If

      Return CType(wptTypeCollection.InnerList.ToArray(GetType(wptType)), wptType())
   End Function

   Public Shared Function FromArray(ByVal Array As wptType()) As wptTypeCollection
      Dim collection As New wptTypeCollection()

      If Array Is Nothing Then
         Return collection
      End If

      ' Array order becomes collection order, so waypoint 0 of the array is item 0 here.
      For i As Integer = 0 To Array.GetLength(0) - 1
         collection.Add(Array(i))
      Next

      Return collection
   End Function

   ''' <summary>
   ''' The return value is the new waypoint's index, equal to the old Count.
   ''' </summary>
   Public Overridable Function Add(ByVal wptType As wptType) As Integer
      Return Me.List.Add(wptType)
   End Function

   Public Overridable Sub AddRange(ByVal wptTypeCollection As wptTypeCollection)
      Dim e As System.Collections.IEnumerator = wptTypeCollection.GetEnumerator()
      Do While e.MoveNext
         Me.List.Add(CType(e.Current, wptType))
      Loop
   End Sub

   Public Overridable Function Contains(ByVal wptType As wptType) As Boolean
      Return Me.List.Contains(wptType)
   End Function

   Public Overridable Sub Remove(ByVal wptType As wptType)
      Me.List.Remove(wptType)
   End Sub

   Public Overridable Sub Insert(ByVal index As Integer, ByVal wptType As wptType)
      Me.List.Insert(index, wptType)
   End Sub

   Public Overridable Function IndexOf(ByVal wptType As wptType) As Integer
      Return Me.List.IndexOf(wptType)
   End Function

   ''' <summary>
   ''' For Each over waypoints uses this typed enumerator and so yields wptType items.
   ''' </summary>
   Public Overridable Function GetEnumerator() As Enumerator
      Return New Enumerator(Me)
   End Function

   #End Region

   ''' <summary>
   ''' The same shared Serializer settings apply as for the other collections.
   ''' </summary>
   Public Overridable ReadOnly Property Xml() As String
      Get
         Return Serializer.ToXml(Me, Me.GetType())
      End Get
   End Property

   Public Shared Function FromXml(ByVal Xml As String) As wptTypeCollection
      Return CType(Serializer.FromXml(Xml, GetType(wptTypeCollection)), wptTypeCollection)
   End Function


   Public Class Enumerator
      Implements System.Collections.IEnumerator
      Private _enumerator As System.Collections.IEnumerator
      Public Sub New(ByVal Collection As wptTypeCollection)
         ' The cast reaches CollectionBase's enumerator over the inner list.
         _enumerator = DirectCast(Collection, System.Collections.CollectionBase).GetEnumerator()
      End Sub
      Public Overridable ReadOnly Property Current() As wptType
         Get
            Return CType(_enumerator.Current, wptType)
         End Get
      End Property
      Private ReadOnly Property System_Collections_IEnumerator_Current() As Object _
            Implements System.Collections.IEnumerator.Current
         Get
            Return Current
         End Get
      End Property
      Public Overridable Sub Reset() Implements System.Collections.IEnumerator.Reset
         _enumerator.Reset()
      End Sub
      Public Overridable Function MoveNext() As Boolean _
            Implements System.Collections.IEnumerator.MoveNext
         ' Returns False once past the last waypoint. It throws if the collection has changed
         ' since the enumerator was created.
         Return _enumerator.MoveNext
      End Function
   End Class

End Class

''' <summary>
''' Holds XmlElement nodes with the same typed-list and Xml round-trip members as the collections
''' above.
''' </summary>
Public Class XmlElementCollection
   Inherits System.Collections.CollectionBase

   #Region "Collection stuff"

   Default Public Overridable Property Item(ByVal index As Integer) As System.Xml.XmlElement
      Get
         Return CType(Me.List.Item(index), System.Xml.XmlElement)
      End Get
      Set(ByVal Value As System.Xml.XmlElement)
         Me.List.Item(index) = Value
      End Set
   End Property

   Public Shared Function ToArray(ByVal XmlElementCollection As XmlElementCollection) As System.Xml.XmlElement()
      If XmlElementCollection Is Nothing Then
         Return Nothing
      End If

      ' Copies the element references into a new XmlElement() in list order, and a null collection
      ' gives Nothing.
      Return CType(XmlElementCollection.InnerList.ToArray(GetType(System.Xml.XmlElement)), System.Xml.XmlElement())
   End Function

   Public Shared Function FromArray(ByVal Array As System.Xml.XmlElement()) As XmlElementCollection
      Dim collection As New XmlElementCollection()

      If Array Is Nothing Then
         Return collection
      End If

      For i As Integer = 0 To Array.GetLength(0) - 1
         collection.Add(Array(i))
      Next

      Return collection
   End Function

   ''' <summary>
   ''' Stores the node object itself, so it stays tied to the XmlDocument that owns it.
   ''' </summary>
   Public Overridable Function Add(ByVal XmlElement As System.Xml.XmlElement) As Integer
      Return Me.List.Add(XmlElement)
   End Function

   Public Overridable Sub AddRange(ByVal XmlElementCollection As XmlElementCollection)
      Dim e As System.Collections.IEnumerator = XmlElementCollection.GetEnumerator()
      Do While e.MoveNext
         Me.List.Add(CType(e.Current, System.Xml.XmlElement))
      Loop
   End Sub

   Public Overridable Function Contains(ByVal XmlElement As System.Xml.XmlElement) As Boolean
      Return Me.List.Contains(XmlElement)
   End Function

   Public Overridable Sub Remove(ByVal XmlElement As System.Xml.XmlElement)
      Me.List.Remove(XmlElement)
   End Sub

   Public Overridable Sub Insert(ByVal index As Integer, ByVal XmlElement As System.Xml.XmlElement)
      Me.List.Insert(index, XmlElement)
   End Sub

   Public Overridable Function IndexOf(ByVal XmlElement As System.Xml.XmlElement) As Integer
      Return Me.List.IndexOf(XmlElement)
   End Function

   Public Overridable Function GetEnumerator() As Enumerator
      Return New Enumerator(Me)
   End Function

   #End Region

   ''' <summary>
   ''' The whole element list is serialized through the same shared Serializer as the typed
   ''' collections.
   ''' </summary>
   Public Overridable ReadOnly Property Xml() As String
      Get
         Return Serializer.ToXml(Me, Me.GetType())
      End Get
   End Property

   Public Shared Function FromXml(ByVal Xml As String) As XmlElementCollection
      Return CType(Serializer.FromXml(Xml, GetType(XmlElementCollection)), XmlElementCollection)
   End Function


   Public Class Enumerator
      Implements System.Collections.IEnumerator
      Private _enumerator As System.Collections.IEnumerator
      Public Sub New(ByVal Collection As XmlElementCollection)
         ' Uses the base enumerator for the same reason as the other Enumerator classes.
         _enumerator = DirectCast(Collection, System.Collections.CollectionBase).GetEnumerator()
      End Sub
      Public Overridable ReadOnly Property Current() As System.Xml.XmlElement
         Get
            Return CType(_enumerator.Current, System.Xml.XmlElement)
         End Get
      End Property
      Private ReadOnly Property System_Collections_IEnumerator_Current() As Object _
            Implements System.Collections.IEnumerator.Current
         Get
            Return Current
         End Get
      End Property
      Public Overridable Sub Reset() Implements System.Collections.IEnumerator.Reset
         _enumerator.Reset()
      End Sub
      Public Overridable Function MoveNext() As Boolean _
            Implements System.Collections.IEnumerator.MoveNext
         Return _enumerator.MoveNext
      End Function
   End Class

End Class

''' <summary>
''' A helper class that serializes and deserializes the document
''' </summary>
Public Class Serializer
   ''' <summary>
   ''' Namespace passed to XmlSerializer in ToXml and mapped to the empty prefix in GetNamespaces,
   ''' so serialized elements carry it as their default namespace. FromXml passes it as well, so
   ''' reading expects the same default namespace for elements whose type mapping names none.
   ''' </summary>
   Public Shared ReadOnly Property TargetNamespace() As String
      Get
         Return "http://www.topografix.com/GPX/1/1"
      End Get
   End Property

    ''' <summary>
    ''' Serialize an object to an xml string
    ''' </summary>
    ''' <param name="Obj">The object to serialize</param>
    ''' <param name="ObjType">The type of the object to be serialized</param>
    ''' <returns>A string containing the serialized object in xml format</returns>
    Public Shared Function ToXml(ByVal Obj As Object, ByVal ObjType As Type) As String
        ' The second argument is the default namespace for elements whose type mapping names none
        ' of its own.
        Dim Ser As New System.Xml.Serialization.XmlSerializer(ObjType, TargetNamespace)

        Dim Stream As New System.IO.MemoryStream()
        ' Writing with Encoding.UTF8 puts a byte order mark at the start of the stream, which
        ' shows up as a leading character in the decoded string. The trimming below removes it.
        Dim Writer As New System.Xml.XmlTextWriter(Stream, System.Text.Encoding.UTF8)

        ' PrettyPrint is read on every call, so changing it affects every later ToXml call from
        ' any collection. The settings give one tab per nesting level.
        If PrettyPrint Then
            Writer.Formatting = System.Xml.Formatting.Indented
            Writer.Indentation = 1
            Writer.IndentChar = ControlChars.Tab
        End If

        ' Namespace support must be on for the prefix declarations from GetNamespaces to be
        ' written.
        Writer.Namespaces = True

        ' GetNamespaces is called for each serialization, so every document gets its own default,
        ' xsd and xsi declarations on the root element.
        Ser.Serialize(Writer, Obj, GetNamespaces)

        ' GetBuffer returns the whole internal buffer, which can be longer than the data written,
        ' so decoding stops at Stream.Length. A 256-byte buffer holding 180 written bytes decodes
        ' only those 180.
        Dim RetVal As String = System.Text.Encoding.UTF8.GetString(Stream.GetBuffer(), 0, CInt(Stream.Length))

        ' The text has already been copied out of the buffer, so closing the writer and stream
        ' here loses nothing.
        Writer.Close()
        Stream.Close()

        ' kill all the characters before the start of the XML in case there's extra stuff
        ' see http://www.gotdotnet.com/team/xmlwg/serialized-vs-xsdgenoutput.aspx for discussion

        RetVal = RetVal.Substring(RetVal.IndexOf("<"c))
        ' Cuts everything after the final '>'. With the line above, a leading byte order mark,
        ' then "<a/>", then a line break becomes exactly "<a/>".
        RetVal = RetVal.Substring(0, RetVal.LastIndexOf(">"c) + 1)

        Return RetVal
    End Function

    ''' <summary>
    ''' Builds a new set on every call, so callers may change the result without affecting later
    ''' serializations.
    ''' </summary>
    Public Shared Function GetNamespaces() As System.Xml.Serialization.XmlSerializerNamespaces
        Dim ns As New System.Xml.Serialization.XmlSerializerNamespaces()

        ' The empty prefix makes the elements unprefixed in the output, while xsd and xsi are
        ' declared for schema type and instance attributes.
        ns.Add("", TargetNamespace)

        ns.Add("xsd", "http://www.w3.org/2001/XMLSchema")

        ns.Add("xsi", "http://www.w3.org/2001/XMLSchema-instance")

        Return ns
    End Function


    ''' <summary>
    ''' Reads one object of ObjType from an XML string, and the caller casts the Object result, as
    ''' the collection FromXml methods do. Malformed XML, or a root element that does not match
    ''' ObjType, makes Deserialize throw InvalidOperationException.
    ''' </summary>
    Public Shared Function FromXml(ByVal Xml As String, ByVal ObjType As Type) As Object
        Dim Ser As New System.Xml.Serialization.XmlSerializer(ObjType, TargetNamespace)
        Dim ReaderSource As New System.IO.StringReader(Xml)
        Dim Reader As New System.Xml.XmlTextReader(ReaderSource)
        ' With no resolver, external resources that the input refers to, such as a DTD or external
        ' entities, are not fetched.
        Reader.XmlResolver = Nothing
        Dim RetVal As Object = Ser.Deserialize(Reader)
        Reader.Close()
        ReaderSource.Close()
        Return RetVal
    End Function

    ''' <summary>
    ''' Backing field for PrettyPrint. It is False by default, so output is compact unless a caller
    ''' turns it on.
    ''' </summary>
    Private Shared __PrettyPrint As Boolean

    ''' <summary>Should the XML generated be indented and split into lines?</summary>
    ''' <value></value>
    ''' <remarks>This can be set to true if debugging</remarks>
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
