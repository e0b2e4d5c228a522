Option Strict Off
Option Explicit On

Imports System
Imports System.Diagnostics
Imports System.Xml.Serialization
Imports System.ComponentModel

Namespace ORS.LUS
    
    ''' <summary>
    ''' One name/value pair of POI info, with both parts as optional attributes that are omitted
    ''' when Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"),  _
     System.Xml.Serialization.XmlRootAttribute("POIInfo", Namespace:="http://www.opengis.net/xls", IsNullable:=false)>  _
    Public Class POIInfoType
        
        Private __name As String
        
        Private __value As String
        
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property name() As String
            Get
                Return Me.__name
            End Get
            Set
                Me.__name = value
            End Set
        End Property
        
        ''' <summary>
        ''' Inside the setter, value means the implicit setter parameter, which hides this property
        ''' of the same name. The line therefore stores the new value, not the old one.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property value() As String
            Get
                Return Me.__value
            End Get
            Set
                Me.__value = value
            End Set
        End Property

        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property
        
        Public Overloads Shared Function FromXml(ByVal Xml As String) As POIInfoType
            Return CType(Serializer.FromXml(Xml, GetType(POIInfoType)),POIInfoType)
        End Function
    End Class
End Namespace
