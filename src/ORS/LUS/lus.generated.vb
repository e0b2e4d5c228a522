Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Namespace ORS.LUS

    ''' <summary>
    ''' Holds the ordered list of route instructions as one XML element. Each instruction is written
    ''' as a repeated RouteInstruction child, and format and lang are written as attributes. Xml and
    ''' FromXml convert the whole list to and from text through Serializer.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls"),  _
     System.Xml.Serialization.XmlRootAttribute("RouteInstructionsList", [Namespace]:="http://www.opengis.net/xls", IsNullable:=false)>  _
    Public Class RouteInstructionsListType
        Inherits AbstractDataType

        ''' <summary>
        ''' Backing store shared by both RouteInstruction properties. It stays Nothing until one of
        ''' them assigns it, so a new instance starts with no list at all rather than an empty one.
        ''' </summary>
        Private __RouteInstruction As RouteInstructionTypeCollection

        Private __format As String

        Private __lang As String

        ''' <summary>
        ''' Format defaults to "text/plain" here, so a list built in code carries
        ''' format="text/plain" unless a caller assigns another value or Nothing. A parsed document
        ''' that has its own format attribute replaces this default through the setter.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.format = "text/plain"
        End Sub

        ''' <summary>
        ''' Serialized view of the list. Each read copies the items into a new array through
        ''' ToArray, so replacing a slot of that array leaves the stored collection unchanged. A
        ''' Nothing store reads as Nothing, not as an empty array. Assigning replaces the store with
        ''' a new collection built by FromArray, and FromArray turns Nothing into an empty
        ''' collection.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("RouteInstruction", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
        Public Property _RouteInstruction() As RouteInstructionType()
            Get
                Return RouteInstructionTypeCollection.ToArray(__RouteInstruction)
            End Get
            Set(ByVal Value As RouteInstructionType())
                __RouteInstruction = RouteInstructionTypeCollection.FromArray(Value)
            End Set
        End Property

        ''' <summary>
        ''' Code-facing view that XML ignores. Reading it creates an empty collection when none
        ''' exists, so callers can Add without a null check. The same object is returned on every
        ''' read, so edits made through it appear in the next read of _RouteInstruction.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property RouteInstruction() As RouteInstructionTypeCollection
            Get
                If (__RouteInstruction Is Nothing) Then
                    __RouteInstruction = New RouteInstructionTypeCollection
                End If
                Return __RouteInstruction
            End Get
            Set(ByVal Value As RouteInstructionTypeCollection)
                ' Nothing may be stored here. After that, _RouteInstruction reads Nothing until
                ' this getter is read again and creates a new empty collection.
                __RouteInstruction = Value
            End Set
        End Property

        ''' <summary>
        ''' Plain unqualified attribute that is left out when Nothing. Other code decides how the
        ''' instruction text is interpreted.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property format() As String
            Get
                Return __format
            End Get
            Set(ByVal Value As String)
                __format = Value
            End Set
        End Property

        ''' <summary>
        ''' Written as a qualified attribute whose schema type is a language code, such as "en" or
        ''' "de-DE". No default is set, so it stays Nothing and is not written unless assigned.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="language", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
        Public Property lang() As String
            Get
                Return __lang
            End Get
            Set(ByVal Value As String)
                __lang = Value
            End Set
        End Property

        ''' <summary>
        ''' Passes Me.GetType() rather than a fixed type, so an instance of a subclass is serialized
        ''' as that subclass.
        ''' </summary>
        Public Overrides ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property

        ''' <summary>
        ''' The CType cast throws InvalidCastException if Serializer.FromXml returns an object of
        ''' another type, and it passes Nothing through as Nothing.
        ''' </summary>
        Public Shared Function FromXml(ByVal Xml As String) As RouteInstructionsListType
            Return CType(Serializer.FromXml(Xml, GetType(RouteInstructionsListType)), RouteInstructionsListType)
        End Function

        ''' <summary>
        ''' The setter discards its value, so a schema location read from a document is lost. Every
        ''' serialization writes the same fixed namespace-and-schema pair from the getter, whatever
        ''' was parsed.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute([Namespace]:="http://www.w3.org/2001/XMLSchema-instance")>  _
        Public Overrides Property schemaLocation() As String
            Set(ByVal Value As String)
            End Set
            Get
                Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/LocationUtilityService.xsd"
            End Get
        End Property

    End Class

    ''' <summary>
    ''' One step of a route. The instruction text, distance, geometry and bounding box are child
    ''' elements, and duration and description are attributes. This class has no base class, unlike
    ''' the list and geometry types, so Xml is declared Overridable here rather than Overrides.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls"),  _
     System.Xml.Serialization.XmlRootAttribute("RouteInstruction", [Namespace]:="http://www.opengis.net/xls", IsNullable:=false)>  _
    Public Class RouteInstructionType

        ''' <summary>
        ''' Has no serialization attribute, so Instruction is written as a child element named after
        ''' the property.
        ''' </summary>
        Private __Instruction As String

        ''' <summary>
        ''' Each object-valued field below follows one pattern. An underscore property exposes the
        ''' raw field to XML, and a plain property creates the value on first read.
        ''' </summary>
        Private __distance As DistanceType

        Private __RouteInstructionGeometry As RouteGeometryType

        Private __BoundingBox As EnvelopeType

        Private __duration As String

        Private __description As String

        Public Property Instruction() As String
            Get
                Return __Instruction
            End Get
            Set(ByVal Value As String)
                __Instruction = Value
            End Set
        End Property

        ''' <summary>
        ''' Serialized form of distance. It returns the raw field, so an unset distance stays
        ''' Nothing and the attributes give no distance element for it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("distance", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
        Public Property _distance() As DistanceType
            Get
                Return __distance
            End Get
            Set(ByVal Value As DistanceType)
                __distance = Value
            End Set
        End Property

        ''' <summary>
        ''' Lazy view for code. Reading it even once stores a new empty DistanceType. From then on
        ''' _distance is no longer Nothing and the empty object takes part in serialization. Test
        ''' _distance when you need to know whether a distance was actually present.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property distance() As DistanceType
            Get
                If (__distance Is Nothing) Then
                    __distance = New DistanceType
                End If
                Return __distance
            End Get
            Set(ByVal Value As DistanceType)
                ' Assigning Nothing here clears the value for serialization. The next read of this
                ' getter creates a fresh empty object again.
                __distance = Value
            End Set
        End Property

        ''' <summary>
        ''' Raw geometry for XML, element name RouteInstructionGeometry. Nothing means the element
        ''' is absent.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("RouteInstructionGeometry", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
        Public Property _RouteInstructionGeometry() As RouteGeometryType
            Get
                Return __RouteInstructionGeometry
            End Get
            Set(ByVal Value As RouteGeometryType)
                __RouteInstructionGeometry = Value
            End Set
        End Property

        ''' <summary>
        ''' Creates an empty RouteGeometryType on first read. As with distance, this turns an absent
        ''' geometry into a present but empty one for the serialized view.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property RouteInstructionGeometry() As RouteGeometryType
            Get
                If (__RouteInstructionGeometry Is Nothing) Then
                    __RouteInstructionGeometry = New RouteGeometryType
                End If
                Return __RouteInstructionGeometry
            End Get
            Set(ByVal Value As RouteGeometryType)
                __RouteInstructionGeometry = Value
            End Set
        End Property

        ''' <summary>
        ''' Raw envelope for XML under the element name BoundingBox. It is Nothing when the source
        ''' had none.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("BoundingBox", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
        Public Property _BoundingBox() As EnvelopeType
            Get
                Return __BoundingBox
            End Get
            Set(ByVal Value As EnvelopeType)
                __BoundingBox = Value
            End Set
        End Property

        ''' <summary>
        ''' Reading this getter creates an empty EnvelopeType, so check _BoundingBox first when an
        ''' absent box must stay absent.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property BoundingBox() As EnvelopeType
            Get
                If (__BoundingBox Is Nothing) Then
                    __BoundingBox = New EnvelopeType
                End If
                Return __BoundingBox
            End Get
            Set(ByVal Value As EnvelopeType)
                __BoundingBox = Value
            End Set
        End Property

        ''' <summary>
        ''' Typed as an XML schema duration, so the text is expected in that form. For example,
        ''' "PT1H5M" means one hour and five minutes. The string is stored unchanged; nothing here
        ''' parses or checks it.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="duration")>  _
        Public Property duration() As String
            Get
                Return __duration
            End Get
            Set(ByVal Value As String)
                __duration = Value
            End Set
        End Property

        ''' <summary>
        ''' Optional free-text attribute, left out of the output while Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property description() As String
            Get
                Return __description
            End Get
            Set(ByVal Value As String)
                __description = Value
            End Set
        End Property

        ''' <summary>
        ''' Overridable so a derived type can supply its own text. The runtime type is passed, so
        ''' derived members are serialized too.
        ''' </summary>
        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property

        ''' <summary>
        ''' Same cast pattern as the other FromXml methods: a result of another type throws
        ''' InvalidCastException.
        ''' </summary>
        Public Shared Function FromXml(ByVal Xml As String) As RouteInstructionType
            Return CType(Serializer.FromXml(Xml, GetType(RouteInstructionType)), RouteInstructionType)
        End Function

    End Class

    ''' <summary>
    ''' Refers to a route by the pair serviceID and routeID. Both are written as attributes, so the
    ''' handle becomes an element with attributes and no children.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls"),  _
     System.Xml.Serialization.XmlRootAttribute("RouteHandle", [Namespace]:="http://www.opengis.net/xls", IsNullable:=false)>  _
    Public Class RouteHandleType

        ''' <summary>
        ''' Has no default. An unassigned ID stays Nothing and is left out of the attribute list.
        ''' </summary>
        Private __serviceID As String

        Private __routeID As String

        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property serviceID() As String
            Get
                Return __serviceID
            End Get
            Set(ByVal Value As String)
                __serviceID = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property routeID() As String
            Get
                Return __routeID
            End Get
            Set(ByVal Value As String)
                __routeID = Value
            End Set
        End Property

        ''' <summary>
        ''' Serializes the handle on its own, with the fixed schemaLocation attribute included.
        ''' </summary>
        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property

        Public Shared Function FromXml(ByVal Xml As String) As RouteHandleType
            Return CType(Serializer.FromXml(Xml, GetType(RouteHandleType)), RouteHandleType)
        End Function

        ''' <summary>
        ''' Declared Overridable here because the class has no base that declares it. As in the list
        ''' type, the setter ignores its input and the getter always returns the same fixed string.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute([Namespace]:="http://www.w3.org/2001/XMLSchema-instance")>  _
        Public Overridable Property schemaLocation() As String
            Set(ByVal Value As String)
            End Set
            Get
                Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/LocationUtilityService.xsd"
            End Get
        End Property

    End Class

    ''' <summary>
    ''' Geometry of a route or of one instruction. It wraps a single line string, written as a
    ''' LineString child in the GML namespace instead of the class namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls"),  _
     System.Xml.Serialization.XmlRootAttribute("RouteGeometry", [Namespace]:="http://www.opengis.net/xls", IsNullable:=false)>  _
    Public Class RouteGeometryType
        Inherits AbstractDataType

        ''' <summary>
        ''' Raw line string. It stays Nothing until it is assigned or until the lazy LineString
        ''' getter is read.
        ''' </summary>
        Private __LineString As LineStringType

        ''' <summary>
        ''' The element is qualified with the GML namespace. A document that puts LineString in the
        ''' class namespace would not bind to this property.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("LineString", [Namespace]:="http://www.opengis.net/gml", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
        Public Property _LineString() As LineStringType
            Get
                Return __LineString
            End Get
            Set(ByVal Value As LineStringType)
                __LineString = Value
            End Set
        End Property

        ''' <summary>
        ''' Lazy view for code. The first read stores an empty LineStringType, which then becomes
        ''' visible through _LineString.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property LineString() As LineStringType
            Get
                If (__LineString Is Nothing) Then
                    __LineString = New LineStringType
                End If
                Return __LineString
            End Get
            Set(ByVal Value As LineStringType)
                __LineString = Value
            End Set
        End Property

        ''' <summary>
        ''' Overrides the base Xml, passing the runtime type to Serializer.
        ''' </summary>
        Public Overrides ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property

        ''' <summary>
        ''' Returns Nothing if Serializer.FromXml returns Nothing, and throws on a result of another
        ''' type.
        ''' </summary>
        Public Shared Function FromXml(ByVal Xml As String) As RouteGeometryType
            Return CType(Serializer.FromXml(Xml, GetType(RouteGeometryType)), RouteGeometryType)
        End Function

    End Class

#Region "Abstract Collection"

    ''' <summary>
    ''' Typed list built on CollectionBase. Every collection below repeats this shape and differs
    ''' only in its item type. All changes go through MyBase.List rather than InnerList, so the
    ''' CollectionBase insert, set, remove and validate hooks run for each change.
    ''' </summary>
    Public Class AbstractNamedReferenceSystemCollection
        Inherits System.Collections.CollectionBase

        ''' <summary>
        ''' The index must be from 0 to Count - 1, or the base list throws
        ''' ArgumentOutOfRangeException. The getter casts the stored object back to
        ''' AbstractNamedReferenceSystem.
        ''' </summary>
        Public Overridable Default Property Item(ByVal index As Integer) As AbstractNamedReferenceSystem
            Get
                Return CType(MyBase.List(index), AbstractNamedReferenceSystem)
            End Get
            Set(ByVal Value As AbstractNamedReferenceSystem)
                MyBase.List(index) = Value
            End Set
        End Property

        ''' <summary>
        ''' Nothing in gives Nothing out. Otherwise it returns a new array in list order, so a
        ''' three-item collection gives an array of length 3. Inside the body the parameter name
        ''' shadows the class name, so that name refers to the argument.
        ''' </summary>
        Public Shared Function ToArray(ByVal AbstractNamedReferenceSystemCollection As AbstractNamedReferenceSystemCollection) As AbstractNamedReferenceSystem()
            If (AbstractNamedReferenceSystemCollection Is Nothing) Then
                Return Nothing
            Else
                Return CType(AbstractNamedReferenceSystemCollection.InnerList.ToArray(GetType(AbstractNamedReferenceSystem)), AbstractNamedReferenceSystem())
            End If
        End Function

        ''' <summary>
        ''' Never returns Nothing. A Nothing array gives an empty collection, and elements that are
        ''' Nothing are added like any others, in array order.
        ''' </summary>
        Public Shared Function FromArray(ByVal Array As AbstractNamedReferenceSystem()) As AbstractNamedReferenceSystemCollection
            Dim Collection As AbstractNamedReferenceSystemCollection
            Collection = New AbstractNamedReferenceSystemCollection
            If (Array Is Nothing) Then
                Return Collection
            End If
            Dim Item As AbstractNamedReferenceSystem
            For Each Item In Array
                Collection.Add(Item)
            Next Item
            Return Collection
        End Function

        ''' <summary>
        ''' Returns the zero-based position of the new item, which equals the old Count. Adding to a
        ''' collection of two items returns 2.
        ''' </summary>
        Public Overridable Function Add(ByVal AbstractNamedReferenceSystem As AbstractNamedReferenceSystem) As Integer
            Return MyBase.List.Add(AbstractNamedReferenceSystem)
        End Function

        ''' <summary>
        ''' Appends items in the order the argument enumerates them. Passing Nothing throws
        ''' NullReferenceException when the loop starts. Passing this same collection throws
        ''' InvalidOperationException, because the list changes while it is being enumerated.
        ''' </summary>
        Public Overridable Sub AddRange(ByVal AbstractNamedReferenceSystemCollection As AbstractNamedReferenceSystemCollection)
            Dim Item As AbstractNamedReferenceSystem
            For Each Item In AbstractNamedReferenceSystemCollection
                MyBase.List.Add(Item)
            Next Item
        End Sub

        ''' <summary>
        ''' Compares with the items' Equals, which means reference identity unless the item type
        ''' overrides it.
        ''' </summary>
        Public Overridable Function Contains(ByVal AbstractNamedReferenceSystem As AbstractNamedReferenceSystem) As Boolean
            Return MyBase.List.Contains(AbstractNamedReferenceSystem)
        End Function

        ''' <summary>
        ''' Removes only the first match when the same item occurs more than once.
        ''' </summary>
        Public Overridable Sub Remove(ByVal AbstractNamedReferenceSystem As AbstractNamedReferenceSystem)
            MyBase.List.Remove(AbstractNamedReferenceSystem)
        End Sub

        ''' <summary>
        ''' The index may equal Count, which appends. A larger or negative index throws
        ''' ArgumentOutOfRangeException.
        ''' </summary>
        Public Overridable Sub Insert(ByVal index As Integer, ByVal AbstractNamedReferenceSystem As AbstractNamedReferenceSystem)
            MyBase.List.Insert(index, AbstractNamedReferenceSystem)
        End Sub

        ''' <summary>
        ''' Returns -1 when the item is absent, and the first position when it occurs more than
        ''' once.
        ''' </summary>
        Public Overridable Function IndexOf(ByVal AbstractNamedReferenceSystem As AbstractNamedReferenceSystem) As Integer
            Return MyBase.List.IndexOf(AbstractNamedReferenceSystem)
        End Function

        ''' <summary>
        ''' Shadows hides the base GetEnumerator, so For Each over a variable of this class yields
        ''' typed items. Through a CollectionBase or IEnumerable reference, the untyped base
        ''' enumerator runs instead.
        ''' </summary>
        Public Overridable Shadows Function GetEnumerator() As Enumerator
            Return New Enumerator(Me)
        End Function

        ''' <summary>
        ''' Typed wrapper over the base enumerator. It adds only the cast in Current and delegates
        ''' all movement.
        ''' </summary>
        Public Class Enumerator : Implements System.Collections.IEnumerator

            Private _enumerator As System.Collections.IEnumerator

            Public Sub New(ByVal Collection As AbstractNamedReferenceSystemCollection)
                ' The cast to CollectionBase reaches the base GetEnumerator. Calling
                ' Collection.GetEnumerator directly would bind to the shadowing method, build
                ' another Enumerator and recurse without end.
                Me._enumerator = CType(Collection, System.Collections.CollectionBase).GetEnumerator
            End Sub

            ''' <summary>
            ''' Valid only after MoveNext has returned True. Before the first move or past the end,
            ''' the wrapped enumerator throws InvalidOperationException.
            ''' </summary>
            Public Overridable ReadOnly Property Current() As AbstractNamedReferenceSystem
                Get
                    Return CType(Me._enumerator.Current, AbstractNamedReferenceSystem)
                End Get
            End Property

            ''' <summary>
            ''' Satisfies the untyped interface member by returning the typed Current, so both paths
            ''' give the same object.
            ''' </summary>
            Private ReadOnly Property IEnumerator_Current() As Object Implements System.Collections.IEnumerator.Current
                Get
                    Return Me.Current
                End Get
            End Property

            Public Overridable Sub Reset() Implements System.Collections.IEnumerator.Reset
                Me._enumerator.Reset()
            End Sub

            ''' <summary>
            ''' Returns False once the last item has been passed. It also throws if the collection
            ''' changed after this enumerator was created.
            ''' </summary>
            Public Overridable Function MoveNext() As Boolean Implements System.Collections.IEnumerator.MoveNext
                Return Me._enumerator.MoveNext
            End Function

        End Class

        ''' <summary>
        ''' Serializes the collection object itself, using its runtime type, rather than an array of
        ''' its items.
        ''' </summary>
        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property

        ''' <summary>
        ''' Rebuilds a whole collection from text. The cast fails with InvalidCastException if the
        ''' result is not this collection type.
        ''' </summary>
        Public Shared Function FromXml(ByVal Xml As String) As AbstractNamedReferenceSystemCollection
            Return CType(Serializer.FromXml(Xml, GetType(AbstractNamedReferenceSystemCollection)), AbstractNamedReferenceSystemCollection)
        End Function

    End Class

#End Region

    ''' <summary>
    ''' Same typed-list pattern, holding ItemsChoiceType1 values. ToArray and FromArray convert
    ''' between this list and the array form used by serializable properties.
    ''' </summary>
    Public Class ItemsChoiceType1Collection
        Inherits System.Collections.CollectionBase

        ''' <summary>
        ''' Reading or writing outside 0 to Count - 1 throws ArgumentOutOfRangeException from the
        ''' base list.
        ''' </summary>
        Public Overridable Default Property Item(ByVal index As Integer) As ItemsChoiceType1
            Get
                Return CType(MyBase.List(index), ItemsChoiceType1)
            End Get
            Set(ByVal Value As ItemsChoiceType1)
                MyBase.List(index) = Value
            End Set
        End Property

        ''' <summary>
        ''' A Nothing collection maps to Nothing rather than to an empty array. Each call builds a
        ''' new array.
        ''' </summary>
        Public Shared Function ToArray(ByVal ItemsChoiceType1Collection As ItemsChoiceType1Collection) As ItemsChoiceType1()
            If (ItemsChoiceType1Collection Is Nothing) Then
                Return Nothing
            Else
                Return CType(ItemsChoiceType1Collection.InnerList.ToArray(GetType(ItemsChoiceType1)), ItemsChoiceType1())
            End If
        End Function

        ''' <summary>
        ''' A Nothing array yields an empty collection, so the result can be used without a null
        ''' check.
        ''' </summary>
        Public Shared Function FromArray(ByVal Array As ItemsChoiceType1()) As ItemsChoiceType1Collection
            Dim Collection As ItemsChoiceType1Collection
            Collection = New ItemsChoiceType1Collection
            If (Array Is Nothing) Then
                Return Collection
            End If
            Dim Item As ItemsChoiceType1
            For Each Item In Array
                Collection.Add(Item)
            Next Item
            Return Collection
        End Function

        ''' <summary>
        ''' Returns the index the value was stored at, always the last position.
        ''' </summary>
        Public Overridable Function Add(ByVal ItemsChoiceType1 As ItemsChoiceType1) As Integer
            Return MyBase.List.Add(ItemsChoiceType1)
        End Function

        ''' <summary>
        ''' Iterates the argument with its typed enumerator. A Nothing argument or this same
        ''' instance throws, as in the other AddRange methods.
        ''' </summary>
        Public Overridable Sub AddRange(ByVal ItemsChoiceType1Collection As ItemsChoiceType1Collection)
            Dim Item As ItemsChoiceType1
            For Each Item In ItemsChoiceType1Collection
                MyBase.List.Add(Item)
            Next Item
        End Sub

        Public Overridable Function Contains(ByVal ItemsChoiceType1 As ItemsChoiceType1) As Boolean
            Return MyBase.List.Contains(ItemsChoiceType1)
        End Function

        Public Overridable Sub Remove(ByVal ItemsChoiceType1 As ItemsChoiceType1)
            MyBase.List.Remove(ItemsChoiceType1)
        End Sub

        Public Overridable Sub Insert(ByVal index As Integer, ByVal ItemsChoiceType1 As ItemsChoiceType1)
            MyBase.List.Insert(index, ItemsChoiceType1)
        End Sub

        ''' <summary>
        ''' Returns the first matching position, or -1.
        ''' </summary>
        Public Overridable Function IndexOf(ByVal ItemsChoiceType1 As ItemsChoiceType1) As Integer
            Return MyBase.List.IndexOf(ItemsChoiceType1)
        End Function

        ''' <summary>
        ''' Typed enumeration for For Each over this class; see the note on the first collection.
        ''' </summary>
        Public Overridable Shadows Function GetEnumerator() As Enumerator
            Return New Enumerator(Me)
        End Function

        Public Class Enumerator : Implements System.Collections.IEnumerator

            Private _enumerator As System.Collections.IEnumerator

            Public Sub New(ByVal Collection As ItemsChoiceType1Collection)
                ' Goes through CollectionBase to avoid calling the shadowing GetEnumerator on
                ' itself.
                Me._enumerator = CType(Collection, System.Collections.CollectionBase).GetEnumerator
            End Sub

            ''' <summary>
            ''' Casts the current element to ItemsChoiceType1. Read it only between a True MoveNext
            ''' and the end.
            ''' </summary>
            Public Overridable ReadOnly Property Current() As ItemsChoiceType1
                Get
                    Return CType(Me._enumerator.Current, ItemsChoiceType1)
                End Get
            End Property

            Private ReadOnly Property IEnumerator_Current() As Object Implements System.Collections.IEnumerator.Current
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

        ''' <summary>
        ''' Serializes this collection with its runtime type.
        ''' </summary>
        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property

        ''' <summary>
        ''' Parses text into a new ItemsChoiceType1Collection; a mismatched result type fails at the
        ''' cast.
        ''' </summary>
        Public Shared Function FromXml(ByVal Xml As String) As ItemsChoiceType1Collection
            Return CType(Serializer.FromXml(Xml, GetType(ItemsChoiceType1Collection)), ItemsChoiceType1Collection)
        End Function

    End Class

    ''' <summary>
    ''' Same pattern again, for ItemsChoiceType values.
    ''' </summary>
    Public Class ItemsChoiceTypeCollection
        Inherits System.Collections.CollectionBase

        Public Overridable Default Property Item(ByVal index As Integer) As ItemsChoiceType
            Get
                Return CType(MyBase.List(index), ItemsChoiceType)
            End Get
            Set(ByVal Value As ItemsChoiceType)
                MyBase.List(index) = Value
            End Set
        End Property

        ''' <summary>
        ''' Returns Nothing for a Nothing collection; otherwise a new array of Count elements.
        ''' </summary>
        Public Shared Function ToArray(ByVal ItemsChoiceTypeCollection As ItemsChoiceTypeCollection) As ItemsChoiceType()
            If (ItemsChoiceTypeCollection Is Nothing) Then
                Return Nothing
            Else
                Return CType(ItemsChoiceTypeCollection.InnerList.ToArray(GetType(ItemsChoiceType)), ItemsChoiceType())
            End If
        End Function

        ''' <summary>
        ''' Copies the array element by element. A later change to the array does not affect the
        ''' collection.
        ''' </summary>
        Public Shared Function FromArray(ByVal Array As ItemsChoiceType()) As ItemsChoiceTypeCollection
            Dim Collection As ItemsChoiceTypeCollection
            Collection = New ItemsChoiceTypeCollection
            If (Array Is Nothing) Then
                Return Collection
            End If
            Dim Item As ItemsChoiceType
            For Each Item In Array
                Collection.Add(Item)
            Next Item
            Return Collection
        End Function

        Public Overridable Function Add(ByVal ItemsChoiceType As ItemsChoiceType) As Integer
            Return MyBase.List.Add(ItemsChoiceType)
        End Function

        ''' <summary>
        ''' Passing Nothing throws NullReferenceException, and passing the same instance throws
        ''' InvalidOperationException during enumeration.
        ''' </summary>
        Public Overridable Sub AddRange(ByVal ItemsChoiceTypeCollection As ItemsChoiceTypeCollection)
            Dim Item As ItemsChoiceType
            For Each Item In ItemsChoiceTypeCollection
                MyBase.List.Add(Item)
            Next Item
        End Sub

        Public Overridable Function Contains(ByVal ItemsChoiceType As ItemsChoiceType) As Boolean
            Return MyBase.List.Contains(ItemsChoiceType)
        End Function

        Public Overridable Sub Remove(ByVal ItemsChoiceType As ItemsChoiceType)
            MyBase.List.Remove(ItemsChoiceType)
        End Sub

        ''' <summary>
        ''' An index of Count appends the value. Anything beyond that range throws.
        ''' </summary>
        Public Overridable Sub Insert(ByVal index As Integer, ByVal ItemsChoiceType As ItemsChoiceType)
            MyBase.List.Insert(index, ItemsChoiceType)
        End Sub

        Public Overridable Function IndexOf(ByVal ItemsChoiceType As ItemsChoiceType) As Integer
            Return MyBase.List.IndexOf(ItemsChoiceType)
        End Function

        ''' <summary>
        ''' Hides the base method so enumerating this type gives typed ItemsChoiceType values.
        ''' </summary>
        Public Overridable Shadows Function GetEnumerator() As Enumerator
            Return New Enumerator(Me)
        End Function

        Public Class Enumerator : Implements System.Collections.IEnumerator

            Private _enumerator As System.Collections.IEnumerator

            Public Sub New(ByVal Collection As ItemsChoiceTypeCollection)
                ' The base enumerator is fetched through a CollectionBase reference so that the
                ' shadowing method is not re-entered.
                Me._enumerator = CType(Collection, System.Collections.CollectionBase).GetEnumerator
            End Sub

            Public Overridable ReadOnly Property Current() As ItemsChoiceType
                Get
                    Return CType(Me._enumerator.Current, ItemsChoiceType)
                End Get
            End Property

            Private ReadOnly Property IEnumerator_Current() As Object Implements System.Collections.IEnumerator.Current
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

        ''' <summary>
        ''' Writes the whole collection through Serializer.
        ''' </summary>
        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property

        Public Shared Function FromXml(ByVal Xml As String) As ItemsChoiceTypeCollection
            Return CType(Serializer.FromXml(Xml, GetType(ItemsChoiceTypeCollection)), ItemsChoiceTypeCollection)
        End Function

    End Class


    ''' <summary>
    ''' Untyped variant of the pattern. Because the item type is Object, every CType here is a no-op
    ''' and any value, including Nothing, can be stored.
    ''' </summary>
    Public Class ObjectCollection
        Inherits System.Collections.CollectionBase

        Public Overridable Default Property Item(ByVal index As Integer) As Object
            Get
                ' Returns the stored reference as-is; the cast changes nothing.
                Return CType(MyBase.List(index), Object)
            End Get
            Set(ByVal Value As Object)
                MyBase.List(index) = Value
            End Set
        End Property

        ''' <summary>
        ''' Because the element type is Object, the ToArray copy cannot fail a type check. An empty
        ''' collection gives an empty array, and Nothing gives Nothing.
        ''' </summary>
        Public Shared Function ToArray(ByVal ObjectCollection As ObjectCollection) As Object()
            If (ObjectCollection Is Nothing) Then
                Return Nothing
            Else
                Return CType(ObjectCollection.InnerList.ToArray(GetType(Object)), Object())
            End If
        End Function

        Public Shared Function FromArray(ByVal Array As Object()) As ObjectCollection
            Dim Collection As ObjectCollection
            Collection = New ObjectCollection
            If (Array Is Nothing) Then
                Return Collection
            End If
            Dim Item As Object
            For Each Item In Array
                Collection.Add(Item)
            Next Item
            Return Collection
        End Function

        ''' <summary>
        ''' The brackets are needed because Object is a keyword; [Object] is an ordinary parameter
        ''' name here.
        ''' </summary>
        Public Overridable Function Add(ByVal [Object] As Object) As Integer
            Return MyBase.List.Add([Object])
        End Function

        ''' <summary>
        ''' The loop variable is also named [Object]. Passing Nothing throws, and passing this same
        ''' instance throws, because the list grows while it is being enumerated.
        ''' </summary>
        Public Overridable Sub AddRange(ByVal ObjectCollection As ObjectCollection)
            Dim [Object] As Object
            For Each [Object] In ObjectCollection
                MyBase.List.Add([Object])
            Next [Object]
        End Sub

        ''' <summary>
        ''' Compares with Equals on whatever values are stored, so boxed values compare by value and
        ''' other objects by their own Equals.
        ''' </summary>
        Public Overridable Function Contains(ByVal [Object] As Object) As Boolean
            Return MyBase.List.Contains([Object])
        End Function

        Public Overridable Sub Remove(ByVal [Object] As Object)
            MyBase.List.Remove([Object])
        End Sub

        Public Overridable Sub Insert(ByVal index As Integer, ByVal [Object] As Object)
            MyBase.List.Insert(index, [Object])
        End Sub

        Public Overridable Function IndexOf(ByVal [Object] As Object) As Integer
            Return MyBase.List.IndexOf([Object])
        End Function

        ''' <summary>
        ''' Enumerating through this method gives the same untyped items as the base enumerator.
        ''' </summary>
        Public Overridable Shadows Function GetEnumerator() As Enumerator
            Return New Enumerator(Me)
        End Function

        Public Class Enumerator : Implements System.Collections.IEnumerator

            Private _enumerator As System.Collections.IEnumerator

            Public Sub New(ByVal Collection As ObjectCollection)
                ' The cast to CollectionBase is needed here too, so this constructor does not call
                ' back into the shadowing GetEnumerator.
                Me._enumerator = CType(Collection, System.Collections.CollectionBase).GetEnumerator
            End Sub

            Public Overridable ReadOnly Property Current() As Object
                Get
                    Return CType(Me._enumerator.Current, Object)
                End Get
            End Property

            Private ReadOnly Property IEnumerator_Current() As Object Implements System.Collections.IEnumerator.Current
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

        ''' <summary>
        ''' Serializes the collection with its runtime type. Whether arbitrary stored objects
        ''' serialize depends on their own types.
        ''' </summary>
        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property

        ''' <summary>
        ''' Parses text into a new ObjectCollection, with the same cast rule as the other FromXml
        ''' methods.
        ''' </summary>
        Public Shared Function FromXml(ByVal Xml As String) As ObjectCollection
            Return CType(Serializer.FromXml(Xml, GetType(ObjectCollection)), ObjectCollection)
        End Function

    End Class

    ''' <summary>
    ''' Same typed-list pattern for POIInfoType items.
    ''' </summary>
    Public Class POIInfoTypeCollection
        Inherits System.Collections.CollectionBase

        Public Overridable Default Property Item(ByVal index As Integer) As POIInfoType
            Get
                Return CType(MyBase.List(index), POIInfoType)
            End Get
            Set(ByVal Value As POIInfoType)
                MyBase.List(index) = Value
            End Set
        End Property

        ''' <summary>
        ''' Returns a new POIInfoType array in list order, or Nothing for a Nothing collection.
        ''' </summary>
        Public Shared Function ToArray(ByVal POIInfoTypeCollection As POIInfoTypeCollection) As POIInfoType()
            If (POIInfoTypeCollection Is Nothing) Then
                Return Nothing
            Else
                Return CType(POIInfoTypeCollection.InnerList.ToArray(GetType(POIInfoType)), POIInfoType())
            End If
        End Function

        ''' <summary>
        ''' Maps a Nothing array to an empty collection and copies the other elements in order.
        ''' </summary>
        Public Shared Function FromArray(ByVal Array As POIInfoType()) As POIInfoTypeCollection
            Dim Collection As POIInfoTypeCollection
            Collection = New POIInfoTypeCollection
            If (Array Is Nothing) Then
                Return Collection
            End If
            Dim Item As POIInfoType
            For Each Item In Array
                Collection.Add(Item)
            Next Item
            Return Collection
        End Function

        Public Overridable Function Add(ByVal POIInfoType As POIInfoType) As Integer
            Return MyBase.List.Add(POIInfoType)
        End Function

        ''' <summary>
        ''' Appends every item of the argument, which must not be Nothing or this same instance.
        ''' </summary>
        Public Overridable Sub AddRange(ByVal POIInfoTypeCollection As POIInfoTypeCollection)
            Dim Item As POIInfoType
            For Each Item In POIInfoTypeCollection
                MyBase.List.Add(Item)
            Next Item
        End Sub

        Public Overridable Function Contains(ByVal POIInfoType As POIInfoType) As Boolean
            Return MyBase.List.Contains(POIInfoType)
        End Function

        Public Overridable Sub Remove(ByVal POIInfoType As POIInfoType)
            MyBase.List.Remove(POIInfoType)
        End Sub

        ''' <summary>
        ''' Inserting at index i shifts the items from i onward up by one. For example, inserting at
        ''' 0 into [a, b] gives [new, a, b].
        ''' </summary>
        Public Overridable Sub Insert(ByVal index As Integer, ByVal POIInfoType As POIInfoType)
            MyBase.List.Insert(index, POIInfoType)
        End Sub

        Public Overridable Function IndexOf(ByVal POIInfoType As POIInfoType) As Integer
            Return MyBase.List.IndexOf(POIInfoType)
        End Function

        Public Overridable Shadows Function GetEnumerator() As Enumerator
            Return New Enumerator(Me)
        End Function

        Public Class Enumerator : Implements System.Collections.IEnumerator

            Private _enumerator As System.Collections.IEnumerator

            Public Sub New(ByVal Collection As POIInfoTypeCollection)
                ' Wraps the base enumerator through a CollectionBase reference to avoid recursing
                ' into the shadowing GetEnumerator.
                Me._enumerator = CType(Collection, System.Collections.CollectionBase).GetEnumerator
            End Sub

            Public Overridable ReadOnly Property Current() As POIInfoType
                Get
                    Return CType(Me._enumerator.Current, POIInfoType)
                End Get
            End Property

            Private ReadOnly Property IEnumerator_Current() As Object Implements System.Collections.IEnumerator.Current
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

        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property

        ''' <summary>
        ''' Rebuilds a POIInfoTypeCollection from text. The cast throws if Serializer returns
        ''' another type.
        ''' </summary>
        Public Shared Function FromXml(ByVal Xml As String) As POIInfoTypeCollection
            Return CType(Serializer.FromXml(Xml, GetType(POIInfoTypeCollection)), POIInfoTypeCollection)
        End Function

    End Class

    ''' <summary>
    ''' Storage behind RouteInstructionsListType.RouteInstruction. Its item order is the order in
    ''' which the RouteInstruction elements are written and read, so it is the order of the steps
    ''' along the route.
    ''' </summary>
    Public Class RouteInstructionTypeCollection
        Inherits System.Collections.CollectionBase

        ''' <summary>
        ''' Replacing an item at an index keeps its position in the route. An index outside 0 to
        ''' Count - 1 throws.
        ''' </summary>
        Public Overridable Default Property Item(ByVal index As Integer) As RouteInstructionType
            Get
                Return CType(MyBase.List(index), RouteInstructionType)
            End Get
            Set(ByVal Value As RouteInstructionType)
                MyBase.List(index) = Value
            End Set
        End Property

        ''' <summary>
        ''' Called by the _RouteInstruction getter on every read. That is why each read returns a
        ''' fresh array and a missing list reads as Nothing.
        ''' </summary>
        Public Shared Function ToArray(ByVal RouteInstructionTypeCollection As RouteInstructionTypeCollection) As RouteInstructionType()
            If (RouteInstructionTypeCollection Is Nothing) Then
                Return Nothing
            Else
                Return CType(RouteInstructionTypeCollection.InnerList.ToArray(GetType(RouteInstructionType)), RouteInstructionType())
            End If
        End Function

        ''' <summary>
        ''' Called by the _RouteInstruction setter. A Nothing array becomes an empty collection, so
        ''' after assignment the list is never Nothing.
        ''' </summary>
        Public Shared Function FromArray(ByVal Array As RouteInstructionType()) As RouteInstructionTypeCollection
            Dim Collection As RouteInstructionTypeCollection
            Collection = New RouteInstructionTypeCollection
            If (Array Is Nothing) Then
                Return Collection
            End If
            Dim Item As RouteInstructionType
            For Each Item In Array
                Collection.Add(Item)
            Next Item
            Return Collection
        End Function

        Public Overridable Function Add(ByVal RouteInstructionType As RouteInstructionType) As Integer
            Return MyBase.List.Add(RouteInstructionType)
        End Function

        ''' <summary>
        ''' Appends the other list's steps after the existing ones. The argument must not be Nothing
        ''' or this same instance.
        ''' </summary>
        Public Overridable Sub AddRange(ByVal RouteInstructionTypeCollection As RouteInstructionTypeCollection)
            Dim Item As RouteInstructionType
            For Each Item In RouteInstructionTypeCollection
                MyBase.List.Add(Item)
            Next Item
        End Sub

        Public Overridable Function Contains(ByVal RouteInstructionType As RouteInstructionType) As Boolean
            Return MyBase.List.Contains(RouteInstructionType)
        End Function

        Public Overridable Sub Remove(ByVal RouteInstructionType As RouteInstructionType)
            MyBase.List.Remove(RouteInstructionType)
        End Sub

        ''' <summary>
        ''' An index of Count appends the step. Any larger index throws ArgumentOutOfRangeException.
        ''' </summary>
        Public Overridable Sub Insert(ByVal index As Integer, ByVal RouteInstructionType As RouteInstructionType)
            MyBase.List.Insert(index, RouteInstructionType)
        End Sub

        ''' <summary>
        ''' Finds the first position of the given instruction object, or returns -1. Two distinct
        ''' but equal-looking instructions do not match, because RouteInstructionType does not
        ''' override Equals here.
        ''' </summary>
        Public Overridable Function IndexOf(ByVal RouteInstructionType As RouteInstructionType) As Integer
            Return MyBase.List.IndexOf(RouteInstructionType)
        End Function

        ''' <summary>
        ''' Allows For Each over the list to yield RouteInstructionType directly, in route order.
        ''' </summary>
        Public Overridable Shadows Function GetEnumerator() As Enumerator
            Return New Enumerator(Me)
        End Function

        Public Class Enumerator : Implements System.Collections.IEnumerator

            Private _enumerator As System.Collections.IEnumerator

            Public Sub New(ByVal Collection As RouteInstructionTypeCollection)
                ' Uses the base enumerator through a CollectionBase reference to avoid recursion
                ' into the shadowing method.
                Me._enumerator = CType(Collection, System.Collections.CollectionBase).GetEnumerator
            End Sub

            Public Overridable ReadOnly Property Current() As RouteInstructionType
                Get
                    Return CType(Me._enumerator.Current, RouteInstructionType)
                End Get
            End Property

            Private ReadOnly Property IEnumerator_Current() As Object Implements System.Collections.IEnumerator.Current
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

        ''' <summary>
        ''' Serializes the bare collection. This differs from the Xml of RouteInstructionsListType,
        ''' which also writes format, lang and schemaLocation.
        ''' </summary>
        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property

        ''' <summary>
        ''' Parses a serialized collection, not a RouteInstructionsList element; use
        ''' RouteInstructionsListType.FromXml for that.
        ''' </summary>
        Public Shared Function FromXml(ByVal Xml As String) As RouteInstructionTypeCollection
            Return CType(Serializer.FromXml(Xml, GetType(RouteInstructionTypeCollection)), RouteInstructionTypeCollection)
        End Function

    End Class

    ''' <summary>
    ''' Same typed-list pattern for StreetNameType items.
    ''' </summary>
    Public Class StreetNameTypeCollection
        Inherits System.Collections.CollectionBase

        Public Overridable Default Property Item(ByVal index As Integer) As StreetNameType
            Get
                Return CType(MyBase.List(index), StreetNameType)
            End Get
            Set(ByVal Value As StreetNameType)
                MyBase.List(index) = Value
            End Set
        End Property

        ''' <summary>
        ''' A Nothing collection gives Nothing. Otherwise a new array holds the street names in list
        ''' order.
        ''' </summary>
        Public Shared Function ToArray(ByVal StreetNameTypeCollection As StreetNameTypeCollection) As StreetNameType()
            If (StreetNameTypeCollection Is Nothing) Then
                Return Nothing
            Else
                Return CType(StreetNameTypeCollection.InnerList.ToArray(GetType(StreetNameType)), StreetNameType())
            End If
        End Function

        ''' <summary>
        ''' Copies the street names from the array in order, treating a Nothing array as empty.
        ''' </summary>
        Public Shared Function FromArray(ByVal Array As StreetNameType()) As StreetNameTypeCollection
            Dim Collection As StreetNameTypeCollection
            Collection = New StreetNameTypeCollection
            If (Array Is Nothing) Then
                Return Collection
            End If
            Dim Item As StreetNameType
            For Each Item In Array
                Collection.Add(Item)
            Next Item
            Return Collection
        End Function

        Public Overridable Function Add(ByVal StreetNameType As StreetNameType) As Integer
            Return MyBase.List.Add(StreetNameType)
        End Function

        ''' <summary>
        ''' Appends every street name of the argument. A Nothing argument or this same collection
        ''' throws, as in the other collections.
        ''' </summary>
        Public Overridable Sub AddRange(ByVal StreetNameTypeCollection As StreetNameTypeCollection)
            Dim Item As StreetNameType
            For Each Item In StreetNameTypeCollection
                MyBase.List.Add(Item)
            Next Item
        End Sub

        Public Overridable Function Contains(ByVal StreetNameType As StreetNameType) As Boolean
            Return MyBase.List.Contains(StreetNameType)
        End Function

        ''' <summary>
        ''' Removes the first occurrence only, found through Equals.
        ''' </summary>
        Public Overridable Sub Remove(ByVal StreetNameType As StreetNameType)
            MyBase.List.Remove(StreetNameType)
        End Sub

        Public Overridable Sub Insert(ByVal index As Integer, ByVal StreetNameType As StreetNameType)
            MyBase.List.Insert(index, StreetNameType)
        End Sub

        Public Overridable Function IndexOf(ByVal StreetNameType As StreetNameType) As Integer
            Return MyBase.List.IndexOf(StreetNameType)
        End Function

        Public Overridable Shadows Function GetEnumerator() As Enumerator
            Return New Enumerator(Me)
        End Function

        Public Class Enumerator : Implements System.Collections.IEnumerator

            Private _enumerator As System.Collections.IEnumerator

            Public Sub New(ByVal Collection As StreetNameTypeCollection)
                ' Obtains the base enumerator through a CollectionBase reference, so the shadowing
                ' GetEnumerator is not called again.
                Me._enumerator = CType(Collection, System.Collections.CollectionBase).GetEnumerator
            End Sub

            Public Overridable ReadOnly Property Current() As StreetNameType
                Get
                    Return CType(Me._enumerator.Current, StreetNameType)
                End Get
            End Property

            Private ReadOnly Property IEnumerator_Current() As Object Implements System.Collections.IEnumerator.Current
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

        ''' <summary>
        ''' Writes the collection through Serializer with its runtime type.
        ''' </summary>
        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property

        ''' <summary>
        ''' Parses text into a new StreetNameTypeCollection. A result of another type fails the
        ''' cast.
        ''' </summary>
        Public Shared Function FromXml(ByVal Xml As String) As StreetNameTypeCollection
            Return CType(Serializer.FromXml(Xml, GetType(StreetNameTypeCollection)), StreetNameTypeCollection)
        End Function

    End Class

End Namespace
