Namespace ORS.LUS
    ''' <summary>
    ''' Type specific collection of ErrorType objects
    ''' </summary>
    ''' 
    Public Class ErrorTypeCollection
        Inherits System.Collections.CollectionBase

        ''' <summary>
        ''' Default property. Given an ErrorType object, retreives/assigns the item
        ''' at the given index
        ''' </summary>
        Public Default Overridable Property Item(ByVal index As Integer) As ErrorType
            Get
                ' Index must be within 0 to Count - 1, otherwise the underlying list throws
                ' ArgumentOutOfRangeException.
                Return DirectCast(List(index), ErrorType)
            End Get
            Set(ByVal Value As ErrorType)
                List(index) = Value
            End Set
        End Property

        ''' <summary>
        ''' Turns an ErrorTypeCollection to an ErrorType array
        ''' </summary>
        Public Shared Function ToArray(ByVal ErrorTypeCollection As ErrorTypeCollection) As ErrorType()
            ' A missing collection maps to Nothing rather than an empty array, so no child
            ' elements are serialized for it.
            If ErrorTypeCollection Is Nothing Then Return Nothing
            Return DirectCast(ErrorTypeCollection.InnerList.ToArray(GetType(ErrorType)), ErrorType())
        End Function
        ''' <summary>
        ''' Turns an ErrorType array to an ErrorTypeCollection
        ''' </summary>
        Public Shared Function FromArray(ByVal Array() As ErrorType) As ErrorTypeCollection
            Dim ErrorTypeCollection As New ErrorTypeCollection()
            ' Nothing gives an empty collection, so ToArray(FromArray(Nothing)) yields an empty
            ' array, not Nothing.
            If Array Is Nothing Then Return ErrorTypeCollection
            Dim Index As Integer
            For Index = 0 To Array.GetLength(0) - 1
                ' Null entries are added as they are.
                ErrorTypeCollection.Add(Array(Index))
            Next
            Return ErrorTypeCollection
        End Function

        ''' <summary>
        ''' Used to add an ErrorType object to this collection
        ''' </summary>
        Public Overridable Function Add(ByVal ErrorType As ErrorType) As Integer
            Return List.Add(ErrorType)
        End Function

        ''' <summary>
        ''' Adds the ErrorType objects of another collection to this collection
        ''' </summary>
        Public Overridable Sub AddRange(ByVal ErrorTypeCollection As ErrorTypeCollection)
            Dim ErrorType As ErrorType
            ' The source must not be Nothing or this same collection; adding to a list while
            ' enumerating it makes the enumerator throw.
            For Each ErrorType In ErrorTypeCollection
                List.Add(ErrorType)
            Next
        End Sub

        ''' <summary>
        ''' Used to check if an ErrorType object exists in this collection
        ''' </summary>
        Public Overridable Function Contains(ByVal ErrorType As ErrorType) As Boolean
            Return List.Contains(ErrorType)
        End Function

        ''' <summary>
        ''' Used to remove an ErrorType object from this collection
        ''' </summary>
        Public Overridable Sub Remove(ByVal ErrorType As ErrorType)
            ' Removes only the first equal entry; CollectionBase throws ArgumentException when no
            ' entry matches.
            List.Remove(ErrorType)
        End Sub

        ''' <summary>
        ''' Used to insert an ErrorType object at a certain index position to this collection
        ''' </summary>
        Public Overridable Sub Insert(ByVal index As Integer, ByVal ErrorType As ErrorType)
            List.Insert(index, ErrorType)
        End Sub

        ''' <summary>
        ''' Used to find the index of an ErrorType object in this collection
        ''' </summary>
        Public Overridable Function IndexOf(ByVal ErrorType As ErrorType) As Integer
            Return List.IndexOf(ErrorType)
        End Function

        ''' <summary>
        ''' Returns a type specific enumerator
        ''' </summary>
        Public Overridable Shadows Function GetEnumerator() As Enumerator
            ' Shadows the base method so For Each yields ErrorType items; code holding a
            ' CollectionBase reference still gets the untyped enumerator.
            Return New Enumerator(Me)
        End Function

        '''<summary>
        ''' Returns the Xml Serialized form of an ErrorTypeCollection object. It is expected that
        ''' an ErrorTypeCollection will be serialized not by itself but 
        ''' as a child object of the containing object
        '''</summary>
        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property

        '''<summary>
        ''' Creates an ErrorTypeCollection instance from a serialized xml string.
        ''' It is expected that a ErrorTypeCollection will be deserialized 
        ''' as a child object.
        '''</summary>
        Public Shared Function FromXml(ByVal Xml As String) As ErrorTypeCollection
            Return DirectCast(Serializer.FromXml(Xml, GetType(ErrorTypeCollection)), ErrorTypeCollection)
        End Function

        '''<summary>
        ''' Type specific enumerator
        '''</summary>
        Public Class Enumerator
            Implements System.Collections.IEnumerator
            Private _enumerator As System.Collections.IEnumerator

            Public Sub New(ByVal Collection As ErrorTypeCollection)
                ' The cast calls the base GetEnumerator; calling the shadowed one here would
                ' construct this class again and recurse without end.
                _enumerator = CType(Collection, System.Collections.CollectionBase).GetEnumerator()
            End Sub

            ''' <summary>
            ''' Reading before the first MoveNext, or after it returns False, throws
            ''' InvalidOperationException.
            ''' </summary>
            Public Overridable Shadows ReadOnly Property Current() As ErrorType
                Get
                    Return DirectCast(_enumerator.Current, ErrorType)
                End Get
            End Property

            Private ReadOnly Property IEnumerator_Current() As Object Implements System.Collections.IEnumerator.Current
                Get
                    Return Me.Current
                End Get
            End Property

            Public Overridable Sub Reset() Implements System.Collections.IEnumerator.Reset
                _enumerator.Reset()
            End Sub

            Public Overridable Function MoveNext() As Boolean Implements System.Collections.IEnumerator.MoveNext
                ' Returns False at the end; throws if the collection was changed after this
                ' enumerator was created.
                Return _enumerator.MoveNext()
            End Function
        End Class
    End Class

End Namespace
