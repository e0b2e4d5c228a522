Imports System.Xml.Serialization

Namespace ORS.LUS
    '''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls"),  _
 System.Xml.Serialization.XmlRootAttribute("Map", [Namespace]:="http://www.opengis.net/xls", IsNullable:=false),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class MapType
    Inherits AbstractDataType
    
    ''' <summary>
    ''' Stays Nothing until it is assigned or the Content getter is read. While it is Nothing, no
    ''' Content element is written.
    ''' </summary>
    Private __Content As ContentType
    
    ''' <summary>
    ''' Holds either an EnvelopeType, written as BBoxContext, or a CenterContextType, written as
    ''' CenterContext. The runtime type picks the element name, so no choice list is needed. Any
    ''' other type makes serialization fail.
    ''' </summary>
    Private __Item As Object
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("Content", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property _Content() As ContentType
        Get
            Return Me.__Content
        End Get
        Set
            Me.__Content = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Content() As ContentType
        Get
            ' Reading Content creates an empty ContentType, which is then written as an empty
            ' Content element. Read _Content to test whether content exists without that side
            ' effect.
            If (Me.__Content Is Nothing) Then
                Me.__Content = New ContentType
            End If
            Return Me.__Content
        End Get
        Set
            Me.__Content = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("BBoxContext", GetType(EnvelopeType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
     System.Xml.Serialization.XmlElementAttribute("CenterContext", GetType(CenterContextType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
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
            ' Me.GetType lets a subclass be written under its own type, even through an
            ' AbstractDataType reference.
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    
    Public Shared Function FromXml(ByVal Xml As String) As MapType
      Return CType(Serializer.FromXml(Xml, GetType(MapType)), MapType)
    End Function
    
    ''' <summary>
    ''' Overrides the base property with the same fixed value. The empty setter keeps it read/write,
    ''' which XmlSerializer requires before it will write it.
    ''' </summary>
    <XmlAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")> _
    Public Overrides Property schemaLocation() As String
        Get
            Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/LocationUtilityService.xsd"
        End Get
        Set(ByVal Value As String)
        End Set
    End Property
End Class
End Namespace
