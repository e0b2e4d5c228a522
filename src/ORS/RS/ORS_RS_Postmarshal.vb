Option Explicit On
Option Strict On

Imports System.Xml

Imports ZenvoRo.ORS.RS
Imports ZenvoRo.ORS.XLS
Imports ZenvoRo.ORS.GML

Namespace ORS.RS
''' <summary>
''' Geometry classes map points, line strings, rings, polygons, multi-polygons, envelopes, arcs and
''' measures onto XML elements and attributes for the XML serializer. Most members come in pairs. An
''' underscore-prefixed property carries the XmlElement mapping and returns the raw field, which may
''' be Nothing. The plain property is XmlIgnore and creates an empty child on first read, so callers
''' can build nested trees without null checks. Repeated elements are stored in typed collections
''' and handed to the serializer as arrays through each collection's ToArray and FromArray helpers.
''' Every class writes itself through Serializer.ToXml with its runtime type, and a shadowing shared
''' FromXml reads a string back as that class.
''' </summary>
<System.Serializable(), _
System.Xml.Serialization.XmlIncludeAttribute(GetType(LineStringType)), _
System.Xml.Serialization.XmlIncludeAttribute(GetType(AbstractGeometricAggregateType)), _
System.Xml.Serialization.XmlIncludeAttribute(GetType(AbstractRingType)), _
System.ComponentModel.DesignerCategoryAttribute("code"), _
System.Diagnostics.DebuggerStepThroughAttribute(), _
System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
System.Xml.Serialization.XmlIncludeAttribute(GetType(EllipseType)), _
System.Xml.Serialization.XmlIncludeAttribute(GetType(CircularArcType)), _
System.Xml.Serialization.XmlIncludeAttribute(GetType(EnvelopeType)), _
System.Xml.Serialization.XmlIncludeAttribute(GetType(AbstractCurveType)), _
System.Xml.Serialization.XmlIncludeAttribute(GetType(PointType)), _
System.Xml.Serialization.XmlIncludeAttribute(GetType(PolygonType)), _
System.Xml.Serialization.XmlIncludeAttribute(GetType(AbstractSurfaceType)), _
System.Xml.Serialization.XmlIncludeAttribute(GetType(AbstractGeometricPrimitiveType)), _
System.Xml.Serialization.XmlIncludeAttribute(GetType(LinearRingType)), _
System.Xml.Serialization.XmlIncludeAttribute(GetType(MultiPolygonType)), _
System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/gml")> _
Public MustInherit Class AbstractGeometryType
Inherits AbstractGMLType

    ''' <summary>
    ''' Optional identifier written as the gid attribute; while it is Nothing the serializer leaves
    ''' the attribute out.
    ''' </summary>
    Private __gid As String
    ''' <summary>
    ''' Spatial reference name written as the srsName attribute and passed through as a string; no
    ''' class here reads it or transforms coordinates by it.
    ''' </summary>
    Private __srsName As String

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
    End Sub

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property gid() As String
        Get
            Return __gid
        End Get
        Set(ByVal value As String)
            __gid = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="anyURI")> _
    Public Property srsName() As String
        Get
            Return __srsName
        End Get
        Set(ByVal value As String)
            __srsName = value
        End Set
    End Property

    ''' <summary>
    ''' Like every Xml property in these classes it passes Me.GetType, so a PolygonType held in an
    ''' AbstractGeometryType variable is still written with its exterior and interior elements.
    ''' </summary>
    Public Overrides ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property

    Public Shared Function FromXml(ByVal Xml As String) As AbstractGeometryType
        ' Reads the XML as the abstract base; the long XmlInclude list on this class is what lets
        ' the serializer return a concrete subclass such as PointType or PolygonType from it.
        Return CType(Serializer.FromXml(Xml, GetType(AbstractGeometryType)), AbstractGeometryType)
    End Function

End Class


''' <summary>
''' Line string holding an ordered list of positions in one collection, written as a run of repeated
''' pos elements in list order.
''' </summary>
<System.Serializable(), _
System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/gml"), _
System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
System.ComponentModel.DesignerCategoryAttribute("code"), _
System.Diagnostics.DebuggerStepThroughAttribute()> _
Public Class LineStringType
Inherits AbstractCurveType

    ''' <summary>
    ''' Starts as Nothing and becomes a collection either when the serializer sets _pos or when pos
    ''' is first read.
    ''' </summary>
    Private __pos As DirectPositionTypeCollection

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Serializer-facing view: each get copies the collection into a new array, so changing a slot
    ''' of the returned array does not change the line string, and an unset field gives Nothing,
    ''' which writes no pos elements.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("pos", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _pos() As DirectPositionType()
        Get
            Return DirectPositionTypeCollection.ToArray(__pos)
        End Get
        Set(ByVal value As DirectPositionType())
            ' FromArray always returns a collection, so assigning a Nothing array leaves an empty
            ' collection rather than Nothing.
            __pos = DirectPositionTypeCollection.FromArray(value)
        End Set
    End Property

    ''' <summary>
    ''' Code-facing view hidden from the serializer; the same collection instance is stored, so
    ''' adding to what this returns changes the line string directly.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property pos() As DirectPositionTypeCollection
        Get
            ' The first read allocates an empty collection; it writes the same output as an absent
            ' one because an empty array yields no pos elements.
            If __pos Is Nothing Then __pos = New DirectPositionTypeCollection
            Return __pos
        End Get
        Set(ByVal value As DirectPositionTypeCollection)
            __pos = value
        End Set
    End Property

    Public Overrides ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property

    ''' <summary>
    ''' Shadows the base FromXml so the result is typed as LineStringType; calling the base version
    ''' would read the XML as the abstract geometry type instead.
    ''' </summary>
    Public Shared Shadows Function FromXml(ByVal Xml As String) As LineStringType
        Return CType(Serializer.FromXml(Xml, GetType(LineStringType)), LineStringType)
    End Function

End Class


''' <summary>
''' One coordinate tuple, with the coordinates in the element text and srsName and dimension as
''' optional attributes.
''' </summary>
<System.Serializable(), _
System.ComponentModel.DesignerCategoryAttribute("code"), _
System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/gml"), _
System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
System.Diagnostics.DebuggerStepThroughAttribute()> _
Public Class DirectPositionType

    Private __srsName As String
    ''' <summary>
    ''' Kept as a string although the attribute is mapped as positiveInteger; nothing here compares
    ''' it with the number of entries in Text.
    ''' </summary>
    Private __dimension As String
    Private __Text As String()

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
    End Sub

    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="anyURI")> _
    Public Property srsName() As String
        Get
            Return __srsName
        End Get
        Set(ByVal value As String)
            __srsName = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="positiveInteger")> _
    Public Property dimension() As String
        Get
            Return __dimension
        End Get
        Set(ByVal value As String)
            __dimension = value
        End Set
    End Property

    ''' <summary>
    ''' Element text mapped to a string array; the coordinates stay strings and are not parsed into
    ''' numbers by this class.
    ''' </summary>
    <System.Xml.Serialization.XmlTextAttribute()> _
    Public Property Text() As String()
        Get
            Return __Text
        End Get
        Set(ByVal value As String())
            __Text = value
        End Set
    End Property

    Public Overridable ReadOnly Property Xml() As String
        Get
            ' Overridable here and not an override, since this class has no base besides Object;
            ' subclasses would replace it the same way the geometry classes do.
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property

    Public Shared Function FromXml(ByVal Xml As String) As DirectPositionType
        Return CType(Serializer.FromXml(Xml, GetType(DirectPositionType)), DirectPositionType)
    End Function

End Class


''' <summary>
''' Point geometry holding exactly one position, written as a single pos child rather than a list.
''' </summary>
<System.Serializable(), _
System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/gml"), _
System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
System.ComponentModel.DesignerCategoryAttribute("code"), _
System.Diagnostics.DebuggerStepThroughAttribute()> _
Public Class PointType
Inherits AbstractGeometricPrimitiveType

    Private __pos As DirectPositionType

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Returns the raw field, so a point whose position was never read or set writes no pos
    ''' element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("pos", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _pos() As DirectPositionType
        Get
            Return __pos
        End Get
        Set(ByVal value As DirectPositionType)
            __pos = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property pos() As DirectPositionType
        Get
            ' Reading pos creates and keeps an empty DirectPositionType, so after even a read-only
            ' access the point is written with an empty pos element; check _pos when an unset
            ' position has to stay absent.
            If __pos Is Nothing Then __pos = New DirectPositionType
            Return __pos
        End Get
        Set(ByVal value As DirectPositionType)
            __pos = value
        End Set
    End Property

    Public Overrides ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property

    Public Shared Shadows Function FromXml(ByVal Xml As String) As PointType
        Return CType(Serializer.FromXml(Xml, GetType(PointType)), PointType)
    End Function

End Class


''' <summary>
''' Ring stored the same way as a line string, as an ordered list of pos elements; nothing here
''' checks that the last position repeats the first or how many points there are.
''' </summary>
<System.Serializable(), _
System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/gml"), _
System.ComponentModel.DesignerCategoryAttribute("code"), _
System.Diagnostics.DebuggerStepThroughAttribute()> _
Public Class LinearRingType
Inherits AbstractRingType

    Private __pos As DirectPositionTypeCollection

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Same array bridge as in LineStringType: Nothing comes out while unset, and an empty
    ''' collection goes in when given Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("pos", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _pos() As DirectPositionType()
        Get
            Return DirectPositionTypeCollection.ToArray(__pos)
        End Get
        Set(ByVal value As DirectPositionType())
            __pos = DirectPositionTypeCollection.FromArray(value)
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property pos() As DirectPositionTypeCollection
        Get
            ' Lazy creation lets callers add points to a fresh ring at once, for example
            ' ring.pos.Add(p), without assigning a collection first.
            If __pos Is Nothing Then __pos = New DirectPositionTypeCollection
            Return __pos
        End Get
        Set(ByVal value As DirectPositionTypeCollection)
            __pos = value
        End Set
    End Property

    Public Overrides ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property

    Public Shared Shadows Function FromXml(ByVal Xml As String) As LinearRingType
        Return CType(Serializer.FromXml(Xml, GetType(LinearRingType)), LinearRingType)
    End Function

End Class


''' <summary>
''' Abstract base for rings with no data of its own; LinearRingType is the only subclass named in
''' its XmlInclude, so it is the concrete ring the serializer can produce when reading through this
''' base.
''' </summary>
<System.Serializable(), _
System.Diagnostics.DebuggerStepThroughAttribute(), _
System.Xml.Serialization.XmlIncludeAttribute(GetType(LinearRingType)), _
System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/gml"), _
System.ComponentModel.DesignerCategoryAttribute("code"), _
System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0")> _
Public MustInherit Class AbstractRingType
Inherits AbstractGeometryType

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
    End Sub

    Public Overrides ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property

    Public Shared Shadows Function FromXml(ByVal Xml As String) As AbstractRingType
        ' As the class is MustInherit, a successful read here returns a LinearRingType picked from
        ' the type information in the XML.
        Return CType(Serializer.FromXml(Xml, GetType(AbstractRingType)), AbstractRingType)
    End Function

End Class


''' <summary>
''' Wrapper that places one ring inside an exterior or interior element, writing the ring as a
''' LinearRing child.
''' </summary>
<System.Serializable(), _
System.Diagnostics.DebuggerStepThroughAttribute(), _
System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/gml"), _
System.ComponentModel.DesignerCategoryAttribute("code"), _
System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0")> _
Public Class AbstractRingPropertyType

    Private __Item As LinearRingType

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Typed as LinearRingType and not as the abstract ring, so only linear rings can be held;
    ''' Nothing omits the LinearRing child.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("LinearRing", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _Item() As LinearRingType
        Get
            Return __Item
        End Get
        Set(ByVal value As LinearRingType)
            __Item = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Item() As LinearRingType
        Get
            ' The lazy getter lets callers chain through the wrapper, for example Item.pos.Add(p);
            ' each step creates the missing object and keeps it.
            If __Item Is Nothing Then __Item = New LinearRingType
            Return __Item
        End Get
        Set(ByVal value As LinearRingType)
            __Item = value
        End Set
    End Property

    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property

    Public Shared Function FromXml(ByVal Xml As String) As AbstractRingPropertyType
        Return CType(Serializer.FromXml(Xml, GetType(AbstractRingPropertyType)), AbstractRingPropertyType)
    End Function

End Class


''' <summary>
''' Polygon made of one outer boundary and zero or more holes, each a ring wrapped in
''' AbstractRingPropertyType.
''' </summary>
<System.Serializable(), _
System.ComponentModel.DesignerCategoryAttribute("code"), _
System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/gml"), _
System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
System.Diagnostics.DebuggerStepThroughAttribute()> _
Public Class PolygonType
Inherits AbstractSurfaceType

    ''' <summary>
    ''' Outer boundary, written as the exterior element when it is not Nothing.
    ''' </summary>
    Private __exterior As AbstractRingPropertyType
    ''' <summary>
    ''' Holes, written as repeated interior elements in collection order; the serializer writes them
    ''' after exterior because _exterior is declared first.
    ''' </summary>
    Private __interior As AbstractRingPropertyTypeCollection

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
    End Sub

    <System.Xml.Serialization.XmlElementAttribute("exterior", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _exterior() As AbstractRingPropertyType
        Get
            Return __exterior
        End Get
        Set(ByVal value As AbstractRingPropertyType)
            __exterior = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property exterior() As AbstractRingPropertyType
        Get
            ' Example: on a new PolygonType, exterior.Item.pos.Add(p) creates the
            ' AbstractRingPropertyType, its LinearRingType and the position collection in turn,
            ' and the polygon then writes exterior, LinearRing and one pos.
            If __exterior Is Nothing Then __exterior = New AbstractRingPropertyType
            Return __exterior
        End Get
        Set(ByVal value As AbstractRingPropertyType)
            __exterior = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("interior", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _interior() As AbstractRingPropertyType()
        Get
            Return AbstractRingPropertyTypeCollection.ToArray(__interior)
        End Get
        Set(ByVal value As AbstractRingPropertyType())
            ' Replaces the whole hole collection; a Nothing array gives an empty collection, which
            ' writes no interior elements.
            __interior = AbstractRingPropertyTypeCollection.FromArray(value)
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property interior() As AbstractRingPropertyTypeCollection
        Get
            ' Add a hole by appending a new AbstractRingPropertyType to the returned collection;
            ' the polygon keeps this same collection object.
            If __interior Is Nothing Then __interior = New AbstractRingPropertyTypeCollection
            Return __interior
        End Get
        Set(ByVal value As AbstractRingPropertyTypeCollection)
            __interior = value
        End Set
    End Property

    Public Overrides ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property

    Public Shared Shadows Function FromXml(ByVal Xml As String) As PolygonType
        Return CType(Serializer.FromXml(Xml, GetType(PolygonType)), PolygonType)
    End Function

End Class


''' <summary>
''' Base for surfaces with no fields of its own; its XmlInclude for PolygonType lets a surface-typed
''' value be read or written as a polygon, and unlike the other abstract bases it is not
''' MustInherit, so it can be created directly.
''' </summary>
<System.Serializable(), _
System.Xml.Serialization.XmlIncludeAttribute(GetType(PolygonType)), _
System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/gml"), _
System.ComponentModel.DesignerCategoryAttribute("code"), _
System.Diagnostics.DebuggerStepThroughAttribute(), _
System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0")> _
Public Class AbstractSurfaceType
Inherits AbstractGeometricPrimitiveType

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
    End Sub

    Public Overrides ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property

    Public Shared Shadows Function FromXml(ByVal Xml As String) As AbstractSurfaceType
        Return CType(Serializer.FromXml(Xml, GetType(AbstractSurfaceType)), AbstractSurfaceType)
    End Function

End Class


''' <summary>
''' Abstract base for groups of geometries; it adds no data, and its XmlInclude names
''' MultiPolygonType as the subclass the serializer may substitute.
''' </summary>
<System.Serializable(), _
System.Diagnostics.DebuggerStepThroughAttribute(), _
System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/gml"), _
System.ComponentModel.DesignerCategoryAttribute("code"), _
System.Xml.Serialization.XmlIncludeAttribute(GetType(MultiPolygonType))> _
Public MustInherit Class AbstractGeometricAggregateType
Inherits AbstractGeometryType

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
    End Sub

    Public Overrides ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property

    Public Shared Shadows Function FromXml(ByVal Xml As String) As AbstractGeometricAggregateType
        Return CType(Serializer.FromXml(Xml, GetType(AbstractGeometricAggregateType)), AbstractGeometricAggregateType)
    End Function

End Class


''' <summary>
''' Group of polygons, each wrapped in a PolygonPropertyType and written as a polygonMember element
''' in list order.
''' </summary>
<System.Serializable(), _
System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/gml"), _
System.ComponentModel.DesignerCategoryAttribute("code"), _
System.Diagnostics.DebuggerStepThroughAttribute()> _
Public Class MultiPolygonType
Inherits AbstractGeometricAggregateType

    Private __polygonMember As PolygonPropertyTypeCollection

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Array bridge for the serializer, built from the collection on each get and turned into a new
    ''' collection on each set, so a Nothing array leaves an empty group.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("polygonMember", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _polygonMember() As PolygonPropertyType()
        Get
            Return PolygonPropertyTypeCollection.ToArray(__polygonMember)
        End Get
        Set(ByVal value As PolygonPropertyType())
            __polygonMember = PolygonPropertyTypeCollection.FromArray(value)
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property polygonMember() As PolygonPropertyTypeCollection
        Get
            ' Code-facing collection; appending a PolygonPropertyType whose Polygon has been
            ' filled in adds one member.
            If __polygonMember Is Nothing Then __polygonMember = New PolygonPropertyTypeCollection
            Return __polygonMember
        End Get
        Set(ByVal value As PolygonPropertyTypeCollection)
            __polygonMember = value
        End Set
    End Property

    Public Overrides ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property

    Public Shared Shadows Function FromXml(ByVal Xml As String) As MultiPolygonType
        Return CType(Serializer.FromXml(Xml, GetType(MultiPolygonType)), MultiPolygonType)
    End Function

End Class


''' <summary>
''' Holds one polygon as the Polygon child of a polygonMember element.
''' </summary>
<System.Serializable(), _
System.Diagnostics.DebuggerStepThroughAttribute(), _
System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/gml"), _
System.ComponentModel.DesignerCategoryAttribute("code")> _
Public Class PolygonPropertyType

    Private __Polygon As PolygonType

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
    End Sub

    <System.Xml.Serialization.XmlElementAttribute("Polygon", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _Polygon() As PolygonType
        Get
            Return __Polygon
        End Get
        Set(ByVal value As PolygonType)
            __Polygon = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Polygon() As PolygonType
        Get
            ' Reading Polygon on an empty wrapper creates a PolygonType with no exterior, which is
            ' written as an empty Polygon element.
            If __Polygon Is Nothing Then __Polygon = New PolygonType
            Return __Polygon
        End Get
        Set(ByVal value As PolygonType)
            __Polygon = value
        End Set
    End Property

    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property

    Public Shared Function FromXml(ByVal Xml As String) As PolygonPropertyType
        Return CType(Serializer.FromXml(Xml, GetType(PolygonPropertyType)), PolygonPropertyType)
    End Function

End Class


''' <summary>
''' Bounding box built from positions in pos elements; as a document root it is written as a
''' BoundingBox element in the XLS namespace, while as a nested type it stays in the GML namespace,
''' and nothing here limits the number of positions or orders the corners.
''' </summary>
<System.Serializable(), _
System.Diagnostics.DebuggerStepThroughAttribute(), _
System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
System.Xml.Serialization.XmlRootAttribute("BoundingBox", Namespace:="http://www.opengis.net/xls", IsNullable:=False), _
System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/gml"), _
System.ComponentModel.DesignerCategoryAttribute("code")> _
Public Class EnvelopeType
Inherits AbstractGeometryType

    Private __pos As DirectPositionTypeCollection

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
    End Sub

    <System.Xml.Serialization.XmlElementAttribute("pos", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _pos() As DirectPositionType()
        Get
            Return DirectPositionTypeCollection.ToArray(__pos)
        End Get
        Set(ByVal value As DirectPositionType())
            __pos = DirectPositionTypeCollection.FromArray(value)
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property pos() As DirectPositionTypeCollection
        Get
            ' Lazy creation as in the other position holders; callers add the corner positions to
            ' the returned collection in the order they should be written.
            If __pos Is Nothing Then __pos = New DirectPositionTypeCollection
            Return __pos
        End Get
        Set(ByVal value As DirectPositionTypeCollection)
            __pos = value
        End Set
    End Property

    Public Overrides ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property

    Public Shared Shadows Function FromXml(ByVal Xml As String) As EnvelopeType
        Return CType(Serializer.FromXml(Xml, GetType(EnvelopeType)), EnvelopeType)
    End Function

End Class


''' <summary>
''' Full-circle form of the center-point arc with no members of its own; it inherits center, radius,
''' angles, interpolation and numArc, including the defaults set by the base constructor, which runs
''' implicitly.
''' </summary>
<System.Serializable(), _
System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/gml"), _
System.Diagnostics.DebuggerStepThroughAttribute(), _
System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
System.ComponentModel.DesignerCategoryAttribute("code")> _
Public Class CircleByCenterPointType
Inherits ArcByCenterPointType

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
    End Sub

    Public Overrides ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property

    Public Shared Shadows Function FromXml(ByVal Xml As String) As CircleByCenterPointType
        Return CType(Serializer.FromXml(Xml, GetType(CircleByCenterPointType)), CircleByCenterPointType)
    End Function

End Class


''' <summary>
''' Arc given by a center position, a radius and start and end angles, each written as a child
''' element, with interpolation and numArc written as attributes.
''' </summary>
<System.Serializable(), _
System.Xml.Serialization.XmlIncludeAttribute(GetType(CircleByCenterPointType)), _
System.ComponentModel.DesignerCategoryAttribute("code"), _
System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/gml"), _
System.Diagnostics.DebuggerStepThroughAttribute()> _
Public Class ArcByCenterPointType
Inherits AbstractCurveSegmentType

    Private __pos As DirectPositionType
    Private __radius As LengthType
    Private __startAngle As AngleType
    Private __endAngle As AngleType
    ''' <summary>
    ''' Set in the constructor through the property setter, which also raises the Specified flag, so
    ''' a new arc starts as circularArcCenterPointWithRadius.
    ''' </summary>
    Private __interpolation As CurveInterpolationType
    ''' <summary>
    ''' Follows the serializer's Specified convention: the interpolation attribute is written only
    ''' while this is True, and reading XML that carries the attribute sets it.
    ''' </summary>
    Private __interpolationSpecified As Boolean
    ''' <summary>
    ''' Number of arcs kept as a string and mapped to an integer-typed attribute; it starts as 1.
    ''' </summary>
    Private __numArc As String

    ''' <summary>
    ''' Uses the property setters and not the fields, so a new arc already has interpolation with
    ''' its flag set and numArc of 1, and both attributes appear in output unless changed afterward.
    ''' </summary>
    Public Sub New()
        Me.interpolation = CurveInterpolationType.circularArcCenterPointWithRadius
        Me.numArc = "1"
    End Sub

    <System.Xml.Serialization.XmlElementAttribute("pos", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _pos() As DirectPositionType
        Get
            ' Center position; Nothing omits the pos element, while reading pos instead creates an
            ' empty one that will then be written.
            Return __pos
        End Get
        Set(ByVal value As DirectPositionType)
            __pos = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property pos() As DirectPositionType
        Get
            If __pos Is Nothing Then __pos = New DirectPositionType
            Return __pos
        End Get
        Set(ByVal value As DirectPositionType)
            __pos = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("radius", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _radius() As LengthType
        Get
            ' Radius as a LengthType, whose unit and numeric text both stay strings.
            Return __radius
        End Get
        Set(ByVal value As LengthType)
            __radius = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property radius() As LengthType
        Get
            If __radius Is Nothing Then __radius = New LengthType
            Return __radius
        End Get
        Set(ByVal value As LengthType)
            __radius = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("startAngle", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _startAngle() As AngleType
        Get
            ' Start and end angles use the GML AngleType, not the XLS AngleType1 declared further
            ' on.
            Return __startAngle
        End Get
        Set(ByVal value As AngleType)
            __startAngle = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property startAngle() As AngleType
        Get
            If __startAngle Is Nothing Then __startAngle = New AngleType
            Return __startAngle
        End Get
        Set(ByVal value As AngleType)
            __startAngle = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("endAngle", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _endAngle() As AngleType
        Get
            Return __endAngle
        End Get
        Set(ByVal value As AngleType)
            __endAngle = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property endAngle() As AngleType
        Get
            If __endAngle Is Nothing Then __endAngle = New AngleType
            Return __endAngle
        End Get
        Set(ByVal value As AngleType)
            __endAngle = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property interpolation() As CurveInterpolationType
        Get
            Return __interpolation
        End Get
        Set(ByVal value As CurveInterpolationType)
            __interpolation = value
            ' Any assignment, even of the current value, marks the attribute as specified; clear
            ' interpolationSpecified afterward to leave it out of the output.
            interpolationSpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property interpolationSpecified() As Boolean
        Get
            ' Hidden from the XML itself; setting it to False keeps the interpolation value in
            ' memory but drops the attribute when writing.
            Return __interpolationSpecified
        End Get
        Set(ByVal value As Boolean)
            __interpolationSpecified = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="integer")> _
    Public Property numArc() As String
        Get
            Return __numArc
        End Get
        Set(ByVal value As String)
            __numArc = value
        End Set
    End Property

    Public Overrides ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property

    Public Shared Shadows Function FromXml(ByVal Xml As String) As ArcByCenterPointType
        Return CType(Serializer.FromXml(Xml, GetType(ArcByCenterPointType)), ArcByCenterPointType)
    End Function

End Class


''' <summary>
''' Measure used for lengths such as the arc radius; it adds no members to MeasureType and differs
''' only in the type name the serializer writes.
''' </summary>
<System.Serializable(), _
System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/gml"), _
System.ComponentModel.DesignerCategoryAttribute("code"), _
System.Diagnostics.DebuggerStepThroughAttribute()> _
Public Class LengthType
Inherits MeasureType

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
    End Sub

    Public Overrides ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property

    Public Shared Shadows Function FromXml(ByVal Xml As String) As LengthType
        Return CType(Serializer.FromXml(Xml, GetType(LengthType)), LengthType)
    End Function

End Class


''' <summary>
''' Value with a unit, where uom is an attribute and the number is the element text; its XmlInclude
''' lets a MeasureType field carry an AngleType or a LengthType.
''' </summary>
<System.Serializable(), _
System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/gml"), _
System.Xml.Serialization.XmlIncludeAttribute(GetType(AngleType)), _
System.ComponentModel.DesignerCategoryAttribute("code"), _
System.Diagnostics.DebuggerStepThroughAttribute(), _
System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
System.Xml.Serialization.XmlIncludeAttribute(GetType(LengthType))> _
Public Class MeasureType

    ''' <summary>
    ''' Unit reference written as the uom attribute; Nothing leaves the attribute out.
    ''' </summary>
    Private __uom As String
    ''' <summary>
    ''' Number kept as raw text, with no parsing or unit conversion here, so any text round-trips
    ''' unchanged.
    ''' </summary>
    Private __Value As String

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
    End Sub

    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="anyURI")> _
    Public Property uom() As String
        Get
            Return __uom
        End Get
        Set(ByVal value As String)
            __uom = value
        End Set
    End Property

    <System.Xml.Serialization.XmlTextAttribute()> _
    Public Property Value() As String
        Get
            Return __Value
        End Get
        Set(ByVal value As String)
            __Value = value
        End Set
    End Property

    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property

    Public Shared Function FromXml(ByVal Xml As String) As MeasureType
        Return CType(Serializer.FromXml(Xml, GetType(MeasureType)), MeasureType)
    End Function

End Class


''' <summary>
''' Angle in the XLS namespace, written as an Angle element when it is the root and typed AngleType
''' in XML; the 1 suffix keeps the class apart from the GML AngleType in this namespace.
''' </summary>
<System.Serializable(), _
System.Xml.Serialization.XmlRootAttribute("Angle", Namespace:="http://www.opengis.net/xls", IsNullable:=False), _
System.Diagnostics.DebuggerStepThroughAttribute(), _
System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
System.Xml.Serialization.XmlTypeAttribute(TypeName:="AngleType", Namespace:="http://www.opengis.net/xls"), _
System.ComponentModel.DesignerCategoryAttribute("code")> _
Public Class AngleType1
Inherits AbstractMeasureType

    ''' <summary>
    ''' Its own uom attribute, a plain string without the anyURI mapping that MeasureType uses.
    ''' </summary>
    Private __uom As String

    Public Sub New()
        ' New angles start with a unit of DecimalDegrees, so the uom attribute is written unless
        ' it is later set to Nothing.
        Me.uom = "DecimalDegrees"
    End Sub

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property uom() As String
        Get
            Return __uom
        End Get
        Set(ByVal value As String)
            __uom = value
        End Set
    End Property

    Public Overrides ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property

    Public Shared Shadows Function FromXml(ByVal Xml As String) As AngleType1
        Return CType(Serializer.FromXml(Xml, GetType(AngleType1)), AngleType1)
    End Function

End Class


''' <summary>
''' Angle measure in the GML namespace, used for arc start and end angles; like LengthType it adds
''' no members.
''' </summary>
<System.Serializable(), _
System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/gml"), _
System.ComponentModel.DesignerCategoryAttribute("code"), _
System.Diagnostics.DebuggerStepThroughAttribute()> _
Public Class AngleType
Inherits MeasureType

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
    End Sub

    Public Overrides ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property

    Public Shared Shadows Function FromXml(ByVal Xml As String) As AngleType
        Return CType(Serializer.FromXml(Xml, GetType(AngleType)), AngleType)
    End Function

End Class

End Namespace
