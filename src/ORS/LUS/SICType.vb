Option Strict Off
Option Explicit On

Imports System
Imports System.Diagnostics
Imports System.Xml.Serialization
Imports System.ComponentModel

Namespace ORS.LUS
    
    ''' <summary>
    ''' SIC code entry with root SIC. Its four parts are optional string attributes, each omitted
    ''' when Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"),  _
     System.Xml.Serialization.XmlRootAttribute("SIC", Namespace:="http://www.opengis.net/xls", IsNullable:=false)>  _
    Public Class SICType
        Inherits AbstractNamedReferenceSystem
        
        Private __type As String
        
        Private __subType As String
        
        Private __category As String
        
        Private __code As String
        
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property type() As String
            Get
                Return Me.__type
            End Get
            Set
                Me.__type = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property subType() As String
            Get
                Return Me.__subType
            End Get
            Set
                Me.__subType = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property category() As String
            Get
                Return Me.__category
            End Get
            Set
                Me.__category = value
            End Set
        End Property
        
        ''' <summary>
        ''' code is the one attribute SIC has beyond the type, subType and category it shares with
        ''' NAICS.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property code() As String
            Get
                Return Me.__code
            End Get
            Set
                Me.__code = value
            End Set
        End Property

        Public Overrides ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property
        
        ''' <summary>
        ''' Shadows the base reader. It expects a SIC root and needs no xsi:type.
        ''' </summary>
        Public Shadows Shared Function FromXml(ByVal Xml As String) As SICType
            Return CType(Serializer.FromXml(Xml, GetType(SICType)),SICType)
        End Function
        
        ''' <summary>
        ''' The empty setter is required for XmlSerializer to write this fixed xsi:schemaLocation.
        ''' Incoming values are discarded.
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
