#If Not full_framework Then
Imports System
Imports System.Xml
Imports System.Xml.Serialization
Imports ZenvoRo.RoadMap.XSD.Framework

Namespace ORS.RS




    ''' <summary>
    ''' Root of the GML types. The XmlInclude list names every type that may stand where this one is
    ''' declared. A new geometry class must be added here too, or serializing it through a
    ''' base-typed member fails.
    ''' </summary>
    <Serializable(), _
    XmlType(Namespace:="http://www.opengis.net/gml"), _
    XmlInclude(GetType(EllipseType)), _
    XmlInclude(GetType(CircularArcType)), _
    XmlInclude(GetType(LineStringType)), _
    XmlInclude(GetType(PointType)), _
    XmlInclude(GetType(PolygonType)), _
    XmlInclude(GetType(AbstractCurveType)), _
    XmlInclude(GetType(AbstractSurfaceType)), _
    XmlInclude(GetType(AbstractGeometricPrimitiveType)), _
    XmlInclude(GetType(LinearRingType)), _
    XmlInclude(GetType(AbstractRingType)), _
    XmlInclude(GetType(AbstractGeometricAggregateType)), _
    XmlInclude(GetType(EnvelopeType)), _
    XmlInclude(GetType(AbstractGeometryType)), _
    XmlInclude(GetType(MultiPolygonType)), _
    System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
    System.ComponentModel.DesignerCategory("code"), _
    System.Diagnostics.DebuggerStepThrough()> _
    Public MustInherit Class AbstractGMLType


        Private __id As String
        ''' <summary>
        ''' Written as a gml-qualified attribute. XML Schema requires an ID to be an NCName and
        ''' unique within the document, and nothing here checks either rule.
        ''' </summary>
        <XmlAttribute(Form:=Schema.XmlSchemaForm.Qualified, DataType:="ID")> _
        Public Property id() As String
            Get
                Return Me.__id
            End Get
            Set(ByVal Value As String)
                Me.__id = value
            End Set
        End Property
        ''' <summary>
        ''' Overridable so each subtype can report itself. All the overrides pass Me.GetType(), so
        ''' the result always reflects the runtime type.
        ''' </summary>
        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property

        Public Shared Function FromXml(ByVal Xml As String) As AbstractGMLType
            Return CType(Serializer.FromXml(Xml, GetType(AbstractGMLType)), AbstractGMLType)
        End Function

    End Class

    ''' <summary>
    ''' Adds gid and srsName to every geometry. The same XmlInclude rule as AbstractGMLType applies.
    ''' </summary>
    <Serializable(), _
    XmlType(Namespace:="http://www.opengis.net/gml"), _
    XmlInclude(GetType(PolygonType)), _
    XmlInclude(GetType(MultiPolygonType)), _
    XmlInclude(GetType(AbstractGeometricAggregateType)), _
    XmlInclude(GetType(PointType)), _
    XmlInclude(GetType(EllipseType)), _
    XmlInclude(GetType(CircularArcType)), _
    XmlInclude(GetType(LineStringType)), _
    XmlInclude(GetType(AbstractCurveType)), _
    XmlInclude(GetType(AbstractRingType)), _
    XmlInclude(GetType(AbstractSurfaceType)), _
    XmlInclude(GetType(AbstractGeometricPrimitiveType)), _
    XmlInclude(GetType(LinearRingType)), _
    XmlInclude(GetType(EnvelopeType)), _
    System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
    System.ComponentModel.DesignerCategory("code"), _
    System.Diagnostics.DebuggerStepThrough()> _
    Public MustInherit Class AbstractGeometryType
        Inherits AbstractGMLType



#Region " Standard Attributes "
        Private __gid As String
        ''' <summary>
        ''' Unqualified attribute, unlike id, so it is written without a namespace prefix.
        ''' </summary>
        <XmlAttribute()> _
        Public Property gid() As String
            Get
                Return Me.__gid
            End Get
            Set(ByVal Value As String)
                Me.__gid = value
            End Set
        End Property


        Private __srsName As String
        ''' <summary>
        ''' Kept as text and not parsed or checked as a URI. Nothing leaves the attribute out.
        ''' </summary>
        <XmlAttribute(DataType:="anyURI")> _
        Public Property srsName() As String
            Get
                Return Me.__srsName
            End Get
            Set(ByVal Value As String)
                Me.__srsName = value
            End Set
        End Property


#End Region


        Public Overrides ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property

        Public Shared Shadows Function FromXml(ByVal Xml As String) As AbstractGeometryType
            Return CType(Serializer.FromXml(Xml, GetType(AbstractGeometryType)), AbstractGeometryType)
        End Function

    End Class


End Namespace
#End If
