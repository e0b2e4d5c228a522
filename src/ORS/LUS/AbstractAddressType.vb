Option Strict Off
Option Explicit On

Imports System
Imports System.Diagnostics
Imports System.Xml.Serialization
Imports System.ComponentModel

Namespace ORS.LUS
    
    ''' <summary>
    ''' Base for addresses. XmlInclude lets the serializer handle AddressType wherever this type is
    ''' declared, marking it with xsi:type.
    ''' </summary>
    <System.Xml.Serialization.XmlIncludeAttribute(GetType(AddressType)),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls")>  _
    Public MustInherit Class AbstractAddressType
        Inherits AbstractLocationType
        
        Private __addressee As String
        
        Private __countryCode As String
        
        ''' <summary>
        ''' Both attributes are optional. A Nothing value leaves the attribute out of the XML.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property addressee() As String
            Get
                Return Me.__addressee
            End Get
            Set
                Me.__addressee = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property countryCode() As String
            Get
                Return Me.__countryCode
            End Get
            Set
                Me.__countryCode = value
            End Set
        End Property

        Public Overrides ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property
        
        ''' <summary>
        ''' This class is MustInherit, so reading only succeeds when the document names an included
        ''' concrete type such as AddressType through xsi:type.
        ''' </summary>
        Public Shadows Shared Function FromXml(ByVal Xml As String) As AbstractAddressType
            Return CType(Serializer.FromXml(Xml, GetType(AbstractAddressType)),AbstractAddressType)
        End Function
    End Class
End Namespace
