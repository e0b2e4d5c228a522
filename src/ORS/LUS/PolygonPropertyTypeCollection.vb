Namespace ORS.LUS
''' <summary>
''' Typed list of PolygonPropertyType built on CollectionBase. Items keep insertion order,
''' duplicates are allowed, and Nothing is refused by the base validation.
''' </summary>
Public Class PolygonPropertyTypeCollection
    Inherits System.Collections.CollectionBase

    ''' <summary>
    ''' Reading index Count, for example 3 in a three-item list, throws ArgumentOutOfRangeException.
    ''' </summary>
    Public Overridable Default Property Item(ByVal index As Integer) As PolygonPropertyType
        Get
            Return CType(Me.List(index), PolygonPropertyType)
        End Get
        Set(ByVal value As PolygonPropertyType)
            Me.List(index) = value
        End Set
    End Property

    ''' <summary>
    ''' Pairs with FromArray to move between the collection and the array shape the XML serializer
    ''' handles. Nothing maps to Nothing here, but to an empty collection in the other direction.
    ''' </summary>
    Public Shared Function ToArray(ByVal PolygonPropertyTypeCollection As PolygonPropertyTypeCollection) As PolygonPropertyType()
        If PolygonPropertyTypeCollection Is Nothing Then Return Nothing
        Return DirectCast(PolygonPropertyTypeCollection.InnerList.ToArray(GetType(PolygonPropertyType)), PolygonPropertyType())
    End Function

    Public Shared Function FromArray(ByVal Array As PolygonPropertyType()) As PolygonPropertyTypeCollection
        Dim PolygonPropertyTypeCollection As New PolygonPropertyTypeCollection
        If Array Is Nothing Then Return PolygonPropertyTypeCollection
        ' Each element goes through Add, so a Nothing entry inside the array stops the copy with
        ' ArgumentNullException and no collection is returned.
        For Each PolygonPropertyType As PolygonPropertyType In Array
            PolygonPropertyTypeCollection.Add(PolygonPropertyType)
        Next
        Return PolygonPropertyTypeCollection
    End Function

    Public Overridable Function Add(ByVal PolygonPropertyType As PolygonPropertyType) As Integer
        Return Me.List.Add(PolygonPropertyType)
    End Function

    Public Overridable Sub AddRange(ByVal PolygonPropertyTypeCollection As PolygonPropertyTypeCollection)
        ' Items are appended after the existing ones in the argument's order. Two items added to a
        ' list of three land at indexes 3 and 4.
        For Each PolygonPropertyType As PolygonPropertyType In PolygonPropertyTypeCollection
            Me.List.Add(PolygonPropertyType)
        Next
    End Sub

    Public Overridable Function Contains(ByVal PolygonPropertyType As PolygonPropertyType) As Boolean
        Return Me.List.Contains(PolygonPropertyType)
    End Function

    Public Overridable Sub Remove(ByVal PolygonPropertyType As PolygonPropertyType)
        ' Throws ArgumentException when the item is not present, so check with Contains first if
        ' the item may be absent.
        Me.List.Remove(PolygonPropertyType)
    End Sub

    Public Overridable Sub Insert(ByVal index As Integer, ByVal PolygonPropertyType As PolygonPropertyType)
        Me.List.Insert(index, PolygonPropertyType)
    End Sub

    Public Overridable Function IndexOf(ByVal PolygonPropertyType As PolygonPropertyType) As Integer
        Return Me.List.IndexOf(PolygonPropertyType)
    End Function

    Public Overridable Function GetEnumerator() As Enumerator
        Return New Enumerator(Me)
    End Function

    ''' <summary>
    ''' Serializes the whole collection with its runtime type, independent of any element that owns
    ''' it.
    ''' </summary>
    Public Overridable Overloads ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType())
        End Get
    End Property

Public Overloads Shared Function FromXml(ByVal Xml As String) As PolygonPropertyTypeCollection
        Return CType(Serializer.FromXml(Xml, GetType(PolygonPropertyTypeCollection)), PolygonPropertyTypeCollection)
    End Function

    Public Class Enumerator
        Implements System.Collections.IEnumerator


        Private _enumerator As System.Collections.IEnumerator

        Public Sub New(ByVal Collection As PolygonPropertyTypeCollection)
            ' Must wrap the base enumerator obtained through the CollectionBase cast. The typed
            ' GetEnumerator on this class would hand back a new Enumerator instead.
            Me._enumerator = CType(Collection, System.Collections.CollectionBase).GetEnumerator()
        End Sub

        Public Overridable ReadOnly Property Current() As PolygonPropertyType
            Get
                Return CType(Me._enumerator.Current, PolygonPropertyType)
            End Get
        End Property

        ''' <summary>
        ''' Private implementation of IEnumerator.Current, so untyped consumers still work while the
        ''' public Current stays typed.
        ''' </summary>
        Private ReadOnly Property Current1() As Object Implements System.Collections.IEnumerator.Current
            Get
                Return Me.Current
            End Get
        End Property

        Public Overridable Sub Reset() Implements System.Collections.IEnumerator.Reset
            Me._enumerator.Reset()
        End Sub

        Public Overridable Function MoveNext() As Boolean Implements System.Collections.IEnumerator.MoveNext
            Return Me._enumerator.MoveNext
        End Function
        
End Class
End Class
End Namespace
