Imports System.Collections

Namespace ORS.RS
    ''' <summary>
    ''' Typed wrapper over CollectionBase. XmlSerializer handles it as a list through the Integer
    ''' indexer and the one-argument Add, so changing their signatures breaks Xml and FromXml.
    ''' </summary>
    Public Class RouteMapOutputTypeCollection
        Inherits CollectionBase

        Default Public Overridable Overloads Property Item(ByVal index As Integer) As RouteMapOutputType
            Get
                Return CType(MyBase.List.Item(index), RouteMapOutputType)
            End Get
            Set(ByVal value As RouteMapOutputType)
                MyBase.List.Item(index) = value
            End Set
        End Property

        Public Shared Function ToArray(ByVal RouteMapOutputTypeCollection As RouteMapOutputTypeCollection) As RouteMapOutputType()
            ' Nothing maps to Nothing, so a serialized array property backed by this writes no
            ' elements at all.
            If RouteMapOutputTypeCollection Is Nothing Then Return Nothing
            Return CType(RouteMapOutputTypeCollection.InnerList.ToArray(GetType(RouteMapOutputType)), RouteMapOutputType())
        End Function

        Public Shared Function FromArray(ByVal Array() As RouteMapOutputType) As RouteMapOutputTypeCollection
            Dim NewC As RouteMapOutputTypeCollection = New RouteMapOutputTypeCollection
            ' A Nothing array gives an empty collection, never Nothing. Elements keep their order,
            ' and a Nothing element makes CollectionBase throw ArgumentNullException.
            If (Array Is Nothing) Then Return NewC
            For i As Integer = 0 To Array.GetLength(0) - 1
                NewC.Add(Array(i))
            Next
            Return NewC
        End Function

        Public Overridable Overloads Function Add(ByVal RouteMapOutputType As RouteMapOutputType) As Integer
            Return MyBase.List.Add(RouteMapOutputType)
        End Function

        Public Overridable Overloads Sub AddRange(ByVal RouteMapOutputTypeCollection As RouteMapOutputTypeCollection)
            ' Passing this same collection throws InvalidOperationException after the first Add,
            ' because the inner list changes under the enumerator. A Nothing argument throws
            ' NullReferenceException.
            Dim myEnumerator As System.Collections.IEnumerator = RouteMapOutputTypeCollection.GetEnumerator()
            Dim o As RouteMapOutputType
            While (myEnumerator.MoveNext())
                o = CType(myEnumerator.Current, RouteMapOutputType)
                MyBase.List.Add(o)
            End While
        End Sub

        Public Overridable Overloads Function Contains(ByVal RouteMapOutputType As RouteMapOutputType) As Boolean
            Return MyBase.List.Contains(RouteMapOutputType)
        End Function

        Public Overridable Overloads Sub Remove(ByVal RouteMapOutputType As RouteMapOutputType)
            ' CollectionBase throws ArgumentException when the item is not in the list.
            MyBase.List.Remove(RouteMapOutputType)
        End Sub

        Public Overridable Overloads Sub Insert(ByVal index As Integer, ByVal RouteMapOutputType As RouteMapOutputType)
            MyBase.List.Insert(index, RouteMapOutputType)
        End Sub

        Public Overridable Overloads Function IndexOf(ByVal RouteMapOutputType As RouteMapOutputType) As Integer
            Return MyBase.List.IndexOf(RouteMapOutputType)
        End Function

        ''' <summary>
        ''' Hides the base GetEnumerator so For Each over this type yields RouteMapOutputType items.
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

        Public Shared Function FromXml(ByVal Xml As String) As RouteMapOutputTypeCollection
            Return CType(Serializer.FromXml(Xml, GetType(RouteMapOutputTypeCollection)), RouteMapOutputTypeCollection)
        End Function

        Public Class Enumerator
            Implements System.Collections.IEnumerator

            Private _enumerator As IEnumerator

            Public Sub New(ByVal Collection As RouteMapOutputTypeCollection)
                Me._enumerator = CType(Collection, System.Collections.CollectionBase).GetEnumerator()
            End Sub

            Public Overridable ReadOnly Property Current() As RouteMapOutputType
                Get
                    Return CType(Me._enumerator.Current, RouteMapOutputType)
                End Get
            End Property

            ''' <summary>
            ''' Satisfies the untyped IEnumerator.Current by returning the typed Current, so both
            ''' views always agree.
            ''' </summary>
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
