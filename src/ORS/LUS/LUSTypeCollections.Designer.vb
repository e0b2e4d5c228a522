Imports Microsoft.VisualBasic

Namespace ORS.LUS

''' <remarks>Automatisch erzeugt, Manipulation ist nicht angeraten. </remarks>
Public Class AbstractNamedReferenceSystemCollection
    Inherits System.Collections.CollectionBase

    Default Public Overridable Property Item(ByVal index As Integer) As AbstractNamedReferenceSystem
        Get
            Return CType(List.Item(index), AbstractNamedReferenceSystem)
        End Get
        Set(ByVal value As AbstractNamedReferenceSystem)
            List.Item(index) = value
        End Set
    End Property

    ''' <summary>
    ''' Convert this collection into an array 
    ''' </summary>
    Public Shared Function ToArray(ByVal AbstractNamedReferenceSystemCollection As AbstractNamedReferenceSystemCollection) As AbstractNamedReferenceSystem()
        If (AbstractNamedReferenceSystemCollection Is Nothing) Then Return Nothing
        Return CType(AbstractNamedReferenceSystemCollection.InnerList.ToArray(GetType(AbstractNamedReferenceSystem)), AbstractNamedReferenceSystem())
    End Function

    ''' <summary>
    ''' Convert an array into a AbstractNamedReferenceSystem collection
    ''' </summary>
    Public Shared Function FromArray(ByVal Array() As AbstractNamedReferenceSystem) As AbstractNamedReferenceSystemCollection
        Dim c As New AbstractNamedReferenceSystemCollection()
        If (Array Is Nothing) Then Return c
        Dim entry As AbstractNamedReferenceSystem
        For Each entry In Array
            c.Add(entry)
        Next
        Return c
    End Function

    Public Overridable Function Add(ByVal AbstractNamedReferenceSystem As AbstractNamedReferenceSystem) As Integer
        Return List.Add(AbstractNamedReferenceSystem)
    End Function

    Public Overridable Sub AddRange(ByVal AbstractNamedReferenceSystemCollection As AbstractNamedReferenceSystemCollection)
        Dim value As AbstractNamedReferenceSystem
        For Each value In AbstractNamedReferenceSystemCollection
            List.Add(value)
        Next
    End Sub

    Public Overridable Function Contains(ByVal AbstractNamedReferenceSystem As AbstractNamedReferenceSystem) As Boolean
        Return List.Contains(AbstractNamedReferenceSystem)
    End Function

    Public Overridable Sub Remove(ByVal AbstractNamedReferenceSystem As AbstractNamedReferenceSystem)
        List.Remove(AbstractNamedReferenceSystem)
    End Sub

    Public Overridable Sub Insert(ByVal index As Integer, ByVal AbstractNamedReferenceSystem As AbstractNamedReferenceSystem)
        List.Insert(index, AbstractNamedReferenceSystem)
    End Sub

    Public Overridable Function IndexOf(ByVal AbstractNamedReferenceSystem As AbstractNamedReferenceSystem) As Integer
        Return List.IndexOf(AbstractNamedReferenceSystem)
    End Function

    Public Overridable Function GetEnumerator() As AbstractNamedReferenceSystemCollection.Enumerator
        Return New AbstractNamedReferenceSystemCollection.Enumerator(Me)
    End Function

#Region "Xml Serialization"
    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property

    Public Shared Function FromXml(ByVal Xml As String) As AbstractNamedReferenceSystemCollection
        Dim Obj As Object
        Obj = Serializer.FromXml(Xml, GetType(AbstractNamedReferenceSystemCollection))
        Return CType(Obj, AbstractNamedReferenceSystemCollection)
    End Function
#End Region

#Region "Enumerator"
    ''' <summary>
    ''' Enumerator
    ''' </summary>
    ''' <remarks>Wird auch über For Each unterstützt.</remarks>
    Public Class Enumerator
        Implements System.Collections.IEnumerator
        Private _enumerator As IEnumerator

        Public Sub New(ByVal Collection As AbstractNamedReferenceSystemCollection)
            _enumerator = CType(Collection, CollectionBase).GetEnumerator()
        End Sub

        Public Overloads Overridable ReadOnly Property Current() As AbstractNamedReferenceSystem
            Get
                Return CType(_enumerator.Current, AbstractNamedReferenceSystem)
            End Get
        End Property

        Private ReadOnly Property System_Collections_IEnumerator_Current() As Object Implements System.Collections.IEnumerator.Current
            Get
                Return Current
            End Get
        End Property

        Public Overridable Sub Reset() Implements System.Collections.IEnumerator.Reset
            _enumerator.Reset()
        End Sub

        Public Overridable Function MoveNext() As Boolean Implements System.Collections.IEnumerator.MoveNext
            Return _enumerator.MoveNext()
        End Function
    End Class

#End Region
End Class
''' <remarks>Automatisch erzeugt, Manipulation ist nicht angeraten. </remarks>
Public Class ItemsChoiceType1Collection
    Inherits System.Collections.CollectionBase

    Default Public Overridable Property Item(ByVal index As Integer) As ItemsChoiceType1
        Get
            Return CType(List.Item(index), ItemsChoiceType1)
        End Get
        Set(ByVal value As ItemsChoiceType1)
            List.Item(index) = value
        End Set
    End Property

    ''' <summary>
    ''' Convert this collection into an array 
    ''' </summary>
    Public Shared Function ToArray(ByVal ItemsChoiceType1Collection As ItemsChoiceType1Collection) As ItemsChoiceType1()
        If (ItemsChoiceType1Collection Is Nothing) Then Return Nothing
        Return CType(ItemsChoiceType1Collection.InnerList.ToArray(GetType(ItemsChoiceType1)), ItemsChoiceType1())
    End Function

    ''' <summary>
    ''' Convert an array into a ItemsChoiceType1 collection
    ''' </summary>
    Public Shared Function FromArray(ByVal Array() As ItemsChoiceType1) As ItemsChoiceType1Collection
        Dim c As New ItemsChoiceType1Collection()
        If (Array Is Nothing) Then Return c
        Dim entry As ItemsChoiceType1
        For Each entry In Array
            c.Add(entry)
        Next
        Return c
    End Function

    Public Overridable Function Add(ByVal ItemsChoiceType1 As ItemsChoiceType1) As Integer
        Return List.Add(ItemsChoiceType1)
    End Function

    Public Overridable Sub AddRange(ByVal ItemsChoiceType1Collection As ItemsChoiceType1Collection)
        Dim value As ItemsChoiceType1
        For Each value In ItemsChoiceType1Collection
            List.Add(value)
        Next
    End Sub

    Public Overridable Function Contains(ByVal ItemsChoiceType1 As ItemsChoiceType1) As Boolean
        Return List.Contains(ItemsChoiceType1)
    End Function

    Public Overridable Sub Remove(ByVal ItemsChoiceType1 As ItemsChoiceType1)
        List.Remove(ItemsChoiceType1)
    End Sub

    Public Overridable Sub Insert(ByVal index As Integer, ByVal ItemsChoiceType1 As ItemsChoiceType1)
        List.Insert(index, ItemsChoiceType1)
    End Sub

    Public Overridable Function IndexOf(ByVal ItemsChoiceType1 As ItemsChoiceType1) As Integer
        Return List.IndexOf(ItemsChoiceType1)
    End Function

    Public Overridable Function GetEnumerator() As ItemsChoiceType1Collection.Enumerator
        Return New ItemsChoiceType1Collection.Enumerator(Me)
    End Function

#Region "Xml Serialization"
    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property

    Public Shared Function FromXml(ByVal Xml As String) As ItemsChoiceType1Collection
        Dim Obj As Object
        Obj = Serializer.FromXml(Xml, GetType(ItemsChoiceType1Collection))
        Return CType(Obj, ItemsChoiceType1Collection)
    End Function
#End Region

#Region "Enumerator"
    ''' <summary>
    ''' Enumerator
    ''' </summary>
    ''' <remarks>Wird auch über For Each unterstützt.</remarks>
    Public Class Enumerator
        Implements System.Collections.IEnumerator
        Private _enumerator As IEnumerator

        Public Sub New(ByVal Collection As ItemsChoiceType1Collection)
            _enumerator = CType(Collection, CollectionBase).GetEnumerator()
        End Sub

        Public Overloads Overridable ReadOnly Property Current() As ItemsChoiceType1
            Get
                Return CType(_enumerator.Current, ItemsChoiceType1)
            End Get
        End Property

        Private ReadOnly Property System_Collections_IEnumerator_Current() As Object Implements System.Collections.IEnumerator.Current
            Get
                Return Current
            End Get
        End Property

        Public Overridable Sub Reset() Implements System.Collections.IEnumerator.Reset
            _enumerator.Reset()
        End Sub

        Public Overridable Function MoveNext() As Boolean Implements System.Collections.IEnumerator.MoveNext
            Return _enumerator.MoveNext()
        End Function
    End Class
#End Region
End Class
''' <remarks>Automatisch erzeugt, Manipulation ist nicht angeraten. </remarks>
Public Class ItemsChoiceTypeCollection
    Inherits System.Collections.CollectionBase

    Default Public Overridable Property Item(ByVal index As Integer) As ItemsChoiceType
        Get
            Return CType(List.Item(index), ItemsChoiceType)
        End Get
        Set(ByVal value As ItemsChoiceType)
            List.Item(index) = value
        End Set
    End Property

    ''' <summary>
    ''' Convert this collection into an array 
    ''' </summary>
    Public Shared Function ToArray(ByVal ItemsChoiceTypeCollection As ItemsChoiceTypeCollection) As ItemsChoiceType()
        If (ItemsChoiceTypeCollection Is Nothing) Then Return Nothing
        Return CType(ItemsChoiceTypeCollection.InnerList.ToArray(GetType(ItemsChoiceType)), ItemsChoiceType())
    End Function

    ''' <summary>
    ''' Convert an array into a ItemsChoiceType collection
    ''' </summary>
    Public Shared Function FromArray(ByVal Array() As ItemsChoiceType) As ItemsChoiceTypeCollection
        Dim c As New ItemsChoiceTypeCollection()
        If (Array Is Nothing) Then Return c
        Dim entry As ItemsChoiceType
        For Each entry In Array
            c.Add(entry)
        Next
        Return c
    End Function

    Public Overridable Function Add(ByVal ItemsChoiceType As ItemsChoiceType) As Integer
        Return List.Add(ItemsChoiceType)
    End Function

    Public Overridable Sub AddRange(ByVal ItemsChoiceTypeCollection As ItemsChoiceTypeCollection)
        Dim value As ItemsChoiceType
        For Each value In ItemsChoiceTypeCollection
            List.Add(value)
        Next
    End Sub

    Public Overridable Function Contains(ByVal ItemsChoiceType As ItemsChoiceType) As Boolean
        Return List.Contains(ItemsChoiceType)
    End Function

    Public Overridable Sub Remove(ByVal ItemsChoiceType As ItemsChoiceType)
        List.Remove(ItemsChoiceType)
    End Sub

    Public Overridable Sub Insert(ByVal index As Integer, ByVal ItemsChoiceType As ItemsChoiceType)
        List.Insert(index, ItemsChoiceType)
    End Sub

    Public Overridable Function IndexOf(ByVal ItemsChoiceType As ItemsChoiceType) As Integer
        Return List.IndexOf(ItemsChoiceType)
    End Function

    Public Overridable Function GetEnumerator() As ItemsChoiceTypeCollection.Enumerator
        Return New ItemsChoiceTypeCollection.Enumerator(Me)
    End Function

#Region "Xml Serialization"
    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property

    Public Shared Function FromXml(ByVal Xml As String) As ItemsChoiceTypeCollection
        Dim Obj As Object
        Obj = Serializer.FromXml(Xml, GetType(ItemsChoiceTypeCollection))
        Return CType(Obj, ItemsChoiceTypeCollection)
    End Function
#End Region

#Region "Enumerator"
    ''' <summary>
    ''' Enumerator
    ''' </summary>
    ''' <remarks>Wird auch über For Each unterstützt.</remarks>
    Public Class Enumerator
        Implements System.Collections.IEnumerator
        Private _enumerator As IEnumerator

        Public Sub New(ByVal Collection As ItemsChoiceTypeCollection)
            _enumerator = CType(Collection, CollectionBase).GetEnumerator()
        End Sub

        Public Overloads Overridable ReadOnly Property Current() As ItemsChoiceType
            Get
                Return CType(_enumerator.Current, ItemsChoiceType)
            End Get
        End Property

        Private ReadOnly Property System_Collections_IEnumerator_Current() As Object Implements System.Collections.IEnumerator.Current
            Get
                Return Current
            End Get
        End Property

        Public Overridable Sub Reset() Implements System.Collections.IEnumerator.Reset
            _enumerator.Reset()
        End Sub

        Public Overridable Function MoveNext() As Boolean Implements System.Collections.IEnumerator.MoveNext
            Return _enumerator.MoveNext()
        End Function
    End Class
#End Region
End Class
''' <remarks>Automatisch erzeugt, Manipulation ist nicht angeraten. </remarks>
Public Class ObjectCollection
    Inherits System.Collections.CollectionBase

    Default Public Overridable Property Item(ByVal index As Integer) As Object
        Get
            Return CType(List.Item(index), Object)
        End Get
        Set(ByVal value As Object)
            List.Item(index) = value
        End Set
    End Property

    ''' <summary>
    ''' Convert this collection into an array 
    ''' </summary>
    Public Shared Function ToArray(ByVal ObjectCollection As ObjectCollection) As Object()
        If (ObjectCollection Is Nothing) Then Return Nothing
        Return CType(ObjectCollection.InnerList.ToArray(GetType(Object)), Object())
    End Function

    ''' <summary>
    ''' Convert an array into a Object collection
    ''' </summary>
    Public Shared Function FromArray(ByVal Array() As Object) As ObjectCollection
        Dim c As New ObjectCollection()
        If (Array Is Nothing) Then Return c
        Dim entry As Object
        For Each entry In Array
            c.Add(entry)
        Next
        Return c
    End Function

    Public Overridable Function Add(ByVal [Object] As Object) As Integer
        Return List.Add([Object])
    End Function

    Public Overridable Sub AddRange(ByVal ObjectCollection As ObjectCollection)
        Dim value As Object
        For Each value In ObjectCollection
            List.Add(value)
        Next
    End Sub

    Public Overridable Function Contains(ByVal [Object] As Object) As Boolean
        Return List.Contains([Object])
    End Function

    Public Overridable Sub Remove(ByVal [Object] As Object)
        List.Remove([Object])
    End Sub

    Public Overridable Sub Insert(ByVal index As Integer, ByVal [Object] As Object)
        List.Insert(index, [Object])
    End Sub

    Public Overridable Function IndexOf(ByVal [Object] As Object) As Integer
        Return List.IndexOf([Object])
    End Function

    Public Overridable Function GetEnumerator() As ObjectCollection.Enumerator
        Return New ObjectCollection.Enumerator(Me)
    End Function

#Region "Xml Serialization"
    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property

    Public Shared Function FromXml(ByVal Xml As String) As ObjectCollection
        Dim Obj As Object
        Obj = Serializer.FromXml(Xml, GetType(ObjectCollection))
        Return CType(Obj, ObjectCollection)
    End Function
#End Region

#Region "Enumerator"
    ''' <summary>
    ''' Enumerator
    ''' </summary>
    ''' <remarks>Wird auch über For Each unterstützt.</remarks>
    Public Class Enumerator
        Implements System.Collections.IEnumerator
        Private _enumerator As IEnumerator

        Public Sub New(ByVal Collection As ObjectCollection)
            _enumerator = CType(Collection, CollectionBase).GetEnumerator()
        End Sub

        Public Overloads Overridable ReadOnly Property Current() As Object
            Get
                Return CType(_enumerator.Current, Object)
            End Get
        End Property

        Private ReadOnly Property System_Collections_IEnumerator_Current() As Object Implements System.Collections.IEnumerator.Current
            Get
                Return Current
            End Get
        End Property

        Public Overridable Sub Reset() Implements System.Collections.IEnumerator.Reset
            _enumerator.Reset()
        End Sub

        Public Overridable Function MoveNext() As Boolean Implements System.Collections.IEnumerator.MoveNext
            Return _enumerator.MoveNext()
        End Function
    End Class
#End Region
End Class
''' <remarks>Automatisch erzeugt, Manipulation ist nicht angeraten. </remarks>
Public Class POIInfoTypeCollection
    Inherits System.Collections.CollectionBase

    Default Public Overridable Property Item(ByVal index As Integer) As POIInfoType
        Get
            Return CType(List.Item(index), POIInfoType)
        End Get
        Set(ByVal value As POIInfoType)
            List.Item(index) = value
        End Set
    End Property

    ''' <summary>
    ''' Convert this collection into an array 
    ''' </summary>
    Public Shared Function ToArray(ByVal POIInfoTypeCollection As POIInfoTypeCollection) As POIInfoType()
        If (POIInfoTypeCollection Is Nothing) Then Return Nothing
        Return CType(POIInfoTypeCollection.InnerList.ToArray(GetType(POIInfoType)), POIInfoType())
    End Function

    ''' <summary>
    ''' Convert an array into a POIInfoType collection
    ''' </summary>
    Public Shared Function FromArray(ByVal Array() As POIInfoType) As POIInfoTypeCollection
        Dim c As New POIInfoTypeCollection()
        If (Array Is Nothing) Then Return c
        Dim entry As POIInfoType
        For Each entry In Array
            c.Add(entry)
        Next
        Return c
    End Function

    Public Overridable Function Add(ByVal POIInfoType As POIInfoType) As Integer
        Return List.Add(POIInfoType)
    End Function

    Public Overridable Sub AddRange(ByVal POIInfoTypeCollection As POIInfoTypeCollection)
        Dim value As POIInfoType
        For Each value In POIInfoTypeCollection
            List.Add(value)
        Next
    End Sub

    Public Overridable Function Contains(ByVal POIInfoType As POIInfoType) As Boolean
        Return List.Contains(POIInfoType)
    End Function

    Public Overridable Sub Remove(ByVal POIInfoType As POIInfoType)
        List.Remove(POIInfoType)
    End Sub

    Public Overridable Sub Insert(ByVal index As Integer, ByVal POIInfoType As POIInfoType)
        List.Insert(index, POIInfoType)
    End Sub

    Public Overridable Function IndexOf(ByVal POIInfoType As POIInfoType) As Integer
        Return List.IndexOf(POIInfoType)
    End Function

    Public Overridable Function GetEnumerator() As POIInfoTypeCollection.Enumerator
        Return New POIInfoTypeCollection.Enumerator(Me)
    End Function

#Region "Xml Serialization"
    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property

    Public Shared Function FromXml(ByVal Xml As String) As POIInfoTypeCollection
        Dim Obj As Object
        Obj = Serializer.FromXml(Xml, GetType(POIInfoTypeCollection))
        Return CType(Obj, POIInfoTypeCollection)
    End Function
#End Region

#Region "Enumerator"
    ''' <summary>
    ''' Enumerator
    ''' </summary>
    ''' <remarks>Wird auch über For Each unterstützt.</remarks>
    Public Class Enumerator
        Implements System.Collections.IEnumerator
        Private _enumerator As IEnumerator

        Public Sub New(ByVal Collection As POIInfoTypeCollection)
            _enumerator = CType(Collection, CollectionBase).GetEnumerator()
        End Sub

        Public Overloads Overridable ReadOnly Property Current() As POIInfoType
            Get
                Return CType(_enumerator.Current, POIInfoType)
            End Get
        End Property

        Private ReadOnly Property System_Collections_IEnumerator_Current() As Object Implements System.Collections.IEnumerator.Current
            Get
                Return Current
            End Get
        End Property

        Public Overridable Sub Reset() Implements System.Collections.IEnumerator.Reset
            _enumerator.Reset()
        End Sub

        Public Overridable Function MoveNext() As Boolean Implements System.Collections.IEnumerator.MoveNext
            Return _enumerator.MoveNext()
        End Function
    End Class
#End Region
End Class

#Region " Route Instruction Collection "

''' <summary>
''' Collection der Routenanweisungen
''' </summary>
Public Class RouteInstructionTypeCollection
    Inherits System.Collections.CollectionBase

    Default Public Overridable Property Item(ByVal index As Integer) As RouteInstructionType
        Get
            Return CType(List.Item(index), RouteInstructionType)
        End Get
        Set(ByVal value As RouteInstructionType)
            List.Item(index) = value
        End Set
    End Property

    ''' <summary>
    ''' Convert this collection into an array 
    ''' </summary>
    Public Shared Function ToArray(ByVal RouteInstructionTypeCollection As RouteInstructionTypeCollection) As RouteInstructionType()
        If (RouteInstructionTypeCollection Is Nothing) Then Return Nothing
        Return CType(RouteInstructionTypeCollection.InnerList.ToArray(GetType(RouteInstructionType)), RouteInstructionType())
    End Function

    ''' <summary>
    ''' Convert an array into a RouteInstructionType collection
    ''' </summary>
    Public Shared Function FromArray(ByVal Array() As RouteInstructionType) As RouteInstructionTypeCollection
        Dim c As New RouteInstructionTypeCollection()
        If (Array Is Nothing) Then Return c
        Dim entry As RouteInstructionType
        For Each entry In Array
            c.Add(entry)
        Next
        Return c
    End Function

    Public Overridable Function Add(ByVal RouteInstructionType As RouteInstructionType) As Integer
        Return List.Add(RouteInstructionType)
    End Function

    Public Overridable Sub AddRange(ByVal RouteInstructionTypeCollection As RouteInstructionTypeCollection)
        Dim value As RouteInstructionType
        For Each value In RouteInstructionTypeCollection
            List.Add(value)
        Next
    End Sub

    Public Overridable Function Contains(ByVal RouteInstructionType As RouteInstructionType) As Boolean
        Return List.Contains(RouteInstructionType)
    End Function

    Public Overridable Sub Remove(ByVal RouteInstructionType As RouteInstructionType)
        List.Remove(RouteInstructionType)
    End Sub

    Public Overridable Sub Insert(ByVal index As Integer, ByVal RouteInstructionType As RouteInstructionType)
        List.Insert(index, RouteInstructionType)
    End Sub

    Public Overridable Function IndexOf(ByVal RouteInstructionType As RouteInstructionType) As Integer
        Return List.IndexOf(RouteInstructionType)
    End Function

    Public Overridable Function GetEnumerator() As RouteInstructionTypeCollection.Enumerator
        Return New RouteInstructionTypeCollection.Enumerator(Me)
    End Function

#Region "Xml Serialization"
    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property

    Public Shared Function FromXml(ByVal Xml As String) As RouteInstructionTypeCollection
        Dim Obj As Object
        Obj = Serializer.FromXml(Xml, GetType(RouteInstructionTypeCollection))
        Return CType(Obj, RouteInstructionTypeCollection)
    End Function
#End Region

#Region "Enumerator"
    ''' <summary>
    ''' Enumerator
    ''' </summary>
    ''' <remarks>Wird auch über For Each unterstützt.</remarks>
    Public Class Enumerator : Implements System.Collections.IEnumerator
        Private _enumerator As IEnumerator

        Public Sub New(ByVal Collection As RouteInstructionTypeCollection)
            _enumerator = CType(Collection, CollectionBase).GetEnumerator()
        End Sub

        Public Overloads Overridable ReadOnly Property Current() As RouteInstructionType
            Get
                Return CType(_enumerator.Current, RouteInstructionType)
            End Get
        End Property

        Private ReadOnly Property System_Collections_IEnumerator_Current() As Object Implements System.Collections.IEnumerator.Current
            Get
                Return Current
            End Get
        End Property

        Public Overridable Sub Reset() Implements System.Collections.IEnumerator.Reset
            _enumerator.Reset()
        End Sub

        Public Overridable Function MoveNext() As Boolean Implements System.Collections.IEnumerator.MoveNext
            Return _enumerator.MoveNext()
        End Function
    End Class
#End Region

End Class

#End Region

End Namespace
