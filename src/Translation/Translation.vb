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
''' Root of a language document. XmlRoot places the translation element in the document namespace,
''' and IsNullable False means the root is never written as a nil element. Each screen's texts hang
''' off one section property pair below, and five descriptive values are stored as root attributes.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("cxsc", "0.58.0.0"), _
 System.Diagnostics.DebuggerStepThrough(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://zenvoro.example/Translation.xsd"), _
 System.Serializable(), _
 System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://zenvoro.example/Translation.xsd", IsNullable:=False)> _
Public Class translation

    ''' <summary>
    ''' Each section has two properties over one field. This underscored one is what XmlSerializer
    ''' binds to the "mainform" element. On read it receives the parsed section through its setter.
    ''' On write it hands out the field as it is, so a section that was never set stays Nothing and
    ''' no element is written for it. The element name comes from the attribute rather than the
    ''' property name, so the underscore never appears in the XML.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("mainform", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _mainform() As translationMainform
        Get
            ' Returns the field without creating anything, which keeps untouched sections out of
            ' the output.
            Return __mainform
        End Get
        Set(ByVal Value As translationMainform)
            __mainform = Value
        End Set
    End Property
    ''' <summary>
    ''' Backing field shared by _mainform and mainform. Whichever of the two sets it, the other sees
    ''' the change.
    ''' </summary>
    Private __mainform As translationMainform
    ''' <summary>
    ''' Code-facing accessor. XmlIgnore keeps the serializer away from it, and its getter never
    ''' returns Nothing, so chains such as translation.mainform.contextmenu.start need no null
    ''' checks.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property mainform() As translationMainform
        Get
            ' The first read on an object whose section was neither loaded nor set stores a new,
            ' empty section whose strings are still Nothing. From then on _mainform is no longer
            ' Nothing, so a later serialization writes a mainform element. Setting mainform to
            ' Nothing and reading it again yields a fresh empty section.
            If __mainform Is Nothing Then __mainform = New translationMainform
            Return __mainform
        End Get
        Set(ByVal Value As translationMainform)
            __mainform = Value
        End Set
    End Property



    ''' <summary>
    ''' The general element uses the same pair pattern. Renaming either property leaves the XML
    ''' unchanged, but changing the attribute text would stop existing files from filling this
    ''' section.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("general", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _general() As translationGeneral
        Get
            Return __general
        End Get
        Set(ByVal Value As translationGeneral)
            __general = Value
        End Set
    End Property
    Private __general As translationGeneral
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property general() As translationGeneral
        Get
            If __general Is Nothing Then __general = New translationGeneral
            Return __general
        End Get
        Set(ByVal Value As translationGeneral)
            __general = Value
        End Set
    End Property



    ''' <summary>
    ''' Form Qualified writes the element in the namespace given by the class's XmlType, matching
    ''' the schema's elementFormDefault of qualified. An about element in another namespace is not
    ''' bound to this property on read.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("about", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _about() As translationAbout
        Get
            Return __about
        End Get
        Set(ByVal Value As translationAbout)
            __about = Value
        End Set
    End Property
    Private __about As translationAbout
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property about() As translationAbout
        Get
            If __about Is Nothing Then __about = New translationAbout
            Return __about
        End Get
        Set(ByVal Value As translationAbout)
            __about = Value
        End Set
    End Property



    ''' <summary>
    ''' The pairs are declared in the order of the schema's sequence under translation (mainform,
    ''' general, about, cards and so on), and no Order is given on any attribute. A new section
    ''' belongs in its schema position.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("cards", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _cards() As translationCards
        Get
            Return __cards
        End Get
        Set(ByVal Value As translationCards)
            __cards = Value
        End Set
    End Property
    Private __cards As translationCards
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property cards() As translationCards
        Get
            If __cards Is Nothing Then __cards = New translationCards
            Return __cards
        End Get
        Set(ByVal Value As translationCards)
            __cards = Value
        End Set
    End Property



    <System.Xml.Serialization.XmlElementAttribute("mapconfigure", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _mapconfigure() As translationMapconfigure
        Get
            Return __mapconfigure
        End Get
        Set(ByVal Value As translationMapconfigure)
            __mapconfigure = Value
        End Set
    End Property
    Private __mapconfigure As translationMapconfigure
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property mapconfigure() As translationMapconfigure
        Get
            If __mapconfigure Is Nothing Then __mapconfigure = New translationMapconfigure
            Return __mapconfigure
        End Get
        Set(ByVal Value As translationMapconfigure)
            __mapconfigure = Value
        End Set
    End Property



    ''' <summary>
    ''' The name feedback also appears deeper in the schema, under about and under map messages.
    ''' This attribute binds only the top-level feedback element, to translationFeedback.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("feedback", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _feedback() As translationFeedback
        Get
            Return __feedback
        End Get
        Set(ByVal Value As translationFeedback)
            __feedback = Value
        End Set
    End Property
    Private __feedback As translationFeedback
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property feedback() As translationFeedback
        Get
            If __feedback Is Nothing Then __feedback = New translationFeedback
            Return __feedback
        End Get
        Set(ByVal Value As translationFeedback)
            __feedback = Value
        End Set
    End Property



    ''' <summary>
    ''' maps and map below differ by one letter but are separate elements with separate types. The
    ''' attribute text decides which of the two a file's element fills.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("maps", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _maps() As translationMaps
        Get
            Return __maps
        End Get
        Set(ByVal Value As translationMaps)
            __maps = Value
        End Set
    End Property
    Private __maps As translationMaps
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property maps() As translationMaps
        Get
            If __maps Is Nothing Then __maps = New translationMaps
            Return __maps
        End Get
        Set(ByVal Value As translationMaps)
            __maps = Value
        End Set
    End Property



    ''' <summary>
    ''' Code reaching any map sub-object passes through the lazy map getter first, so it works on a
    ''' translation that was never loaded.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("map", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _map() As translationMap
        Get
            Return __map
        End Get
        Set(ByVal Value As translationMap)
            __map = Value
        End Set
    End Property
    Private __map As translationMap
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property map() As translationMap
        Get
            If __map Is Nothing Then __map = New translationMap
            Return __map
        End Get
        Set(ByVal Value As translationMap)
            __map = Value
        End Set
    End Property



    <System.Xml.Serialization.XmlElementAttribute("menu", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _menu() As translationMenu
        Get
            Return __menu
        End Get
        Set(ByVal Value As translationMenu)
            __menu = Value
        End Set
    End Property
    Private __menu As translationMenu
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property menu() As translationMenu
        Get
            If __menu Is Nothing Then __menu = New translationMenu
            Return __menu
        End Get
        Set(ByVal Value As translationMenu)
            __menu = Value
        End Set
    End Property



    ''' <summary>
    ''' search is a section element here and also a key inside menu. They are separate properties on
    ''' separate types, and the XML nesting keeps them apart.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("search", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _search() As translationSearch
        Get
            Return __search
        End Get
        Set(ByVal Value As translationSearch)
            __search = Value
        End Set
    End Property
    Private __search As translationSearch
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property search() As translationSearch
        Get
            If __search Is Nothing Then __search = New translationSearch
            Return __search
        End Get
        Set(ByVal Value As translationSearch)
            __search = Value
        End Set
    End Property



    <System.Xml.Serialization.XmlElementAttribute("settings", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _settings() As translationSettings
        Get
            Return __settings
        End Get
        Set(ByVal Value As translationSettings)
            __settings = Value
        End Set
    End Property
    Private __settings As translationSettings
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property settings() As translationSettings
        Get
            If __settings Is Nothing Then __settings = New translationSettings
            Return __settings
        End Get
        Set(ByVal Value As translationSettings)
            __settings = Value
        End Set
    End Property



    ''' <summary>
    ''' The register section is bound like the others. Its strings are read and written only through
    ''' translationRegister.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("register", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _register() As translationRegister
        Get
            Return __register
        End Get
        Set(ByVal Value As translationRegister)
            __register = Value
        End Set
    End Property
    Private __register As translationRegister
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property register() As translationRegister
        Get
            If __register Is Nothing Then __register = New translationRegister
            Return __register
        End Get
        Set(ByVal Value As translationRegister)
            __register = Value
        End Set
    End Property



    ''' <summary>
    ''' languages is a section element, while language further down is a root attribute. Being an
    ''' element and an attribute, the two names do not collide in the XML.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("languages", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _languages() As translationLanguages
        Get
            Return __languages
        End Get
        Set(ByVal Value As translationLanguages)
            __languages = Value
        End Set
    End Property
    Private __languages As translationLanguages
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property languages() As translationLanguages
        Get
            If __languages Is Nothing Then __languages = New translationLanguages
            Return __languages
        End Get
        Set(ByVal Value As translationLanguages)
            __languages = Value
        End Set
    End Property



    <System.Xml.Serialization.XmlElementAttribute("bookmarks", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _bookmarks() As translationBookmarks
        Get
            Return __bookmarks
        End Get
        Set(ByVal Value As translationBookmarks)
            __bookmarks = Value
        End Set
    End Property
    Private __bookmarks As translationBookmarks
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property bookmarks() As translationBookmarks
        Get
            If __bookmarks Is Nothing Then __bookmarks = New translationBookmarks
            Return __bookmarks
        End Get
        Set(ByVal Value As translationBookmarks)
            __bookmarks = Value
        End Set
    End Property



    ''' <summary>
    ''' This is the last section pair and matches the final element of the schema sequence. After
    ''' it, only the root attributes remain.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("bookmarkedit", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _bookmarkedit() As translationBookmarkedit
        Get
            Return __bookmarkedit
        End Get
        Set(ByVal Value As translationBookmarkedit)
            __bookmarkedit = Value
        End Set
    End Property
    Private __bookmarkedit As translationBookmarkedit
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property bookmarkedit() As translationBookmarkedit
        Get
            If __bookmarkedit Is Nothing Then __bookmarkedit = New translationBookmarkedit
            Return __bookmarkedit
        End Get
        Set(ByVal Value As translationBookmarkedit)
            __bookmarkedit = Value
        End Set
    End Property



    ''' <summary>
    ''' Root attribute. A String left Nothing is omitted from the output, and a file without the
    ''' attribute reads back as Nothing. Unlike the sections, there is no lazy default.
    ''' </summary>
    Private __language As String
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property language() As String
        Get
            Return __language
        End Get
        Set(ByVal Value As String)
            __language = Value
        End Set
    End Property

    Private __filename As String
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property filename() As String
        Get
            Return __filename
        End Get
        Set(ByVal Value As String)
            __filename = Value
        End Set
    End Property

    Private __author As String
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property author() As String
        Get
            Return __author
        End Get
        Set(ByVal Value As String)
            __author = Value
        End Set
    End Property

    ''' <summary>
    ''' Decimal is a value type, so a file with no version attribute reads back as 0 rather than
    ''' Nothing. A file with version="1.1" yields 1.1D.
    ''' </summary>
    Private __version As Decimal
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property version() As Decimal
        Get
            Return __version
        End Get
        Set(ByVal Value As Decimal)
            __version = Value
        End Set
    End Property

    ''' <summary>
    ''' Follows the same rules as version but is held apart from it. createTranslation sets this one
    ''' to 1.5 and version to 1.1.
    ''' </summary>
    Private __ommversion As Decimal
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property ommversion() As Decimal
        Get
            Return __ommversion
        End Get
        Set(ByVal Value As Decimal)
            __ommversion = Value
        End Set
    End Property

    ''' <summary>
    ''' Passes the instance and its runtime type, not the declared type, to Serializer.ToXml and
    ''' returns the string it gives back. Being read-only, it is not a read/write public property,
    ''' so XmlSerializer does not treat it as data.
    ''' </summary>
    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType())
        End Get
    End Property

    ''' <summary>
    ''' The object returned by Serializer.FromXml is cast with CType. The cast throws
    ''' InvalidCastException when the object is of another type and passes Nothing through
    ''' unchanged.
    ''' </summary>
    Public Shared Function FromXml(ByVal Xml As String) As translation
        Return CType(Serializer.FromXml(Xml, GetType(translation)), translation)
    End Function

    ''' <summary>
    ''' Writes xsi:schemaLocation on the root. The getter always returns the same constant, and the
    ''' setter discards its value, so after reading a file the property still returns that constant.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute([Namespace]:="http://www.w3.org/2001/XMLSchema-instance")> _
    Public Overridable Property schemaLocation() As String
        Get
            Return "http://zenvoro.example/Translation.xsd C:\tfs\GPS_EFA\Main\OMM\ZenvoRo\ZenvoRo\Misc\Translation\Language.xsd"
        End Get
        Set(ByVal value As String)

        End Set
    End Property
End Class

End Namespace
