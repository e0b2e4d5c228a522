Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization
Imports ZenvoRo.Utilities

Namespace ORS.RS

    ''' <summary>
    ''' Waypoints for a route request: one start, any number of via points in order, and one end.
    ''' Each element has a serialized property whose name starts with an underscore and an ignored
    ''' property without it that creates the value on read.
    ''' </summary>
    <Serializable(), _
     System.Diagnostics.DebuggerStepThrough(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls"), _
     System.Xml.Serialization.XmlRootAttribute("WayPointList", [Namespace]:="http://www.opengis.net/xls", IsNullable:=False), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class WayPointListType
        Inherits System.Object
        ''' <summary>
        ''' Nothing in a field means the element is left out of the XML. The underscore properties
        ''' pass the fields through unchanged so that absence survives serialization.
        ''' </summary>
        Private __StartPoint As WayPointType
        Private __ViaPoint As WayPointTypeCollection
        Private __EndPoint As WayPointType

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Seen by the serializer, so it may return Nothing, and then no StartPoint element is
        ''' written. Moving these declarations can change the order in which StartPoint, ViaPoint
        ''' and EndPoint are written.
        ''' </summary>
        <XmlElement("StartPoint", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property _StartPoint() As WayPointType
            Get
                Return __StartPoint
            End Get
            Set(ByVal Value As WayPointType)
                __StartPoint = Value
            End Set
        End Property

        ''' <summary>
        ''' Never returns Nothing. Reading it stores an empty WayPointType, after which an empty
        ''' StartPoint element is written. To test whether a start point is present, read
        ''' _StartPoint instead.
        ''' </summary>
        <XmlIgnore()> _
        Public Property StartPoint() As WayPointType
            Get
                If (__StartPoint Is Nothing) Then __StartPoint = New WayPointType()
                Return __StartPoint
            End Get
            Set(ByVal Value As WayPointType)
                __StartPoint = Value
            End Set
        End Property

        ''' <summary>
        ''' Each read builds a new array, so replacing slots in the returned array does not change
        ''' the list. The setter copies into a new collection and turns Nothing into an empty one. A
        ''' list that was Nothing therefore reads back as empty, not Nothing.
        ''' </summary>
        <XmlElement("ViaPoint", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property _ViaPoint() As WayPointType()
            Get
                Return WayPointTypeCollection.ToArray(__ViaPoint)
            End Get
            Set(ByVal Value As WayPointType())
                __ViaPoint = WayPointTypeCollection.FromArray(Value)
            End Set
        End Property

        ''' <summary>
        ''' Creates the list on first read. An empty list writes no ViaPoint elements, so unlike
        ''' StartPoint, reading this property does not change the XML.
        ''' </summary>
        <XmlIgnore()> _
        Public Property ViaPoint() As WayPointTypeCollection
            Get
                If (__ViaPoint Is Nothing) Then __ViaPoint = New WayPointTypeCollection()
                Return __ViaPoint
            End Get
            Set(ByVal Value As WayPointTypeCollection)
                __ViaPoint = Value
            End Set
        End Property

        ''' <summary>
        ''' Same rules as _StartPoint: Nothing here leaves out the EndPoint element.
        ''' </summary>
        <XmlElement("EndPoint", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property _EndPoint() As WayPointType
            Get
                Return __EndPoint
            End Get
            Set(ByVal Value As WayPointType)
                __EndPoint = Value
            End Set
        End Property

        ''' <summary>
        ''' Reading this stores an empty WayPointType, so an empty EndPoint element is written
        ''' afterwards.
        ''' </summary>
        <XmlIgnore()> _
        Public Property EndPoint() As WayPointType
            Get
                If (__EndPoint Is Nothing) Then __EndPoint = New WayPointType()
                Return __EndPoint
            End Get
            Set(ByVal Value As WayPointType)
                __EndPoint = Value
            End Set
        End Property

        ''' <summary>
        ''' Me.GetType makes a subclass serialize as its own runtime type, not as WayPointListType.
        ''' </summary>
        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property

        ''' <summary>
        ''' CType throws InvalidCastException if the result is not a WayPointListType. A Nothing
        ''' result passes through as Nothing.
        ''' </summary>
        Public Shared Function FromXml(ByVal Xml As String) As WayPointListType
            Return CType(Serializer.FromXml(Xml, GetType(WayPointListType)), WayPointListType)
        End Function

    End Class

    ''' <summary>
    ''' Ordered list of turn instructions for a computed route, plus the text format and language of
    ''' the instruction text.
    ''' </summary>
    <Serializable(), _
     System.Diagnostics.DebuggerStepThrough(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls"), _
     System.Xml.Serialization.XmlRootAttribute("RouteInstructionsList", [Namespace]:="http://www.opengis.net/xls", IsNullable:=False), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class RouteInstructionsListType
        Inherits AbstractDataType
        Private __RouteInstruction As RouteInstructionTypeCollection
        Private __format As String
        Private __lang As String

        ''' <summary>
        ''' Deserialization builds the object through this constructor, so a document without a
        ''' format attribute reads back as "text/plain". The attribute is written on every
        ''' serialization unless format is set to Nothing.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            format = "text/plain"
        End Sub

        ''' <summary>
        ''' Instruction order is kept both ways, from the elements to the collection and back. Copy
        ''' semantics are the same as _ViaPoint: each read returns a new array, and Nothing becomes
        ''' an empty collection.
        ''' </summary>
        <XmlElement("RouteInstruction", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property _RouteInstruction() As RouteInstructionType()
            Get
                Return RouteInstructionTypeCollection.ToArray(__RouteInstruction)
            End Get
            Set(ByVal Value As RouteInstructionType())
                __RouteInstruction = RouteInstructionTypeCollection.FromArray(Value)
            End Set
        End Property

        ''' <summary>
        ''' Created empty on first read. An empty list writes no RouteInstruction elements.
        ''' </summary>
        <XmlIgnore()> _
        Public Property RouteInstruction() As RouteInstructionTypeCollection
            Get
                If (__RouteInstruction Is Nothing) Then __RouteInstruction = New RouteInstructionTypeCollection()
                Return __RouteInstruction
            End Get
            Set(ByVal Value As RouteInstructionTypeCollection)
                __RouteInstruction = Value
            End Set
        End Property

        <XmlAttribute()> _
        Public Property format() As String
            Get
                Return __format
            End Get
            Set(ByVal Value As String)
                __format = Value
            End Set
        End Property

        ''' <summary>
        ''' Written as a namespace-qualified attribute typed as xs:language. The value should be a
        ''' language tag such as "en" or "de-DE".
        ''' </summary>
        <XmlAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, dataType:="language")> _
        Public Property lang() As String
            Get
                Return __lang
            End Get
            Set(ByVal Value As String)
                __lang = Value
            End Set
        End Property

        ''' <summary>
        ''' Overrides the Xml property of AbstractDataType. Me.GetType keeps subclasses serialized
        ''' as their own type.
        ''' </summary>
        Public Overrides ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property

        ''' <summary>
        ''' Throws InvalidCastException if the root is not a RouteInstructionsListType.
        ''' </summary>
        Public Shared Function FromXml(ByVal Xml As String) As RouteInstructionsListType
            Return CType(Serializer.FromXml(Xml, GetType(RouteInstructionsListType)), RouteInstructionsListType)
        End Function

    End Class

    ''' <summary>
    ''' One step of a route: the instruction text, the step's distance and duration, its geometry,
    ''' and its bounding box.
    ''' </summary>
    <Serializable(), _
     System.Diagnostics.DebuggerStepThrough(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls"), _
     System.Xml.Serialization.XmlRootAttribute("RouteInstruction", [Namespace]:="http://www.opengis.net/xls", IsNullable:=False), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class RouteInstructionType
        Inherits System.Object
        ''' <summary>
        ''' As in the other types, a Nothing field means the matching element or attribute is left
        ''' out.
        ''' </summary>
        Private __Instruction As String
        Private __distance As DistanceType
        Private __RouteInstructionGeometry As RouteGeometryType
        Private __BoundingBox As EnvelopeType
        Private __duration As String
        Private __description As String

        Public Sub New()
        End Sub

        ''' <summary>
        ''' No XML attribute, so it is serialized as an element under its own name with default
        ''' settings. It has no creating counterpart, so Nothing means no Instruction element.
        ''' </summary>
        Public Property Instruction() As String
            Get
                Return __Instruction
            End Get
            Set(ByVal Value As String)
                __Instruction = Value
            End Set
        End Property

        ''' <summary>
        ''' Seen by the serializer. Nothing leaves out the distance element.
        ''' </summary>
        <XmlElement("distance", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property _distance() As DistanceType
            Get
                Return __distance
            End Get
            Set(ByVal Value As DistanceType)
                __distance = Value
            End Set
        End Property

        ''' <summary>
        ''' Reading this stores an empty DistanceType, so an empty distance element is written
        ''' afterwards.
        ''' </summary>
        <XmlIgnore()> _
        Public Property distance() As DistanceType
            Get
                If (__distance Is Nothing) Then __distance = New DistanceType()
                Return __distance
            End Get
            Set(ByVal Value As DistanceType)
                __distance = Value
            End Set
        End Property

        ''' <summary>
        ''' Seen by the serializer. Nothing leaves out the geometry element.
        ''' </summary>
        <XmlElement("RouteInstructionGeometry", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property _RouteInstructionGeometry() As RouteGeometryType
            Get
                Return __RouteInstructionGeometry
            End Get
            Set(ByVal Value As RouteGeometryType)
                __RouteInstructionGeometry = Value
            End Set
        End Property

        ''' <summary>
        ''' Reading this stores an empty RouteGeometryType, which is then written as an empty
        ''' RouteInstructionGeometry element.
        ''' </summary>
        <XmlIgnore()> _
        Public Property RouteInstructionGeometry() As RouteGeometryType
            Get
                If (__RouteInstructionGeometry Is Nothing) Then __RouteInstructionGeometry = New RouteGeometryType()
                Return __RouteInstructionGeometry
            End Get
            Set(ByVal Value As RouteGeometryType)
                __RouteInstructionGeometry = Value
            End Set
        End Property

        ''' <summary>
        ''' Seen by the serializer. Nothing leaves out the BoundingBox element.
        ''' </summary>
        <XmlElement("BoundingBox", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property _BoundingBox() As EnvelopeType
            Get
                Return __BoundingBox
            End Get
            Set(ByVal Value As EnvelopeType)
                __BoundingBox = Value
            End Set
        End Property

        ''' <summary>
        ''' Reading this stores an empty EnvelopeType, which is then written.
        ''' </summary>
        <XmlIgnore()> _
        Public Property BoundingBox() As EnvelopeType
            Get
                If (__BoundingBox Is Nothing) Then __BoundingBox = New EnvelopeType()
                Return __BoundingBox
            End Get
            Set(ByVal Value As EnvelopeType)
                __BoundingBox = Value
            End Set
        End Property

        ''' <summary>
        ''' Holds an xs:duration string as it is, for example "PT1M30S" for 90 seconds. No
        ''' conversion happens here, so a caller must parse it before doing arithmetic.
        ''' </summary>
        <XmlAttribute(dataType:="duration")> _
        Public Property duration() As String
            Get
                Return __duration
            End Get
            Set(ByVal Value As String)
                __duration = Value
            End Set
        End Property

        <XmlAttribute()> _
        Public Property description() As String
            Get
                Return __description
            End Get
            Set(ByVal Value As String)
                __description = Value
            End Set
        End Property

        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property

        Public Shared Function FromXml(ByVal Xml As String) As RouteInstructionType
            Return CType(Serializer.FromXml(Xml, GetType(RouteInstructionType)), RouteInstructionType)
        End Function

    End Class

    ''' <summary>
    ''' Reference to a route already computed by a service. Both IDs are XML attributes and are
    ''' stored exactly as given.
    ''' </summary>
    <Serializable(), _
     System.Diagnostics.DebuggerStepThrough(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls"), _
     System.Xml.Serialization.XmlRootAttribute("RouteHandle", [Namespace]:="http://www.opengis.net/xls", IsNullable:=False), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class RouteHandleType
        Inherits System.Object
        Private __serviceID As String
        Private __routeID As String

        Public Sub New()
        End Sub

        <XmlAttribute()> _
        Public Property serviceID() As String
            Get
                Return __serviceID
            End Get
            Set(ByVal Value As String)
                __serviceID = Value
            End Set
        End Property

        <XmlAttribute()> _
        Public Property routeID() As String
            Get
                Return __routeID
            End Get
            Set(ByVal Value As String)
                __routeID = Value
            End Set
        End Property

        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property

        Public Shared Function FromXml(ByVal Xml As String) As RouteHandleType
            Return CType(Serializer.FromXml(Xml, GetType(RouteHandleType)), RouteHandleType)
        End Function

    End Class

    ''' <summary>
    ''' Geometry of one route step as a single line string.
    ''' </summary>
    <Serializable(), _
     System.Diagnostics.DebuggerStepThrough(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls"), _
     System.Xml.Serialization.XmlRootAttribute("RouteGeometry", [Namespace]:="http://www.opengis.net/xls", IsNullable:=False), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class RouteGeometryType
        Inherits AbstractDataType
        Private __LineString As LineStringType

        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' This element lives in the GML namespace, not the xls namespace of the class. If this
        ''' namespace does not match the document, the element is not recognized on read and
        ''' _LineString stays Nothing.
        ''' </summary>
        <XmlElement("LineString", [Namespace]:="http://www.opengis.net/gml", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property _LineString() As LineStringType
            Get
                Return __LineString
            End Get
            Set(ByVal Value As LineStringType)
                __LineString = Value
            End Set
        End Property

        ''' <summary>
        ''' Reading this stores an empty LineStringType, so an empty LineString element is written
        ''' afterwards.
        ''' </summary>
        <XmlIgnore()> _
        Public Property LineString() As LineStringType
            Get
                If (__LineString Is Nothing) Then __LineString = New LineStringType()
                Return __LineString
            End Get
            Set(ByVal Value As LineStringType)
                __LineString = Value
            End Set
        End Property

        Public Overrides ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property

        Public Shared Function FromXml(ByVal Xml As String) As RouteGeometryType
            Return CType(Serializer.FromXml(Xml, GetType(RouteGeometryType)), RouteGeometryType)
        End Function

    End Class

    ''' <summary>
    ''' Typed wrapper over CollectionBase. Duplicates are allowed. The base list rejects Nothing
    ''' items with ArgumentNullException, whether they come through Add, Insert or the indexer.
    ''' </summary>
    Public Class AbstractNamedReferenceSystemCollection
        Inherits System.Collections.CollectionBase

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The index must be from 0 to Count - 1, or ArgumentOutOfRangeException is thrown.
        ''' </summary>
        Public Overridable Default Property Item(ByVal index As Integer) As AbstractNamedReferenceSystem
            Get
                Return CType(List.Item(index), AbstractNamedReferenceSystem)
            End Get
            Set(ByVal Value As AbstractNamedReferenceSystem)
                List.Item(index) = Value
            End Set
        End Property

        ''' <summary>
        ''' Nothing in gives Nothing out, which the serializer treats as no elements. Otherwise it
        ''' returns a new array of length Count in list order.
        ''' </summary>
        Public Shared Function ToArray(ByVal AbstractNamedReferenceSystemCollection As AbstractNamedReferenceSystemCollection) As AbstractNamedReferenceSystem()
            If (AbstractNamedReferenceSystemCollection Is Nothing) Then Return Nothing
            Return CType(AbstractNamedReferenceSystemCollection.InnerList.ToArray(GetType(AbstractNamedReferenceSystem)), AbstractNamedReferenceSystem())
        End Function

        ''' <summary>
        ''' Nothing in gives an empty collection, not Nothing. So ToArray(FromArray(Nothing)) yields
        ''' a zero-length array rather than Nothing. A Nothing element in the array makes Add throw
        ''' partway through.
        ''' </summary>
        Public Shared Function FromArray(ByVal Array() As AbstractNamedReferenceSystem) As AbstractNamedReferenceSystemCollection
            Dim c As AbstractNamedReferenceSystemCollection = New AbstractNamedReferenceSystemCollection()
            If (Array Is Nothing) Then Return c
            Dim i As Integer
            ' For a zero-length array the upper bound is -1, so the loop does not run.
            For i = 0 To Array.GetLength(0) - 1
                c.Add(Array(i))
            Next i
            Return c
        End Function

        ''' <summary>
        ''' Returns the index of the new item, which is Count - 1 after the add.
        ''' </summary>
        Public Overridable Function Add(ByVal AbstractNamedReferenceSystem As AbstractNamedReferenceSystem) As Integer
            Return List.Add(AbstractNamedReferenceSystem)
        End Function

        ''' <summary>
        ''' Appends the items in order. A Nothing argument throws NullReferenceException. Passing
        ''' this same collection throws InvalidOperationException after the first add, because the
        ''' list changes while it is being enumerated.
        ''' </summary>
        Public Overridable Sub AddRange(ByVal AbstractNamedReferenceSystemCollection As AbstractNamedReferenceSystemCollection)
            Dim i As System.Collections.IEnumerator = AbstractNamedReferenceSystemCollection.GetEnumerator
            Dim [AbstractNamedReferenceSystem] As AbstractNamedReferenceSystem
            While (i.MoveNext)
                AbstractNamedReferenceSystem = CType(i.Current, AbstractNamedReferenceSystem)
                List.Add(AbstractNamedReferenceSystem)
            End While
        End Sub

        ''' <summary>
        ''' Matching uses Equals, which is reference identity unless the item type overrides it.
        ''' </summary>
        Public Overridable Function Contains(ByVal AbstractNamedReferenceSystem As AbstractNamedReferenceSystem) As Boolean
            Return List.Contains(AbstractNamedReferenceSystem)
        End Function

        ''' <summary>
        ''' Removes only the first match. Throws ArgumentException when the item is not in the list.
        ''' </summary>
        Public Overridable Sub Remove(ByVal AbstractNamedReferenceSystem As AbstractNamedReferenceSystem)
            List.Remove(AbstractNamedReferenceSystem)
        End Sub

        ''' <summary>
        ''' The index may be from 0 to Count. Inserting at Count appends.
        ''' </summary>
        Public Overridable Sub Insert(ByVal index As Integer, ByVal AbstractNamedReferenceSystem As AbstractNamedReferenceSystem)
            List.Insert(index, AbstractNamedReferenceSystem)
        End Sub

        ''' <summary>
        ''' Returns -1 when the item is absent.
        ''' </summary>
        Public Overridable Function IndexOf(ByVal AbstractNamedReferenceSystem As AbstractNamedReferenceSystem) As Integer
            Return List.IndexOf(AbstractNamedReferenceSystem)
        End Function

        ''' <summary>
        ''' Shadows, not Overrides. For Each over a variable of this type gets the typed Enumerator.
        ''' Through a CollectionBase or IEnumerable reference, the base enumerator is used. Both
        ''' walk the same list.
        ''' </summary>
        Public Overridable Shadows Function GetEnumerator() As Enumerator
            Return New Enumerator(Me)
        End Function

        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property

        Public Shared Function FromXml(ByVal Xml As String) As AbstractNamedReferenceSystemCollection
            Return CType(Serializer.FromXml(Xml, GetType(AbstractNamedReferenceSystemCollection)), AbstractNamedReferenceSystemCollection)
        End Function

        ''' <summary>
        ''' Thin typed wrapper over the list's own enumerator. Adding or removing items during
        ''' enumeration makes MoveNext throw InvalidOperationException.
        ''' </summary>
        Public Class Enumerator
            Implements System.Collections.IEnumerator

            Private _enumerator As System.Collections.IEnumerator

            Public Sub New(ByVal Collection As AbstractNamedReferenceSystemCollection)
                ' The cast reaches the base GetEnumerator. Calling the shadowing GetEnumerator
                ' here would construct another Enumerator and recurse until the stack overflows.
                Me._enumerator = CType(Collection, System.Collections.CollectionBase).GetEnumerator
            End Sub

            ''' <summary>
            ''' Throws InvalidOperationException before the first MoveNext and after MoveNext has
            ''' returned False.
            ''' </summary>
            Public Overridable ReadOnly Property Current() As AbstractNamedReferenceSystem
                Get
                    Return CType(Me._enumerator.Current, AbstractNamedReferenceSystem)
                End Get
            End Property

            ''' <summary>
            ''' Non-generic IEnumerator access goes through the typed Current, so both return the
            ''' same item.
            ''' </summary>
            Private ReadOnly Property System_Collections_IEnumerator_Current() As Object Implements System.Collections.IEnumerator.Current
                Get
                    Return Current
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

    ''' <summary>
    ''' Same shape and rules as AbstractNamedReferenceSystemCollection, for ItemsChoiceType1 values.
    ''' </summary>
    Public Class ItemsChoiceType1Collection
        Inherits System.Collections.CollectionBase

        Public Sub New()
        End Sub

        Public Overridable Default Property Item(ByVal index As Integer) As ItemsChoiceType1
            Get
                Return CType(List.Item(index), ItemsChoiceType1)
            End Get
            Set(ByVal Value As ItemsChoiceType1)
                List.Item(index) = Value
            End Set
        End Property

        ''' <summary>
        ''' Nothing in gives Nothing out, so the serializer writes no elements.
        ''' </summary>
        Public Shared Function ToArray(ByVal ItemsChoiceType1Collection As ItemsChoiceType1Collection) As ItemsChoiceType1()
            If (ItemsChoiceType1Collection Is Nothing) Then Return Nothing
            Return CType(ItemsChoiceType1Collection.InnerList.ToArray(GetType(ItemsChoiceType1)), ItemsChoiceType1())
        End Function

        ''' <summary>
        ''' Nothing in gives an empty collection, so a round trip turns Nothing into an empty
        ''' collection.
        ''' </summary>
        Public Shared Function FromArray(ByVal Array() As ItemsChoiceType1) As ItemsChoiceType1Collection
            Dim c As ItemsChoiceType1Collection = New ItemsChoiceType1Collection()
            If (Array Is Nothing) Then Return c
            Dim i As Integer
            For i = 0 To Array.GetLength(0) - 1
                c.Add(Array(i))
            Next i
            Return c
        End Function

        Public Overridable Function Add(ByVal ItemsChoiceType1 As ItemsChoiceType1) As Integer
            Return List.Add(ItemsChoiceType1)
        End Function

        Public Overridable Sub AddRange(ByVal ItemsChoiceType1Collection As ItemsChoiceType1Collection)
            ' Passing this same collection throws InvalidOperationException once the list changes
            ' during enumeration.
            Dim i As System.Collections.IEnumerator = ItemsChoiceType1Collection.GetEnumerator
            Dim [ItemsChoiceType1] As ItemsChoiceType1
            While (i.MoveNext)
                ItemsChoiceType1 = CType(i.Current, ItemsChoiceType1)
                List.Add(ItemsChoiceType1)
            End While
        End Sub

        Public Overridable Function Contains(ByVal ItemsChoiceType1 As ItemsChoiceType1) As Boolean
            Return List.Contains(ItemsChoiceType1)
        End Function

        ''' <summary>
        ''' Throws ArgumentException when the item is not in the list.
        ''' </summary>
        Public Overridable Sub Remove(ByVal ItemsChoiceType1 As ItemsChoiceType1)
            List.Remove(ItemsChoiceType1)
        End Sub

        Public Overridable Sub Insert(ByVal index As Integer, ByVal ItemsChoiceType1 As ItemsChoiceType1)
            List.Insert(index, ItemsChoiceType1)
        End Sub

        Public Overridable Function IndexOf(ByVal ItemsChoiceType1 As ItemsChoiceType1) As Integer
            Return List.IndexOf(ItemsChoiceType1)
        End Function

        Public Overridable Shadows Function GetEnumerator() As Enumerator
            Return New Enumerator(Me)
        End Function

        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property

        Public Shared Function FromXml(ByVal Xml As String) As ItemsChoiceType1Collection
            Return CType(Serializer.FromXml(Xml, GetType(ItemsChoiceType1Collection)), ItemsChoiceType1Collection)
        End Function

        Public Class Enumerator
            Implements System.Collections.IEnumerator

            Private _enumerator As System.Collections.IEnumerator

            Public Sub New(ByVal Collection As ItemsChoiceType1Collection)
                ' The cast reaches the base enumerator and avoids recursing through the shadowing
                ' GetEnumerator.
                Me._enumerator = CType(Collection, System.Collections.CollectionBase).GetEnumerator
            End Sub

            Public Overridable ReadOnly Property Current() As ItemsChoiceType1
                Get
                    Return CType(Me._enumerator.Current, ItemsChoiceType1)
                End Get
            End Property

            Private ReadOnly Property System_Collections_IEnumerator_Current() As Object Implements System.Collections.IEnumerator.Current
                Get
                    Return Current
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

    ''' <summary>
    ''' Same shape and rules as AbstractNamedReferenceSystemCollection, for ItemsChoiceType values.
    ''' </summary>
    Public Class ItemsChoiceTypeCollection
        Inherits System.Collections.CollectionBase

        Public Sub New()
        End Sub

        Public Overridable Default Property Item(ByVal index As Integer) As ItemsChoiceType
            Get
                Return CType(List.Item(index), ItemsChoiceType)
            End Get
            Set(ByVal Value As ItemsChoiceType)
                List.Item(index) = Value
            End Set
        End Property

        ''' <summary>
        ''' Nothing in gives Nothing out, so the serializer writes no elements.
        ''' </summary>
        Public Shared Function ToArray(ByVal ItemsChoiceTypeCollection As ItemsChoiceTypeCollection) As ItemsChoiceType()
            If (ItemsChoiceTypeCollection Is Nothing) Then Return Nothing
            Return CType(ItemsChoiceTypeCollection.InnerList.ToArray(GetType(ItemsChoiceType)), ItemsChoiceType())
        End Function

        ''' <summary>
        ''' Nothing in gives an empty collection, so a round trip turns Nothing into an empty
        ''' collection.
        ''' </summary>
        Public Shared Function FromArray(ByVal Array() As ItemsChoiceType) As ItemsChoiceTypeCollection
            Dim c As ItemsChoiceTypeCollection = New ItemsChoiceTypeCollection()
            If (Array Is Nothing) Then Return c
            Dim i As Integer
            For i = 0 To Array.GetLength(0) - 1
                c.Add(Array(i))
            Next i
            Return c
        End Function

        Public Overridable Function Add(ByVal ItemsChoiceType As ItemsChoiceType) As Integer
            Return List.Add(ItemsChoiceType)
        End Function

        Public Overridable Sub AddRange(ByVal ItemsChoiceTypeCollection As ItemsChoiceTypeCollection)
            ' Passing this same collection throws InvalidOperationException once the list changes
            ' during enumeration.
            Dim i As System.Collections.IEnumerator = ItemsChoiceTypeCollection.GetEnumerator
            Dim [ItemsChoiceType] As ItemsChoiceType
            While (i.MoveNext)
                ItemsChoiceType = CType(i.Current, ItemsChoiceType)
                List.Add(ItemsChoiceType)
            End While
        End Sub

        Public Overridable Function Contains(ByVal ItemsChoiceType As ItemsChoiceType) As Boolean
            Return List.Contains(ItemsChoiceType)
        End Function

        ''' <summary>
        ''' Throws ArgumentException when the item is not in the list.
        ''' </summary>
        Public Overridable Sub Remove(ByVal ItemsChoiceType As ItemsChoiceType)
            List.Remove(ItemsChoiceType)
        End Sub

        Public Overridable Sub Insert(ByVal index As Integer, ByVal ItemsChoiceType As ItemsChoiceType)
            List.Insert(index, ItemsChoiceType)
        End Sub

        Public Overridable Function IndexOf(ByVal ItemsChoiceType As ItemsChoiceType) As Integer
            Return List.IndexOf(ItemsChoiceType)
        End Function

        Public Overridable Shadows Function GetEnumerator() As Enumerator
            Return New Enumerator(Me)
        End Function

        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property

        Public Shared Function FromXml(ByVal Xml As String) As ItemsChoiceTypeCollection
            Return CType(Serializer.FromXml(Xml, GetType(ItemsChoiceTypeCollection)), ItemsChoiceTypeCollection)
        End Function

        Public Class Enumerator
            Implements System.Collections.IEnumerator

            Private _enumerator As System.Collections.IEnumerator

            Public Sub New(ByVal Collection As ItemsChoiceTypeCollection)
                ' The cast reaches the base enumerator and avoids recursing through the shadowing
                ' GetEnumerator.
                Me._enumerator = CType(Collection, System.Collections.CollectionBase).GetEnumerator
            End Sub

            Public Overridable ReadOnly Property Current() As ItemsChoiceType
                Get
                    Return CType(Me._enumerator.Current, ItemsChoiceType)
                End Get
            End Property

            Private ReadOnly Property System_Collections_IEnumerator_Current() As Object Implements System.Collections.IEnumerator.Current
                Get
                    Return Current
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

    ''' <summary>
    ''' Untyped variant: it holds any value except Nothing, and no casts are done on the way in or
    ''' out.
    ''' </summary>
    Public Class ObjectCollection
        Inherits System.Collections.CollectionBase

        Public Sub New()
        End Sub

        Public Overridable Default Property Item(ByVal index As Integer) As Object
            Get
                Return List.Item(index)
            End Get
            Set(ByVal Value As Object)
                List.Item(index) = Value
            End Set
        End Property

        ''' <summary>
        ''' Nothing in gives Nothing out. Otherwise it returns a new Object array in list order.
        ''' </summary>
        Public Shared Function ToArray(ByVal ObjectCollection As ObjectCollection) As Object()
            If (ObjectCollection Is Nothing) Then Return Nothing
            Return CType(ObjectCollection.InnerList.ToArray(GetType(Object)), Object())
        End Function

        ''' <summary>
        ''' Nothing in gives an empty collection. A Nothing element in the array makes Add throw
        ''' partway through.
        ''' </summary>
        Public Shared Function FromArray(ByVal Array() As Object) As ObjectCollection
            Dim c As ObjectCollection = New ObjectCollection()
            If (Array Is Nothing) Then Return c
            Dim i As Integer
            For i = 0 To Array.GetLength(0) - 1
                c.Add(Array(i))
            Next i
            Return c
        End Function

        Public Overridable Function Add(ByVal [Object] As Object) As Integer
            Return List.Add([Object])
        End Function

        Public Overridable Sub AddRange(ByVal ObjectCollection As ObjectCollection)
            ' Passing this same collection throws InvalidOperationException once the list changes
            ' during enumeration.
            Dim i As System.Collections.IEnumerator = ObjectCollection.GetEnumerator
            Dim [Object] As Object
            While (i.MoveNext)
                [Object] = i.Current
                List.Add([Object])
            End While
        End Sub

        ''' <summary>
        ''' Matching uses each value's Equals, so boxed numbers and strings match by value.
        ''' </summary>
        Public Overridable Function Contains(ByVal [Object] As Object) As Boolean
            Return List.Contains([Object])
        End Function

        ''' <summary>
        ''' Throws ArgumentException when the value is not in the list.
        ''' </summary>
        Public Overridable Sub Remove(ByVal [Object] As Object)
            List.Remove([Object])
        End Sub

        Public Overridable Sub Insert(ByVal index As Integer, ByVal [Object] As Object)
            List.Insert(index, [Object])
        End Sub

        Public Overridable Function IndexOf(ByVal [Object] As Object) As Integer
            Return List.IndexOf([Object])
        End Function

        Public Overridable Shadows Function GetEnumerator() As Enumerator
            Return New Enumerator(Me)
        End Function

        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property

        Public Shared Function FromXml(ByVal Xml As String) As ObjectCollection
            Return CType(Serializer.FromXml(Xml, GetType(ObjectCollection)), ObjectCollection)
        End Function

        Public Class Enumerator
            Implements System.Collections.IEnumerator

            Private _enumerator As System.Collections.IEnumerator

            Public Sub New(ByVal Collection As ObjectCollection)
                ' The cast reaches the base enumerator and avoids recursing through the shadowing
                ' GetEnumerator.
                Me._enumerator = CType(Collection, System.Collections.CollectionBase).GetEnumerator
            End Sub

            Public Overridable ReadOnly Property Current() As Object
                Get
                    Return Me._enumerator.Current
                End Get
            End Property

            Private ReadOnly Property System_Collections_IEnumerator_Current() As Object Implements System.Collections.IEnumerator.Current
                Get
                    Return Current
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

    ''' <summary>
    ''' Same shape and rules as AbstractNamedReferenceSystemCollection, for POIInfoType values.
    ''' </summary>
    Public Class POIInfoTypeCollection
        Inherits System.Collections.CollectionBase

        Public Sub New()
        End Sub

        Public Overridable Default Property Item(ByVal index As Integer) As POIInfoType
            Get
                Return CType(List.Item(index), POIInfoType)
            End Get
            Set(ByVal Value As POIInfoType)
                List.Item(index) = Value
            End Set
        End Property

        ''' <summary>
        ''' Nothing in gives Nothing out, so the serializer writes no elements.
        ''' </summary>
        Public Shared Function ToArray(ByVal POIInfoTypeCollection As POIInfoTypeCollection) As POIInfoType()
            If (POIInfoTypeCollection Is Nothing) Then Return Nothing
            Return CType(POIInfoTypeCollection.InnerList.ToArray(GetType(POIInfoType)), POIInfoType())
        End Function

        ''' <summary>
        ''' Nothing in gives an empty collection, so a round trip turns Nothing into an empty
        ''' collection.
        ''' </summary>
        Public Shared Function FromArray(ByVal Array() As POIInfoType) As POIInfoTypeCollection
            Dim c As POIInfoTypeCollection = New POIInfoTypeCollection()
            If (Array Is Nothing) Then Return c
            Dim i As Integer
            For i = 0 To Array.GetLength(0) - 1
                c.Add(Array(i))
            Next i
            Return c
        End Function

        Public Overridable Function Add(ByVal POIInfoType As POIInfoType) As Integer
            Return List.Add(POIInfoType)
        End Function

        Public Overridable Sub AddRange(ByVal POIInfoTypeCollection As POIInfoTypeCollection)
            ' Passing this same collection throws InvalidOperationException once the list changes
            ' during enumeration.
            Dim i As System.Collections.IEnumerator = POIInfoTypeCollection.GetEnumerator
            Dim [POIInfoType] As POIInfoType
            While (i.MoveNext)
                [POIInfoType] = CType(i.Current, POIInfoType)
                List.Add(POIInfoType)
            End While
        End Sub

        Public Overridable Function Contains(ByVal POIInfoType As POIInfoType) As Boolean
            Return List.Contains(POIInfoType)
        End Function

        ''' <summary>
        ''' Throws ArgumentException when the item is not in the list.
        ''' </summary>
        Public Overridable Sub Remove(ByVal POIInfoType As POIInfoType)
            List.Remove(POIInfoType)
        End Sub

        Public Overridable Sub Insert(ByVal index As Integer, ByVal POIInfoType As POIInfoType)
            List.Insert(index, POIInfoType)
        End Sub

        Public Overridable Function IndexOf(ByVal POIInfoType As POIInfoType) As Integer
            Return List.IndexOf(POIInfoType)
        End Function

        Public Overridable Shadows Function GetEnumerator() As Enumerator
            Return New Enumerator(Me)
        End Function

        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property

        Public Shared Function FromXml(ByVal Xml As String) As POIInfoTypeCollection
            Return CType(Serializer.FromXml(Xml, GetType(POIInfoTypeCollection)), POIInfoTypeCollection)
        End Function

        Public Class Enumerator
            Implements System.Collections.IEnumerator

            Private _enumerator As System.Collections.IEnumerator

            Public Sub New(ByVal Collection As POIInfoTypeCollection)
                ' The cast reaches the base enumerator and avoids recursing through the shadowing
                ' GetEnumerator.
                Me._enumerator = CType(Collection, System.Collections.CollectionBase).GetEnumerator
            End Sub

            Public Overridable ReadOnly Property Current() As POIInfoType
                Get
                    Return CType(Me._enumerator.Current, POIInfoType)
                End Get
            End Property

            Private ReadOnly Property System_Collections_IEnumerator_Current() As Object Implements System.Collections.IEnumerator.Current
                Get
                    Return Current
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

    ''' <summary>
    ''' Typed list behind RouteInstructionsListType. List order is instruction order along the
    ''' route.
    ''' </summary>
    Public Class RouteInstructionTypeCollection
        Inherits System.Collections.CollectionBase

        Public Sub New()
        End Sub

        Public Overridable Default Property Item(ByVal index As Integer) As RouteInstructionType
            Get
                Return CType(List.Item(index), RouteInstructionType)
            End Get
            Set(ByVal Value As RouteInstructionType)
                List.Item(index) = Value
            End Set
        End Property

        ''' <summary>
        ''' Nothing in gives Nothing out. Otherwise it returns a new array in route order, of length
        ''' Count.
        ''' </summary>
        Public Shared Function ToArray(ByVal RouteInstructionTypeCollection As RouteInstructionTypeCollection) As RouteInstructionType()
            If (RouteInstructionTypeCollection Is Nothing) Then Return Nothing
            Return CType(RouteInstructionTypeCollection.InnerList.ToArray(GetType(RouteInstructionType)), RouteInstructionType())
        End Function

        ''' <summary>
        ''' Nothing in gives an empty collection. A Nothing instruction in the array makes Add throw
        ''' partway through.
        ''' </summary>
        Public Shared Function FromArray(ByVal Array() As RouteInstructionType) As RouteInstructionTypeCollection
            Dim c As RouteInstructionTypeCollection = New RouteInstructionTypeCollection()
            If (Array Is Nothing) Then Return c
            Dim i As Integer
            For i = 0 To Array.GetLength(0) - 1
                c.Add(Array(i))
            Next i
            Return c
        End Function

        Public Overridable Function Add(ByVal RouteInstructionType As RouteInstructionType) As Integer
            Return List.Add(RouteInstructionType)
        End Function

        Public Overridable Sub AddRange(ByVal RouteInstructionTypeCollection As RouteInstructionTypeCollection)
            ' Appends in order. Passing this same collection throws InvalidOperationException once
            ' the list changes during enumeration.
            Dim i As System.Collections.IEnumerator = RouteInstructionTypeCollection.GetEnumerator
            Dim [RouteInstructionType] As RouteInstructionType
            While (i.MoveNext)
                [RouteInstructionType] = CType(i.Current, RouteInstructionType)
                List.Add(RouteInstructionType)
            End While
        End Sub

        ''' <summary>
        ''' RouteInstructionType does not override Equals, so this matches only the same instance.
        ''' </summary>
        Public Overridable Function Contains(ByVal RouteInstructionType As RouteInstructionType) As Boolean
            Return List.Contains(RouteInstructionType)
        End Function

        ''' <summary>
        ''' Removes the first occurrence of that instance. Throws ArgumentException when it is not
        ''' in the list.
        ''' </summary>
        Public Overridable Sub Remove(ByVal RouteInstructionType As RouteInstructionType)
            List.Remove(RouteInstructionType)
        End Sub

        ''' <summary>
        ''' The index may be from 0 to Count. Inserting at Count appends to the end of the route.
        ''' </summary>
        Public Overridable Sub Insert(ByVal index As Integer, ByVal RouteInstructionType As RouteInstructionType)
            List.Insert(index, RouteInstructionType)
        End Sub

        Public Overridable Function IndexOf(ByVal RouteInstructionType As RouteInstructionType) As Integer
            Return List.IndexOf(RouteInstructionType)
        End Function

        Public Overridable Shadows Function GetEnumerator() As Enumerator
            Return New Enumerator(Me)
        End Function

        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property

        Public Shared Function FromXml(ByVal Xml As String) As RouteInstructionTypeCollection
            Return CType(Serializer.FromXml(Xml, GetType(RouteInstructionTypeCollection)), RouteInstructionTypeCollection)
        End Function

        Public Class Enumerator
            Implements System.Collections.IEnumerator

            Private _enumerator As System.Collections.IEnumerator

            Public Sub New(ByVal Collection As RouteInstructionTypeCollection)
                ' The cast reaches the base enumerator and avoids recursing through the shadowing
                ' GetEnumerator.
                Me._enumerator = CType(Collection, System.Collections.CollectionBase).GetEnumerator
            End Sub

            Public Overridable ReadOnly Property Current() As RouteInstructionType
                Get
                    Return CType(Me._enumerator.Current, RouteInstructionType)
                End Get
            End Property

            Private ReadOnly Property System_Collections_IEnumerator_Current() As Object Implements System.Collections.IEnumerator.Current
                Get
                    Return Current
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
