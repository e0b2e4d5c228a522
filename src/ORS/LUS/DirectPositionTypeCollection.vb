Namespace ORS.LUS
''' <summary>
''' Typed list of DirectPositionType, used by EnvelopeType for its repeated pos elements. Add,
''' Insert and the indexer all go through CollectionBase.List, so a Nothing item is refused with
''' ArgumentNullException.
''' </summary>
Public Class DirectPositionTypeCollection
    Inherits System.Collections.CollectionBase

    Public Overridable Default Property Item(ByVal index As Integer) As DirectPositionType
        Get
            Return CType(Me.List(index), DirectPositionType)
        End Get
        Set(ByVal value As DirectPositionType)
            Me.List(index) = value
        End Set
    End Property

    Public Shared Function ToArray(ByVal DirectPositionTypeCollection As DirectPositionTypeCollection) As DirectPositionType()
        If DirectPositionTypeCollection Is Nothing Then Return Nothing
        ' InnerList.ToArray copies into a new typed array. An empty collection gives an empty
        ' array, and only a Nothing collection gives Nothing.
        Return DirectCast(DirectPositionTypeCollection.InnerList.ToArray(GetType(DirectPositionType)), DirectPositionType())
    End Function

    Public Shared Function FromArray(ByVal Array As DirectPositionType()) As DirectPositionTypeCollection
        Dim DirectPositionTypeCollection As New DirectPositionTypeCollection
        ' Treating a Nothing array as empty means callers of FromArray never need a Nothing check
        ' on the result.
        If Array Is Nothing Then Return DirectPositionTypeCollection
        For Each DirectPositionType As DirectPositionType In Array
            DirectPositionTypeCollection.Add(DirectPositionType)
        Next
        Return DirectPositionTypeCollection
    End Function

    Public Overridable Function Add(ByVal DirectPositionType As DirectPositionType) As Integer
        ' Returns the index where the item landed, which equals Count before the call, so the
        ' first Add on an empty list returns 0.
        Return Me.List.Add(DirectPositionType)
    End Function

    Public Overridable Sub AddRange(ByVal DirectPositionTypeCollection As DirectPositionTypeCollection)
        For Each DirectPositionType As DirectPositionType In DirectPositionTypeCollection
            Me.List.Add(DirectPositionType)
        Next
    End Sub

    Public Overridable Function Contains(ByVal DirectPositionType As DirectPositionType) As Boolean
        Return Me.List.Contains(DirectPositionType)
    End Function

    Public Overridable Sub Remove(ByVal DirectPositionType As DirectPositionType)
        Me.List.Remove(DirectPositionType)
    End Sub

    Public Overridable Sub Insert(ByVal index As Integer, ByVal DirectPositionType As DirectPositionType)
        Me.List.Insert(index, DirectPositionType)
    End Sub

    Public Overridable Function IndexOf(ByVal DirectPositionType As DirectPositionType) As Integer
        ' Returns the first index whose item is equal to the argument, since duplicates are
        ' allowed and kept. Returns -1 when no item matches.
        Return Me.List.IndexOf(DirectPositionType)
    End Function

    ''' <summary>
    ''' Gives For Each a typed Current, so loops over this collection get DirectPositionType without
    ''' a cast.
    ''' </summary>
    Public Overridable Function GetEnumerator() As Enumerator
        Return New Enumerator(Me)
    End Function

    ''' <summary>
    ''' Passes the runtime type, so a subclass of this collection is serialized as itself.
    ''' </summary>
    Public Overridable Overloads ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType())
        End Get
    End Property

Public Overloads Shared Function FromXml(ByVal Xml As String) As DirectPositionTypeCollection
        Return CType(Serializer.FromXml(Xml, GetType(DirectPositionTypeCollection)), DirectPositionTypeCollection)
    End Function

    Public Class Enumerator
        Implements System.Collections.IEnumerator


        Private _enumerator As System.Collections.IEnumerator

        Public Sub New(ByVal Collection As DirectPositionTypeCollection)
            Me._enumerator = CType(Collection, System.Collections.CollectionBase).GetEnumerator()
        End Sub

        Public Overridable ReadOnly Property Current() As DirectPositionType
            Get
                Return CType(Me._enumerator.Current, DirectPositionType)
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

        ''' <summary>
        ''' Like the ArrayList enumerator it wraps, this throws InvalidOperationException once the
        ''' collection has been changed after enumeration began.
        ''' </summary>
        Public Overridable Function MoveNext() As Boolean Implements System.Collections.IEnumerator.MoveNext
            Return Me._enumerator.MoveNext
        End Function
        
End Class
End Class
End Namespace
