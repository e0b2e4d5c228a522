Option Strict Off
Option Explicit On

Imports System
Imports System.Diagnostics
Imports System.Xml.Serialization
Imports System.ComponentModel

Namespace ORS.LUS
    
    ''' <summary>
    ''' Root element AOI in the OpenLS namespace. It holds exactly one GML area shape in Item.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"),  _
     System.Xml.Serialization.XmlRootAttribute("AOI", Namespace:="http://www.opengis.net/xls", IsNullable:=false)>  _
    Public Class AreaOfInterestType
        Inherits AbstractDataType
        
        Private __Item As Object
        
        ''' <summary>
        ''' The runtime type of Item picks the GML element that is written: circle, envelope or
        ''' polygon. On read, the element name picks the type. A value of any other type cannot be
        ''' serialized, and Nothing leaves the element out.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("CircleByCenterPoint", GetType(CircleByCenterPointType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
            Namespace:="http://www.opengis.net/gml"), _
         System.Xml.Serialization.XmlElementAttribute("Envelope", GetType(EnvelopeType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
            Namespace:="http://www.opengis.net/gml"), _
         System.Xml.Serialization.XmlElementAttribute("Polygon", GetType(PolygonType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
            Namespace:="http://www.opengis.net/gml")> _
        Public Property Item() As Object
            Get
                Return Me.__Item
            End Get
            Set
                Me.__Item = value
            End Set
        End Property

        Public Overrides ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property
        
        Public Shadows Shared Function FromXml(ByVal Xml As String) As AreaOfInterestType
            Return CType(Serializer.FromXml(Xml, GetType(AreaOfInterestType)),AreaOfInterestType)
        End Function
        
        ''' <summary>
        ''' XmlSerializer only writes properties that have a setter. The empty setter keeps this
        ''' fixed xsi:schemaLocation in the output and discards any value read in.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")> _
        Public Overrides Property schemaLocation() As String
            Get
                Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/LocationUtilityService.xsd"
            End Get
            Set
            End Set
        End Property
    End Class
End Namespace
