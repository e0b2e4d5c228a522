Option Explicit On
Option Strict On

Namespace ORS.LUS
    ''' <summary>
    ''' Typed list of StreetNameType over CollectionBase. Every change goes through List, so
    ''' CollectionBase validation runs on it, and a Nothing element is rejected with
    ''' ArgumentNullException.
    ''' </summary>
    Public Class StreetNameTypeCollection : Inherits CollectionBase

        Default Public Overridable Property Item(ByVal index As Integer) As StreetNameType
            Get
                Return CType(List(index), StreetNameType)
            End Get
            Set(ByVal Value As StreetNameType)
                List(index) = Value
            End Set
        End Property

        Public Shared Function ToArray(ByVal StreetNameTypeCollection As StreetNameTypeCollection) As StreetNameType()
            ' Nothing in gives Nothing out, but FromArray never returns Nothing. An unset
            ' collection therefore leaves a serialized array property empty.
            If (StreetNameTypeCollection Is Nothing) Then Return Nothing
            Dim Result As StreetNameType()
            ' Copies the items into a new typed array, so edits to the array do not reach the
            ' collection.
            Result = CType(StreetNameTypeCollection.InnerList.ToArray(GetType(StreetNameType)), StreetNameType())
            Return Result
        End Function

        Public Shared Function FromArray(ByVal Array As StreetNameType()) As StreetNameTypeCollection
            Dim Result As New StreetNameTypeCollection
            Dim i As Int32
            ' A missing array gives an empty collection rather than Nothing.
            If (Array Is Nothing) Then Return Result
            For i = 0 To Array.GetLength(0) - 1
                Result.Add(Array(i))
            Next
            Return Result
        End Function

        Public Overridable Function Add(ByVal StreetNameType As StreetNameType) As Integer
            Return List.Add(StreetNameType)
        End Function

        Public Overridable Sub AddRange(ByVal StreetNameTypeCollection As StreetNameTypeCollection)
            ' The argument must not be Nothing or this same collection. Adding to the list being
            ' enumerated makes MoveNext throw.
            Dim Enumerator As System.Collections.IEnumerator = StreetNameTypeCollection.GetEnumerator
            Dim StreetNameType As StreetNameType
            While (Enumerator.MoveNext)
                StreetNameType = CType(Enumerator.Current, StreetNameType)
                List.Add(StreetNameType)
            End While
        End Sub

        Public Overridable Function Contains(ByVal StreetNameType As StreetNameType) As Boolean
            Return List.Contains(StreetNameType)
        End Function

        Public Overridable Sub Remove(ByVal StreetNameType As StreetNameType)
            ' CollectionBase throws ArgumentException when the item is not in the list.
            List.Remove(StreetNameType)
        End Sub

        Public Overridable Sub Insert(ByVal index As Integer, ByVal StreetNameType As StreetNameType)
            List.Insert(index, StreetNameType)
        End Sub

        Public Overridable Function IndexOf(ByVal StreetNameType As StreetNameType) As Integer
            Return List.IndexOf(StreetNameType)
        End Function

        ''' <summary>
        ''' Shadows the base enumerator so For Each over a StreetNameTypeCollection variable yields
        ''' typed items. Through a CollectionBase reference, the base enumerator is used instead.
        ''' </summary>
        Public Overridable Shadows Function GetEnumerator() As Enumerator
            Return New Enumerator(Me)
        End Function

        Public Class Enumerator : Implements IEnumerator
            Private _enumerator As IEnumerator

            Public Sub New(ByVal Collection As StreetNameTypeCollection)
                ' The cast to CollectionBase is required. Without it the call resolves to the
                ' shadowing GetEnumerator, which creates a new Enumerator again and recurses until
                ' the stack overflows.
                _enumerator = CType(Collection, CollectionBase).GetEnumerator()
            End Sub

            Public Overridable ReadOnly Property Current() As StreetNameType
                Get
                    Return CType(_enumerator.Current, StreetNameType)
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
                ' Uses the runtime type, so a subclass is written as itself.
                Dim Result As String = Serializer.ToXml(Me, Me.GetType)
                Return Result
            End Get
        End Property

        Public Shared Function FromXml(ByVal Xml As String) As StreetNameTypeCollection
            Dim Result As StreetNameTypeCollection
            Result = CType(Serializer.FromXml(Xml, GetType(StreetNameTypeCollection)), StreetNameTypeCollection)
            Return Result
        End Function

    End Class
End Namespace
