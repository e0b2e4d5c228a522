Option Explicit On
Option Strict On

Namespace ORS.LUS
    ''' <summary>
    ''' Typed list of WayPointType that mirrors StreetNameTypeCollection member for member.
    ''' CollectionBase validation refuses Nothing elements.
    ''' </summary>
    Public Class WayPointTypeCollection : Inherits CollectionBase

        Default Public Overridable Property Item(ByVal index As Integer) As WayPointType
            Get
                Return CType(List(index), WayPointType)
            End Get
            Set(ByVal Value As WayPointType)
                List(index) = Value
            End Set
        End Property

        Public Shared Function ToArray(ByVal WayPointTypeCollection As WayPointTypeCollection) As WayPointType()
            ' Gives Nothing for Nothing, and a zero-length array for an empty collection.
            If (WayPointTypeCollection Is Nothing) Then Return Nothing
            Dim Result As WayPointType()
            Result = CType(WayPointTypeCollection.InnerList.ToArray(GetType(WayPointType)), WayPointType())
            Return Result
        End Function

        Public Shared Function FromArray(ByVal Array As WayPointType()) As WayPointTypeCollection
            Dim Result As New WayPointTypeCollection
            Dim i As Int32
            ' Nothing becomes an empty collection. An array that contains Nothing throws partway
            ' through, and no collection is returned.
            If (Array Is Nothing) Then Return Result
            For i = 0 To Array.GetLength(0) - 1
                Result.Add(Array(i))
            Next
            Return Result
        End Function

        Public Overridable Function Add(ByVal WayPointType As WayPointType) As Integer
            Return List.Add(WayPointType)
        End Function

        Public Overridable Sub AddRange(ByVal WayPointTypeCollection As WayPointTypeCollection)
            ' Enumerates the argument while adding to this list. Passing this collection itself
            ' makes MoveNext throw, and passing Nothing throws NullReferenceException.
            Dim Enumerator As System.Collections.IEnumerator = WayPointTypeCollection.GetEnumerator
            Dim WayPointType As WayPointType
            While (Enumerator.MoveNext)
                WayPointType = CType(Enumerator.Current, WayPointType)
                List.Add(WayPointType)
            End While
        End Sub

        Public Overridable Function Contains(ByVal WayPointType As WayPointType) As Boolean
            Return List.Contains(WayPointType)
        End Function

        Public Overridable Sub Remove(ByVal WayPointType As WayPointType)
            ' Throws ArgumentException if the item is not present.
            List.Remove(WayPointType)
        End Sub

        Public Overridable Sub Insert(ByVal index As Integer, ByVal WayPointType As WayPointType)
            ' index may equal Count, which appends. Any index outside 0..Count throws
            ' ArgumentOutOfRangeException.
            List.Insert(index, WayPointType)
        End Sub

        Public Overridable Function IndexOf(ByVal WayPointType As WayPointType) As Integer
            Return List.IndexOf(WayPointType)
        End Function

        Public Overridable Shadows Function GetEnumerator() As Enumerator
            Return New Enumerator(Me)
        End Function

        Public Class Enumerator : Implements IEnumerator
            Private _enumerator As IEnumerator

            Public Sub New(ByVal Collection As WayPointTypeCollection)
                ' Goes through CollectionBase to get the base enumerator. Calling the shadowing
                ' GetEnumerator here would recurse without end.
                _enumerator = CType(Collection, CollectionBase).GetEnumerator()
            End Sub

            Public Overridable ReadOnly Property Current() As WayPointType
                Get
                    Return CType(_enumerator.Current, WayPointType)
                End Get
            End Property

            Private ReadOnly Property IEnumerator_Current() As Object Implements IEnumerator.Current
                Get
                    Return Current
                End Get
            End Property

            Public Overridable Sub Reset() Implements IEnumerator.Reset
                _enumerator.Reset()
            End Sub

            Public Overridable Function MoveNext() As Boolean Implements IEnumerator.MoveNext
                Return _enumerator.MoveNext
            End Function

        End Class

        Public Overridable ReadOnly Property Xml As String
            Get
                ' Serializes with Me.GetType, so a derived collection keeps its own shape.
                Dim Result As String = Serializer.ToXml(Me, Me.GetType)
                Return Result
            End Get
        End Property

        Public Shared Function FromXml(ByVal Xml As String) As WayPointTypeCollection
            Dim Result As WayPointTypeCollection
            Result = CType(Serializer.FromXml(Xml, GetType(WayPointTypeCollection)), WayPointTypeCollection)
            Return Result
        End Function

    End Class
End Namespace
