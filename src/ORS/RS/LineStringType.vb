#If Not full_framework Then
Imports System
Imports System.Xml
Imports System.Xml.Serialization
Imports ZenvoRo.RoadMap.XSD.Framework

Namespace ORS.RS


	
    <Serializable()> _
    <XmlType(Namespace:="http://www.opengis.net/gml")> _
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0")> _
    <System.ComponentModel.DesignerCategory("code")> _
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class LineStringType
        Inherits AbstractCurveType


        ''' <summary>
        ''' The raw property converts on every access. Reading it gives a new array, and assigning
        ''' one builds a new collection.
        ''' </summary>
        Private __pos As DirectPositionTypeCollection
        <XmlElement("pos", Form:=Schema.XmlSchemaForm.Qualified)> _
        Public Property _pos() As DirectPositionType()
            Get
                Return DirectPositionTypeCollection.ToArray(Me.__pos)
            End Get
            Set(ByVal Value As DirectPositionType())
                Me.__pos = DirectPositionTypeCollection.FromArray(value)
            End Set
        End Property
        <XmlIgnore()> _
        Public Property pos() As DirectPositionTypeCollection
            Get
                ' Reading pos creates an empty collection. That writes no pos elements, because an
                ' empty array serializes as nothing.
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

        Public Shared Shadows Function FromXml(ByVal Xml As String) As LineStringType
            Return CType(Serializer.FromXml(Xml, GetType(LineStringType)), LineStringType)
        End Function

    End Class


End Namespace
#End If
