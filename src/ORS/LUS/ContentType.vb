Imports System.Xml.Serialization

Namespace ORS.LUS
    '''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class ContentType
    
    ''' <summary>
    ''' The content text. Both URL and Data map to String, so the type cannot choose between them;
    ''' ItemElementName decides which element is written.
    ''' </summary>
    Private __Item As String
    
    ''' <summary>
    ''' An enum value, so it always has some value even when never set. Set it whenever Item is set.
    ''' For example, set Item to a link and ItemElementName to its URL member to get a URL element
    ''' instead of a Data element.
    ''' </summary>
    Private __ItemElementName As ItemChoiceType
    
    ''' <summary>
    ''' Omitted from the XML while Nothing.
    ''' </summary>
    Private __format As String
    
    ''' <summary>
    ''' Holds an xs:integer as text, for example "320". Nothing leaves the attribute out.
    ''' </summary>
    Private __width As String
    
    ''' <summary>
    ''' Same handling as width: integer text, left out while Nothing.
    ''' </summary>
    Private __height As String
    
    '''<remarks/>
    <System.Xml.Serialization.XmlChoiceIdentifierAttribute("ItemElementName"),  _
     System.Xml.Serialization.XmlElementAttribute("URL", GetType(String), Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
     System.Xml.Serialization.XmlElementAttribute("Data", GetType(String), Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property Item() As String
        Get
            Return Me.__Item
        End Get
        Set
            Me.__Item = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property ItemElementName() As ItemChoiceType
        Get
            Return Me.__ItemElementName
        End Get
        Set
            Me.__ItemElementName = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property format() As String
        Get
            Return Me.__format
        End Get
        Set
            Me.__format = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="integer")>  _
    Public Property width() As String
        Get
            Return Me.__width
        End Get
        Set
            Me.__width = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="integer")>  _
    Public Property height() As String
        Get
            Return Me.__height
        End Get
        Set
            Me.__height = value
        End Set
    End Property
    
    Public Overridable ReadOnly Property Xml() As String
        Get
            ' Passes the runtime type, so derived instances keep their own type when written.
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    
    Public Shared Function FromXml(ByVal Xml As String) As ContentType
      Return CType(Serializer.FromXml(Xml, GetType(ContentType)), ContentType)
    End Function
End Class
End Namespace
