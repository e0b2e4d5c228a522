Imports System
Imports System.Collections
Imports System.Xml
Imports System.Xml.Serialization


Namespace GPX.GPX11

''' <summary>
''' Typed list of XmlElement. Changes pass through List, so CollectionBase rejects a Nothing element
''' with ArgumentNullException.
''' </summary>
Public Class XmlElementCollection
 Inherits CollectionBase


 ' Methods
 public Shared Function FromArray(Byval Array() As XmlElement) As XmlElementCollection
  Dim c As New XmlElementCollection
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

 public Shared Function FromXml(Byval Xml As String) As XmlElementCollection
  Return CType(Serializer.FromXml(Xml, GetType(XmlElementCollection)), XmlElementCollection)
 End Function

 public Shared Function ToArray(Byval XmlElementCollection As XmlElementCollection) As XmlElement()
  ' A Nothing collection gives Nothing, not an empty array.
  if (XmlElementCollection Is Nothing) then
   Return Nothing
  end if
  Return CType(XmlElementCollection.InnerList.ToArray(GetType(XmlElement)), XmlElement())
 End Function


 ' Methods
 default Public Overridable Property Item(Byval index As Integer) As XmlElement
  Get
   Return CType(Me.List.Item(index), XmlElement)
  End Get
  Set(Byval Value As XmlElement)
   Me.List.Item(index) = Value
  End Set
 End Property

 public Overridable Function Add(Byval XmlElement As XmlElement) As Integer
  Return Me.List.Add(XmlElement)
 End Function

 public Overridable Sub AddRange(Byval XmlElementCollection As XmlElementCollection)
  Dim o As XmlElement
  ' The source must not be Nothing or this collection itself, because adding while enumerating it
  ' makes the enumerator throw.
  for each o in XmlElementCollection
   Me.List.Add(o)
  next o
 End Sub

 public Overridable Function Contains(Byval XmlElement As XmlElement) As Boolean
  ' XmlElement does not override Equals, so Contains, IndexOf and Remove match the same node
  ' instance, not equal markup.
  Return Me.List.Contains(XmlElement)
 End Function

 public Overridable Sub Remove(Byval XmlElement As XmlElement)
  Me.List.Remove(XmlElement)
 End Sub

 public Overridable Sub Insert(Byval index As Integer, Byval XmlElement As XmlElement)
  Me.List.Insert(index, XmlElement)
 End Sub

 public Overridable Function IndexOf(Byval XmlElement As XmlElement) As Integer
  Return Me.List.IndexOf(XmlElement)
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
  public Sub New(Byval Collection As XmlElementCollection)
   ' The cast selects the base GetEnumerator. Calling this class's GetEnumerator would recurse
   ' into a new Enumerator without end.
   Me._enumerator = (CType(Collection, CollectionBase)).GetEnumerator
  End Sub


  ' Properties
  public Overridable reaDOnly Property Current() As XmlElement
   Get
    Return CType(Me._enumerator.Current, XmlElement)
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
