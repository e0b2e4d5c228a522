Namespace ORS.LUS
''' <summary>
''' Typed list of strings over CollectionBase, with the same array conversion and typed enumerator
''' as the other collections here. Nothing is rejected by the base validation.
''' </summary>
Public Class StringCollection
    Inherits System.Collections.CollectionBase
    Public Overridable Default Property Item(ByVal index As Integer) As String
        Get
            Return CType(Me.List(index), String)
        End Get
        Set(ByVal value As String)
            Me.List(index) = value
        End Set
    End Property

    Public Shared Function ToArray(ByVal StringCollection As StringCollection) As String()
        If StringCollection Is Nothing Then Return Nothing
        ' Copies into a new String array, so changing an element of that array does not change the
        ' collection.
        Return DirectCast(StringCollection.InnerList.ToArray(GetType(String)), String())
    End Function

    Public Shared Function FromArray(ByVal Array As String()) As StringCollection
        Dim StringCollection As New StringCollection
        If Array Is Nothing Then Return StringCollection
        For Each [String] As String In Array
            StringCollection.Add([String])
        Next
        Return StringCollection
    End Function

    ''' <summary>
    ''' Returns the new item's index, 0 for the first string added.
    ''' </summary>
    Public Overridable Function Add(ByVal [String] As String) As Integer
        Return Me.List.Add([String])
    End Function

    Public Overridable Sub AddRange(ByVal StringCollection As StringCollection)
        For Each [String] As String In StringCollection
            Me.List.Add([String])
        Next
    End Sub

    ''' <summary>
    ''' String equality compares content, so Contains("abc") finds an item added from a separately
    ''' built string with the same characters. The comparison is case-sensitive.
    ''' </summary>
    Public Overridable Function Contains(ByVal [String] As String) As Boolean
        Return Me.List.Contains([String])
    End Function

    Public Overridable Sub Remove(ByVal [String] As String)
        Me.List.Remove([String])
    End Sub

    Public Overridable Sub Insert(ByVal index As Integer, ByVal [String] As String)
        ' Valid indexes are 0 to Count. Insert(0, s) moves every existing string one place later.
        Me.List.Insert(index, [String])
    End Sub

    ''' <summary>
    ''' Returns the first match, so after adding "a", "b", "a", IndexOf("a") is 0. Returns -1 when
    ''' nothing matches.
    ''' </summary>
    Public Overridable Function IndexOf(ByVal [String] As String) As Integer
        Return Me.List.IndexOf([String])
    End Function

    Public Overridable Function GetEnumerator() As Enumerator
        Return New Enumerator(Me)
    End Function

    Public Overridable Overloads ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType())
        End Get
    End Property

Public Overloads Shared Function FromXml(ByVal Xml As String) As StringCollection
        Return CType(Serializer.FromXml(Xml, GetType(StringCollection)), StringCollection)
    End Function

    Public Class Enumerator
        Implements System.Collections.IEnumerator


        Private _enumerator As System.Collections.IEnumerator

        Public Sub New(ByVal Collection As StringCollection)
            ' The cast to CollectionBase reaches the base class's untyped enumerator. Without it
            ' the call would go to this class's own GetEnumerator and loop back into this
            ' constructor.
            Me._enumerator = CType(Collection, System.Collections.CollectionBase).GetEnumerator()
        End Sub

        Public Overridable ReadOnly Property Current() As String
            Get
                Return CType(Me._enumerator.Current, String)
            End Get
        End Property

        Private ReadOnly Property Current1() As Object Implements System.Collections.IEnumerator.Current
            Get
                Return Me.Current
            End Get
        End Property

        ''' <summary>
        ''' Reset returns to before the first item, so MoveNext must be called again before Current
        ''' is read.
        ''' </summary>
        Public Overridable Sub Reset() Implements System.Collections.IEnumerator.Reset
            Me._enumerator.Reset()
        End Sub

        Public Overridable Function MoveNext() As Boolean Implements System.Collections.IEnumerator.MoveNext
            Return Me._enumerator.MoveNext
        End Function
        
End Class
End Class
End Namespace
