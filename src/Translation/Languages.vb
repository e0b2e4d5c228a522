' Maps a translation XML document onto a tree of classes, so that XmlSerializer can load and save
' the program's interface strings. The root translation object holds one object per section, some
' sections hold further sub-sections, and the leaf classes hold only String properties, one child
' element each. Each section reference has two properties: the underscore one is what the
' serializer sees and may be Nothing, while the plain one is hidden from XML and creates an empty
' section when first read. That empty section is stored, so it shows up in any later output. Every
' class pairs an Xml property with a shared FromXml function, both passing the class's own type to
' the Serializer class, so each level can be saved or loaded on its own. Order matters: reading
' through the plain properties before calling Xml can add empty elements that the loaded file did
' not have.
Imports System.Xml.Serialization

Namespace Translation

    ''' <summary>
    ''' This is the root of a translation file: one &lt;translation&gt; element in the
    ''' Translation.xsd namespace. Its child elements are the screen sections, and its attributes
    ''' carry the language, filename and author strings plus two decimal versions. Each section is
    ''' exposed twice, as an underscore property for the serializer and as a plain property that
    ''' never returns Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("cxsc", "0.58.0.0"), Serializable(), _
    System.Diagnostics.DebuggerStepThrough(), _
    System.ComponentModel.DesignerCategoryAttribute("code"), _
    XmlTypeAttribute(AnonymousType:=True, Namespace:="http://schemas.example/Translation.xsd"), _
    XmlRoot(Namespace:="http://schemas.example/Translation.xsd", IsNullable:=False)> _
    Public Class translation


        ''' <summary>
        ''' These backing fields stay Nothing until a loaded file supplies the element or a plain
        ''' accessor creates it. The serializer reaches them only through the underscore properties.
        ''' </summary>
        Private __mainform As translationMainform
        Private __general As translationGeneral
        Private __about As translationAbout
        Private __cards As translationCards
        Private __mapconfigure As translationMapconfigure
        Private __feedback As translationFeedback
        Private __maps As translationMaps
        Private __map As translationMap
        Private __menu As translationMenu
        Private __search As translationSearch
        Private __settings As translationSettings
        Private __register As translationRegister
        Private __languages As translationLanguages
        Private __language As String
        Private __filename As String
        Private __author As String
        ''' <summary>
        ''' Decimal fields start at 0, not Nothing, so a freshly constructed translation has version
        ''' 0 and ommversion 0 until a load or a setter changes them. Code reading these values
        ''' cannot tell an absent attribute from one written explicitly as 0.
        ''' </summary>
        Private __version As [Decimal]
        Private __ommversion As [Decimal]

        ''' <summary>
        ''' The serializer reads and writes this property. It returns Nothing when the file had no
        ''' &lt;mainform&gt; element, and a Nothing value writes no element. The XML name comes from
        ''' the attribute string, not the property name, so renaming the property keeps existing
        ''' files readable but changing the string does not.
        ''' </summary>
        <XmlElement("mainform", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property _mainform() As translationMainform
            Get
                ' This returns the field as it is and creates nothing. The serializer therefore
                ' sees Nothing for a section the file left out and writes nothing for it, so
                ' saving an untouched load does not gain a mainform element.
                Return Me.__mainform
            End Get
            Set(ByVal Value As translationMainform)
                ' Assigning here replaces the whole section object. A reference obtained earlier
                ' through mainform still points at the old object, and edits made through it no
                ' longer reach this translation.
                Me.__mainform = Value
            End Set
        End Property


        ''' <summary>
        ''' Creates an empty section on first read so callers can chain into it without a Nothing
        ''' check. The new instance is stored, so after any read through here the next Xml output
        ''' contains a &lt;mainform&gt; element even when the loaded file had none. Its own strings
        ''' stay Nothing until something sets them.
        ''' </summary>
        <XmlIgnore()> _
        Public Property mainform() As translationMainform
            Get
                ' Example: a file without mainform leaves the field Nothing after FromXml. The
                ' first read of mainform enters this branch and stores a fresh object, and every
                ' later read returns that same instance, so edits made through one read are seen
                ' by the next.
                If (Me.__mainform Is Nothing) Then
                    Me.__mainform = New translationMainform
                End If
                Return Me.__mainform
            End Get
            Set(ByVal Value As translationMainform)
                ' Setting Nothing is allowed and clears the section. The next read through the
                ' getter above then builds a new empty object instead of returning Nothing.
                Me.__mainform = Value
            End Set
        End Property


        ''' <summary>
        ''' Every section below follows the same pair as mainform. The underscore property carries
        ''' the raw value for XML, and the plain property fills in an empty object on first read.
        ''' </summary>
        <XmlElement("general", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property _general() As translationGeneral
            Get
                ' Reading _general never creates anything. Code that needs to know whether the
                ' file actually contained a general element should test this property, not
                ' general, because general creates the section and so always looks present.
                Return Me.__general
            End Get
            Set(ByVal Value As translationGeneral)
                Me.__general = Value
            End Set
        End Property


        ''' <summary>
        ''' XmlIgnore keeps the serializer from seeing a second member for the same data. Without
        ''' it, both properties would claim an element named general in the same namespace within
        ''' one type, and the serializer does not accept that.
        ''' </summary>
        <XmlIgnore()> _
        Public Property general() As translationGeneral
            Get
                If (Me.__general Is Nothing) Then
                    ' The new translationGeneral has its own labels, messages and units fields
                    ' still Nothing. Those are created only when they are read in turn through
                    ' that object's plain properties.
                    Me.__general = New translationGeneral
                End If
                Return Me.__general
            End Get
            Set(ByVal Value As translationGeneral)
                Me.__general = Value
            End Set
        End Property


        ''' <summary>
        ''' An element that is present but empty, such as an empty about element, is still loaded as
        ''' an object through this setter. _about is then not Nothing, even though every string
        ''' inside it is.
        ''' </summary>
        <XmlElement("about", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property _about() As translationAbout
            Get
                Return Me.__about
            End Get
            Set(ByVal Value As translationAbout)
                Me.__about = Value
            End Set
        End Property


        <XmlIgnore()> _
        Public Property about() As translationAbout
            Get
                If (Me.__about Is Nothing) Then
                    Me.__about = New translationAbout
                End If
                Return Me.__about
            End Get
            Set(ByVal Value As translationAbout)
                Me.__about = Value
            End Set
        End Property


        ''' <summary>
        ''' The element names here are lower case and must match the file exactly, because XML names
        ''' are case sensitive. An element spelled Cards is skipped as unknown and _cards stays
        ''' Nothing, with no error raised.
        ''' </summary>
        <XmlElement("cards", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property _cards() As translationCards
            Get
                Return Me.__cards
            End Get
            Set(ByVal Value As translationCards)
                Me.__cards = Value
            End Set
        End Property


        <XmlIgnore()> _
        Public Property cards() As translationCards
            Get
                If (Me.__cards Is Nothing) Then
                    Me.__cards = New translationCards
                End If
                Return Me.__cards
            End Get
            Set(ByVal Value As translationCards)
                Me.__cards = Value
            End Set
        End Property


        ''' <summary>
        ''' Because the form is Qualified, the element must be in the Translation.xsd namespace,
        ''' usually through a default namespace declared on the root. An element with no namespace
        ''' is not matched, and the section stays Nothing.
        ''' </summary>
        <XmlElement("mapconfigure", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property _mapconfigure() As translationMapconfigure
            Get
                Return Me.__mapconfigure
            End Get
            Set(ByVal Value As translationMapconfigure)
                Me.__mapconfigure = Value
            End Set
        End Property


        <XmlIgnore()> _
        Public Property mapconfigure() As translationMapconfigure
            Get
                ' Reading mapconfigure only to test a value, for example checking whether
                ' mapconfigure.url Is Nothing, still stores an empty object here. The next saved
                ' output then contains an empty mapconfigure element.
                If (Me.__mapconfigure Is Nothing) Then
                    Me.__mapconfigure = New translationMapconfigure
                End If
                Return Me.__mapconfigure
            End Get
            Set(ByVal Value As translationMapconfigure)
                Me.__mapconfigure = Value
            End Set
        End Property


        ''' <summary>
        ''' The section element and one string inside it share the name feedback, giving the path
        ''' translation, feedback, feedback. The serializer tells them apart only by nesting level,
        ''' so moving the inner element up a level would leave the string Nothing.
        ''' </summary>
        <XmlElement("feedback", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property _feedback() As translationFeedback
            Get
                Return Me.__feedback
            End Get
            Set(ByVal Value As translationFeedback)
                Me.__feedback = Value
            End Set
        End Property


        <XmlIgnore()> _
        Public Property feedback() As translationFeedback
            Get
                If (Me.__feedback Is Nothing) Then
                    Me.__feedback = New translationFeedback
                End If
                Return Me.__feedback
            End Get
            Set(ByVal Value As translationFeedback)
                Me.__feedback = Value
            End Set
        End Property


        <XmlElement("maps", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property _maps() As translationMaps
            Get
                Return Me.__maps
            End Get
            Set(ByVal Value As translationMaps)
                Me.__maps = Value
            End Set
        End Property


        <XmlIgnore()> _
        Public Property maps() As translationMaps
            Get
                If (Me.__maps Is Nothing) Then
                    Me.__maps = New translationMaps
                End If
                Return Me.__maps
            End Get
            Set(ByVal Value As translationMaps)
                Me.__maps = Value
            End Set
        End Property


        ''' <summary>
        ''' map and maps are distinct elements with distinct classes. A file that uses one name
        ''' where the other is expected still loads without error, but the intended section stays
        ''' Nothing because the unmatched element is skipped.
        ''' </summary>
        <XmlElement("map", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property _map() As translationMap
            Get
                Return Me.__map
            End Get
            Set(ByVal Value As translationMap)
                Me.__map = Value
            End Set
        End Property


        <XmlIgnore()> _
        Public Property map() As translationMap
            Get
                If (Me.__map Is Nothing) Then
                    Me.__map = New translationMap
                End If
                Return Me.__map
            End Get
            Set(ByVal Value As translationMap)
                Me.__map = Value
            End Set
        End Property


        <XmlElement("menu", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property _menu() As translationMenu
            Get
                Return Me.__menu
            End Get
            Set(ByVal Value As translationMenu)
                Me.__menu = Value
            End Set
        End Property


        <XmlIgnore()> _
        Public Property menu() As translationMenu
            Get
                If (Me.__menu Is Nothing) Then
                    Me.__menu = New translationMenu
                End If
                Return Me.__menu
            End Get
            Set(ByVal Value As translationMenu)
                Me.__menu = Value
            End Set
        End Property


        <XmlElement("search", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property _search() As translationSearch
            Get
                Return Me.__search
            End Get
            Set(ByVal Value As translationSearch)
                Me.__search = Value
            End Set
        End Property


        <XmlIgnore()> _
        Public Property search() As translationSearch
            Get
                If (Me.__search Is Nothing) Then
                    Me.__search = New translationSearch
                End If
                Return Me.__search
            End Get
            Set(ByVal Value As translationSearch)
                Me.__search = Value
            End Set
        End Property


        <XmlElement("settings", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property _settings() As translationSettings
            Get
                Return Me.__settings
            End Get
            Set(ByVal Value As translationSettings)
                Me.__settings = Value
            End Set
        End Property


        <XmlIgnore()> _
        Public Property settings() As translationSettings
            Get
                If (Me.__settings Is Nothing) Then
                    Me.__settings = New translationSettings
                End If
                Return Me.__settings
            End Get
            Set(ByVal Value As translationSettings)
                Me.__settings = Value
            End Set
        End Property


        <XmlElement("register", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property _register() As translationRegister
            Get
                Return Me.__register
            End Get
            Set(ByVal Value As translationRegister)
                Me.__register = Value
            End Set
        End Property


        <XmlIgnore()> _
        Public Property register() As translationRegister
            Get
                If (Me.__register Is Nothing) Then
                    Me.__register = New translationRegister
                End If
                Return Me.__register
            End Get
            Set(ByVal Value As translationRegister)
                Me.__register = Value
            End Set
        End Property


        ''' <summary>
        ''' The languages element and the language attribute below differ by one letter but never
        ''' collide. One is a child element holding a section, the other is an attribute on the root
        ''' start tag, and the serializer matches each kind separately.
        ''' </summary>
        <XmlElement("languages", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property _languages() As translationLanguages
            Get
                Return Me.__languages
            End Get
            Set(ByVal Value As translationLanguages)
                Me.__languages = Value
            End Set
        End Property


        <XmlIgnore()> _
        Public Property languages() As translationLanguages
            Get
                If (Me.__languages Is Nothing) Then
                    Me.__languages = New translationLanguages
                End If
                Return Me.__languages
            End Get
            Set(ByVal Value As translationLanguages)
                Me.__languages = Value
            End Set
        End Property


        ''' <summary>
        ''' Reference-type attributes are left out of the output while Nothing, and they stay
        ''' Nothing when the file omits them.
        ''' </summary>
        <XmlAttribute()> _
        Public Property language() As String
            Get
                ' No check is made that this text names a real language or agrees with filename.
                ' Whatever string the file holds is returned unchanged.
                Return Me.__language
            End Get
            Set(ByVal Value As String)
                Me.__language = Value
            End Set
        End Property


        <XmlAttribute()> _
        Public Property filename() As String
            Get
                ' The value is only carried through. Nothing in this class opens a file by this
                ' name or compares it with the name of the file the XML came from.
                Return Me.__filename
            End Get
            Set(ByVal Value As String)
                Me.__filename = Value
            End Set
        End Property


        <XmlAttribute()> _
        Public Property author() As String
            Get
                Return Me.__author
            End Get
            Set(ByVal Value As String)
                Me.__author = Value
            End Set
        End Property


        ''' <summary>
        ''' Because this is a value type, the attribute is always written, even as 0, and a file
        ''' without it loads as 0. XmlSerializer parses and writes decimals without regard to
        ''' culture, with a dot separator, as in 1.5; text such as 1,5 makes the load fail.
        ''' </summary>
        <XmlAttribute()> _
        Public Property version() As [Decimal]
            Get
                ' Example: version="1.10" loads as the decimal 1.1, so a numeric comparison treats
                ' it as lower than version 1.9. Trailing zeros and dotted-release readings do not
                ' survive as separate meaning.
                Return Me.__version
            End Get
            Set(ByVal Value As [Decimal])
                Me.__version = Value
            End Set
        End Property


        ''' <summary>
        ''' This follows the same rules as version: it is always emitted, defaults to 0 when absent,
        ''' and uses dot-separated text only.
        ''' </summary>
        <XmlAttribute()> _
        Public Property ommversion() As [Decimal]
            Get
                ' This is held apart from version. Nothing in this class compares the two numbers
                ' or ties one to the other.
                Return Me.__ommversion
            End Get
            Set(ByVal Value As [Decimal])
                Me.__ommversion = Value
            End Set
        End Property

        ''' <summary>
        ''' Uses the shared Serializer settings, so the PrettyPrint setting in force at call time
        ''' decides the indenting. Me.GetType rather than a fixed type means a derived instance is
        ''' serialized as its own type.
        ''' </summary>
        Public Overridable ReadOnly Property Xml() As String
            Get
                ' This getter stores nothing and calls Serializer.ToXml on every access. The text
                ' therefore reflects any sections the plain properties have created since loading,
                ' as well as any setter changes.
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property

        ''' <summary>
        ''' Parses a whole &lt;translation&gt; document. It throws InvalidOperationException when
        ''' the XML is malformed or when the root element is not translation in the Translation.xsd
        ''' namespace.
        ''' </summary>
        Public Shared Function FromXml(ByVal Xml As String) As translation
            ' This always asks for the translation type, never a derived one, so a document loaded
            ' here comes back as a plain translation even if it was saved from a subclass. The
            ' CType only narrows the returned object to this type.
            Return CType(Serializer.FromXml(Xml, GetType(translation)), translation)
        End Function

        ''' <summary>
        ''' This is written as xsi:schemaLocation on every save. The getter always returns the same
        ''' fixed namespace-and-path pair and the setter discards its input, so a schemaLocation
        ''' read from a file is never kept or echoed back.
        ''' </summary>
        <XmlAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")> _
        Public Overridable Property schemaLocation() As String
            Get
                ' The text is a namespace followed by a space and a location, the pair form that
                ' xsi:schemaLocation expects. Pointing saved files at another schema means editing
                ' this literal.
                Return "http://schemas.example/Translation.xsd C:\tfs\IXTELIX\Main\OMM\ZenvoRo\ZenvoRo\Misc\Translation\Language.xsd"
            End Get
            Set(ByVal Value As String)

            End Set
        End Property

    End Class

    ''' <summary>
    ''' This is the main form section. It holds two nested sections, contextmenu and messages, and
    ''' uses the same raw and lazy accessor pair as the root.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("cxsc", "0.58.0.0"), Serializable(), _
    System.Diagnostics.DebuggerStepThrough(), _
    System.ComponentModel.DesignerCategoryAttribute("code"), _
    XmlTypeAttribute(AnonymousType:=True, Namespace:="http://schemas.example/Translation.xsd")> _
    Public Class translationMainform

        ''' <summary>
        ''' Both fields start as Nothing. The serializer assigns them through _contextmenu and
        ''' _messages only when the loaded mainform element contains those children.
        ''' </summary>
        Private __contextmenu As translationMainformContextmenu
        Private __messages As translationMainformMessages

        <XmlElement("contextmenu", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property _contextmenu() As translationMainformContextmenu
            Get
                Return Me.__contextmenu
            End Get
            Set(ByVal Value As translationMainformContextmenu)
                Me.__contextmenu = Value
            End Set
        End Property


        <XmlIgnore()> _
        Public Property contextmenu() As translationMainformContextmenu
            Get
                ' Example: reading mainform.contextmenu.start on a translation loaded without a
                ' mainform element creates two objects in one chain, mainform at the root and
                ' contextmenu here. Both then appear as empty elements in the saved output.
                If (Me.__contextmenu Is Nothing) Then
                    Me.__contextmenu = New translationMainformContextmenu
                End If
                Return Me.__contextmenu
            End Get
            Set(ByVal Value As translationMainformContextmenu)
                Me.__contextmenu = Value
            End Set
        End Property


        ''' <summary>
        ''' Reading messages here does not touch the messages sub-section of general. The two are
        ''' separate fields in separate classes and are created independently.
        ''' </summary>
        <XmlElement("messages", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property _messages() As translationMainformMessages
            Get
                Return Me.__messages
            End Get
            Set(ByVal Value As translationMainformMessages)
                Me.__messages = Value
            End Set
        End Property


        <XmlIgnore()> _
        Public Property messages() As translationMainformMessages
            Get
                If (Me.__messages Is Nothing) Then
                    Me.__messages = New translationMainformMessages
                End If
                Return Me.__messages
            End Get
            Set(ByVal Value As translationMainformMessages)
                Me.__messages = Value
            End Set
        End Property

        ''' <summary>
        ''' Serializes only this section as a standalone document, not as part of a full translation
        ''' file.
        ''' </summary>
        Public Overridable ReadOnly Property Xml() As String
            Get
                ' This class has no XmlRoot, so the root element name of this output comes from
                ' the class rather than from the mainform name used inside a full file. The text
                ' therefore does not match that inner element as written.
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property

        ''' <summary>
        ''' Expects a document shaped like this section's own Xml output. A full &lt;translation&gt;
        ''' document has a different root and does not load here.
        ''' </summary>
        Public Shared Function FromXml(ByVal Xml As String) As translationMainform
            ' A fragment cut out of a full file, starting at its mainform element, lacks the root
            ' name this type is written with, so it does not load here either.
            Return CType(Serializer.FromXml(Xml, GetType(translationMainform)), translationMainform)
        End Function

    End Class

    ''' <summary>
    ''' Holds the context menu strings. Each String property maps to a child element with the same
    ''' name, with no XmlElement attribute involved, so renaming a property changes the element it
    ''' reads.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("cxsc", "0.58.0.0"), Serializable(), _
    System.Diagnostics.DebuggerStepThrough(), _
    System.ComponentModel.DesignerCategoryAttribute("code"), _
    XmlTypeAttribute(AnonymousType:=True, Namespace:="http://schemas.example/Translation.xsd")> _
    Public Class translationMainformContextmenu

        ''' <summary>
        ''' A string missing from the file leaves its field Nothing. This class supplies no fallback
        ''' text, so display code receives Nothing.
        ''' </summary>
        Private __start As String
        Private __finish As String
        Private __clear As String

        Public Property start() As String
            Get
                ' An element present with no text, such as an empty start element, loads as an
                ' empty string rather than Nothing. Code can therefore tell a blank entry from a
                ' missing one.
                Return Me.__start
            End Get
            Set(ByVal Value As String)
                Me.__start = Value
            End Set
        End Property


        Public Property finish() As String
            Get
                Return Me.__finish
            End Get
            Set(ByVal Value As String)
                Me.__finish = Value
            End Set
        End Property


        Public Property clear() As String
            Get
                Return Me.__clear
            End Get
            Set(ByVal Value As String)
                Me.__clear = Value
            End Set
        End Property

        Public Overridable ReadOnly Property Xml() As String
            Get
                ' A new string is built on every access from the three current fields, so any
                ' setter call made before the read is included.
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property

        Public Shared Function FromXml(ByVal Xml As String) As translationMainformContextmenu
            Return CType(Serializer.FromXml(Xml, GetType(translationMainformContextmenu)), translationMainformContextmenu)
        End Function

    End Class

    ''' <summary>
    ''' Holds the main form message strings, one element per property, with the same
    ''' Nothing-when-absent rule.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("cxsc", "0.58.0.0"), Serializable(), _
    System.Diagnostics.DebuggerStepThrough(), _
    System.ComponentModel.DesignerCategoryAttribute("code"), _
    XmlTypeAttribute(AnonymousType:=True, Namespace:="http://schemas.example/Translation.xsd")> _
    Public Class translationMainformMessages

        Private __debug As String
        Private __memory As String
        Private __version As String
        Private __internet As String
        Private __osmcache As String
        Private __ok As String
        Private __unpacking As String
        Private __maps As String
        Private __loading As String

        Public Property debug() As String
            Get
                Return Me.__debug
            End Get
            Set(ByVal Value As String)
                Me.__debug = Value
            End Set
        End Property


        Public Property memory() As String
            Get
                Return Me.__memory
            End Get
            Set(ByVal Value As String)
                Me.__memory = Value
            End Set
        End Property


        ''' <summary>
        ''' Unlike the decimal version attribute on the root, this is a plain String element. Any
        ''' text loads, and nothing here parses it as a number.
        ''' </summary>
        Public Property version() As String
            Get
                ' Text such as 2.0 beta is kept exactly as loaded. A failed number parse can never
                ' come from this property, unlike the decimal attributes on the root.
                Return Me.__version
            End Get
            Set(ByVal Value As String)
                Me.__version = Value
            End Set
        End Property


        Public Property internet() As String
            Get
                Return Me.__internet
            End Get
            Set(ByVal Value As String)
                Me.__internet = Value
            End Set
        End Property


        Public Property osmcache() As String
            Get
                Return Me.__osmcache
            End Get
            Set(ByVal Value As String)
                Me.__osmcache = Value
            End Set
        End Property


        Public Property ok() As String
            Get
                Return Me.__ok
            End Get
            Set(ByVal Value As String)
                Me.__ok = Value
            End Set
        End Property


        Public Property unpacking() As String
            Get
                Return Me.__unpacking
            End Get
            Set(ByVal Value As String)
                Me.__unpacking = Value
            End Set
        End Property


        ''' <summary>
        ''' This maps is a String element inside the mainform messages and has nothing to do with
        ''' the maps section on the root, which has its own class. Only the parent element decides
        ''' which one receives the text.
        ''' </summary>
        Public Property maps() As String
            Get
                Return Me.__maps
            End Get
            Set(ByVal Value As String)
                Me.__maps = Value
            End Set
        End Property


        Public Property loading() As String
            Get
                Return Me.__loading
            End Get
            Set(ByVal Value As String)
                Me.__loading = Value
            End Set
        End Property

        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property

        Public Shared Function FromXml(ByVal Xml As String) As translationMainformMessages
            Return CType(Serializer.FromXml(Xml, GetType(translationMainformMessages)), translationMainformMessages)
        End Function

    End Class

    ''' <summary>
    ''' This is the general section. Its labels, messages and units sub-sections are each created
    ''' empty on first read through the plain property.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("cxsc", "0.58.0.0"), Serializable(), _
    System.Diagnostics.DebuggerStepThrough(), _
    System.ComponentModel.DesignerCategoryAttribute("code"), _
    XmlTypeAttribute(AnonymousType:=True, Namespace:="http://schemas.example/Translation.xsd")> _
    Public Class translationGeneral

        Private __labels As translationGeneralLabels
        Private __messages As translationGeneralMessages
        Private __units As translationGeneralUnits

        <XmlElement("labels", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property _labels() As translationGeneralLabels
            Get
                Return Me.__labels
            End Get
            Set(ByVal Value As translationGeneralLabels)
                Me.__labels = Value
            End Set
        End Property


        <XmlIgnore()> _
        Public Property labels() As translationGeneralLabels
            Get
                If (Me.__labels Is Nothing) Then
                    Me.__labels = New translationGeneralLabels
                End If
                Return Me.__labels
            End Get
            Set(ByVal Value As translationGeneralLabels)
                Me.__labels = Value
            End Set
        End Property


        ''' <summary>
        ''' general has its own messages element, backed by translationGeneralMessages, separate
        ''' from the one under mainform. Each parent reads only its own messages child, so the same
        ''' element name holds different strings in each place.
        ''' </summary>
        <XmlElement("messages", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property _messages() As translationGeneralMessages
            Get
                Return Me.__messages
            End Get
            Set(ByVal Value As translationGeneralMessages)
                Me.__messages = Value
            End Set
        End Property


        <XmlIgnore()> _
        Public Property messages() As translationGeneralMessages
            Get
                If (Me.__messages Is Nothing) Then
                    Me.__messages = New translationGeneralMessages
                End If
                Return Me.__messages
            End Get
            Set(ByVal Value As translationGeneralMessages)
                Me.__messages = Value
            End Set
        End Property


        <XmlElement("units", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property _units() As translationGeneralUnits
            Get
                Return Me.__units
            End Get
            Set(ByVal Value As translationGeneralUnits)
                Me.__units = Value
            End Set
        End Property


        <XmlIgnore()> _
        Public Property units() As translationGeneralUnits
            Get
                If (Me.__units Is Nothing) Then
                    Me.__units = New translationGeneralUnits
                End If
                Return Me.__units
            End Get
            Set(ByVal Value As translationGeneralUnits)
                Me.__units = Value
            End Set
        End Property

        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property

        Public Shared Function FromXml(ByVal Xml As String) As translationGeneral
            Return CType(Serializer.FromXml(Xml, GetType(translationGeneral)), translationGeneral)
        End Function

    End Class

    ''' <summary>
    ''' Holds the general label strings. Two of the names are Visual Basic keywords and need
    ''' brackets in code.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("cxsc", "0.58.0.0"), Serializable(), _
    System.Diagnostics.DebuggerStepThrough(), _
    System.ComponentModel.DesignerCategoryAttribute("code"), _
    XmlTypeAttribute(AnonymousType:=True, Namespace:="http://schemas.example/Translation.xsd")> _
    Public Class translationGeneralLabels

        Private __close As String
        Private __save As String
        Private __send As String
        Private __cancel As String
        Private __add As String
        Private __search As String
        Private __update As String
        Private __select As String

        ''' <summary>
        ''' The property names here carry no XmlElement attribute, so the element names equal the
        ''' property names as spelled. Renaming close or save changes which element is read, and
        ''' existing files would then load with that string as Nothing.
        ''' </summary>
        Public Property close() As String
            Get
                Return Me.__close
            End Get
            Set(ByVal Value As String)
                Me.__close = Value
            End Set
        End Property


        Public Property save() As String
            Get
                Return Me.__save
            End Get
            Set(ByVal Value As String)
                Me.__save = Value
            End Set
        End Property


        Public Property send() As String
            Get
                Return Me.__send
            End Get
            Set(ByVal Value As String)
                Me.__send = Value
            End Set
        End Property


        Public Property cancel() As String
            Get
                Return Me.__cancel
            End Get
            Set(ByVal Value As String)
                Me.__cancel = Value
            End Set
        End Property


        Public Property add() As String
            Get
                Return Me.__add
            End Get
            Set(ByVal Value As String)
                Me.__add = Value
            End Set
        End Property


        Public Property search() As String
            Get
                Return Me.__search
            End Get
            Set(ByVal Value As String)
                Me.__search = Value
            End Set
        End Property


        Public Property update() As String
            Get
                Return Me.__update
            End Get
            Set(ByVal Value As String)
                Me.__update = Value
            End Set
        End Property


        ''' <summary>
        ''' The brackets only escape the keyword; the XML element is still named select.
        ''' </summary>
        Public Property [select]() As String
            Get
                Return Me.__select
            End Get
            Set(ByVal Value As String)
                Me.__select = Value
            End Set
        End Property

        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property

        Public Shared Function FromXml(ByVal Xml As String) As translationGeneralLabels
            Return CType(Serializer.FromXml(Xml, GetType(translationGeneralLabels)), translationGeneralLabels)
        End Function

    End Class

    ''' <summary>
    ''' Holds the general message strings. A missing element reads as Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("cxsc", "0.58.0.0"), Serializable(), _
    System.Diagnostics.DebuggerStepThrough(), _
    System.ComponentModel.DesignerCategoryAttribute("code"), _
    XmlTypeAttribute(AnonymousType:=True, Namespace:="http://schemas.example/Translation.xsd")> _
    Public Class translationGeneralMessages

        Private __downloads As String
        Private __connection As String
        Private __error As String
        Private __register As String

        Public Property downloads() As String
            Get
                Return Me.__downloads
            End Get
            Set(ByVal Value As String)
                Me.__downloads = Value
            End Set
        End Property


        Public Property connection() As String
            Get
                Return Me.__connection
            End Get
            Set(ByVal Value As String)
                Me.__connection = Value
            End Set
        End Property


        ''' <summary>
        ''' As with select, the brackets affect only the code; the element is named error.
        ''' </summary>
        Public Property [error]() As String
            Get
                Return Me.__error
            End Get
            Set(ByVal Value As String)
                Me.__error = Value
            End Set
        End Property


        ''' <summary>
        ''' The name register appears three times across this tree: as a root section, as this
        ''' string, and as a string in about. Here it is plain text, and only the enclosing element
        ''' decides which property receives it.
        ''' </summary>
        Public Property register() As String
            Get
                Return Me.__register
            End Get
            Set(ByVal Value As String)
                Me.__register = Value
            End Set
        End Property

        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property

        Public Shared Function FromXml(ByVal Xml As String) As translationGeneralMessages
            Return CType(Serializer.FromXml(Xml, GetType(translationGeneralMessages)), translationGeneralMessages)
        End Function

    End Class

    ''' <summary>
    ''' Holds the unit strings, one element per property, named exactly as the properties are
    ''' written here.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("cxsc", "0.58.0.0"), Serializable(), _
    System.Diagnostics.DebuggerStepThrough(), _
    System.ComponentModel.DesignerCategoryAttribute("code"), _
    XmlTypeAttribute(AnonymousType:=True, Namespace:="http://schemas.example/Translation.xsd")> _
    Public Class translationGeneralUnits

        ''' <summary>
        ''' Each unit is a separate string, so pairs such as miles and mi, or km and kmh, are
        ''' independent entries. Nothing here derives one from another or converts between units.
        ''' </summary>
        Private __miles As String
        Private __km As String
        Private __m As String
        Private __mph As String
        Private __kmh As String
        Private __mi As String
        Private __yd As String

        Public Property miles() As String
            Get
                Return Me.__miles
            End Get
            Set(ByVal Value As String)
                Me.__miles = Value
            End Set
        End Property


        Public Property km() As String
            Get
                Return Me.__km
            End Get
            Set(ByVal Value As String)
                Me.__km = Value
            End Set
        End Property


        Public Property m() As String
            Get
                Return Me.__m
            End Get
            Set(ByVal Value As String)
                Me.__m = Value
            End Set
        End Property


        Public Property mph() As String
            Get
                Return Me.__mph
            End Get
            Set(ByVal Value As String)
                Me.__mph = Value
            End Set
        End Property


        Public Property kmh() As String
            Get
                Return Me.__kmh
            End Get
            Set(ByVal Value As String)
                Me.__kmh = Value
            End Set
        End Property


        Public Property mi() As String
            Get
                Return Me.__mi
            End Get
            Set(ByVal Value As String)
                Me.__mi = Value
            End Set
        End Property


        Public Property yd() As String
            Get
                Return Me.__yd
            End Get
            Set(ByVal Value As String)
                Me.__yd = Value
            End Set
        End Property

        ''' <summary>
        ''' Overridable lets a subclass change the output, but the shared FromXml below always
        ''' builds this base class. For a round trip, an override's text must still load as
        ''' translationGeneralUnits.
        ''' </summary>
        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property

        Public Shared Function FromXml(ByVal Xml As String) As translationGeneralUnits
            ' The result is a new object unrelated to any translation in memory. To take effect
            ' inside a full file, it has to be assigned through general.units or _units.
            Return CType(Serializer.FromXml(Xml, GetType(translationGeneralUnits)), translationGeneralUnits)
        End Function

    End Class

    ''' <summary>
    ''' Holds the about section strings. Like every string class here, it has no lazy creation and
    ''' no defaults.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("cxsc", "0.58.0.0"), Serializable(), _
    System.Diagnostics.DebuggerStepThrough(), _
    System.ComponentModel.DesignerCategoryAttribute("code"), _
    XmlTypeAttribute(AnonymousType:=True, Namespace:="http://schemas.example/Translation.xsd")> _
    Public Class translationAbout

        Private __feedback As String
        Private __updates As String
        Private __donate As String
        Private __website As String
        Private __about As String
        Private __error As String
        Private __install As String
        Private __download As String
        Private __size As String
        Private __register As String

        Public Property feedback() As String
            Get
                Return Me.__feedback
            End Get
            Set(ByVal Value As String)
                Me.__feedback = Value
            End Set
        End Property


        Public Property updates() As String
            Get
                Return Me.__updates
            End Get
            Set(ByVal Value As String)
                Me.__updates = Value
            End Set
        End Property


        Public Property donate() As String
            Get
                Return Me.__donate
            End Get
            Set(ByVal Value As String)
                Me.__donate = Value
            End Set
        End Property


        Public Property website() As String
            Get
                Return Me.__website
            End Get
            Set(ByVal Value As String)
                Me.__website = Value
            End Set
        End Property


        Public Property about() As String
            Get
                Return Me.__about
            End Get
            Set(ByVal Value As String)
                Me.__about = Value
            End Set
        End Property


        ''' <summary>
        ''' The element name is error; the brackets only escape the keyword.
        ''' </summary>
        Public Property [error]() As String
            Get
                Return Me.__error
            End Get
            Set(ByVal Value As String)
                Me.__error = Value
            End Set
        End Property


        Public Property install() As String
            Get
                Return Me.__install
            End Get
            Set(ByVal Value As String)
                Me.__install = Value
            End Set
        End Property


        Public Property download() As String
            Get
                Return Me.__download
            End Get
            Set(ByVal Value As String)
                Me.__download = Value
            End Set
        End Property


        ''' <summary>
        ''' This is carried as text. Nothing in this class formats a number or a byte count into it,
        ''' or parses one out of it.
        ''' </summary>
        Public Property size() As String
            Get
                Return Me.__size
            End Get
            Set(ByVal Value As String)
                Me.__size = Value
            End Set
        End Property


        Public Property register() As String
            Get
                Return Me.__register
            End Get
            Set(ByVal Value As String)
                Me.__register = Value
            End Set
        End Property

        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property

        Public Shared Function FromXml(ByVal Xml As String) As translationAbout
            ' Loading a section this way leaves any translation already in memory unchanged until
            ' the result is assigned to that translation's about property.
            Return CType(Serializer.FromXml(Xml, GetType(translationAbout)), translationAbout)
        End Function

    End Class

    ''' <summary>
    ''' Holds the cards section strings. The bracketed select maps to an element named select.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("cxsc", "0.58.0.0"), Serializable(), _
    System.Diagnostics.DebuggerStepThrough(), _
    System.ComponentModel.DesignerCategoryAttribute("code"), _
    XmlTypeAttribute(AnonymousType:=True, Namespace:="http://schemas.example/Translation.xsd")> _
    Public Class translationCards

        Private __select As String
        Private __device As String
        Private __application As String

        Public Property [select]() As String
            Get
                Return Me.__select
            End Get
            Set(ByVal Value As String)
                Me.__select = Value
            End Set
        End Property


        Public Property device() As String
            Get
                Return Me.__device
            End Get
            Set(ByVal Value As String)
                Me.__device = Value
            End Set
        End Property


        Public Property application() As String
            Get
                Return Me.__application
            End Get
            Set(ByVal Value As String)
                Me.__application = Value
            End Set
        End Property

        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property

        Public Shared Function FromXml(ByVal Xml As String) As translationCards
            Return CType(Serializer.FromXml(Xml, GetType(translationCards)), translationCards)
        End Function

    End Class


    ''' <summary>
    ''' Holds the map configuration strings, one element per property.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("cxsc", "0.58.0.0"), Serializable(), _
    System.Diagnostics.DebuggerStepThrough(), _
    System.ComponentModel.DesignerCategoryAttribute("code"), _
    XmlTypeAttribute(AnonymousType:=True, Namespace:="http://schemas.example/Translation.xsd")> _
    Public Class translationMapconfigure

        Private __configure As String
        Private __mapname As String
        Private __url As String
        Private __directory As String

        Public Property configure() As String
            Get
                Return Me.__configure
            End Get
            Set(ByVal Value As String)
                Me.__configure = Value
            End Set
        End Property


        Public Property mapname() As String
            Get
                Return Me.__mapname
            End Get
            Set(ByVal Value As String)
                Me.__mapname = Value
            End Set
        End Property


        ''' <summary>
        ''' This is loaded as plain text. No check is made here that it is a well-formed address,
        ''' and the same holds for directory below with respect to paths.
        ''' </summary>
        Public Property url() As String
            Get
                Return Me.__url
            End Get
            Set(ByVal Value As String)
                Me.__url = Value
            End Set
        End Property


        Public Property directory() As String
            Get
                Return Me.__directory
            End Get
            Set(ByVal Value As String)
                Me.__directory = Value
            End Set
        End Property

        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property

        Public Shared Function FromXml(ByVal Xml As String) As translationMapconfigure
            Return CType(Serializer.FromXml(Xml, GetType(translationMapconfigure)), translationMapconfigure)
        End Function

    End Class


    ''' <summary>
    ''' Holds the feedback section strings. Both properties default to Nothing when absent.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("cxsc", "0.58.0.0"), Serializable(), _
    System.Diagnostics.DebuggerStepThrough(), _
    System.ComponentModel.DesignerCategoryAttribute("code"), _
    XmlTypeAttribute(AnonymousType:=True, Namespace:="http://schemas.example/Translation.xsd")> _
    Public Class translationFeedback

        Private __feedback As String
        Private __information As String

        Public Property feedback() As String
            Get
                Return Me.__feedback
            End Get
            Set(ByVal Value As String)
                Me.__feedback = Value
            End Set
        End Property


        Public Property information() As String
            Get
                Return Me.__information
            End Get
            Set(ByVal Value As String)
                Me.__information = Value
            End Set
        End Property

        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property

        ''' <summary>
        ''' A string built by translation.Xml does not load here, because its root is the whole
        ''' translation element and not this section.
        ''' </summary>
        Public Shared Function FromXml(ByVal Xml As String) As translationFeedback
            Return CType(Serializer.FromXml(Xml, GetType(translationFeedback)), translationFeedback)
        End Function

    End Class

End Namespace
