Imports System
Imports System.Collections
Imports System.Xml
Imports System.Xml.Serialization


Namespace GPX.GPX11

 ''' <summary>
 ''' Typed list of trksegType. Changes pass through List, so CollectionBase validation applies and a
 ''' Nothing item throws ArgumentNullException.
 ''' </summary>
 Public class trksegTypeCollection
  Inherits CollectionBase


  ' Methods
  public Shared Function FromArray(Byval Array() As trksegType) As trksegTypeCollection
   Dim c As New trksegTypeCollection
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

  public Shared Function FromXml(Byval Xml As String) As trksegTypeCollection
   Return CType(Serializer.FromXml(Xml, GetType(trksegTypeCollection)), trksegTypeCollection)
  End Function

  public Shared Function ToArray(Byval trksegTypeCollection As trksegTypeCollection) As trksegType()
   ' A Nothing collection gives Nothing, not an empty array.
   if (trksegTypeCollection Is Nothing) then
    Return Nothing
   end if
   Return CType(trksegTypeCollection.InnerList.ToArray(GetType(trksegType)), trksegType())
  End Function


  ' Methods
  default Public Overridable Property Item(Byval index As Integer) As trksegType
   Get
    ' An index outside 0 to Count - 1 throws ArgumentOutOfRangeException.
    Return CType(Me.List.Item(index), trksegType)
   End Get
   Set(Byval Value As trksegType)
    Me.List.Item(index) = Value
   End Set
  End Property

  public Overridable Function Add(Byval trksegType As trksegType) As Integer
   Return Me.List.Add(trksegType)
  End Function

  public Overridable Sub AddRange(Byval trksegTypeCollection As trksegTypeCollection)
   Dim o As trksegType
   ' The source must not be Nothing or this collection itself, because adding while enumerating
   ' the same list makes the enumerator throw.
   for each o in trksegTypeCollection
    Me.List.Add(o)
   next o
  End Sub

  public Overridable Function Contains(Byval trksegType As trksegType) As Boolean
   Return Me.List.Contains(trksegType)
  End Function

  public Overridable Sub Remove(Byval trksegType As trksegType)
   Me.List.Remove(trksegType)
  End Sub

  public Overridable Sub Insert(Byval index As Integer, Byval trksegType As trksegType)
   Me.List.Insert(index, trksegType)
  End Sub

  public Overridable Function IndexOf(Byval trksegType As trksegType) As Integer
   Return Me.List.IndexOf(trksegType)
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
   public Sub New(Byval Collection As trksegTypeCollection)
    ' The cast selects the base GetEnumerator. Calling this class's GetEnumerator would create
    ' another Enumerator and recurse without end.
    Me._enumerator = (CType(Collection, CollectionBase)).GetEnumerator
   End Sub


   ' Properties
   public Overridable reaDOnly Property Current() As trksegType
    Get
     Return CType(Me._enumerator.Current, trksegType)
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
