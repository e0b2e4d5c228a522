Imports System.Collections

Namespace ORS.RS
    ''' <summary>
    ''' Typed wrapper over CollectionBase. XmlSerializer handles it as a list through the Integer
    ''' indexer and the one-argument Add, so changing their signatures breaks Xml and FromXml.
    ''' </summary>
    Public Class RouteMapTypeCollection
        Inherits CollectionBase

        Default Public Overridable Overloads Property Item(ByVal index As Integer) As RouteMapType
            Get
                Return CType(MyBase.List.Item(index), RouteMapType)
            End Get
            Set(ByVal value As RouteMapType)
                MyBase.List.Item(index) = value
            End Set
        End Property

        Public Shared Function ToArray(ByVal RouteMapTypeCollection As RouteMapTypeCollection) As RouteMapType()
            ' Nothing maps to Nothing, so a serialized array property backed by this writes no
            ' elements at all.
            If RouteMapTypeCollection Is Nothing Then Return Nothing
            Return CType(RouteMapTypeCollection.InnerList.ToArray(GetType(RouteMapType)), RouteMapType())
        End Function

        Public Shared Function FromArray(ByVal Array() As RouteMapType) As RouteMapTypeCollection
            Dim NewC As RouteMapTypeCollection = New RouteMapTypeCollection
            ' A Nothing array gives an empty collection, never Nothing. Elements keep their order,
            ' and a Nothing element makes CollectionBase throw ArgumentNullException.
            If (Array Is Nothing) Then Return NewC
            For i As Integer = 0 To Array.GetLength(0) - 1
                NewC.Add(Array(i))
            Next
            Return NewC
        End Function

        Public Overridable Overloads Function Add(ByVal RouteMapType As RouteMapType) As Integer
            Return MyBase.List.Add(RouteMapType)
        End Function

        Public Overridable Overloads Sub AddRange(ByVal RouteMapTypeCollection As RouteMapTypeCollection)
            ' Passing this same collection throws InvalidOperationException after the first Add,
            ' because the inner list changes under the enumerator. A Nothing argument throws
            ' NullReferenceException.
            Dim myEnumerator As System.Collections.IEnumerator = RouteMapTypeCollection.GetEnumerator()
            Dim o As RouteMapType
            While (myEnumerator.MoveNext())
                o = CType(myEnumerator.Current, RouteMapType)
                MyBase.List.Add(o)
            End While
        End Sub

        Public Overridable Overloads Function Contains(ByVal RouteMapType As RouteMapType) As Boolean
            Return MyBase.List.Contains(RouteMapType)
        End Function

        Public Overridable Overloads Sub Remove(ByVal RouteMapType As RouteMapType)
            ' CollectionBase throws ArgumentException when the item is not in the list.
            MyBase.List.Remove(RouteMapType)
        End Sub

        Public Overridable Overloads Sub Insert(ByVal index As Integer, ByVal RouteMapType As RouteMapType)
            MyBase.List.Insert(index, RouteMapType)
        End Sub

        Public Overridable Overloads Function IndexOf(ByVal RouteMapType As RouteMapType) As Integer
            Return MyBase.List.IndexOf(RouteMapType)
        End Function

        ''' <summary>
        ''' Hides the base GetEnumerator so For Each over this type yields RouteMapType items.
        ''' Changing the collection during enumeration invalidates the enumerator.
        ''' </summary>
        Public Overridable Overloads Function GetEnumerator() As Enumerator
            Return New Enumerator(Me)
        End Function

        Public Overridable ReadOnly Property Xml() As String
            Get
                ' There is no XmlRoot attribute here, so the root element name is the serializer's
                ' default for a collection.
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property

        Public Shared Function FromXml(ByVal Xml As String) As RouteMapTypeCollection
            Return CType(Serializer.FromXml(Xml, GetType(RouteMapTypeCollection)), RouteMapTypeCollection)
        End Function

        Public Class Enumerator
            Implements System.Collections.IEnumerator

            Private _enumerator As IEnumerator

            Public Sub New(ByVal Collection As RouteMapTypeCollection)
                Me._enumerator = CType(Collection, System.Collections.CollectionBase).GetEnumerator()
            End Sub

            Public Overridable ReadOnly Property Current() As RouteMapType
                Get
                    Return CType(Me._enumerator.Current, RouteMapType)
                End Get
            End Property

            Private ReadOnly Property DoCurrent() As Object Implements System.Collections.IEnumerator.Current
                Get
                    Return Current
                End Get
            End Property

            Public Overridable Sub Reset() Implements System.Collections.IEnumerator.Reset
                Me._enumerator.Reset()
            End Sub

            Public Overridable Function MoveNext() As Boolean Implements System.Collections.IEnumerator.MoveNext
                Return Me._enumerator.MoveNext()
            End Function
        End Class
    End Class
End Namespace
