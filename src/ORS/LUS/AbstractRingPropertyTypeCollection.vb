Namespace ORS.LUS
''' <summary>
''' Typed list of AbstractRingPropertyType over CollectionBase. Every change goes through the base
''' List wrapper, whose validation rejects Nothing with ArgumentNullException. The shared ToArray
''' and FromArray pair lets serializable classes expose the list as a plain array.
''' </summary>
Public Class AbstractRingPropertyTypeCollection
    Inherits System.Collections.CollectionBase

    ''' <summary>
    ''' Valid indexes run from 0 to Count - 1, and any other index throws
    ''' ArgumentOutOfRangeException from the base list. The setter replaces the item in place
    ''' without changing Count.
    ''' </summary>
    Public Overridable Default Property Item(ByVal index As Integer) As AbstractRingPropertyType
        Get
            Return CType(Me.List(index), AbstractRingPropertyType)
        End Get
        Set(ByVal value As AbstractRingPropertyType)
            Me.List(index) = value
        End Set
    End Property

    ''' <summary>
    ''' Returns Nothing for a Nothing collection but a zero-length array for an empty one. The array
    ''' is a new copy, so writing into it leaves the collection unchanged.
    ''' </summary>
    Public Shared Function ToArray(ByVal AbstractRingPropertyTypeCollection As AbstractRingPropertyTypeCollection) As AbstractRingPropertyType()
        If AbstractRingPropertyTypeCollection Is Nothing Then Return Nothing
        Return DirectCast(AbstractRingPropertyTypeCollection.InnerList.ToArray(GetType(AbstractRingPropertyType)), AbstractRingPropertyType())
    End Function

    ''' <summary>
    ''' Never returns Nothing: a Nothing array yields an empty collection. An array of three items
    ''' becomes a collection holding them at indexes 0, 1 and 2 in the same order.
    ''' </summary>
    Public Shared Function FromArray(ByVal Array As AbstractRingPropertyType()) As AbstractRingPropertyTypeCollection
        Dim AbstractRingPropertyTypeCollection As New AbstractRingPropertyTypeCollection
        If Array Is Nothing Then Return AbstractRingPropertyTypeCollection
        For Each AbstractRingPropertyType As AbstractRingPropertyType In Array
            AbstractRingPropertyTypeCollection.Add(AbstractRingPropertyType)
        Next
        Return AbstractRingPropertyTypeCollection
    End Function

    Public Overridable Function Add(ByVal AbstractRingPropertyType As AbstractRingPropertyType) As Integer
        Return Me.List.Add(AbstractRingPropertyType)
    End Function

    Public Overridable Sub AddRange(ByVal AbstractRingPropertyTypeCollection As AbstractRingPropertyTypeCollection)
        ' The argument must not be Nothing, because For Each over it would throw
        ' NullReferenceException before anything is added.
        For Each AbstractRingPropertyType As AbstractRingPropertyType In AbstractRingPropertyTypeCollection
            Me.List.Add(AbstractRingPropertyType)
        Next
    End Sub

    Public Overridable Function Contains(ByVal AbstractRingPropertyType As AbstractRingPropertyType) As Boolean
        Return Me.List.Contains(AbstractRingPropertyType)
    End Function

    Public Overridable Sub Remove(ByVal AbstractRingPropertyType As AbstractRingPropertyType)
        ' Items are matched with Equals. Removing an item that is not in the list throws
        ' ArgumentException from CollectionBase rather than doing nothing.
        Me.List.Remove(AbstractRingPropertyType)
    End Sub

    Public Overridable Sub Insert(ByVal index As Integer, ByVal AbstractRingPropertyType As AbstractRingPropertyType)
        ' An index equal to Count appends, so Insert(Count, x) acts like Add. A larger index
        ' throws ArgumentOutOfRangeException.
        Me.List.Insert(index, AbstractRingPropertyType)
    End Sub

    Public Overridable Function IndexOf(ByVal AbstractRingPropertyType As AbstractRingPropertyType) As Integer
        Return Me.List.IndexOf(AbstractRingPropertyType)
    End Function

    Public Overridable Function GetEnumerator() As Enumerator
        Return New Enumerator(Me)
    End Function

    Public Overridable Overloads ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType())
        End Get
    End Property

Public Overloads Shared Function FromXml(ByVal Xml As String) As AbstractRingPropertyTypeCollection
        Return CType(Serializer.FromXml(Xml, GetType(AbstractRingPropertyTypeCollection)), AbstractRingPropertyTypeCollection)
    End Function

    Public Class Enumerator
        Implements System.Collections.IEnumerator


        Private _enumerator As System.Collections.IEnumerator

        Public Sub New(ByVal Collection As AbstractRingPropertyTypeCollection)
            ' The cast to CollectionBase is what reaches the base enumerator. Calling
            ' GetEnumerator on the typed collection would return another Enumerator and recurse
            ' back into this constructor.
            Me._enumerator = CType(Collection, System.Collections.CollectionBase).GetEnumerator()
        End Sub

        Public Overridable ReadOnly Property Current() As AbstractRingPropertyType
            Get
                Return CType(Me._enumerator.Current, AbstractRingPropertyType)
            End Get
        End Property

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
