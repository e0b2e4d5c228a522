#If Not full_framework Then
Imports System
Imports System.Xml
Imports System.Xml.Serialization
Imports ZenvoRo.RoadMap.XSD.Framework

Namespace ORS.RS




    ''' <summary>
    ''' Each XmlInclude lets a member declared as this base type hold that subtype. Dropping one
    ''' makes serialization of that subtype through a base-typed member fail with
    ''' InvalidOperationException.
    ''' </summary>
    <Serializable(), _
    XmlType(Namespace:="http://www.opengis.net/gml"), _
    XmlInclude(GetType(PolygonType)), _
    XmlInclude(GetType(AbstractSurfaceType)), _
    XmlInclude(GetType(EllipseType)), _
    XmlInclude(GetType(CircularArcType)), _
    XmlInclude(GetType(LineStringType)), _
    XmlInclude(GetType(AbstractCurveType)), _
    XmlInclude(GetType(PointType)), _
    System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
    System.ComponentModel.DesignerCategory("code"), _
    System.Diagnostics.DebuggerStepThrough()> _
    Public MustInherit Class AbstractGeometricPrimitiveType
        Inherits AbstractGeometryType




        ''' <summary>
        ''' Me.GetType() makes the runtime subtype the one serialized, even when the object is
        ''' reached through a base-typed reference.
        ''' </summary>
        Public Overrides ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property

        Public Shared Shadows Function FromXml(ByVal Xml As String) As AbstractGeometricPrimitiveType
            Return CType(Serializer.FromXml(Xml, GetType(AbstractGeometricPrimitiveType)), AbstractGeometricPrimitiveType)
        End Function

    End Class


    ''' <summary>
    ''' The only subtype listed is LineStringType, so it is the only curve that serializes where
    ''' AbstractCurveType is declared.
    ''' </summary>
    <Serializable(), _
    XmlType(Namespace:="http://www.opengis.net/gml"), _
    XmlInclude(GetType(LineStringType)), _
    System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
    System.ComponentModel.DesignerCategory("code"), _
    System.Diagnostics.DebuggerStepThrough()> _
    Public MustInherit Class AbstractCurveType
        Inherits AbstractGeometricPrimitiveType


        Public Overrides ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property

        Public Shared Shadows Function FromXml(ByVal Xml As String) As AbstractCurveType
            Return CType(Serializer.FromXml(Xml, GetType(AbstractCurveType)), AbstractCurveType)
        End Function

    End Class

    ''' <summary>
    ''' Not MustInherit, unlike the other abstract bases here, so it can be created directly. Only
    ''' PolygonType is listed as a subtype.
    ''' </summary>
    <Serializable(), _
    XmlType(Namespace:="http://www.opengis.net/gml"), _
    XmlInclude(GetType(PolygonType)), _
    System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
    System.ComponentModel.DesignerCategory("code"), _
    System.Diagnostics.DebuggerStepThrough()> _
    Public Class AbstractSurfaceType
        Inherits AbstractGeometricPrimitiveType


        Public Overrides ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property

        Public Shared Shadows Function FromXml(ByVal Xml As String) As AbstractSurfaceType
            Return CType(Serializer.FromXml(Xml, GetType(AbstractSurfaceType)), AbstractSurfaceType)
        End Function

    End Class


End Namespace


#End If
