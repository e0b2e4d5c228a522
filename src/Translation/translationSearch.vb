Imports ZenvoRo.Translation
Imports Serialization = System.Xml.Serialization

Namespace Translation
''' <summary>
''' Three captions plus two child groups. In each pair, the underscored property is what the
''' serializer maps, and the plain one creates an empty group on first read.
''' </summary>
<Serializable(),  _
System.CodeDom.Compiler.GeneratedCodeAttribute("cxsc", "0.58.0.0"),  _
System.Diagnostics.DebuggerStepThroughAttribute(),  _
System.ComponentModel.DesignerCategoryAttribute("code"),  _
System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://omm.example/Translation.xsd")>  _
Public Class translationSearch
    
    Private __search As String
    
    Private __searching As String
    
    Private __found As String
    
    Private __messages As translationSearchMessages
    
    Private __contextmenu As translationSearchContextmenu
    
    Public Property search() As String
        Get
            Return Me.__search
        End Get
        Set(ByVal value As String)
            Me.__search = value
        End Set
    End Property
    
    Public Property searching() As String
        Get
            Return Me.__searching
        End Get
        Set(ByVal value As String)
            Me.__searching = value
        End Set
    End Property
    
    Public Property found() As String
        Get
            Return Me.__found
        End Get
        Set(ByVal value As String)
            Me.__found = value
        End Set
    End Property
    
    ''' <summary>
    ''' May return Nothing. The serializer fills it through the setter when a messages element is
    ''' present.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("messages", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property _messages() As translationSearchMessages
        Get
            Return Me.__messages
        End Get
        Set(ByVal value As translationSearchMessages)
            Me.__messages = value
        End Set
    End Property
    
    ''' <summary>
    ''' XmlIgnore keeps this property from also mapping to the element messages.
    ''' </summary>
    <Serialization.XmlIgnore()> _
    Public Property messages() As translationSearchMessages
        Get
            ' Once this runs, the next save writes a messages element even if the loaded file had
            ' none.
            If Me.__messages Is Nothing Then
                Me.__messages = New translationSearchMessages
            End If
            Return Me.__messages
        End Get
        Set(ByVal value As translationSearchMessages)
            Me.__messages = value
        End Set
    End Property
    
    ''' <summary>
    ''' Serialized form of the context menu group. It returns the field without creating it.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("contextmenu", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property _contextmenu() As translationSearchContextmenu
        Get
            Return Me.__contextmenu
        End Get
        Set(ByVal value As translationSearchContextmenu)
            Me.__contextmenu = value
        End Set
    End Property
    
    <Serialization.XmlIgnore()> _
    Public Property contextmenu() As translationSearchContextmenu
        Get
            ' Callers can read contextmenu.show without a null check, at the cost of an empty
            ' element on save.
            If Me.__contextmenu Is Nothing Then
                Me.__contextmenu = New translationSearchContextmenu
            End If
            Return Me.__contextmenu
        End Get
        Set(ByVal value As translationSearchContextmenu)
            Me.__contextmenu = value
        End Set
    End Property

    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property

    Public Shared Function FromXml(ByVal Xml As String) As translationSearch
        Return CType(Serializer.FromXml(Xml, GetType(translationSearch)), translationSearch)
    End Function
    
End Class

<Serializable(),  _
System.CodeDom.Compiler.GeneratedCodeAttribute("cxsc", "0.58.0.0"),  _
System.Diagnostics.DebuggerStepThroughAttribute(),  _
System.ComponentModel.DesignerCategoryAttribute("code"),  _
System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://omm.example/Translation.xsd")>  _
Public Class translationSearchMessages
    
    Private __empty As String
    
    Private __error As String
    
    Public Property empty() As String
        Get
            Return Me.__empty
        End Get
        Set(ByVal value As String)
            Me.__empty = value
        End Set
    End Property
    
    ''' <summary>
    ''' Bracketed because Error is a Visual Basic keyword. It still maps to the element error.
    ''' </summary>
    Public Property [error]() As String
        Get
            Return Me.__error
        End Get
        Set(ByVal value As String)
            Me.__error = value
        End Set
    End Property
    
    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property

    Public Shared Function FromXml(ByVal Xml As String) As translationSearchMessages
        Return CType(Serializer.FromXml(Xml, GetType(translationSearchMessages)), translationSearchMessages)
    End Function
    
End Class

''' <summary>
''' Context menu captions for search results. None are created on read, so each may be Nothing.
''' </summary>
<Serializable(),  _
System.CodeDom.Compiler.GeneratedCodeAttribute("cxsc", "0.58.0.0"),  _
System.Diagnostics.DebuggerStepThroughAttribute(),  _
System.ComponentModel.DesignerCategoryAttribute("code"),  _
System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://omm.example/Translation.xsd")>  _
Public Class translationSearchContextmenu
    
    Private __show As String
    
    Private __start As String
    
    Private __finish As String
    
    Public Property show() As String
        Get
            Return Me.__show
        End Get
        Set(ByVal value As String)
            Me.__show = value
        End Set
    End Property
    
    Public Property start() As String
        Get
            Return Me.__start
        End Get
        Set(ByVal value As String)
            Me.__start = value
        End Set
    End Property
    
    Public Property finish() As String
        Get
            Return Me.__finish
        End Get
        Set(ByVal value As String)
            Me.__finish = value
        End Set
    End Property
    
    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property

    Public Shared Function FromXml(ByVal Xml As String) As translationSearchContextmenu
        Return CType(Serializer.FromXml(Xml, GetType(translationSearchContextmenu)), translationSearchContextmenu)
    End Function
    
End Class
End Namespace
