Imports System
Imports System.Collections
Imports System.Xml
Imports System.Xml.Serialization


Namespace GPX.GPX11

 ''' <summary>
 ''' Typed list of trkType. Every change goes through List, so CollectionBase validation runs and a
 ''' Nothing item throws ArgumentNullException.
 ''' </summary>
 Public class trkTypeCollection
  Inherits CollectionBase


  ' Methods
  public Shared Function FromArray(Byval Array() As trkType) As trkTypeCollection
   Dim c As New trkTypeCollection
   ' A Nothing array gives an empty collection, not Nothing.
   if (Array Is Nothing) then
    Return c
   end if
   Dim i As Integer
   ' Elements go through Add one by one, so a Nothing element throws and no collection is
   ' returned.
   For i=0 To (Array.GetLength(0) - 1)
    c.Add(Array(i))
   Next i
   return c
  End Function

  public Shared Function FromXml(Byval Xml As String) As trkTypeCollection
   Return CType(Serializer.FromXml(Xml, GetType(trkTypeCollection)), trkTypeCollection)
  End Function

  public Shared Function ToArray(Byval trkTypeCollection As trkTypeCollection) As trkType()
   ' A Nothing collection gives Nothing, not an empty array.
   if (trkTypeCollection Is Nothing) then
    Return Nothing
   end if
   Return CType(trkTypeCollection.InnerList.ToArray(GetType(trkType)), trkType())
  End Function


  ' Methods
  default Public Overridable Property Item(Byval index As Integer) As trkType
   Get
    Return CType(Me.List.Item(index), trkType)
   End Get
   Set(Byval Value As trkType)
    Me.List.Item(index) = Value
   End Set
  End Property

  public Overridable Function Add(Byval trkType As trkType) As Integer
   Return Me.List.Add(trkType)
  End Function

  public Overridable Sub AddRange(Byval trkTypeCollection As trkTypeCollection)
   Dim o As trkType
   ' The source must not be Nothing or this collection itself, because adding while enumerating it
   ' makes the enumerator throw.
   for each o in trkTypeCollection
    Me.List.Add(o)
   next o
  End Sub

  public Overridable Function Contains(Byval trkType As trkType) As Boolean
   Return Me.List.Contains(trkType)
  End Function

  public Overridable Sub Remove(Byval trkType As trkType)
   Me.List.Remove(trkType)
  End Sub

  public Overridable Sub Insert(Byval index As Integer, Byval trkType As trkType)
   ' The index may equal Count, which appends.
   Me.List.Insert(index, trkType)
  End Sub

  public Overridable Function IndexOf(Byval trkType As trkType) As Integer
   Return Me.List.IndexOf(trkType)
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
   public Sub New(Byval Collection As trkTypeCollection)
    ' The cast selects the base GetEnumerator. The one on this class would build another
    ' Enumerator and recurse without end.
    Me._enumerator = (CType(Collection, CollectionBase)).GetEnumerator
   End Sub


   ' Properties
   public Overridable reaDOnly Property Current() As trkType
    Get
     Return CType(Me._enumerator.Current, trkType)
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
