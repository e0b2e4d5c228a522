Imports ZenvoRo.Translation
Imports Serialization = System.Xml.Serialization

Namespace Translation
''' <summary>
''' Menu captions, one string each. A caption missing from the XML stays Nothing; only group
''' properties elsewhere are created empty on read.
''' </summary>
<Serializable(),  _
System.CodeDom.Compiler.GeneratedCodeAttribute("cxsc", "0.58.0.0"),  _
System.Diagnostics.DebuggerStepThroughAttribute(),  _
System.ComponentModel.DesignerCategoryAttribute("code"),  _
System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://omm.example/Translation.xsd")>  _
Public Class translationMenu
    
    Private __search As String
    
    Private __minimize As String
    
    Private __maps As String
    
    Private __about As String
    
    Private __controls As String
    
    Private __info As String
    
    Private __settings As String
    
    Private __exit As String
    
    Private __menu As String
    
    Public Property search() As String
        Get
            Return Me.__search
        End Get
        Set(ByVal value As String)
            Me.__search = value
        End Set
    End Property
    
    Public Property minimize() As String
        Get
            Return Me.__minimize
        End Get
        Set(ByVal value As String)
            Me.__minimize = value
        End Set
    End Property
    
    Public Property maps() As String
        Get
            Return Me.__maps
        End Get
        Set(ByVal value As String)
            Me.__maps = value
        End Set
    End Property
    
    Public Property about() As String
        Get
            Return Me.__about
        End Get
        Set(ByVal value As String)
            Me.__about = value
        End Set
    End Property
    
    Public Property controls() As String
        Get
            Return Me.__controls
        End Get
        Set(ByVal value As String)
            Me.__controls = value
        End Set
    End Property
    
    Public Property info() As String
        Get
            Return Me.__info
        End Get
        Set(ByVal value As String)
            Me.__info = value
        End Set
    End Property
    
    Public Property settings() As String
        Get
            Return Me.__settings
        End Get
        Set(ByVal value As String)
            Me.__settings = value
        End Set
    End Property
    
    ''' <summary>
    ''' The brackets are needed because Exit is a Visual Basic keyword. The element name is still
    ''' exit.
    ''' </summary>
    Public Property [exit]() As String
        Get
            Return Me.__exit
        End Get
        Set(ByVal value As String)
            Me.__exit = value
        End Set
    End Property
    
    Public Property menu() As String
        Get
            Return Me.__menu
        End Get
        Set(ByVal value As String)
            Me.__menu = value
        End Set
    End Property
    
    ''' <summary>
    ''' Me.GetType writes a derived instance as its own type.
    ''' </summary>
    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property

    ''' <summary>
    ''' CType passes Nothing through and throws if the result is of another type.
    ''' </summary>
    Public Shared Function FromXml(ByVal Xml As String) As translationMenu
        Return CType(Serializer.FromXml(Xml, GetType(translationMenu)), translationMenu)
    End Function
    
End Class
End Namespace
