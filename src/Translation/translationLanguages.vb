Imports ZenvoRo.Translation
Imports Serialization = System.Xml.Serialization

Namespace Translation
''' <summary>
''' Language choice texts: a caption and a messages group that holds the restart text.
''' </summary>
<Serializable(),  _
System.CodeDom.Compiler.GeneratedCodeAttribute("cxsc", "0.58.0.0"),  _
System.Diagnostics.DebuggerStepThroughAttribute(),  _
System.ComponentModel.DesignerCategoryAttribute("code"),  _
System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://omm.example/Translation.xsd")>  _
Public Class translationLanguages
    
    Private __languages As String
    
    Private __messages As translationLanguagesMessages
    
    Public Property languages() As String
        Get
            Return Me.__languages
        End Get
        Set(ByVal value As String)
            Me.__languages = value
        End Set
    End Property
    
    ''' <summary>
    ''' Only this member binds to messages. It returns Nothing when the file has no such element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("messages", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property _messages() As translationLanguagesMessages
        Get
            Return Me.__messages
        End Get
        Set(ByVal value As translationLanguagesMessages)
            Me.__messages = value
        End Set
    End Property
    
    <Serialization.XmlIgnore()> _
    Public Property messages() As translationLanguagesMessages
        Get
            ' The first read stores an empty group, so restart then reads as Nothing instead of
            ' failing on a missing group.
            If Me.__messages Is Nothing Then
                Me.__messages = New translationLanguagesMessages
            End If
            Return Me.__messages
        End Get
        Set(ByVal value As translationLanguagesMessages)
            Me.__messages = value
        End Set
    End Property

    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property

    Public Shared Function FromXml(ByVal Xml As String) As translationLanguages
        Return CType(Serializer.FromXml(Xml, GetType(translationLanguages)), translationLanguages)
    End Function
    
End Class

''' <summary>
''' A single restart text. It stays Nothing when the XML omits it.
''' </summary>
<Serializable(),  _
System.CodeDom.Compiler.GeneratedCodeAttribute("cxsc", "0.58.0.0"),  _
System.Diagnostics.DebuggerStepThroughAttribute(),  _
System.ComponentModel.DesignerCategoryAttribute("code"),  _
System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://omm.example/Translation.xsd")>  _
Public Class translationLanguagesMessages
    
    Private __restart As String
    
    Public Property restart() As String
        Get
            Return Me.__restart
        End Get
        Set(ByVal value As String)
            Me.__restart = value
        End Set
    End Property
    
    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property

    Public Shared Function FromXml(ByVal Xml As String) As translationLanguagesMessages
        Return CType(Serializer.FromXml(Xml, GetType(translationLanguagesMessages)), translationLanguagesMessages)
    End Function
    
End Class
End Namespace
