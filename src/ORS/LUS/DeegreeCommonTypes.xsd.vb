Option Explicit On
Option Strict On

Imports System
Imports System.Xml.Serialization
Imports System.Xml.Schema
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.CodeDom.Compiler

Namespace ORS.LUS
    ''' <summary>
    ''' Root of the gml hierarchy. The XmlInclude list tells XmlSerializer which derived types may
    ''' appear, marked with xsi:type, where a base type is declared. A new subclass must be listed
    ''' here and on its base classes, or serializing it through a base-typed member throws
    ''' InvalidOperationException.
    ''' </summary>
    <XmlTypeAttribute(Namespace:="http://www.opengis.net/gml")> _
    <XmlIncludeAttribute(GetType(CircularArcType))> _
    <XmlIncludeAttribute(GetType(EllipseType))> _
    <XmlIncludeAttribute(GetType(AbstractRingType))> _
    <XmlIncludeAttribute(GetType(AbstractGeometryType))> _
    <XmlIncludeAttribute(GetType(AbstractCurveType))> _
    <XmlIncludeAttribute(GetType(PointType))> _
    <XmlIncludeAttribute(GetType(PolygonType))> _
    <XmlIncludeAttribute(GetType(AbstractSurfaceType))> _
    <XmlIncludeAttribute(GetType(AbstractGeometricPrimitiveType))> _
    <XmlIncludeAttribute(GetType(LinearRingType))> _
    <XmlIncludeAttribute(GetType(LineStringType))> _
    <XmlIncludeAttribute(GetType(MultiPolygonType))> _
    <XmlIncludeAttribute(GetType(AbstractGeometricAggregateType))> _
    <XmlIncludeAttribute(GetType(EnvelopeType))> _
    <Serializable()> _
    <DebuggerStepThrough()> _
    <DesignerCategoryAttribute("code")> _
    <GeneratedCodeAttribute("Director", "0.0.57.0")> _
    Public MustInherit Class AbstractGMLType

        Private __id As String

        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Written as a namespace-qualified attribute with the ID datatype. To be schema-valid, the
        ''' value must be an NCName that is unique within the document.
        ''' </summary>
        <XmlAttributeAttribute(Form:=XmlSchemaForm.Qualified, DataType:="ID")> _
        Public Property id() As String
            Get
                Return Me.__id
            End Get
            Set(ByVal Value As String)
                Me.__id = Value
            End Set
        End Property

        ''' <summary>
        ''' Every subclass overrides this with the same body. Because of Me.GetType, the runtime
        ''' type decides the element content.
        ''' </summary>
        Public Overridable ReadOnly Property Xml As String
            Get
                Dim Result As String = Serializer.ToXml(Me, Me.GetType)
                Return Result
            End Get
        End Property

        Public Shared Function FromXml(ByVal Xml As String) As AbstractGMLType
            Dim Result As AbstractGMLType
            Result = CType(Serializer.FromXml(Xml, GetType(AbstractGMLType)), AbstractGMLType)
            Return Result
        End Function

    End Class

    ''' <summary>
    ''' LineStringType is the only curve registered here. EllipseType and CircularArcType derive
    ''' from AbstractGeometricPrimitiveType directly.
    ''' </summary>
    <XmlIncludeAttribute(GetType(LineStringType))> _
       <XmlTypeAttribute(Namespace:="http://www.opengis.net/gml")> _
       <Serializable()> _
       <DebuggerStepThrough()> _
       <DesignerCategoryAttribute("code")> _
       <GeneratedCodeAttribute("Director", "0.0.57.0")> _
       Public MustInherit Class AbstractCurveType
        Inherits AbstractGeometricPrimitiveType

        Public Sub New()
            MyBase.New()
        End Sub

        Public Overrides ReadOnly Property Xml() As String
            Get
                Dim Result As String = Serializer.ToXml(Me, Me.GetType)
                Return Result
            End Get
        End Property

        Public Shared Shadows Function FromXml(ByVal Xml As String) As AbstractCurveType
            Dim Result As AbstractCurveType
            Result = CType(Serializer.FromXml(Xml, GetType(AbstractCurveType)), AbstractCurveType)
            Return Result
        End Function

    End Class

    <XmlIncludeAttribute(GetType(PolygonType))> _
       <XmlIncludeAttribute(GetType(AbstractSurfaceType))> _
       <XmlIncludeAttribute(GetType(EllipseType))> _
       <XmlIncludeAttribute(GetType(CircularArcType))> _
       <XmlIncludeAttribute(GetType(LineStringType))> _
       <XmlIncludeAttribute(GetType(AbstractCurveType))> _
       <XmlIncludeAttribute(GetType(PointType))> _
       <XmlTypeAttribute(Namespace:="http://www.opengis.net/gml")> _
       <Serializable()> _
       <DebuggerStepThrough()> _
       <DesignerCategoryAttribute("code")> _
       <GeneratedCodeAttribute("Director", "0.0.57.0")> _
       Public MustInherit Class AbstractGeometricPrimitiveType
        Inherits AbstractGeometryType

        Public Sub New()
            MyBase.New()
        End Sub

        Public Overrides ReadOnly Property Xml() As String
            Get
                Dim Result As String = Serializer.ToXml(Me, Me.GetType)
                Return Result
            End Get
        End Property

        ''' <summary>
        ''' Each class has its own shadowing FromXml typed to that class. Call the one that matches
        ''' the expected root type.
        ''' </summary>
        Public Shared Shadows Function FromXml(ByVal Xml As String) As AbstractGeometricPrimitiveType
            Dim Result As AbstractGeometricPrimitiveType
            Result = CType(Serializer.FromXml(Xml, GetType(AbstractGeometricPrimitiveType)), AbstractGeometricPrimitiveType)
            Return Result
        End Function

    End Class

    <XmlIncludeAttribute(GetType(MultiPolygonType))> _
       <XmlIncludeAttribute(GetType(EnvelopeType))> _
       <XmlIncludeAttribute(GetType(EllipseType))> _
       <XmlIncludeAttribute(GetType(CircularArcType))> _
       <XmlIncludeAttribute(GetType(LineStringType))> _
       <XmlIncludeAttribute(GetType(AbstractCurveType))> _
       <XmlIncludeAttribute(GetType(PointType))> _
       <XmlIncludeAttribute(GetType(PolygonType))> _
       <XmlIncludeAttribute(GetType(AbstractSurfaceType))> _
       <XmlIncludeAttribute(GetType(AbstractGeometricPrimitiveType))> _
       <XmlIncludeAttribute(GetType(LinearRingType))> _
       <XmlIncludeAttribute(GetType(AbstractRingType))> _
       <XmlIncludeAttribute(GetType(AbstractGeometricAggregateType))> _
       <XmlTypeAttribute(Namespace:="http://www.opengis.net/gml")> _
       <Serializable()> _
       <DebuggerStepThrough()> _
       <DesignerCategoryAttribute("code")> _
       <GeneratedCodeAttribute("Director", "0.0.57.0")> _
       Public MustInherit Class AbstractGeometryType
        Inherits AbstractGMLType

        ''' <summary>
        ''' gid is an unqualified attribute, unlike the qualified id inherited from AbstractGMLType.
        ''' </summary>
        Private __gid As String

        Private __srsName As String

        Public Sub New()
            MyBase.New()
        End Sub

        <XmlAttributeAttribute()> _
        Public Property gid() As String
            Get
                Return Me.__gid
            End Get
            Set(ByVal Value As String)
                Me.__gid = Value
            End Set
        End Property

        ''' <summary>
        ''' Applies to the whole geometry. DirectPositionType carries its own srsName for a single
        ''' position.
        ''' </summary>
        <XmlAttributeAttribute(DataType:="anyURI")> _
        Public Property srsName() As String
            Get
                Return Me.__srsName
            End Get
            Set(ByVal Value As String)
                Me.__srsName = Value
            End Set
        End Property

        Public Overrides ReadOnly Property Xml() As String
            Get
                Dim Result As String = Serializer.ToXml(Me, Me.GetType)
                Return Result
            End Get
        End Property

        Public Shared Shadows Function FromXml(ByVal Xml As String) As AbstractGeometryType
            Dim Result As AbstractGeometryType
            Result = CType(Serializer.FromXml(Xml, GetType(AbstractGeometryType)), AbstractGeometryType)
            Return Result
        End Function

    End Class

    ''' <summary>
    ''' Ordered sequence of positions, each written as a separate pos element in list order.
    ''' </summary>
    <XmlTypeAttribute(Namespace:="http://www.opengis.net/gml")> _
    <Serializable()> _
    <DebuggerStepThrough()> _
    <DesignerCategoryAttribute("code")> _
    <GeneratedCodeAttribute("Director", "0.0.57.0")> _
    Public Class LineStringType
        Inherits AbstractCurveType

        Private __pos As DirectPositionTypeCollection

        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Serializer view. Every read returns a new array copied from the collection, and every
        ''' assignment builds a new collection, so edits to a returned array are lost. Both Nothing
        ''' and an empty collection produce no pos elements.
        ''' </summary>
        <XmlElementAttribute("pos", Form:=XmlSchemaForm.Qualified)> _
        Public Property _pos() As DirectPositionType()
            Get
                Return DirectPositionTypeCollection.ToArray(__pos)
            End Get
            Set(ByVal value As DirectPositionType())
                __pos = DirectPositionTypeCollection.FromArray(value)
            End Set
        End Property

        ''' <summary>
        ''' Never returns Nothing. Add positions through this collection rather than through _pos.
        ''' </summary>
        <XmlIgnore()> _
        Public Property pos() As DirectPositionTypeCollection
            Get
                If (__pos Is Nothing) Then
                    __pos = New DirectPositionTypeCollection
                End If
                Return __pos
            End Get
            Set(ByVal value As DirectPositionTypeCollection)
                __pos = value
            End Set
        End Property

        Public Overrides ReadOnly Property Xml() As String
            Get
                Dim Result As String = Serializer.ToXml(Me, Me.GetType)
                Return Result
            End Get
        End Property

        Public Shared Shadows Function FromXml(ByVal Xml As String) As LineStringType
            Dim Result As LineStringType
            Result = CType(Serializer.FromXml(Xml, GetType(LineStringType)), LineStringType)
            Return Result
        End Function

    End Class

    ''' <summary>
    ''' A single coordinate tuple. It is not a geometry subclass, so it has no id or gid and no
    ''' XmlInclude registration.
    ''' </summary>
    <XmlTypeAttribute(Namespace:="http://www.opengis.net/gml")> _
    <Serializable()> _
    <DebuggerStepThrough()> _
    <DesignerCategoryAttribute("code")> _
    <GeneratedCodeAttribute("Director", "0.0.57.0")> _
    Public Class DirectPositionType

        Private __srsName As String

        Private __dimension As String

        Private __Text() As String

        Public Sub New()
            MyBase.New()
        End Sub

        <XmlAttributeAttribute(DataType:="anyURI")> _
        Public Property srsName() As String
            Get
                Return Me.__srsName
            End Get
            Set(ByVal Value As String)
                Me.__srsName = Value
            End Set
        End Property

        ''' <summary>
        ''' positiveInteger held as a string. Nothing here checks it against the number of entries
        ''' in Text.
        ''' </summary>
        <XmlAttributeAttribute(DataType:="positiveInteger")> _
        Public Property dimension() As String
            Get
                Return Me.__dimension
            End Get
            Set(ByVal Value As String)
                Me.__dimension = Value
            End Set
        End Property

        ''' <summary>
        ''' Mapped to the element's text content, not to child elements.
        ''' </summary>
        <XmlTextAttribute()> _
        Public Property Text() As String()
            Get
                Return Me.__Text
            End Get
            Set(ByVal Value As String())
                Me.__Text = Value
            End Set
        End Property

        Public Overridable ReadOnly Property Xml As String
            Get
                Dim Result As String = Serializer.ToXml(Me, Me.GetType)
                Return Result
            End Get
        End Property

        Public Shared Function FromXml(ByVal Xml As String) As DirectPositionType
            Dim Result As DirectPositionType
            Result = CType(Serializer.FromXml(Xml, GetType(DirectPositionType)), DirectPositionType)
            Return Result
        End Function

    End Class

    <Serializable()> _
    <DebuggerStepThrough()> _
    <DesignerCategoryAttribute("code")> _
    <XmlTypeAttribute(Namespace:="http://www.opengis.net/gml")> _
    <GeneratedCodeAttribute("Director", "0.0.57.0")> _
       Public Class PointType
        Inherits AbstractGeometricPrimitiveType

        Private __pos As DirectPositionType

        Public Sub New()
            MyBase.New()
        End Sub

        <XmlElementAttribute("pos", Form:=XmlSchemaForm.Qualified)> _
        Public Property _pos() As DirectPositionType
            Get
                Return __pos
            End Get
            Set(ByVal value As DirectPositionType)
                __pos = value
            End Set
        End Property

        ''' <summary>
        ''' Reading pos on a point with no position creates an empty one, which is then written as
        ''' an empty pos element.
        ''' </summary>
        <XmlIgnore()> _
        Public Property pos() As DirectPositionType
            Get
                If (__pos Is Nothing) Then
                    __pos = New DirectPositionType
                End If
                Return __pos
            End Get
            Set(ByVal value As DirectPositionType)
                __pos = value
            End Set
        End Property

        Public Overrides ReadOnly Property Xml() As String
            Get
                Dim Result As String = Serializer.ToXml(Me, Me.GetType)
                Return Result
            End Get
        End Property

        Public Shared Shadows Function FromXml(ByVal Xml As String) As PointType
            Dim Result As PointType
            Result = CType(Serializer.FromXml(Xml, GetType(PointType)), PointType)
            Return Result
        End Function

    End Class

    ''' <summary>
    ''' Ring of positions, stored the same way as LineStringType. Nothing here enforces closure or a
    ''' minimum count.
    ''' </summary>
    <XmlTypeAttribute(Namespace:="http://www.opengis.net/gml")> _
    <Serializable()> _
    <DebuggerStepThrough()> _
    <DesignerCategoryAttribute("code")> _
    <GeneratedCodeAttribute("Director", "0.0.57.0")> _
       Public Class LinearRingType
        Inherits AbstractRingType

        Private __pos As DirectPositionTypeCollection

        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Each read copies the positions out, and each write replaces the whole collection.
        ''' </summary>
        <XmlElementAttribute("pos", Form:=XmlSchemaForm.Qualified)> _
        Public Property _pos() As DirectPositionType()
            Get
                Return DirectPositionTypeCollection.ToArray(__pos)
            End Get
            Set(ByVal value As DirectPositionType())
                __pos = DirectPositionTypeCollection.FromArray(value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property pos() As DirectPositionTypeCollection
            Get
                If (__pos Is Nothing) Then
                    __pos = New DirectPositionTypeCollection
                End If
                Return __pos
            End Get
            Set(ByVal value As DirectPositionTypeCollection)
                __pos = value
            End Set
        End Property

        Public Overrides ReadOnly Property Xml() As String
            Get
                Dim Result As String = Serializer.ToXml(Me, Me.GetType)
                Return Result
            End Get
        End Property

        Public Shared Shadows Function FromXml(ByVal Xml As String) As LinearRingType
            Dim Result As LinearRingType
            Result = CType(Serializer.FromXml(Xml, GetType(LinearRingType)), LinearRingType)
            Return Result
        End Function

    End Class

    ''' <summary>
    ''' LinearRingType is the only type registered beneath this base.
    ''' </summary>
    <XmlIncludeAttribute(GetType(LinearRingType))> _
       <XmlTypeAttribute(Namespace:="http://www.opengis.net/gml")> _
       <Serializable()> _
       <DebuggerStepThrough()> _
       <DesignerCategoryAttribute("code")> _
       <GeneratedCodeAttribute("Director", "0.0.57.0")> _
       Public MustInherit Class AbstractRingType
        Inherits AbstractGeometryType

        Public Sub New()
            MyBase.New()
        End Sub

        Public Overrides ReadOnly Property Xml() As String
            Get
                Dim Result As String = Serializer.ToXml(Me, Me.GetType)
                Return Result
            End Get
        End Property

        Public Shared Shadows Function FromXml(ByVal Xml As String) As AbstractRingType
            Dim Result As AbstractRingType
            Result = CType(Serializer.FromXml(Xml, GetType(AbstractRingType)), AbstractRingType)
            Return Result
        End Function

    End Class

    ''' <summary>
    ''' Wrapper holding exactly one LinearRing child. The element name is fixed to LinearRing, so
    ''' only a LinearRingType can be placed here.
    ''' </summary>
    <Serializable()> _
    <DebuggerStepThrough()> _
    <DesignerCategoryAttribute("code")> _
    <XmlTypeAttribute(Namespace:="http://www.opengis.net/gml")> _
    <GeneratedCodeAttribute("Director", "0.0.57.0")> _
       Public Class AbstractRingPropertyType

        Private __Item As LinearRingType

        Public Sub New()
            MyBase.New()
        End Sub

        <XmlElementAttribute("LinearRing", Form:=XmlSchemaForm.Qualified)> _
        Public Property _Item() As LinearRingType
            Get
                Return __Item
            End Get
            Set(ByVal value As LinearRingType)
                __Item = value
            End Set
        End Property

        ''' <summary>
        ''' Never returns Nothing. Reading it on a new wrapper creates an empty ring, which then
        ''' serializes as an empty LinearRing.
        ''' </summary>
        <XmlIgnore()> _
        Public Property Item() As LinearRingType
            Get
                If (__Item Is Nothing) Then
                    __Item = New LinearRingType
                End If
                Return __Item
            End Get
            Set(ByVal value As LinearRingType)
                __Item = value
            End Set
        End Property

        Public Overridable ReadOnly Property Xml As String
            Get
                Dim Result As String = Serializer.ToXml(Me, Me.GetType)
                Return Result
            End Get
        End Property

        Public Shared Function FromXml(ByVal Xml As String) As AbstractRingPropertyType
            Dim Result As AbstractRingPropertyType
            Result = CType(Serializer.FromXml(Xml, GetType(AbstractRingPropertyType)), AbstractRingPropertyType)
            Return Result
        End Function

    End Class

    ''' <summary>
    ''' Polygon with one exterior ring and zero or more interior rings. Each interior ring is
    ''' written as its own interior element, in collection order.
    ''' </summary>
    <XmlTypeAttribute(Namespace:="http://www.opengis.net/gml")> _
    <Serializable()> _
    <DebuggerStepThrough()> _
    <DesignerCategoryAttribute("code")> _
    <GeneratedCodeAttribute("Director", "0.0.57.0")> _
       Public Class PolygonType
        Inherits AbstractSurfaceType

        Private __exterior As AbstractRingPropertyType

        Private __interior As AbstractRingPropertyTypeCollection

        Public Sub New()
            MyBase.New()
        End Sub

        <XmlElementAttribute("exterior", Form:=XmlSchemaForm.Qualified)> _
        Public Property _exterior() As AbstractRingPropertyType
            Get
                Return __exterior
            End Get
            Set(ByVal value As AbstractRingPropertyType)
                __exterior = value
            End Set
        End Property

        ''' <summary>
        ''' Reading exterior creates the wrapper if needed, so a polygon accessed this way always
        ''' serializes an exterior element.
        ''' </summary>
        <XmlIgnore()> _
        Public Property exterior() As AbstractRingPropertyType
            Get
                If (__exterior Is Nothing) Then
                    __exterior = New AbstractRingPropertyType
                End If
                Return __exterior
            End Get
            Set(ByVal value As AbstractRingPropertyType)
                __exterior = value
            End Set
        End Property

        ''' <summary>
        ''' Copy-on-read array view of the interior rings. An empty collection writes no interior
        ''' elements.
        ''' </summary>
        <XmlElementAttribute("interior", Form:=XmlSchemaForm.Qualified)> _
        Public Property _interior() As AbstractRingPropertyType()
            Get
                Return AbstractRingPropertyTypeCollection.ToArray(__interior)
            End Get
            Set(ByVal value As AbstractRingPropertyType())
                __interior = AbstractRingPropertyTypeCollection.FromArray(value)
            End Set
        End Property

        <XmlIgnore()> _
        Public Property interior() As AbstractRingPropertyTypeCollection
            Get
                If (__interior Is Nothing) Then
                    __interior = New AbstractRingPropertyTypeCollection
                End If
                Return __interior
            End Get
            Set(ByVal value As AbstractRingPropertyTypeCollection)
                __interior = value
            End Set
        End Property

        Public Overrides ReadOnly Property Xml() As String
            Get
                Dim Result As String = Serializer.ToXml(Me, Me.GetType)
                Return Result
            End Get
        End Property

        Public Shared Shadows Function FromXml(ByVal Xml As String) As PolygonType
            Dim Result As PolygonType
            Result = CType(Serializer.FromXml(Xml, GetType(PolygonType)), PolygonType)
            Return Result
        End Function

    End Class

    ''' <summary>
    ''' Unlike the other Abstract classes, this one is not MustInherit, so it can be created and
    ''' serialized directly. PolygonType is its only registered subtype.
    ''' </summary>
    <XmlIncludeAttribute(GetType(PolygonType))> _
       <XmlTypeAttribute(Namespace:="http://www.opengis.net/gml")> _
       <Serializable()> _
       <DebuggerStepThrough()> _
       <DesignerCategoryAttribute("code")> _
       <GeneratedCodeAttribute("Director", "0.0.57.0")> _
       Public Class AbstractSurfaceType
        Inherits AbstractGeometricPrimitiveType

        Public Sub New()
            MyBase.New()
        End Sub

        Public Overrides ReadOnly Property Xml() As String
            Get
                Dim Result As String = Serializer.ToXml(Me, Me.GetType)
                Return Result
            End Get
        End Property

        Public Shared Shadows Function FromXml(ByVal Xml As String) As AbstractSurfaceType
            Dim Result As AbstractSurfaceType
            Result = CType(Serializer.FromXml(Xml, GetType(AbstractSurfaceType)), AbstractSurfaceType)
            Return Result
        End Function

    End Class

End Namespace
