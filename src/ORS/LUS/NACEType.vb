Option Strict Off
Option Explicit On

Imports System
Imports System.Diagnostics
Imports System.Xml.Serialization
Imports System.ComponentModel

Namespace ORS.LUS
    
    ''' <summary>
    ''' NACE industry code entry, written as a NACE element. All four parts are optional string
    ''' attributes, and Nothing leaves an attribute out.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"),  _
     System.Xml.Serialization.XmlRootAttribute("NACE", Namespace:="http://www.opengis.net/xls", IsNullable:=false)>  _
    Public Class NACEType
        Inherits AbstractNamedReferenceSystem
        
        Private __division As String
        
        Private __group As String
        
        Private __class As String
        
        Private __description As String
        
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property division() As String
            Get
                Return Me.__division
            End Get
            Set
                Me.__division = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property group() As String
            Get
                Return Me.__group
            End Get
            Set
                Me.__group = value
            End Set
        End Property
        
        ''' <summary>
        ''' The brackets escape the VB keyword. The XML attribute is still named class.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property [class]() As String
            Get
                Return Me.__class
            End Get
            Set
                Me.__class = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property description() As String
            Get
                Return Me.__description
            End Get
            Set
                Me.__description = value
            End Set
        End Property

        ''' <summary>
        ''' Output is the same as the base version, since both serialize Me.GetType().
        ''' </summary>
        Public Overrides ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property
        
        ''' <summary>
        ''' Shadows the base reader. Calling it through NACEType expects a NACE root and returns a
        ''' typed result without needing xsi:type.
        ''' </summary>
        Public Shadows Shared Function FromXml(ByVal Xml As String) As NACEType
            Return CType(Serializer.FromXml(Xml, GetType(NACEType)),NACEType)
        End Function
        
        ''' <summary>
        ''' XmlSerializer only writes properties that have a setter. The empty setter keeps
        ''' xsi:schemaLocation in the output and discards any value read in.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")> _
        Public Overridable Property schemaLocation() As String
            Get
                Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/LocationUtilityService.xsd"
            End Get
            Set
            End Set
        End Property
    End Class
End Namespace
