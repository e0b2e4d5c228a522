Imports ZenvoRo.Translation
Imports Serialization = System.Xml.Serialization

Namespace Translation
''' <summary>
''' Registration texts with one messages group. The register, email and info captions stay Nothing
''' if absent.
''' </summary>
<Serializable(),  _
System.CodeDom.Compiler.GeneratedCodeAttribute("cxsc", "0.58.0.0"),  _
System.Diagnostics.DebuggerStepThroughAttribute(),  _
System.ComponentModel.DesignerCategoryAttribute("code"),  _
System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://omm.example/Translation.xsd")>  _
Public Class translationRegister
    
    Private __register As String
    
    Private __email As String
    
    Private __info As String
    
    Private __messages As translationRegisterMessages
    
    Public Property register() As String
        Get
            Return Me.__register
        End Get
        Set(ByVal value As String)
            Me.__register = value
        End Set
    End Property
    
    Public Property email() As String
        Get
            Return Me.__email
        End Get
        Set(ByVal value As String)
            Me.__email = value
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
    
    ''' <summary>
    ''' Serialized form. It returns the stored field without creating one, so an unread group writes
    ''' nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("messages", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property _messages() As translationRegisterMessages
        Get
            Return Me.__messages
        End Get
        Set(ByVal value As translationRegisterMessages)
            Me.__messages = value
        End Set
    End Property
    
    ''' <summary>
    ''' Excluded from XML so that only _messages claims the element name messages.
    ''' </summary>
    <Serialization.XmlIgnore()> _
    Public Property messages() As translationRegisterMessages
        Get
            ' Creating the group here lets a caller read messages.thanks without a null check. The
            ' cost is an empty messages element on the next save.
            If Me.__messages Is Nothing Then
                Me.__messages = New translationRegisterMessages
            End If
            Return Me.__messages
        End Get
        Set(ByVal value As translationRegisterMessages)
            Me.__messages = value
        End Set
    End Property

    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property

    Public Shared Function FromXml(ByVal Xml As String) As translationRegister
        Return CType(Serializer.FromXml(Xml, GetType(translationRegister)), translationRegister)
    End Function
    
End Class

''' <summary>
''' Two message texts. Each is Nothing if its element is missing.
''' </summary>
<Serializable(),  _
System.CodeDom.Compiler.GeneratedCodeAttribute("cxsc", "0.58.0.0"),  _
System.Diagnostics.DebuggerStepThroughAttribute(),  _
System.ComponentModel.DesignerCategoryAttribute("code"),  _
System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://omm.example/Translation.xsd")>  _
Public Class translationRegisterMessages
    
    Private __thanks As String
    
    Private __invalid As String
    
    Public Property thanks() As String
        Get
            Return Me.__thanks
        End Get
        Set(ByVal value As String)
            Me.__thanks = value
        End Set
    End Property
    
    Public Property invalid() As String
        Get
            Return Me.__invalid
        End Get
        Set(ByVal value As String)
            Me.__invalid = value
        End Set
    End Property
    
    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property

    Public Shared Function FromXml(ByVal Xml As String) As translationRegisterMessages
        Return CType(Serializer.FromXml(Xml, GetType(translationRegisterMessages)), translationRegisterMessages)
    End Function
    
End Class
End Namespace
