Option Explicit On
Option Strict On

Namespace ORS.RS
''' <summary>
''' Strongly typed list of ring wrappers built on CollectionBase, used for a polygon's holes. Items
''' pass through the protected List, while ToArray and FromArray convert to and from the arrays the
''' serializer works with. A nested Enumerator wraps the base enumerator so that iteration yields
''' AbstractRingPropertyType values.
''' </summary>
Public Class AbstractRingPropertyTypeCollection
Inherits System.Collections.CollectionBase

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
    End Sub

    Public Overridable Default Property Item(ByVal index As Integer) As AbstractRingPropertyType
        Get
            Return CType(Me.List(index), AbstractRingPropertyType)
        End Get
        Set(ByVal Value As AbstractRingPropertyType)
            Me.List(index) = Value
        End Set
    End Property

    Public Shared Function ToArray(ByVal AbstractRingPropertyTypeCollection As AbstractRingPropertyTypeCollection) As AbstractRingPropertyType()
        If AbstractRingPropertyTypeCollection Is Nothing Then Return Nothing
        ' Returns Nothing for a Nothing collection but an empty array for an empty one;
        ' InnerList.ToArray with the element type builds a new typed array, so the cast succeeds.
        Return DirectCast(AbstractRingPropertyTypeCollection.InnerList.ToArray(GetType(AbstractRingPropertyType)), AbstractRingPropertyType())
    End Function

    ''' <summary>
    ''' Never returns Nothing: a Nothing array gives an empty collection, so
    ''' ToArray(FromArray(Nothing)) yields an empty array rather than Nothing.
    ''' </summary>
    Public Shared Function FromArray(ByVal Array As AbstractRingPropertyType()) As AbstractRingPropertyTypeCollection
        Dim AbstractRingPropertyTypeC As New AbstractRingPropertyTypeCollection
        If Array Is Nothing Then Return AbstractRingPropertyTypeC
        Dim i As Integer
        For i = 0 To Array.GetLength(0) - 1
            AbstractRingPropertyTypeC.Add(Array(i))
        Next
        Return AbstractRingPropertyTypeC
    End Function

    Public Overridable Function Add(ByVal AbstractRingPropertyType As AbstractRingPropertyType) As Integer
        Return Me.List.Add(AbstractRingPropertyType)
    End Function

    Public Overridable Sub AddRange(ByVal AbstractRingPropertyTypeCollection As AbstractRingPropertyTypeCollection)
        ' The argument must not be Nothing, since its enumerator is requested at once; passing
        ' this same collection fails because the list grows while it is being enumerated.
        Dim i As System.Collections.IEnumerator = AbstractRingPropertyTypeCollection.GetEnumerator
        Dim p As AbstractRingPropertyType
        While i.MoveNext()
            p = CType(i.Current(), AbstractRingPropertyType)
            Me.List.Add(p)
        End While
    End Sub

    Public Overridable Function Contains(ByVal AbstractRingPropertyType As AbstractRingPropertyType) As Boolean
        Return Me.List.Contains(AbstractRingPropertyType)
    End Function

    Public Overridable Sub Remove(ByVal AbstractRingPropertyType As AbstractRingPropertyType)
        ' Removes the first item equal by reference, as the class does not override Equals;
        ' CollectionBase throws ArgumentException when the item is absent.
        Me.List.Remove(AbstractRingPropertyType)
    End Sub

    Public Overridable Sub Insert(ByVal index As Integer, ByVal AbstractRingPropertyType As AbstractRingPropertyType)
        Me.List.Insert(index, AbstractRingPropertyType)
    End Sub

    Public Overridable Function IndexOf(ByVal AbstractRingPropertyType As AbstractRingPropertyType) As Integer
        Return Me.List.IndexOf(AbstractRingPropertyType)
    End Function

    Public Overridable Function GetEnumerator() As Enumerator
        Return New Enumerator(Me)
    End Function

    Public Class Enumerator
Implements System.Collections.IEnumerator

        Private _enumerator As System.Collections.IEnumerator

        Public Sub New(ByVal Collection As AbstractRingPropertyTypeCollection)
            ' Casts to CollectionBase so that the base GetEnumerator is called; calling the typed
            ' GetEnumerator here would construct another Enumerator and recurse without end.
            Me._enumerator = DirectCast(Collection, System.Collections.CollectionBase).GetEnumerator
        End Sub

        Public Overridable ReadOnly Property Current() As AbstractRingPropertyType
            Get
                Return CType(Me._enumerator.Current, AbstractRingPropertyType)
            End Get
        End Property

        ''' <summary>
        ''' Untyped IEnumerator.Current delegates to the typed property, so code that sees only
        ''' IEnumerator still gets the cast items.
        ''' </summary>
        Private ReadOnly Property System_Collections_IEnumerator_Current() As Object Implements System.Collections.IEnumerator.Current
            Get
                Return Me.Current
            End Get
        End Property

        Public Overridable Sub Reset() Implements System.Collections.IEnumerator.Reset
            Me._enumerator.Reset()
        End Sub

        Public Overridable Function MoveNext() As Boolean Implements System.Collections.IEnumerator.MoveNext
            Return Me._enumerator.MoveNext()
        End Function

    End Class


    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property

    Public Shared Function FromXml(ByVal Xml As String) As AbstractRingPropertyTypeCollection
        Return CType(Serializer.FromXml(Xml, GetType(AbstractRingPropertyTypeCollection)), AbstractRingPropertyTypeCollection)
    End Function

End Class


End Namespace
