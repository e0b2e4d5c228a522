' Defines XML-serializable classes that hold localized text strings grouped by screen: settings,
' registration, languages, bookmarks and bookmark editing, plus nested message and context-menu
' groups. Each class keeps one private String field per element and exposes it through a public
' property of the same name, so under XmlSerializer the property names are the XML element names.
' Each class also has an Xml property that passes the instance to Serializer.ToXml, and a shared
' FromXml that passes a string and the class type to Serializer.FromXml and casts the result. A
' nested group is reached through two properties that share one field: an underscored property
' mapped to the element, and a lazily creating property that XML ignores.
Option Strict Off
Option Explicit On

Imports System.Xml.Serialization
Imports System.Diagnostics
Imports System.ComponentModel
Imports System

Namespace Translation
'''<remarks/>
<System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://maps.example/Translation.xsd"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("cxsc", "0.58.0.0"), _
 System.Serializable()> _
Public Class translationSettings
    ''' <summary>
    ''' Every field starts as Nothing. Under XmlSerializer a field stays Nothing when its element is
    ''' missing from the input, and while it is Nothing its element is left out of the output, so a
    ''' partly filled file reads and writes back without gaining empty elements.
    ''' </summary>
    Private __settings As String
    Private __downloads As String
    Private __gsm As String
    Private __gps As String
    Private __miles As String
    Private __pedestrian As String
    Private __language As String
    Private __zoom As String
    Private __info As String
    Private __flight As String
    Private __speed As String

    ''' <summary>
    ''' XmlSerializer needs a public parameterless constructor to build the object while reading.
    ''' This one sets nothing, so every text stays Nothing until it is assigned or read from XML.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
    End Sub

    '''<remarks/>
    Public Property settings() As String
        Get
            ' The stored reference comes back unchanged, including Nothing, so a caller showing
            ' this text must handle the case where the element was missing.
            Return __settings
        End Get
        Set(ByVal value As String)
            ' No check is made, so assigning Nothing clears the text and drops its element from
            ' the next Xml output.
            __settings = value
        End Set
    End Property

    '''<remarks/>
    Public Property downloads() As String
        Get
            Return __downloads
        End Get
        Set(ByVal value As String)
            __downloads = value
        End Set
    End Property

    '''<remarks/>
    Public Property gsm() As String
        Get
            Return __gsm
        End Get
        Set(ByVal value As String)
            __gsm = value
        End Set
    End Property

    '''<remarks/>
    Public Property gps() As String
        Get
            Return __gps
        End Get
        Set(ByVal value As String)
            __gps = value
        End Set
    End Property

    '''<remarks/>
    Public Property miles() As String
        Get
            ' Renaming a property such as miles would change its element name under XmlSerializer,
            ' so existing XML would stop filling it and the value would stay Nothing.
            Return __miles
        End Get
        Set(ByVal value As String)
            __miles = value
        End Set
    End Property

    '''<remarks/>
    Public Property pedestrian() As String
        Get
            Return __pedestrian
        End Get
        Set(ByVal value As String)
            __pedestrian = value
        End Set
    End Property

    '''<remarks/>
    Public Property language() As String
        Get
            Return __language
        End Get
        Set(ByVal value As String)
            __language = value
        End Set
    End Property

    '''<remarks/>
    Public Property zoom() As String
        Get
            Return __zoom
        End Get
        Set(ByVal value As String)
            __zoom = value
        End Set
    End Property

    '''<remarks/>
    Public Property info() As String
        Get
            Return __info
        End Get
        Set(ByVal value As String)
            __info = value
        End Set
    End Property

    '''<remarks/>
    Public Property flight() As String
        Get
            Return __flight
        End Get
        Set(ByVal value As String)
            __flight = value
        End Set
    End Property

    '''<remarks/>
    Public Property speed() As String
        Get
            Return __speed
        End Get
        Set(ByVal value As String)
            __speed = value
        End Set
    End Property
    ''' <summary>
    ''' XmlSerializer skips this property because it is read-only, so the XML text never contains
    ''' itself. Me.GetType passes the runtime type rather than translationSettings, so a derived
    ''' instance reaches Serializer under its own type; the property is Overridable, so a derived
    ''' class can also supply its own text.
    ''' </summary>
    Public Overridable ReadOnly Property Xml() As String
        Get
            ' The text is rebuilt on every read and nothing is cached, so a change made through
            ' any setter appears in the next read.
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    ''' <summary>
    ''' Overloads Shared lets every class in this namespace declare its own FromXml returning its
    ''' own type. The target type here is fixed, whereas Xml uses the runtime type.
    ''' </summary>
    Public Overloads Shared Function FromXml(ByVal Xml As String) As translationSettings
        ' CType is a checked cast: a result of another type raises InvalidCastException, and
        ' Nothing passes through as Nothing.
        Return CType(Serializer.FromXml(Xml, GetType(translationSettings)), translationSettings)
    End Function
End Class

'''<remarks/>
<System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://maps.example/Translation.xsd"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("cxsc", "0.58.0.0"), _
 System.Serializable()> _
Public Class translationRegister
    ''' <summary>
    ''' The four strings are flat child elements, while __messages holds a nested group that is
    ''' written as its own child element only when it is not Nothing.
    ''' </summary>
    Private __register As String
    Private __email As String
    Private __info As String
    Private __newinfo As String
    Private __messages As translationRegisterMessages

    ''' <summary>
    ''' __messages is left Nothing here; the messages getter creates it the first time it is read.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
    End Sub

    '''<remarks/>
    Public Property register() As String
        Get
            Return __register
        End Get
        Set(ByVal value As String)
            __register = value
        End Set
    End Property

    '''<remarks/>
    Public Property email() As String
        Get
            Return __email
        End Get
        Set(ByVal value As String)
            __email = value
        End Set
    End Property

    '''<remarks/>
    Public Property info() As String
        Get
            Return __info
        End Get
        Set(ByVal value As String)
            __info = value
        End Set
    End Property

    '''<remarks/>
    Public Property newinfo() As String
        Get
            Return __newinfo
        End Get
        Set(ByVal value As String)
            __newinfo = value
        End Set
    End Property

    '''<remarks/>
    <XmlElement("messages", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _messages() As translationRegisterMessages
        Get
            ' XmlSerializer maps this property to the qualified messages element. It returns the
            ' raw field, so an instance that has no group writes no messages element at all.
            Return __messages
        End Get
        Set(ByVal value As translationRegisterMessages)
            ' XmlSerializer fills the group through this setter when reading. The field is shared
            ' with messages, so an assignment through either property is seen by the other.
            __messages = value
        End Set
    End Property
    ''' <summary>
    ''' Without XmlIgnore this property would also map to an element named messages and clash with
    ''' _messages.
    ''' </summary>
    <XmlIgnoreAttribute()> _
    Public Property messages() As translationRegisterMessages
        Get
            ' Reading messages on an instance with no group creates an empty one, so chained
            ' access such as messages.thanks never fails on Nothing. A later Xml call then writes
            ' an empty messages element that _messages would otherwise have left out.
            If __messages Is Nothing Then __messages = New translationRegisterMessages
            Return __messages
        End Get
        Set(ByVal value As translationRegisterMessages)
            ' Assigning Nothing resets the group. _messages then returns Nothing until the next
            ' read of messages creates a fresh empty group.
            __messages = value
        End Set
    End Property
    Public Overridable ReadOnly Property Xml() As String
        Get
            ' The output includes the nested messages group, through _messages, only when
            ' __messages is not Nothing.
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    Public Overloads Shared Function FromXml(ByVal Xml As String) As translationRegister
        ' The returned object's messages field is whatever the input gave, possibly Nothing; read
        ' it through messages to be sure of an object.
        Return CType(Serializer.FromXml(Xml, GetType(translationRegister)), translationRegister)
    End Function
End Class

'''<remarks/>
<System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://maps.example/Translation.xsd"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("cxsc", "0.58.0.0"), _
 System.Serializable()> _
Public Class translationRegisterMessages
    ''' <summary>
    ''' This group holds only strings and no nested objects, so reading it has no creation side
    ''' effects like those of its parent's messages getter.
    ''' </summary>
    Private __thanks As String
    Private __invalid As String

    ''' <summary>
    ''' Both texts stay Nothing until they are set or read from a messages element.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
    End Sub

    '''<remarks/>
    Public Property thanks() As String
        Get
            Return __thanks
        End Get
        Set(ByVal value As String)
            __thanks = value
        End Set
    End Property

    '''<remarks/>
    Public Property invalid() As String
        Get
            Return __invalid
        End Get
        Set(ByVal value As String)
            __invalid = value
        End Set
    End Property
    Public Overridable ReadOnly Property Xml() As String
        Get
            ' Serializing this group on its own gives XML rooted at this type, separate from the
            ' translationRegister XML that normally contains it.
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    Public Overloads Shared Function FromXml(ByVal Xml As String) As translationRegisterMessages
        ' The input must be XML for this type on its own; a messages element taken from inside a
        ' larger document is a different shape.
        Return CType(Serializer.FromXml(Xml, GetType(translationRegisterMessages)), translationRegisterMessages)
    End Function
End Class

'''<remarks/>
<System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://maps.example/Translation.xsd"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("cxsc", "0.58.0.0"), _
 System.Serializable()> _
Public Class translationLanguages
    ''' <summary>
    ''' This follows the same flat-string plus nested-group layout as translationRegister, with one
    ''' text and one messages group.
    ''' </summary>
    Private __languages As String
    Private __messages As translationLanguagesMessages

    ''' <summary>
    ''' __messages stays Nothing until the messages getter runs or XML supplies the element.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
    End Sub

    '''<remarks/>
    Public Property languages() As String
        Get
            Return __languages
        End Get
        Set(ByVal value As String)
            __languages = value
        End Set
    End Property

    '''<remarks/>
    <XmlElement("messages", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _messages() As translationLanguagesMessages
        Get
            ' This returns Nothing when the input had no messages child; callers that must not see
            ' Nothing use messages instead.
            Return __messages
        End Get
        Set(ByVal value As translationLanguagesMessages)
            ' XmlSerializer calls this setter when a messages element is present in the input.
            __messages = value
        End Set
    End Property
    ''' <summary>
    ''' XmlIgnore keeps this alias out of the XML so that only _messages names the element.
    ''' </summary>
    <XmlIgnoreAttribute()> _
    Public Property messages() As translationLanguagesMessages
        Get
            ' Example: FromXml on input with no messages child leaves __messages Nothing. Reading
            ' messages.restart then creates the group and yields Nothing for restart instead of
            ' throwing.
            If __messages Is Nothing Then __messages = New translationLanguagesMessages
            Return __messages
        End Get
        Set(ByVal value As translationLanguagesMessages)
            ' This shares __messages with _messages, so an assignment here decides what the next
            ' Xml output writes.
            __messages = value
        End Set
    End Property
    Public Overridable ReadOnly Property Xml() As String
        Get
            ' The text contains the messages element only if the group exists, either from input
            ' or from an earlier read of messages.
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    Public Overloads Shared Function FromXml(ByVal Xml As String) As translationLanguages
        ' The cast gives a translationLanguages, or Nothing if Serializer returns Nothing.
        Return CType(Serializer.FromXml(Xml, GetType(translationLanguages)), translationLanguages)
    End Function
End Class

'''<remarks/>
<System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://maps.example/Translation.xsd"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("cxsc", "0.58.0.0"), _
 System.Serializable()> _
Public Class translationLanguagesMessages
    Private __restart As String
    Private __oldversion As String

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
    End Sub

    '''<remarks/>
    Public Property restart() As String
        Get
            Return __restart
        End Get
        Set(ByVal value As String)
            __restart = value
        End Set
    End Property

    '''<remarks/>
    Public Property oldversion() As String
        Get
            Return __oldversion
        End Get
        Set(ByVal value As String)
            __oldversion = value
        End Set
    End Property
    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    Public Overloads Shared Function FromXml(ByVal Xml As String) As translationLanguagesMessages
        Return CType(Serializer.FromXml(Xml, GetType(translationLanguagesMessages)), translationLanguagesMessages)
    End Function
End Class

'''<remarks/>
<System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://maps.example/Translation.xsd"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("cxsc", "0.58.0.0"), _
 System.Serializable()> _
Public Class translationBookmarks
    ''' <summary>
    ''' There are two nested groups, and each one has its own underscored and lazy property pair
    ''' working on these fields.
    ''' </summary>
    Private __bookmarks As String
    ''' <summary>
    ''' This field is shared by _messages and messages.
    ''' </summary>
    Private __messages As translationBookmarksMessages
    ''' <summary>
    ''' This field is shared by _contextmenu and contextmenu.
    ''' </summary>
    Private __contextmenu As translationBookmarksContextmenu

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
    End Sub

    '''<remarks/>
    Public Property bookmarks() As String
        Get
            Return __bookmarks
        End Get
        Set(ByVal value As String)
            __bookmarks = value
        End Set
    End Property

    '''<remarks/>
    <XmlElement("messages", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _messages() As translationBookmarksMessages
        Get
            ' This is the raw field, possibly Nothing, so an unused group is left out of the
            ' output.
            Return __messages
        End Get
        Set(ByVal value As translationBookmarksMessages)
            __messages = value
        End Set
    End Property
    <XmlIgnoreAttribute()> _
    Public Property messages() As translationBookmarksMessages
        Get
            ' This creates an empty messages group on first read so that messages.sync can be read
            ' without a Nothing check.
            If __messages Is Nothing Then __messages = New translationBookmarksMessages
            Return __messages
        End Get
        Set(ByVal value As translationBookmarksMessages)
            __messages = value
        End Set
    End Property

    '''<remarks/>
    <XmlElement("contextmenu", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _contextmenu() As translationBookmarksContextmenu
        Get
            ' This is mapped to the qualified contextmenu element and returns Nothing when that
            ' element was absent.
            Return __contextmenu
        End Get
        Set(ByVal value As translationBookmarksContextmenu)
            ' XmlSerializer stores the parsed contextmenu group here; contextmenu reads the same
            ' field.
            __contextmenu = value
        End Set
    End Property
    <XmlIgnoreAttribute()> _
    Public Property contextmenu() As translationBookmarksContextmenu
        Get
            ' Example: reading contextmenu.show on an instance loaded without a contextmenu
            ' element creates the group, so the next Xml adds an empty contextmenu element. The
            ' messages element stays absent unless messages was read too.
            If __contextmenu Is Nothing Then __contextmenu = New translationBookmarksContextmenu
            Return __contextmenu
        End Get
        Set(ByVal value As translationBookmarksContextmenu)
            ' Assigning here replaces the whole group, and all five texts come from the new
            ' object.
            __contextmenu = value
        End Set
    End Property
    Public Overridable ReadOnly Property Xml() As String
        Get
            ' The output holds the bookmarks text and each nested group that currently exists.
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    Public Overloads Shared Function FromXml(ByVal Xml As String) As translationBookmarks
        ' Both nested fields on the result hold whatever the input gave, each possibly Nothing.
        Return CType(Serializer.FromXml(Xml, GetType(translationBookmarks)), translationBookmarks)
    End Function
End Class

'''<remarks/>
<System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://maps.example/Translation.xsd"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("cxsc", "0.58.0.0"), _
 System.Serializable()> _
Public Class translationBookmarksMessages
    ''' <summary>
    ''' The only text is sync, so a serialized group with sync unset carries no child elements.
    ''' </summary>
    Private __sync As String

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
    End Sub

    '''<remarks/>
    Public Property sync() As String
        Get
            ' This returns Nothing when the sync element was missing from the input.
            Return __sync
        End Get
        Set(ByVal value As String)
            __sync = value
        End Set
    End Property
    Public Overridable ReadOnly Property Xml() As String
        Get
            ' Serializing this alone gives XML for the messages group without its bookmarks
            ' parent.
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    Public Overloads Shared Function FromXml(ByVal Xml As String) As translationBookmarksMessages
        Return CType(Serializer.FromXml(Xml, GetType(translationBookmarksMessages)), translationBookmarksMessages)
    End Function
End Class

'''<remarks/>
<System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://maps.example/Translation.xsd"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("cxsc", "0.58.0.0"), _
 System.Serializable()> _
Public Class translationBookmarksContextmenu
    ''' <summary>
    ''' Each field holds the label for one context-menu entry and stays Nothing when its element is
    ''' missing.
    ''' </summary>
    Private __show As String
    Private __start As String
    Private __finish As String
    Private __edit As String
    Private __remove As String

    ''' <summary>
    ''' All five labels start as Nothing.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
    End Sub

    '''<remarks/>
    Public Property show() As String
        Get
            ' Callers show whatever is stored, so a missing label comes back as Nothing rather
            ' than a default text.
            Return __show
        End Get
        Set(ByVal value As String)
            __show = value
        End Set
    End Property

    '''<remarks/>
    Public Property start() As String
        Get
            ' The getters have no side effects, unlike the lazy group getters in
            ' translationBookmarks.
            Return __start
        End Get
        Set(ByVal value As String)
            __start = value
        End Set
    End Property

    '''<remarks/>
    Public Property finish() As String
        Get
            Return __finish
        End Get
        Set(ByVal value As String)
            __finish = value
        End Set
    End Property

    '''<remarks/>
    Public Property edit() As String
        Get
            Return __edit
        End Get
        Set(ByVal value As String)
            __edit = value
        End Set
    End Property

    '''<remarks/>
    Public Property remove() As String
        Get
            ' This is read and written as the remove element; renaming it would change that
            ' element's name.
            Return __remove
        End Get
        Set(ByVal value As String)
            __remove = value
        End Set
    End Property
    Public Overridable ReadOnly Property Xml() As String
        Get
            ' Only the labels that are not Nothing appear in the output.
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    Public Overloads Shared Function FromXml(ByVal Xml As String) As translationBookmarksContextmenu
        ' The input has to be XML for this menu group on its own.
        Return CType(Serializer.FromXml(Xml, GetType(translationBookmarksContextmenu)), translationBookmarksContextmenu)
    End Function
End Class

'''<remarks/>
<System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://maps.example/Translation.xsd"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("cxsc", "0.58.0.0"), _
 System.Serializable()> _
Public Class translationBookmarkedit
    ''' <summary>
    ''' The three strings are flat elements, and this class has no nested group.
    ''' </summary>
    Private __bookmarkedit As String
    Private __title As String
    Private __description As String

    ''' <summary>
    ''' The fields stay Nothing until assigned or deserialized.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
    End Sub

    '''<remarks/>
    Public Property bookmarkedit() As String
        Get
            ' This returns the stored text unchanged, or Nothing when it is absent.
            Return __bookmarkedit
        End Get
        Set(ByVal value As String)
            __bookmarkedit = value
        End Set
    End Property

    '''<remarks/>
    Public Property title() As String
        Get
            Return __title
        End Get
        Set(ByVal value As String)
            __title = value
        End Set
    End Property

    '''<remarks/>
    Public Property description() As String
        Get
            ' The text is stored as given, and Nothing leaves its element out on output.
            Return __description
        End Get
        Set(ByVal value As String)
            __description = value
        End Set
    End Property
    Public Overridable ReadOnly Property Xml() As String
        Get
            ' This serializes the three texts of this instance only.
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    Public Overloads Shared Function FromXml(ByVal Xml As String) As translationBookmarkedit
        ' This casts the deserialized object to translationBookmarkedit; Nothing passes through.
        Return CType(Serializer.FromXml(Xml, GetType(translationBookmarkedit)), translationBookmarkedit)
    End Function
End Class

End Namespace
