Option Strict Off
Option Explicit On

Imports System
Imports System.Diagnostics
Imports System.Xml.Serialization
Imports System.ComponentModel

Namespace ORS.LUS
    
    ''' <summary>
    ''' Horizontal accuracy, given as either an angle or a distance. Item holds only one, never
    ''' both.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls")>  _
    Public Class HorAccType

        Private __Item As AbstractMeasureType

        ''' <summary>
        ''' The element name follows the runtime type: AngleType1 writes Angle and DistanceType
        ''' writes Distance. There is no lazy getter, so Item stays Nothing until set and is omitted
        ''' while Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Angle", GetType(AngleType1), Form:=System.Xml.Schema.XmlSchemaForm.Qualified), _
         System.Xml.Serialization.XmlElementAttribute("Distance", GetType(DistanceType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property Item() As AbstractMeasureType
            Get
                Return Me.__Item
            End Get
            Set
                Me.__Item = value
            End Set
        End Property

        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property

        Public Overloads Shared Function FromXml(ByVal Xml As String) As HorAccType
            Return CType(Serializer.FromXml(Xml, GetType(HorAccType)), HorAccType)
        End Function
    End Class
End Namespace
