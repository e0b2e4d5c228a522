#If Not full_framework Then
Imports System
Imports System.Xml
Imports System.Xml.Serialization
Imports ZenvoRo.RoadMap.XSD.Framework

Namespace ORS.RS


    ''' <summary>
    ''' One coordinate tuple carried as element text, with optional srsName and dimension
    ''' attributes.
    ''' </summary>
    <Serializable()> _
    <XmlType(Namespace:="http://www.opengis.net/gml")> _
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0")> _
    <System.ComponentModel.DesignerCategory("code")> _
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class DirectPositionType

        Private __srsName As String
        <XmlAttribute(DataType:="anyURI")> _
        Public Property srsName() As String
            Get
                Return Me.__srsName
            End Get
            Set(ByVal Value As String)
                Me.__srsName = value
            End Set
        End Property


        Private __dimension As String
        ''' <summary>
        ''' Held as a string. It is not checked against positiveInteger or against the number of
        ''' values in Text.
        ''' </summary>
        <XmlAttribute(DataType:="positiveInteger")> _
        Public Property dimension() As String
            Get
                Return Me.__dimension
            End Get
            Set(ByVal Value As String)
                Me.__dimension = value
            End Set
        End Property


        Private __Text() As String
        ''' <summary>
        ''' Array entries are written one after another as text, with nothing added between them.
        ''' Any separators between coordinates must be inside the strings.
        ''' </summary>
        <XmlText()> _
        Public Property Text() As String()
            Get
                Return Me.__Text
            End Get
            Set(ByVal Value As String())
                Me.__Text = Value
            End Set
        End Property


        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property

        Public Shared Function FromXml(ByVal Xml As String) As DirectPositionType
            Return CType(Serializer.FromXml(Xml, GetType(DirectPositionType)), DirectPositionType)
        End Function

    End Class

End Namespace
#End If
