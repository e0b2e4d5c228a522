#If Not full_framework Then
Imports System
Imports System.Xml
Imports System.Xml.Serialization
Imports ZenvoRo.RoadMap.XSD.Framework

Namespace ORS.RS


	
    ''' <summary>
    ''' Polygon with one exterior ring and zero or more interior rings for holes.
    ''' </summary>
    <Serializable()> _
    <XmlType(Namespace:="http://www.opengis.net/gml")> _
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0")> _
    <System.ComponentModel.DesignerCategory("code")> _
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class PolygonType
        Inherits AbstractSurfaceType



        Private __exterior As AbstractRingPropertyType
        <XmlElement("exterior", Form:=Schema.XmlSchemaForm.Qualified)> _
        Public Property _exterior() As AbstractRingPropertyType
            Get
                ' Nothing leaves the exterior element out.
                Return Me.__exterior
            End Get
            Set(ByVal Value As AbstractRingPropertyType)
                Me.__exterior = value
            End Set
        End Property
        <XmlIgnore()> _
        Public Property exterior() As AbstractRingPropertyType
            Get
                ' Reading exterior when unset writes an empty exterior element, since the new
                ' holder has no ring yet.
                If Me.__exterior Is Nothing Then Me.__exterior = New AbstractRingPropertyType()
                Return Me.__exterior
            End Get
            Set(ByVal Value As AbstractRingPropertyType)
                Me.__exterior = value
            End Set
        End Property


        Private __interior As AbstractRingPropertyTypeCollection
        ''' <summary>
        ''' Each hole becomes its own interior element, in collection order. An empty collection
        ''' writes none.
        ''' </summary>
        <XmlElement("interior", Form:=Schema.XmlSchemaForm.Qualified)> _
        Public Property _interior() As AbstractRingPropertyType()
            Get
                Return AbstractRingPropertyTypeCollection.ToArray(Me.__interior)
            End Get
            Set(ByVal Value As AbstractRingPropertyType())
                Me.__interior = AbstractRingPropertyTypeCollection.FromArray(value)
            End Set
        End Property
        <XmlIgnore()> _
        Public Property interior() As AbstractRingPropertyTypeCollection
            Get
                ' Reading interior creates an empty collection, which adds nothing to the output.
                If Me.__interior Is Nothing Then Me.__interior = New AbstractRingPropertyTypeCollection()
                Return Me.__interior
            End Get
            Set(ByVal Value As AbstractRingPropertyTypeCollection)
                Me.__interior = value
            End Set
        End Property


        Public Overrides ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property

        Public Shared Shadows Function FromXml(ByVal Xml As String) As PolygonType
            Return CType(Serializer.FromXml(Xml, GetType(PolygonType)), PolygonType)
        End Function

    End Class


End Namespace
#End If
