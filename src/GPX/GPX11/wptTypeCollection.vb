Imports System
Imports System.Collections
Imports System.Xml
Imports System.Xml.Serialization


Namespace GPX.GPX11
 ''' <summary>
 ''' Typed list of wptType. All changes go through List, so CollectionBase validation runs and
 ''' Nothing items are refused with ArgumentNullException.
 ''' </summary>
 Public class wptTypeCollection
  Inherits CollectionBase


  ' Methods
  public Shared Function FromArray(Byval Array() As wptType) As wptTypeCollection
   Dim c As New wptTypeCollection
   ' A Nothing array yields an empty collection; ToArray does the opposite and returns Nothing.
   if (Array Is Nothing) then
    Return c
   end if
   Dim i As Integer
   ' Elements are added one by one through Add, so a Nothing element throws part way.
   For i=0 To (Array.GetLength(0) - 1)
    c.Add(Array(i))
   Next i
   return c
  End Function

  public Shared Function FromXml(Byval Xml As String) As wptTypeCollection
   Return CType(Serializer.FromXml(Xml, GetType(wptTypeCollection)), wptTypeCollection)
  End Function

  public Shared Function ToArray(Byval wptTypeCollection As wptTypeCollection) As wptType()
   ' A Nothing collection gives Nothing, not an empty array.
   if (wptTypeCollection Is Nothing) then
    Return Nothing
   end if
   Return CType(wptTypeCollection.InnerList.ToArray(GetType(wptType)), wptType())
  End Function


  ' Methods
  default Public Overridable Property Item(Byval index As Integer) As wptType
   Get
    Return CType(Me.List.Item(index), wptType)
   End Get
   Set(Byval Value As wptType)
    Me.List.Item(index) = Value
   End Set
  End Property

  public Overridable Function Add(Byval wptType As wptType) As Integer
   Return Me.List.Add(wptType)
  End Function

  public Overridable Sub AddRange(Byval wptTypeCollection As wptTypeCollection)
   Dim o As wptType
   ' The source must not be Nothing or this collection itself, because the enumerator throws once
   ' the list changes under it.
   for each o in wptTypeCollection
    Me.List.Add(o)
   next o
  End Sub

  public Overridable Function Contains(Byval wptType As wptType) As Boolean
   Return Me.List.Contains(wptType)
  End Function

  public Overridable Sub Remove(Byval wptType As wptType)
   Me.List.Remove(wptType)
  End Sub

  ''' <summary>
  ''' The index may equal Count, which appends.
  ''' </summary>
  public Overridable Sub Insert(Byval index As Integer, Byval wptType As wptType)
   Me.List.Insert(index, wptType)
  End Sub

  public Overridable Function IndexOf(Byval wptType As wptType) As Integer
   Return Me.List.IndexOf(wptType)
  End Function

  public Overridable Function GetEnumerator() As Enumerator
   Return New Enumerator(Me)
  End Function


  ' Properties
  public Overridable reaDOnly Property Xml() As String
   Get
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
   public Sub New(Byval Collection As wptTypeCollection)
    ' The cast selects the base GetEnumerator. Calling this class's GetEnumerator would recurse
    ' into a new Enumerator without end.
    Me._enumerator = (CType(Collection, CollectionBase)).GetEnumerator
   End Sub


   ' Properties
   public Overridable reaDOnly Property Current() As wptType
    Get
     Return CType(Me._enumerator.Current, wptType)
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
