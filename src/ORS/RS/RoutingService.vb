Imports System
Imports System.Xml
Imports System.Xml.Serialization
Imports System.Collections
Imports System.Web.Services.Protocols
Imports System.Web.Services
Imports System.Diagnostics
Imports System.ComponentModel
Imports ZenvoRo.Utilities.Xml


Namespace ORS.RS


   ''' <summary>
   ''' Typed list of ItemsChoiceType values built on CollectionBase. XmlSerializer treats any
   ''' ICollection that has a typed indexer and a public Add as a list. It writes each element
   ''' through Item and rebuilds the list on reading by calling Add once per element, so both
   ''' members must stay public with matching types.
   ''' </summary>
   Public Class ItemsChoiceTypeCollection
      Inherits System.Collections.CollectionBase
      Public Sub New() '<ItemsChoiceTypeCollection>
         MyBase.New()
      End Sub
      ''' <summary>
      ''' The index must lie between 0 and Count - 1. Outside that range the underlying list throws
      ''' ArgumentOutOfRangeException. The setter replaces the slot in place and leaves Count
      ''' unchanged.
      ''' </summary>
      Public Overridable Default Property Item(ByVal index As Integer) As ItemsChoiceType '<ItemsChoiceTypeCollection>
         Get
            Return CType(List.Item(index), ItemsChoiceType)
         End Get
         Set(ByVal Value As ItemsChoiceType)
            List.Item(index) = Value
         End Set
      End Property
      ''' <summary>
      ''' A null input gives a null result, unlike FromArray, which turns Nothing into an empty
      ''' collection. Passing Nothing through FromArray and then ToArray therefore returns an empty
      ''' array, not Nothing.
      ''' </summary>
      Public Shared Function ToArray(ByVal ItemsChoiceTypeCollection As ItemsChoiceTypeCollection) As ItemsChoiceType()
         If ItemsChoiceTypeCollection Is Nothing Then
            Return Nothing
         Else
            ' InnerList.ToArray copies the references into a new typed array. Resizing or
            ' reassigning slots in the returned array leaves the collection unchanged, but the
            ' elements themselves are shared.
            Return CType(ItemsChoiceTypeCollection.InnerList.ToArray(GetType(ItemsChoiceType)), ItemsChoiceType())
         End If
      End Function
      Public Shared Function FromArray(ByVal Array As ItemsChoiceType()) As ItemsChoiceTypeCollection
         Dim ItemsChoiceTypeCollection As New ItemsChoiceTypeCollection
         ' A null array gives an empty collection rather than Nothing, so callers can enumerate
         ' the result without a null check.
         If Array Is Nothing Then
            Return ItemsChoiceTypeCollection
         End If
         Dim i As Integer
         ' Each element goes through the overridable Add, so a subclass override sees every
         ' element. For example, a three-element array gives Count 3, with the elements at indexes
         ' 0, 1 and 2 in array order.
         For i = 0 To Array.GetLength(0) - 1
            ItemsChoiceTypeCollection.Add(Array(i))
         Next
         Return ItemsChoiceTypeCollection
      End Function
      ''' <summary>
      ''' Returns the zero-based position of the new item. Items are always appended, so this equals
      ''' the Count before the call.
      ''' </summary>
      Public Overridable Function Add(ByVal ItemsChoiceType As ItemsChoiceType) As Integer
         Return List.Add(ItemsChoiceType)
      End Function
      ''' <summary>
      ''' Copies items in enumeration order straight into List and bypasses this class's Add, so an
      ''' override of Add is not called here. If the argument is this same collection, the first
      ''' append changes the list being enumerated, and the next MoveNext throws
      ''' InvalidOperationException.
      ''' </summary>
      Public Overridable Sub AddRange(ByVal ItemsChoiceTypeCollection As ItemsChoiceTypeCollection)
         Dim Enumerator As System.Collections.IEnumerator = ItemsChoiceTypeCollection.GetEnumerator()
         While Enumerator.MoveNext()
            Dim [ItemsChoiceType] As ItemsChoiceType = CType(Enumerator.Current, [ItemsChoiceType])
            List.Add([ItemsChoiceType])
         End While
      End Sub
      ''' <summary>
      ''' Matching uses each element's Equals, so what counts as a match depends on the element
      ''' type.
      ''' </summary>
      Public Overridable Function Contains(ByVal ItemsChoiceType As ItemsChoiceType) As Boolean
         Return List.Contains(ItemsChoiceType)
      End Function
      ''' <summary>
      ''' CollectionBase throws ArgumentException when the item is absent, so callers that are
      ''' unsure should test Contains first. When the item appears more than once, only its first
      ''' occurrence is removed.
      ''' </summary>
      Public Overridable Sub Remove(ByVal ItemsChoiceType As ItemsChoiceType)
         List.Remove(ItemsChoiceType)
      End Sub
      ''' <summary>
      ''' Valid indexes run from 0 to Count inclusive. Inserting at Count appends, and any later
      ''' items shift up by one position.
      ''' </summary>
      Public Overridable Sub Insert(ByVal index As Integer, ByVal ItemsChoiceType As ItemsChoiceType)
         List.Insert(index, ItemsChoiceType)
      End Sub
      ''' <summary>
      ''' Returns -1 when the item is absent. When duplicates exist, the lowest index is returned.
      ''' </summary>
      Public Overridable Function IndexOf(ByVal ItemsChoiceType As ItemsChoiceType) As Integer
         Return List.IndexOf(ItemsChoiceType)
      End Function
      ''' <summary>
      ''' Shadows the untyped base method so that For Each over this collection yields
      ''' ItemsChoiceType without casts. Code that holds the object as CollectionBase or IEnumerable
      ''' still gets the base enumerator.
      ''' </summary>
      Public Overridable Shadows Function GetEnumerator() As Enumerator
         Return New Enumerator(Me)
      End Function
      ''' <summary>
      ''' Thin typed wrapper around the inner list's enumerator. It adds only the cast in Current
      ''' and passes every other call straight through.
      ''' </summary>
      Public Class Enumerator
         Implements System.Collections.IEnumerator
         Private _enumerator As System.Collections.IEnumerator
         Sub New(ByVal Collection As ItemsChoiceTypeCollection)
            ' The cast to CollectionBase selects the base GetEnumerator rather than the shadowing
            ' one above. That one would construct another Enumerator and recurse. Because this is
            ' the inner list's enumerator, adding or removing items during a loop makes the next
            ' MoveNext throw InvalidOperationException.
            _enumerator = CType(Collection, System.Collections.CollectionBase).GetEnumerator()
         End Sub

         ''' <summary>
         ''' Reading this before the first MoveNext, or after MoveNext has returned False, throws
         ''' InvalidOperationException from the inner enumerator.
         ''' </summary>
         Public Overridable ReadOnly Property Current() As ItemsChoiceType
            Get
               Return CType(_enumerator.Current, ItemsChoiceType)
            End Get
         End Property

         ''' <summary>
         ''' Untyped view required by IEnumerator. It routes through the typed Current, so both
         ''' views always return the same element.
         ''' </summary>
         Private ReadOnly Property IEnumerator_Current() As Object Implements System.Collections.IEnumerator.Current
            Get
               Return Current
            End Get
         End Property

         ''' <summary>
         ''' Moves back to before the first element. MoveNext must be called again before Current
         ''' can be read.
         ''' </summary>
         Public Overridable Sub Reset() Implements System.Collections.IEnumerator.Reset
            _enumerator.Reset()
         End Sub

         ''' <summary>
         ''' Returns False once the last item has been passed, and on the very first call when the
         ''' collection is empty.
         ''' </summary>
         Public Overridable Function MoveNext() As Boolean Implements System.Collections.IEnumerator.MoveNext
            Return _enumerator.MoveNext()
         End Function
      End Class
      ''' <summary>
      ''' Serializes the whole list through Serializer. It passes the runtime type rather than this
      ''' class, so a subclass is written as itself.
      ''' </summary>
      Public Overridable ReadOnly Property Xml() As String
         Get
            Return Serializer.ToXml(Me, Me.GetType) '<ItemsChoiceTypeCollection>
         End Get
      End Property
      ''' <summary>
      ''' Accepts XML shaped like the output of Xml. The result is cast to this class, so text
      ''' describing another type does not come back as this collection.
      ''' </summary>
      Public Shared Function FromXml(ByVal Xml As String) As ItemsChoiceTypeCollection
         Return CType(Serializer.FromXml(Xml, GetType(ItemsChoiceTypeCollection)), ItemsChoiceTypeCollection) '<ItemsChoiceTypeCollection>
      End Function
   End Class



   ''' <summary>
   ''' List that accepts any element type, with the same shape as the typed lists above. Since Item
   ''' and Add take Object, consumers must check element types themselves. CollectionBase still
   ''' rejects a null reference with ArgumentNullException on every add, insert or set.
   ''' </summary>
   Public Class ObjectCollection
      Inherits System.Collections.CollectionBase
      Public Sub New() '<ObjectCollection>
         MyBase.New()
      End Sub
      ''' <summary>
      ''' No cast happens in either direction, so the stored reference is returned exactly as it was
      ''' added.
      ''' </summary>
      Public Overridable Default Property Item(ByVal index As Integer) As Object '<ObjectCollection>
         Get
            Return List.Item(index)
         End Get
         Set(ByVal Value As Object)
            List.Item(index) = Value
         End Set
      End Property
      Public Shared Function ToArray(ByVal ObjectCollection As ObjectCollection) As Object()
         If ObjectCollection Is Nothing Then
            Return Nothing
         Else
            ' Converting to an Object array cannot fail on element type, because every element
            ' fits.
            Return CType(ObjectCollection.InnerList.ToArray(GetType(Object)), Object())
         End If
      End Function
      Public Shared Function FromArray(ByVal Array As Object()) As ObjectCollection
         Dim ObjectCollection As New ObjectCollection
         If Array Is Nothing Then
            Return ObjectCollection
         End If
         Dim i As Integer
         For i = 0 To Array.GetLength(0) - 1
            ' A Nothing entry makes CollectionBase's validation throw ArgumentNullException. The
            ' whole conversion is then abandoned, and no partial collection is returned.
            ObjectCollection.Add(Array(i))
         Next
         Return ObjectCollection
      End Function
      Public Overridable Function Add(ByVal [Object] As Object) As Integer
         Return List.Add([Object])
      End Function
      ''' <summary>
      ''' Enumerates the source and appends directly to List, so overrides of Add are skipped.
      ''' Passing this same collection makes the enumeration fail after the first append.
      ''' </summary>
      Public Overridable Sub AddRange(ByVal ObjectCollection As ObjectCollection)
         Dim Enumerator As System.Collections.IEnumerator = ObjectCollection.GetEnumerator()
         While Enumerator.MoveNext()
            Dim [Object] As [Object] = CType(Enumerator.Current, [Object])
            List.Add([Object])
         End While
      End Sub
      Public Overridable Function Contains(ByVal [Object] As [Object]) As Boolean
         Return List.Contains([Object])
      End Function
      ''' <summary>
      ''' Throws ArgumentException when no element equals the argument, and removes only the first
      ''' equal element.
      ''' </summary>
      Public Overridable Sub Remove(ByVal [Object] As [Object])
         List.Remove([Object])
      End Sub
      ''' <summary>
      ''' The index may equal Count, which appends the item.
      ''' </summary>
      Public Overridable Sub Insert(ByVal index As Integer, ByVal [Object] As [Object])
         List.Insert(index, [Object])
      End Sub
      Public Overridable Function IndexOf(ByVal [Object] As [Object]) As Integer
         Return List.IndexOf([Object])
      End Function
      Public Overridable Shadows Function GetEnumerator() As Enumerator
         Return New Enumerator(Me)
      End Function
      ''' <summary>
      ''' The inner enumerator comes from the base class, so the collection must not change during
      ''' the loop.
      ''' </summary>
      Public Class Enumerator
         Implements System.Collections.IEnumerator
         Private _enumerator As System.Collections.IEnumerator
         Sub New(ByVal Collection As ObjectCollection)
            _enumerator = CType(Collection, System.Collections.CollectionBase).GetEnumerator()
         End Sub

         Public Overridable ReadOnly Property Current() As Object
            Get
               Return _enumerator.Current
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
            Return _enumerator.MoveNext()
         End Function
      End Class
      ''' <summary>
      ''' Uses the runtime type, so XML written from a subclass instance names that subclass.
      ''' </summary>
      Public Overridable ReadOnly Property Xml() As String
         Get
            Return Serializer.ToXml(Me, Me.GetType) '<ObjectCollection>
         End Get
      End Property
      Public Shared Function FromXml(ByVal Xml As String) As ObjectCollection
         Return CType(Serializer.FromXml(Xml, GetType(ObjectCollection)), ObjectCollection) '<ObjectCollection>
      End Function
   End Class

   ''' <summary>
   ''' Typed list of POIInfoType entries. XmlSerializer reads and writes it through the typed Item
   ''' indexer and the public Add.
   ''' </summary>
   Public Class POIInfoTypeCollection
      Inherits System.Collections.CollectionBase
      Public Sub New() '<POIInfoTypeCollection>
         MyBase.New()
      End Sub
      Public Overridable Default Property Item(ByVal index As Integer) As POIInfoType '<POIInfoTypeCollection>
         Get
            Return CType(List.Item(index), POIInfoType)
         End Get
         Set(ByVal Value As POIInfoType)
            List.Item(index) = Value
         End Set
      End Property
      Public Shared Function ToArray(ByVal POIInfoTypeCollection As POIInfoTypeCollection) As POIInfoType()
         If POIInfoTypeCollection Is Nothing Then
            Return Nothing
         Else
            ' Copies into a new POIInfoType array. Later edits to either the array or the
            ' collection do not affect the other, although both point at the same entry objects.
            Return CType(POIInfoTypeCollection.InnerList.ToArray(GetType(POIInfoType)), POIInfoType())
         End If
      End Function
      Public Shared Function FromArray(ByVal Array As POIInfoType()) As POIInfoTypeCollection
         Dim POIInfoTypeCollection As New POIInfoTypeCollection
         ' A null array gives an empty list, so an absent POI list and an empty one cannot be told
         ' apart afterwards.
         If Array Is Nothing Then
            Return POIInfoTypeCollection
         End If
         Dim i As Integer
         For i = 0 To Array.GetLength(0) - 1
            POIInfoTypeCollection.Add(Array(i))
         Next
         Return POIInfoTypeCollection
      End Function
      Public Overridable Function Add(ByVal POIInfoType As POIInfoType) As Integer
         Return List.Add(POIInfoType)
      End Function
      ''' <summary>
      ''' Appends in source order without calling this class's Add. The source must not be this same
      ''' list, because appending while enumerating it throws.
      ''' </summary>
      Public Overridable Sub AddRange(ByVal POIInfoTypeCollection As POIInfoTypeCollection)
         Dim Enumerator As System.Collections.IEnumerator = POIInfoTypeCollection.GetEnumerator()
         While Enumerator.MoveNext()
            Dim [POIInfoType] As POIInfoType = CType(Enumerator.Current, [POIInfoType])
            List.Add([POIInfoType])
         End While
      End Sub
      Public Overridable Function Contains(ByVal POIInfoType As POIInfoType) As Boolean
         Return List.Contains(POIInfoType)
      End Function
      ''' <summary>
      ''' Throws ArgumentException if the entry is absent, instead of silently doing nothing.
      ''' </summary>
      Public Overridable Sub Remove(ByVal POIInfoType As POIInfoType)
         List.Remove(POIInfoType)
      End Sub
      Public Overridable Sub Insert(ByVal index As Integer, ByVal POIInfoType As POIInfoType)
         List.Insert(index, POIInfoType)
      End Sub
      Public Overridable Function IndexOf(ByVal POIInfoType As POIInfoType) As Integer
         Return List.IndexOf(POIInfoType)
      End Function
      Public Overridable Shadows Function GetEnumerator() As Enumerator
         Return New Enumerator(Me)
      End Function
      Public Class Enumerator
         Implements System.Collections.IEnumerator
         Private _enumerator As System.Collections.IEnumerator
         ''' <summary>
         ''' The cast picks CollectionBase's enumerator, which prevents recursion into the shadowing
         ''' GetEnumerator.
         ''' </summary>
         Sub New(ByVal Collection As POIInfoTypeCollection)
            _enumerator = CType(Collection, System.Collections.CollectionBase).GetEnumerator()
         End Sub

         Public Overridable ReadOnly Property Current() As POIInfoType
            Get
               Return CType(_enumerator.Current, POIInfoType)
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
            Return _enumerator.MoveNext()
         End Function
      End Class
      Public Overridable ReadOnly Property Xml() As String
         Get
            Return Serializer.ToXml(Me, Me.GetType) '<POIInfoTypeCollection>
         End Get
      End Property
      ''' <summary>
      ''' Returns the deserialized object cast to POIInfoTypeCollection, so the XML must describe
      ''' that type.
      ''' </summary>
      Public Shared Function FromXml(ByVal Xml As String) As POIInfoTypeCollection
         Return CType(Serializer.FromXml(Xml, GetType(POIInfoTypeCollection)), POIInfoTypeCollection) '<POIInfoTypeCollection>
      End Function
   End Class

   ''' <summary>
   ''' Typed list of RouteInstructionType entries. Here the order matters: Add appends, Insert
   ''' shifts later entries up, and ToArray, FromArray and enumeration all keep index order.
   ''' </summary>
   Public Class RouteInstructionTypeCollection
      Inherits System.Collections.CollectionBase
      Public Sub New() '<RouteInstructionTypeCollection>
         MyBase.New()
      End Sub
      ''' <summary>
      ''' Replacing an entry through the setter keeps its position, so the surrounding sequence is
      ''' undisturbed.
      ''' </summary>
      Public Overridable Default Property Item(ByVal index As Integer) As RouteInstructionType '<RouteInstructionTypeCollection>
         Get
            Return CType(List.Item(index), RouteInstructionType)
         End Get
         Set(ByVal Value As RouteInstructionType)
            List.Item(index) = Value
         End Set
      End Property
      Public Shared Function ToArray(ByVal RouteInstructionTypeCollection As RouteInstructionTypeCollection) As RouteInstructionType()
         If RouteInstructionTypeCollection Is Nothing Then
            Return Nothing
         Else
            ' The returned array follows index order, with the same instruction objects as the
            ' list.
            Return CType(RouteInstructionTypeCollection.InnerList.ToArray(GetType(RouteInstructionType)), RouteInstructionType())
         End If
      End Function
      Public Shared Function FromArray(ByVal Array As RouteInstructionType()) As RouteInstructionTypeCollection
         Dim RouteInstructionTypeCollection As New RouteInstructionTypeCollection
         If Array Is Nothing Then
            Return RouteInstructionTypeCollection
         End If
         Dim i As Integer
         ' Adds entries in array order, so index i of the array becomes index i of the list.
         For i = 0 To Array.GetLength(0) - 1
            RouteInstructionTypeCollection.Add(Array(i))
         Next
         Return RouteInstructionTypeCollection
      End Function
      Public Overridable Function Add(ByVal RouteInstructionType As RouteInstructionType) As Integer
         Return List.Add(RouteInstructionType)
      End Function
      Public Overridable Sub AddRange(ByVal RouteInstructionTypeCollection As RouteInstructionTypeCollection)
         Dim Enumerator As System.Collections.IEnumerator = RouteInstructionTypeCollection.GetEnumerator()
         While Enumerator.MoveNext()
            Dim [RouteInstructionType] As RouteInstructionType = CType(Enumerator.Current, [RouteInstructionType])
            List.Add([RouteInstructionType])
         End While
      End Sub
      Public Overridable Function Contains(ByVal RouteInstructionType As RouteInstructionType) As Boolean
         Return List.Contains(RouteInstructionType)
      End Function
      Public Overridable Sub Remove(ByVal RouteInstructionType As RouteInstructionType)
         List.Remove(RouteInstructionType)
      End Sub
      ''' <summary>
      ''' For example, inserting at 1 into a three-entry list moves the old entries 1 and 2 to
      ''' positions 2 and 3, giving Count 4.
      ''' </summary>
      Public Overridable Sub Insert(ByVal index As Integer, ByVal RouteInstructionType As RouteInstructionType)
         List.Insert(index, RouteInstructionType)
      End Sub
      Public Overridable Function IndexOf(ByVal RouteInstructionType As RouteInstructionType) As Integer
         Return List.IndexOf(RouteInstructionType)
      End Function
      Public Overridable Shadows Function GetEnumerator() As Enumerator
         Return New Enumerator(Me)
      End Function
      Public Class Enumerator
         Implements System.Collections.IEnumerator
         Private _enumerator As System.Collections.IEnumerator
         Sub New(ByVal Collection As RouteInstructionTypeCollection)
            _enumerator = CType(Collection, System.Collections.CollectionBase).GetEnumerator()
         End Sub

         ''' <summary>
         ''' Typed access to the instruction at the current position. It throws
         ''' InvalidOperationException before the first MoveNext and after the last one.
         ''' </summary>
         Public Overridable ReadOnly Property Current() As RouteInstructionType
            Get
               Return CType(_enumerator.Current, RouteInstructionType)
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
            Return _enumerator.MoveNext()
         End Function
      End Class
      Public Overridable ReadOnly Property Xml() As String
         Get
            Return Serializer.ToXml(Me, Me.GetType) '<RouteInstructionTypeCollection>
         End Get
      End Property
      Public Shared Function FromXml(ByVal Xml As String) As RouteInstructionTypeCollection
         Return CType(Serializer.FromXml(Xml, GetType(RouteInstructionTypeCollection)), RouteInstructionTypeCollection) '<RouteInstructionTypeCollection>
      End Function
   End Class

   ''' <summary>
   ''' Typed list of StreetNameType entries. Its storage, validation and XML handling are those of
   ''' the other lists in this namespace.
   ''' </summary>
   Public Class StreetNameTypeCollection
      Inherits System.Collections.CollectionBase
      Public Sub New() '<StreetNameTypeCollection>
         MyBase.New()
      End Sub
      Public Overridable Default Property Item(ByVal index As Integer) As StreetNameType '<StreetNameTypeCollection>
         Get
            Return CType(List.Item(index), StreetNameType)
         End Get
         Set(ByVal Value As StreetNameType)
            List.Item(index) = Value
         End Set
      End Property
      Public Shared Function ToArray(ByVal StreetNameTypeCollection As StreetNameTypeCollection) As StreetNameType()
         If StreetNameTypeCollection Is Nothing Then
            Return Nothing
         Else
            ' A null collection gives Nothing rather than an empty array, so callers must check
            ' before reading Length.
            Return CType(StreetNameTypeCollection.InnerList.ToArray(GetType(StreetNameType)), StreetNameType())
         End If
      End Function
      Public Shared Function FromArray(ByVal Array As StreetNameType()) As StreetNameTypeCollection
         Dim StreetNameTypeCollection As New StreetNameTypeCollection
         If Array Is Nothing Then
            Return StreetNameTypeCollection
         End If
         Dim i As Integer
         For i = 0 To Array.GetLength(0) - 1
            StreetNameTypeCollection.Add(Array(i))
         Next
         Return StreetNameTypeCollection
      End Function
      Public Overridable Function Add(ByVal StreetNameType As StreetNameType) As Integer
         Return List.Add(StreetNameType)
      End Function
      ''' <summary>
      ''' Items go straight into List, so a subclass that filters in Add does not filter here.
      ''' </summary>
      Public Overridable Sub AddRange(ByVal StreetNameTypeCollection As StreetNameTypeCollection)
         Dim Enumerator As System.Collections.IEnumerator = StreetNameTypeCollection.GetEnumerator()
         While Enumerator.MoveNext()
            Dim [StreetNameType] As StreetNameType = CType(Enumerator.Current, [StreetNameType])
            List.Add([StreetNameType])
         End While
      End Sub
      Public Overridable Function Contains(ByVal StreetNameType As StreetNameType) As Boolean
         Return List.Contains(StreetNameType)
      End Function
      ''' <summary>
      ''' Fails with ArgumentException when the name is not in the list.
      ''' </summary>
      Public Overridable Sub Remove(ByVal StreetNameType As StreetNameType)
         List.Remove(StreetNameType)
      End Sub
      Public Overridable Sub Insert(ByVal index As Integer, ByVal StreetNameType As StreetNameType)
         List.Insert(index, StreetNameType)
      End Sub
      Public Overridable Function IndexOf(ByVal StreetNameType As StreetNameType) As Integer
         Return List.IndexOf(StreetNameType)
      End Function
      Public Overridable Shadows Function GetEnumerator() As Enumerator
         Return New Enumerator(Me)
      End Function
      Public Class Enumerator
         Implements System.Collections.IEnumerator
         Private _enumerator As System.Collections.IEnumerator
         ''' <summary>
         ''' Wraps the base enumerator, so changing the list while it is active invalidates it.
         ''' </summary>
         Sub New(ByVal Collection As StreetNameTypeCollection)
            _enumerator = CType(Collection, System.Collections.CollectionBase).GetEnumerator()
         End Sub

         Public Overridable ReadOnly Property Current() As StreetNameType
            Get
               Return CType(_enumerator.Current, StreetNameType)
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
            Return _enumerator.MoveNext()
         End Function
      End Class
      Public Overridable ReadOnly Property Xml() As String
         Get
            Return Serializer.ToXml(Me, Me.GetType) '<StreetNameTypeCollection>
         End Get
      End Property
      Public Shared Function FromXml(ByVal Xml As String) As StreetNameTypeCollection
         Return CType(Serializer.FromXml(Xml, GetType(StreetNameTypeCollection)), StreetNameTypeCollection) '<StreetNameTypeCollection>
      End Function
   End Class

   ''' <summary>
   ''' Typed list of WayPointType entries. The order of the entries is their order in the list, and
   ''' every mutation goes through CollectionBase.List, so any On-hooks a subclass overrides are
   ''' called.
   ''' </summary>
   Public Class WayPointTypeCollection
      Inherits System.Collections.CollectionBase
      Public Sub New() '<WayPointTypeCollection>
         MyBase.New()
      End Sub
      Public Overridable Default Property Item(ByVal index As Integer) As WayPointType '<WayPointTypeCollection>
         Get
            Return CType(List.Item(index), WayPointType)
         End Get
         Set(ByVal Value As WayPointType)
            List.Item(index) = Value
         End Set
      End Property
      ''' <summary>
      ''' Returns Nothing for a null collection. An empty collection gives a zero-length array
      ''' instead.
      ''' </summary>
      Public Shared Function ToArray(ByVal WayPointTypeCollection As WayPointTypeCollection) As WayPointType()
         If WayPointTypeCollection Is Nothing Then
            Return Nothing
         Else
            Return CType(WayPointTypeCollection.InnerList.ToArray(GetType(WayPointType)), WayPointType())
         End If
      End Function
      Public Shared Function FromArray(ByVal Array As WayPointType()) As WayPointTypeCollection
         Dim WayPointTypeCollection As New WayPointTypeCollection
         If Array Is Nothing Then
            Return WayPointTypeCollection
         End If
         Dim i As Integer
         ' Each waypoint goes through Add, in array order, so the list keeps the array's sequence.
         For i = 0 To Array.GetLength(0) - 1
            WayPointTypeCollection.Add(Array(i))
         Next
         Return WayPointTypeCollection
      End Function
      Public Overridable Function Add(ByVal WayPointType As WayPointType) As Integer
         Return List.Add(WayPointType)
      End Function
      Public Overridable Sub AddRange(ByVal WayPointTypeCollection As WayPointTypeCollection)
         Dim Enumerator As System.Collections.IEnumerator = WayPointTypeCollection.GetEnumerator()
         While Enumerator.MoveNext()
            Dim [WayPointType] As WayPointType = CType(Enumerator.Current, [WayPointType])
            List.Add([WayPointType])
         End While
      End Sub
      Public Overridable Function Contains(ByVal WayPointType As WayPointType) As Boolean
         Return List.Contains(WayPointType)
      End Function
      Public Overridable Sub Remove(ByVal WayPointType As WayPointType)
         List.Remove(WayPointType)
      End Sub
      ''' <summary>
      ''' Valid index range is 0 to Count. Any other value throws ArgumentOutOfRangeException.
      ''' </summary>
      Public Overridable Sub Insert(ByVal index As Integer, ByVal WayPointType As WayPointType)
         List.Insert(index, WayPointType)
      End Sub
      Public Overridable Function IndexOf(ByVal WayPointType As WayPointType) As Integer
         Return List.IndexOf(WayPointType)
      End Function
      Public Overridable Shadows Function GetEnumerator() As Enumerator
         Return New Enumerator(Me)
      End Function
      Public Class Enumerator
         Implements System.Collections.IEnumerator
         Private _enumerator As System.Collections.IEnumerator
         ''' <summary>
         ''' Takes the inner list's enumerator through CollectionBase, so editing the list while
         ''' iterating makes MoveNext throw.
         ''' </summary>
         Sub New(ByVal Collection As WayPointTypeCollection)
            _enumerator = CType(Collection, System.Collections.CollectionBase).GetEnumerator()
         End Sub

         Public Overridable ReadOnly Property Current() As WayPointType
            Get
               Return CType(_enumerator.Current, WayPointType)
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
            Return _enumerator.MoveNext()
         End Function
      End Class
      Public Overridable ReadOnly Property Xml() As String
         Get
            Return Serializer.ToXml(Me, Me.GetType) '<WayPointTypeCollection>
         End Get
      End Property
      ''' <summary>
      ''' Only XML describing a WayPointTypeCollection survives the cast.
      ''' </summary>
      Public Shared Function FromXml(ByVal Xml As String) As WayPointTypeCollection
         Return CType(Serializer.FromXml(Xml, GetType(WayPointTypeCollection)), WayPointTypeCollection) '<WayPointTypeCollection>
      End Function
   End Class

   ''' <summary>
   ''' Ellipse given by a centre position, two axis lengths and a rotation. Each value has two
   ''' public properties over one private field. The underscore property is the one XmlSerializer
   ''' uses, and it returns the field unchanged, so an unset value stays Nothing and its element is
   ''' omitted. The plain property is hidden from XML and creates an empty value on first read, so
   ''' callers can fill it in without a null check.
   ''' </summary>
   <Serializable(), _
           System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
           System.Diagnostics.DebuggerStepThrough(), _
           System.ComponentModel.DesignerCategoryAttribute("code"), _
           System.Xml.Serialization.XmlType(Namespace:="http://www.opengis.net/xls"), _
           System.Xml.Serialization.XmlRoot(Namespace:="http://www.opengis.net/xls", IsNullable:=False, ElementName:="Ellipse")> _
           Public Class EllipseType
      Inherits AbstractGeometricPrimitiveType

      ''' <summary>
      ''' Backing store shared by _pos and pos. While it is Nothing, no pos element is written.
      ''' </summary>
      Private __pos As DirectPositionType

      Private __majorAxis As LengthType

      Private __minorAxis As LengthType

      Private __rotation As AngleType

      ''' <summary>
      ''' This element is placed in the GML namespace. The other child elements take the class's own
      ''' namespace.
      ''' </summary>
      <System.Xml.Serialization.XmlElementAttribute("pos", _
              Namespace:="http://www.opengis.net/gml", _
              Form:=Schema.XmlSchemaForm.Qualified)> _
      Public Property _pos() As DirectPositionType
         Set(ByVal Value As DirectPositionType)
            __pos = Value
         End Set
         Get
            Return __pos
         End Get
      End Property

      ''' <summary>
      ''' Merely reading this property stores a new empty DirectPositionType. The next serialization
      ''' then writes a pos element even if no value was ever assigned.
      ''' </summary>
      <System.Xml.Serialization.XmlIgnore()> _
      Public Property pos() As DirectPositionType
         Set(ByVal Value As DirectPositionType)
            __pos = Value
         End Set
         Get
            If __pos Is Nothing Then
               __pos = New DirectPositionType
            End If
            Return __pos
         End Get
      End Property

      ''' <summary>
      ''' Serialized view of the major axis. It returns the raw field, so the element is left out
      ''' while the field is Nothing.
      ''' </summary>
      <System.Xml.Serialization.XmlElementAttribute("majorAxis", Form:=Schema.XmlSchemaForm.Qualified)> _
      Public Property _majorAxis() As LengthType
         Set(ByVal Value As LengthType)
            __majorAxis = Value
         End Set
         Get
            Return __majorAxis
         End Get
      End Property

      ''' <summary>
      ''' The first read creates an empty LengthType and keeps it, so the majorAxis element then
      ''' appears in the output.
      ''' </summary>
      <System.Xml.Serialization.XmlIgnore()> _
      Public Property majorAxis() As LengthType
         Set(ByVal Value As LengthType)
            __majorAxis = Value
         End Set
         Get
            If __majorAxis Is Nothing Then
               __majorAxis = New LengthType
            End If
            Return __majorAxis
         End Get
      End Property

      <System.Xml.Serialization.XmlElementAttribute("minorAxis", Form:=Schema.XmlSchemaForm.Qualified)> _
      Public Property _minorAxis() As LengthType
         Set(ByVal Value As LengthType)
            __minorAxis = Value
         End Set
         Get
            Return __minorAxis
         End Get
      End Property

      ''' <summary>
      ''' The same lazy creation applies here: after one read, a minorAxis element is always
      ''' serialized.
      ''' </summary>
      <System.Xml.Serialization.XmlIgnore()> _
      Public Property minorAxis() As LengthType
         Set(ByVal Value As LengthType)
            __minorAxis = Value
         End Set
         Get
            If __minorAxis Is Nothing Then
               __minorAxis = New LengthType
            End If
            Return __minorAxis
         End Get
      End Property

      <System.Xml.Serialization.XmlElementAttribute("rotation", Form:=Schema.XmlSchemaForm.Qualified)> _
      Public Property _rotation() As AngleType
         Set(ByVal Value As AngleType)
            __rotation = Value
         End Set
         Get
            Return __rotation
         End Get
      End Property

      ''' <summary>
      ''' Reading this property creates an empty AngleType if none is set, so a rotation element
      ''' will then be serialized.
      ''' </summary>
      <System.Xml.Serialization.XmlIgnore()> _
      Public Property rotation() As AngleType
         Set(ByVal Value As AngleType)
            __rotation = Value
         End Set
         Get
            If __rotation Is Nothing Then
               __rotation = New AngleType
            End If
            Return __rotation
         End Get
      End Property

      ''' <summary>
      ''' Serializes with the runtime type, so a subclass of EllipseType is written as that
      ''' subclass.
      ''' </summary>
      Public Overrides ReadOnly Property Xml() As String
         Get
            Return Utilities.Xml.Serializer.ToXml(Me, Me.GetType)
         End Get
      End Property

      ''' <summary>
      ''' The input must describe an Ellipse element in the namespace given on the class. Other
      ''' content fails the cast or the read.
      ''' </summary>
      Public Shared Function FromXml(ByVal Xml As String) As EllipseType
         Return CType(Utilities.Xml.Serializer.FromXml(Xml, GetType(EllipseType)), EllipseType)
      End Function

      ''' <summary>
      ''' The getter always returns a fixed schema location and the setter discards its input.
      ''' Deserialization therefore cannot change it, and every serialized ellipse carries the same
      ''' attribute. The empty setter is still needed, because XmlSerializer only handles properties
      ''' that can be both read and written.
      ''' </summary>
      <System.Xml.Serialization.XmlAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")> _
      Public Overridable Property schemaLocation() As String
         Get
            Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/LocationUtilityService.xsd"
         End Get
         Set(ByVal value As String)
         End Set
      End Property

   End Class

   ''' <summary>
   ''' Arc around a centre position, bounded by inner and outer radii and by start and end angles.
   ''' It carries an interpolation attribute and an arc count attribute. The child elements follow
   ''' the same pair pattern as the ellipse. The underscore properties feed XmlSerializer, and the
   ''' plain ones create empty values on first read.
   ''' </summary>
   <Serializable(), _
           System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
           System.Diagnostics.DebuggerStepThrough(), _
           System.ComponentModel.DesignerCategoryAttribute("code"), _
           System.Xml.Serialization.XmlType(Namespace:="http://www.opengis.net/xls"), _
           System.Xml.Serialization.XmlRoot(Namespace:="http://www.opengis.net/xls", IsNullable:=False, ElementName:="CircularArc")> _
           Public Class CircularArcType
      Inherits AbstractGeometricPrimitiveType

      Private __pos As DirectPositionType

      Private __innerRadius As LengthType

      Private __outerRadius As LengthType

      Private __startAngle As AngleType

      Private __endAngle As AngleType

      ''' <summary>
      ''' Holds the interpolation attribute value. The attribute is written only while
      ''' __interpolationSpecified is True.
      ''' </summary>
      Private __interpolation As CurveInterpolationType

      Private __interpolationSpecified As Boolean

      ''' <summary>
      ''' Arc count kept as text. The constructor sets it to "1".
      ''' </summary>
      Private __numArc As String

      ''' <summary>
      ''' The defaults are assigned through the properties, not the fields, so
      ''' interpolationSpecified becomes True and a fresh arc already writes its interpolation
      ''' attribute. XmlSerializer also runs this constructor before reading, so an arc read from
      ''' XML without these attributes keeps these defaults.
      ''' </summary>
      Public Sub New()
         MyBase.New()
         Me.interpolation = CurveInterpolationType.circularArcCenterPointWithRadius
         Me.numArc = "1"
      End Sub

      <System.Xml.Serialization.XmlElementAttribute("pos", _
              Namespace:="http://www.opengis.net/gml", _
              Form:=Schema.XmlSchemaForm.Qualified)> _
      Public Property _pos() As DirectPositionType
         Set(ByVal Value As DirectPositionType)
            __pos = Value
         End Set
         Get
            Return __pos
         End Get
      End Property

      ''' <summary>
      ''' Reading this property creates and keeps an empty DirectPositionType, which the next
      ''' serialization then writes as pos.
      ''' </summary>
      <System.Xml.Serialization.XmlIgnore()> _
      Public Property pos() As DirectPositionType
         Set(ByVal Value As DirectPositionType)
            __pos = Value
         End Set
         Get
            If __pos Is Nothing Then
               __pos = New DirectPositionType
            End If
            Return __pos
         End Get
      End Property

      <System.Xml.Serialization.XmlElementAttribute("innerRadius", Form:=Schema.XmlSchemaForm.Qualified)> _
      Public Property _innerRadius() As LengthType
         Set(ByVal Value As LengthType)
            __innerRadius = Value
         End Set
         Get
            Return __innerRadius
         End Get
      End Property

      ''' <summary>
      ''' After the first read, the innerRadius element appears in the output even if only the empty
      ''' LengthType was ever created.
      ''' </summary>
      <System.Xml.Serialization.XmlIgnore()> _
      Public Property innerRadius() As LengthType
         Set(ByVal Value As LengthType)
            __innerRadius = Value
         End Set
         Get
            If __innerRadius Is Nothing Then
               __innerRadius = New LengthType
            End If
            Return __innerRadius
         End Get
      End Property

      <System.Xml.Serialization.XmlElementAttribute("outerRadius", Form:=Schema.XmlSchemaForm.Qualified)> _
      Public Property _outerRadius() As LengthType
         Set(ByVal Value As LengthType)
            __outerRadius = Value
         End Set
         Get
            Return __outerRadius
         End Get
      End Property

      ''' <summary>
      ''' Lazy creation here means reading outerRadius alone is enough to make an outerRadius
      ''' element appear.
      ''' </summary>
      <System.Xml.Serialization.XmlIgnore()> _
      Public Property outerRadius() As LengthType
         Set(ByVal Value As LengthType)
            __outerRadius = Value
         End Set
         Get
            If __outerRadius Is Nothing Then
               __outerRadius = New LengthType
            End If
            Return __outerRadius
         End Get
      End Property

      <System.Xml.Serialization.XmlElementAttribute("startAngle", Form:=Schema.XmlSchemaForm.Qualified)> _
      Public Property _startAngle() As AngleType
         Set(ByVal Value As AngleType)
            __startAngle = Value
         End Set
         Get
            Return __startAngle
         End Get
      End Property

      ''' <summary>
      ''' Reading startAngle stores an empty AngleType, so the startAngle element is serialized
      ''' afterwards.
      ''' </summary>
      <System.Xml.Serialization.XmlIgnore()> _
      Public Property startAngle() As AngleType
         Set(ByVal Value As AngleType)
            __startAngle = Value
         End Set
         Get
            If __startAngle Is Nothing Then
               __startAngle = New AngleType
            End If
            Return __startAngle
         End Get
      End Property

      <System.Xml.Serialization.XmlElementAttribute("endAngle", Form:=Schema.XmlSchemaForm.Qualified)> _
      Public Property _endAngle() As AngleType
         Set(ByVal Value As AngleType)
            __endAngle = Value
         End Set
         Get
            Return __endAngle
         End Get
      End Property

      ''' <summary>
      ''' The same applies to endAngle: the first read creates and keeps an empty AngleType.
      ''' </summary>
      <System.Xml.Serialization.XmlIgnore()> _
      Public Property endAngle() As AngleType
         Set(ByVal Value As AngleType)
            __endAngle = Value
         End Set
         Get
            If __endAngle Is Nothing Then
               __endAngle = New AngleType
            End If
            Return __endAngle
         End Get
      End Property

      ''' <summary>
      ''' XmlSerializer writes this attribute only while interpolationSpecified is True. Every
      ''' assignment through this setter turns that flag on, including the constructor's assignment
      ''' and the serializer's own when it reads the attribute.
      ''' </summary>
      <System.Xml.Serialization.XmlAttribute()> _
      Public Property interpolation() As CurveInterpolationType
         Set(ByVal Value As CurveInterpolationType)
            __interpolation = Value
            Me.interpolationSpecified = True
         End Set
         Get
            Return __interpolation
         End Get
      End Property

      ''' <summary>
      ''' Follows XmlSerializer's Specified naming convention for the interpolation attribute. Set
      ''' it to False after assigning interpolation to leave the attribute out.
      ''' </summary>
      <System.Xml.Serialization.XmlIgnore()> _
      Public Property interpolationSpecified() As Boolean
         Set(ByVal Value As Boolean)
            __interpolationSpecified = Value
         End Set
         Get
            Return __interpolationSpecified
         End Get
      End Property

      ''' <summary>
      ''' Stored as a String although the schema type is integer, so nothing here parses or
      ''' range-checks it. For example, "1" is written as numArc="1", while Nothing omits the
      ''' attribute.
      ''' </summary>
      <System.Xml.Serialization.XmlAttribute(DataType:="integer")> _
      Public Property numArc() As String
         Set(ByVal Value As String)
            __numArc = Value
         End Set
         Get
            Return __numArc
         End Get
      End Property

      ''' <summary>
      ''' Passes the runtime type, so the element written matches the actual class.
      ''' </summary>
      Public Overrides ReadOnly Property Xml() As String
         Get
            Return Utilities.Xml.Serializer.ToXml(Me, Me.GetType)
         End Get
      End Property

      Public Shared Function FromXml(ByVal Xml As String) As CircularArcType
         Return CType(Utilities.Xml.Serializer.FromXml(Xml, GetType(CircularArcType)), CircularArcType)
      End Function

      ''' <summary>
      ''' Always reports the same schema location and ignores assignments. The empty setter keeps
      ''' the property read/write, which XmlSerializer needs in order to write it.
      ''' </summary>
      <System.Xml.Serialization.XmlAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")> _
      Public Overridable Property schemaLocation() As String
         Get
            Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/LocationUtilityService.xsd"
         End Get
         Set(ByVal value As String)
         End Set
      End Property

   End Class

   ''' <summary>
   ''' Abstract root of the geometry types. Its XmlInclude list tells XmlSerializer about every
   ''' subtype, so a member declared as a base type can hold, for example, an EllipseType. That
   ''' member is then written with an xsi:type marker and read back as the subtype.
   ''' </summary>
   <Serializable(), _
           System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
           System.Diagnostics.DebuggerStepThrough(), _
           System.ComponentModel.DesignerCategoryAttribute("code"), _
           System.Xml.Serialization.XmlType(Namespace:="http://www.opengis.net/gml"), _
           System.Xml.Serialization.XmlInclude(GetType(CircularArcType)), _
           System.Xml.Serialization.XmlInclude(GetType(AbstractGeometryType)), _
           System.Xml.Serialization.XmlInclude(GetType(EllipseType)), _
           System.Xml.Serialization.XmlInclude(GetType(AbstractSurfaceType)), _
           System.Xml.Serialization.XmlInclude(GetType(LineStringType)), _
           System.Xml.Serialization.XmlInclude(GetType(AbstractCurveType)), _
           System.Xml.Serialization.XmlInclude(GetType(PointType)), _
           System.Xml.Serialization.XmlInclude(GetType(PolygonType)), _
           System.Xml.Serialization.XmlInclude(GetType(AbstractRingType)), _
           System.Xml.Serialization.XmlInclude(GetType(EnvelopeType)), _
           System.Xml.Serialization.XmlInclude(GetType(LinearRingType)), _
           System.Xml.Serialization.XmlInclude(GetType(AbstractGeometricPrimitiveType)), _
           System.Xml.Serialization.XmlInclude(GetType(MultiPolygonType)), _
           System.Xml.Serialization.XmlInclude(GetType(AbstractGeometricAggregateType))> _
           Public MustInherit Class AbstractGMLType


      Private __id As String

      ''' <summary>
      ''' Written as a qualified attribute with schema type ID. That type requires the value to be a
      ''' valid XML name that is unique within one document. Nothing leaves the attribute out.
      ''' </summary>
      <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="ID")> _
      Public Property id() As String
         Get
            Return Me.__id
         End Get
         Set(ByVal value As String)
            Me.__id = value
         End Set
      End Property

      ''' <summary>
      ''' Overridable so that subclasses can re-declare it. Because it uses the runtime type,
      ''' calling it through a base reference still writes the concrete element.
      ''' </summary>
      Public Overridable ReadOnly Property Xml() As String
         Get
            Return Serializer.ToXml(Me, Me.GetType) '<AbstractGMLType>
         End Get
      End Property
      ''' <summary>
      ''' The class is MustInherit, so the serializer can only produce one of the included concrete
      ''' subtypes, selected by the type marker in the XML.
      ''' </summary>
      Public Shared Function FromXml(ByVal Xml As String) As AbstractGMLType
         Return CType(Serializer.FromXml(Xml, GetType(AbstractGMLType)), AbstractGMLType) '<AbstractGMLType>
      End Function
   End Class


   ''' <summary>
   ''' Abstract base for curves. Its XmlInclude of LineStringType lets a curve-typed member carry a
   ''' line string through serialization.
   ''' </summary>
   <Serializable(), _
           System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
           System.Diagnostics.DebuggerStepThrough(), _
           System.ComponentModel.DesignerCategoryAttribute("code"), _
           System.Xml.Serialization.XmlType(Namespace:="http://www.opengis.net/gml"), _
           System.Xml.Serialization.XmlInclude(GetType(LineStringType))> _
           Public MustInherit Class AbstractCurveType
      Inherits AbstractGeometricPrimitiveType

      ''' <summary>
      ''' Serializes the concrete curve by its runtime type, never as the abstract base.
      ''' </summary>
      Public Overrides ReadOnly Property Xml() As String
         Get
            Return Utilities.Xml.Serializer.ToXml(Me, Me.GetType)
         End Get
      End Property

      ''' <summary>
      ''' Shadows rather than overrides, because shared members cannot be overridden and this
      ''' version returns the narrower curve type.
      ''' </summary>
      Public Shared Shadows Function FromXml(ByVal Xml As String) As AbstractCurveType
         Return CType(Utilities.Xml.Serializer.FromXml(Xml, GetType(AbstractCurveType)), AbstractCurveType)
      End Function

   End Class

        ''' <summary>
        ''' Abstract base for single geometric shapes such as points, curves, surfaces, ellipses and
        ''' arcs. Its XmlInclude list lets XmlSerializer resolve any of them from a primitive-typed
        ''' member.
        ''' </summary>
        <Serializable(), _
           System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
           System.Diagnostics.DebuggerStepThrough(), _
           System.ComponentModel.DesignerCategoryAttribute("code"), _
           System.Xml.Serialization.XmlType(Namespace:="http://www.opengis.net/gml"), _
           System.Xml.Serialization.XmlInclude(GetType(LineStringType)), _
           System.Xml.Serialization.XmlInclude(GetType(AbstractSurfaceType)), _
           System.Xml.Serialization.XmlInclude(GetType(EllipseType)), _
           System.Xml.Serialization.XmlInclude(GetType(CircularArcType)), _
           System.Xml.Serialization.XmlInclude(GetType(AbstractCurveType)), _
           System.Xml.Serialization.XmlInclude(GetType(PointType)), _
           System.Xml.Serialization.XmlInclude(GetType(PolygonType))> _
           Public MustInherit Class AbstractGeometricPrimitiveType
      Inherits AbstractGeometryType

      ''' <summary>
      ''' Writes the instance under its runtime type, so derived shapes keep their own element names
      ''' and children.
      ''' </summary>
      Public Overrides ReadOnly Property Xml() As String
         Get
            Return Utilities.Xml.Serializer.ToXml(Me, Me.GetType)
         End Get
      End Property

      ''' <summary>
      ''' Shadows the base's shared FromXml to return the primitive type. The XML must name one of
      ''' the included concrete types, because this class cannot be instantiated.
      ''' </summary>
      Public Shared Shadows Function FromXml(ByVal Xml As String) As AbstractGeometricPrimitiveType
         Return CType(Utilities.Xml.Serializer.FromXml(Xml, GetType(AbstractGeometricPrimitiveType)), AbstractGeometricPrimitiveType)
      End Function

   End Class

End Namespace
