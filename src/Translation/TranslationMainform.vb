Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml
Imports System.Xml.Serialization
Imports ZenvoRo.serialization

Namespace Translation
''' <summary>
''' Holds the mainform section, which has two sub-objects, contextmenu and messages. Each is exposed
''' through the same pair of serializer-bound and lazy code-facing properties that the root uses for
''' its sections.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("cxsc", "0.58.0.0"), _
 System.Diagnostics.DebuggerStepThrough(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://zenvoro.example/Translation.xsd"), _
 System.Serializable()> _
Public Class translationMainform

    ''' <summary>
    ''' Binds the contextmenu element and returns the raw field, so a context menu that was never
    ''' touched is not written.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("contextmenu", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _contextmenu() As translationMainformContextmenu
        Get
            Return __contextmenu
        End Get
        Set(ByVal Value As translationMainformContextmenu)
            __contextmenu = Value
        End Set
    End Property
    Private __contextmenu As translationMainformContextmenu
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property contextmenu() As translationMainformContextmenu
        Get
            ' The first read creates an empty context-menu object, which also makes _contextmenu
            ' non-Nothing for any later serialization.
            If __contextmenu Is Nothing Then __contextmenu = New translationMainformContextmenu
            Return __contextmenu
        End Get
        Set(ByVal Value As translationMainformContextmenu)
            __contextmenu = Value
        End Set
    End Property



    ''' <summary>
    ''' Follows the same pattern. The schema puts contextmenu before messages, matching the
    ''' declaration order here.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("messages", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _messages() As translationMainformMessages
        Get
            Return __messages
        End Get
        Set(ByVal Value As translationMainformMessages)
            __messages = Value
        End Set
    End Property
    Private __messages As translationMainformMessages
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property messages() As translationMainformMessages
        Get
            If __messages Is Nothing Then __messages = New translationMainformMessages
            Return __messages
        End Get
        Set(ByVal Value As translationMainformMessages)
            __messages = Value
        End Set
    End Property



    ''' <summary>
    ''' Serializes just this section and passes its runtime type.
    ''' </summary>
    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType())
        End Get
    End Property

    ''' <summary>
    ''' Reads a section document back. The CType cast throws InvalidCastException on an object of
    ''' another type.
    ''' </summary>
    Public Shared Function FromXml(ByVal Xml As String) As translationMainform
        Return CType(Serializer.FromXml(Xml, GetType(translationMainform)), translationMainform)
    End Function
End Class

End Namespace
