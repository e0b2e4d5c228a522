#If Not full_framework Then
Imports System
Imports System.Xml
Imports System.Xml.Serialization
Imports ZenvoRo.RoadMap.XSD.Framework

Namespace ORS.RS


	
    ''' <summary>
    ''' Point made of a single position. An unset _pos is left out of the output.
    ''' </summary>
    <Serializable()> _
    <XmlType(Namespace:="http://www.opengis.net/gml")> _
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0")> _
    <System.ComponentModel.DesignerCategory("code")> _
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class PointType
        Inherits AbstractGeometricPrimitiveType


        Private __pos As DirectPositionType
        <XmlElement("pos", Form:=Schema.XmlSchemaForm.Qualified)> _
        Public Property _pos() As DirectPositionType
            Get
                Return Me.__pos
            End Get
            Set(ByVal Value As DirectPositionType)
                Me.__pos = value
            End Set
        End Property
        <XmlIgnore()> _
        Public Property pos() As DirectPositionType
            Get
                ' Reading pos when unset creates an empty position, which then serializes as an
                ' empty pos element. Check _pos to avoid that.
                If Me.__pos Is Nothing Then Me.__pos = New DirectPositionType()
                Return Me.__pos
            End Get
            Set(ByVal Value As DirectPositionType)
                Me.__pos = value
            End Set
        End Property


        Public Overrides ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property

        Public Shared Shadows Function FromXml(ByVal Xml As String) As PointType
            Return CType(Serializer.FromXml(Xml, GetType(PointType)), PointType)
        End Function

    End Class


End Namespace
#End If
