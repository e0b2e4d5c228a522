Imports System
Imports System.Collections
Imports System.Xml
Imports System.Xml.Serialization


Namespace GPX.GPX11

 ''' <summary>
 ''' Typed list of linkType. Every change goes through List, so CollectionBase validation runs and a
 ''' Nothing item throws ArgumentNullException.
 ''' </summary>
 Public class linkTypeCollection
  Inherits CollectionBase


  ' Methods
  public Shared Function FromArray(Byval Array() As linkType) As linkTypeCollection
   Dim c As New linkTypeCollection
   ' A Nothing array gives an empty collection, not Nothing.
   if (Array Is Nothing) then
    Return c
   end if
   Dim i As Integer
   ' Each element goes through Add, so a Nothing element throws and no collection is returned.
   For i=0 To (Array.GetLength(0) - 1)
    c.Add(Array(i))
   Next i
   return c
  End Function

  public Shared Function FromXml(Byval Xml As String) As linkTypeCollection
   Return CType(Serializer.FromXml(Xml, GetType(linkTypeCollection)), linkTypeCollection)
  End Function

  public Shared Function ToArray(Byval linkTypeCollection As linkTypeCollection) As linkType()
   ' A Nothing collection gives Nothing, not an empty array.
   if (linkTypeCollection Is Nothing) then
    Return Nothing
   end if
   Return CType(linkTypeCollection.InnerList.ToArray(GetType(linkType)), linkType())
  End Function


  ' Methods
  default Public Overridable Property Item(Byval index As Integer) As linkType
   Get
    Return CType(Me.List.Item(index), linkType)
   End Get
   Set(Byval Value As linkType)
    Me.List.Item(index) = Value
   End Set
  End Property

  public Overridable Function Add(Byval linkType As linkType) As Integer
   Return Me.List.Add(linkType)
  End Function

  public Overridable Sub AddRange(Byval linkTypeCollection As linkTypeCollection)
   Dim o As linkType
   ' The source must not be Nothing or this collection itself, because adding to a list while
   ' enumerating it makes the enumerator throw.
   for each o in linkTypeCollection
    Me.List.Add(o)
   next o
  End Sub

  public Overridable Function Contains(Byval linkType As linkType) As Boolean
   Return Me.List.Contains(linkType)
  End Function

  public Overridable Sub Remove(Byval linkType As linkType)
   Me.List.Remove(linkType)
  End Sub

  public Overridable Sub Insert(Byval index As Integer, Byval linkType As linkType)
   Me.List.Insert(index, linkType)
  End Sub

  public Overridable Function IndexOf(Byval linkType As linkType) As Integer
   Return Me.List.IndexOf(linkType)
  End Function

  public Overridable Function GetEnumerator() As Enumerator
   Return New Enumerator(Me)
  End Function


  ' Properties
  public Overridable reaDOnly Property Xml() As String
   Get
    ' Serializes as the runtime type, so a subclass is written as itself.
    Return Serializer.ToXml(Me, Me.GetType)
   End Get
  End Property


  ' Nested Types
  Public Class Enumerator
   Implements IEnumerator

   Public Overridable Sub Reset() Implements System.Collections.IEnumerator.Reset
    Me._enumerator.Reset
   End Sub

   Public Overridable Function MoveNext() As Boolean Implements System.Collections.IEnumerator.MoveNext
    Return Me._enumerator.MoveNext
   End Function


   ' Methods
   public Sub New(Byval Collection As linkTypeCollection)
    ' The cast selects the base GetEnumerator. Calling this class's GetEnumerator would build
    ' another Enumerator and recurse without end.
    Me._enumerator = (CType(Collection, CollectionBase)).GetEnumerator
   End Sub


   ' Properties
   public Overridable reaDOnly Property Current() As linkType
    Get
     Return CType(Me._enumerator.Current, linkType)
    End Get
   End Property

   Private reaDOnly Property IEnumerator_Current() As Object Implements System.Collections.IEnumerator.Current
    Get
     Return Me.Current
    End Get
   End Property


   ' Fields
   private _enumerator As IEnumerator
  End Class

 End class


  End Namespace
