#If Not full_framework Then
Imports System
Imports System.Xml
Imports System.Xml.Serialization
Imports ZenvoRo.RoadMap.XSD.Framework

Namespace ORS.RS


    ''' <summary>
    ''' Ring given as an ordered list of positions. GML requires at least four positions with the
    ''' first equal to the last, and the class does not enforce this, so callers must close the
    ''' ring.
    ''' </summary>
    <Serializable()> _
    <XmlType(Namespace:="http://www.opengis.net/gml")> _
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0")> _
    <System.ComponentModel.DesignerCategory("code")> _
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class LinearRingType
        Inherits AbstractRingType


        Private __pos As DirectPositionTypeCollection
        <XmlElement("pos", Form:=Schema.XmlSchemaForm.Qualified)> _
        Public Property _pos() As DirectPositionType()
            Get
                ' A new array is built on each read, so changing the returned array does not
                ' change the ring.
                Return DirectPositionTypeCollection.ToArray(Me.__pos)
            End Get
            Set(ByVal Value As DirectPositionType())
                Me.__pos = DirectPositionTypeCollection.FromArray(value)
            End Set
        End Property
        <XmlIgnore()> _
        Public Property pos() As DirectPositionTypeCollection
            Get
                ' An empty collection writes no pos elements, so reading pos only for a check does
                ' not alter the output.
                If Me.__pos Is Nothing Then Me.__pos = New DirectPositionTypeCollection()
                Return Me.__pos
            End Get
            Set(ByVal Value As DirectPositionTypeCollection)
                Me.__pos = value
            End Set
        End Property


        Public Overrides ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property

        Public Shared Shadows Function FromXml(ByVal Xml As String) As LinearRingType
            Return CType(Serializer.FromXml(Xml, GetType(LinearRingType)), LinearRingType)
        End Function

    End Class

    ''' <summary>
    ''' Base for rings. It lists LinearRingType so that type serializes where AbstractRingType is
    ''' declared.
    ''' </summary>
    <Serializable()> _
    <XmlType(Namespace:="http://www.opengis.net/gml")> _
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0")> _
    <System.ComponentModel.DesignerCategory("code")> _
    <System.Diagnostics.DebuggerStepThrough()> _
    <XmlInclude(GetType(LinearRingType))> _
    Public MustInherit Class AbstractRingType
        Inherits AbstractGeometryType


        Public Overrides ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property

        Public Shared Shadows Function FromXml(ByVal Xml As String) As AbstractRingType
            Return CType(Serializer.FromXml(Xml, GetType(AbstractRingType)), AbstractRingType)
        End Function

    End Class


    ''' <summary>
    ''' Holder for exactly one ring, used for polygon boundaries.
    ''' </summary>
    <Serializable()> _
    <XmlType(Namespace:="http://www.opengis.net/gml")> _
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0")> _
    <System.ComponentModel.DesignerCategory("code")> _
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class AbstractRingPropertyType


        Private __Item As LinearRingType
        ''' <summary>
        ''' Bound to the LinearRing element name and type, so no other ring type can be carried
        ''' here.
        ''' </summary>
        <XmlElement("LinearRing", Form:=Schema.XmlSchemaForm.Qualified)> _
        Public Property _Item() As LinearRingType
            Get
                Return Me.__Item
            End Get
            Set(ByVal Value As LinearRingType)
                Me.__Item = value
            End Set
        End Property
        <XmlIgnore()> _
        Public Property Item() As LinearRingType
            Get
                ' Reading Item when unset creates an empty LinearRingType, which is written as an
                ' empty LinearRing element.
                If Me.__Item Is Nothing Then Me.__Item = New LinearRingType()
                Return Me.__Item
            End Get
            Set(ByVal Value As LinearRingType)
                Me.__Item = value
            End Set
        End Property


        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property

        Public Shared Function FromXml(ByVal Xml As String) As AbstractRingPropertyType
            Return CType(Serializer.FromXml(Xml, GetType(AbstractRingPropertyType)), AbstractRingPropertyType)
        End Function

    End Class

End Namespace
#End If
