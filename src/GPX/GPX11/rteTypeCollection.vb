Imports System
Imports System.Collections
Imports System.Xml
Imports System.Xml.Serialization


Namespace GPX.GPX11
''' <summary>
''' Typed list of rteType. Add, Insert and the indexer all pass through List, so CollectionBase
''' rejects a Nothing item with ArgumentNullException.
''' </summary>
Public Class rteTypeCollection
   Inherits CollectionBase

   Public Shared Function FromArray(ByVal Array() As rteType) As rteTypeCollection
      Dim c As New rteTypeCollection
      ' A Nothing array gives an empty collection, not Nothing.
      If (Array Is Nothing) Then
         Return c
      End If
      Dim i As Integer
      ' Each element goes through Add, so one Nothing element throws and no collection is
      ' returned.
      For i = 0 To (Array.GetLength(0) - 1)
         c.Add(Array(i))
      Next i
      Return c
   End Function

   Public Shared Function FromXml(ByVal Xml As String) As rteTypeCollection
      Return CType(Serializer.FromXml(Xml, GetType(rteTypeCollection)), rteTypeCollection)
   End Function

   Public Shared Function ToArray(ByVal rteTypeCollection As rteTypeCollection) As rteType()
      ' A Nothing collection gives Nothing, not an empty array.
      If (rteTypeCollection Is Nothing) Then
         Return Nothing
      End If
      Return CType(rteTypeCollection.InnerList.ToArray(GetType(rteType)), rteType())
   End Function


   ' Methods
   Default Public Overridable Property Item(ByVal index As Integer) As rteType
      Get
         ' An index outside 0 to Count - 1 throws ArgumentOutOfRangeException.
         Return CType(Me.List.Item(index), rteType)
      End Get
      Set(ByVal Value As rteType)
         Me.List.Item(index) = Value
      End Set
   End Property

   Public Overridable Function Add(ByVal rteType As rteType) As Integer
      Return Me.List.Add(rteType)
   End Function

   Public Overridable Sub AddRange(ByVal rteTypeCollection As rteTypeCollection)
      Dim o As rteType
      ' The source must not be Nothing or this collection itself, because adding to a list while
      ' enumerating it makes the enumerator throw.
      For Each o In rteTypeCollection
         Me.List.Add(o)
      Next o
   End Sub

   Public Overridable Function Contains(ByVal rteType As rteType) As Boolean
      Return Me.List.Contains(rteType)
   End Function

   Public Overridable Sub Remove(ByVal rteType As rteType)
      Me.List.Remove(rteType)
   End Sub

   Public Overridable Sub Insert(ByVal index As Integer, ByVal rteType As rteType)
      ' The index may equal Count, which appends.
      Me.List.Insert(index, rteType)
   End Sub

   Public Overridable Function IndexOf(ByVal rteType As rteType) As Integer
      Return Me.List.IndexOf(rteType)
   End Function

   Public Overridable Function GetEnumerator() As Enumerator
      Return New Enumerator(Me)
   End Function


   ' Properties
   Public Overridable ReadOnly Property Xml() As String
      Get
         Return Serializer.ToXml(Me, Me.GetType)
      End Get
   End Property


   ' Nested Types
   Public Class Enumerator
      Implements IEnumerator

      Public Overridable Sub Reset() Implements System.Collections.IEnumerator.Reset
         Me._enumerator.Reset()
      End Sub

      Public Overridable Function MoveNext() As Boolean Implements System.Collections.IEnumerator.MoveNext
         Return Me._enumerator.MoveNext
      End Function


      ' Methods
      Public Sub New(ByVal Collection As rteTypeCollection)
         ' The cast selects the base GetEnumerator. Calling this class's GetEnumerator would
         ' create another Enumerator and recurse without end.
         Me._enumerator = (CType(Collection, CollectionBase)).GetEnumerator
      End Sub


      ' Properties
      Public Overridable ReadOnly Property Current() As rteType
         Get
            Return CType(Me._enumerator.Current, rteType)
         End Get
      End Property

      Private ReadOnly Property IEnumerator_Current() As Object Implements System.Collections.IEnumerator.Current
         Get
            Return Me.Current
         End Get
      End Property


      ' Fields
      Private _enumerator As IEnumerator
   End Class

End Class
End Namespace
