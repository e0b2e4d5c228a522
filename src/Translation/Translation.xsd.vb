Namespace Translation
''' <summary>
''' Holds the text strings for the main form's messages. Each string is a plain property over a
''' private field with no logic and no default, so any string the loaded translation lacks stays
''' Nothing. The XmlType attribute puts the class in the translation schema namespace and marks it
''' as an anonymous schema type. DebuggerStepThrough makes the debugger step over these accessors,
''' so a breakpoint inside one is the only way to stop in them.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("cxsc", "0.58.0.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://maps.example/Translation.xsd", AnonymousType:=true),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class translationMainformMessages
    
    ''' <summary>
    ''' Every backing field in this class starts as Nothing and is only changed by its property
    ''' setter or by deserialization. A caller that formats or measures one of these strings must
    ''' handle Nothing when the translation omits the element.
    ''' </summary>
    Private __debug As String
    
    Private __memory As String
    
    Private __version As String
    
    Private __internet As String
    
    Private __osmcache As String
    
    Private __ok As String
    
    Private __unpacking As String
    
    Private __maps As String
    
    Private __loading As String
    
    ''' <summary>
    ''' With no XmlElement attribute, System.Xml.Serialization maps this property by its own name,
    ''' so the element read or written is "debug". Renaming the property renames the element and
    ''' stops older translation files from binding to it.
    ''' </summary>
    Public Property debug() As String
        Get
            Return Me.__debug
        End Get
        Set
            Me.__debug = value
        End Set
    End Property
    
    Public Property memory() As String
        Get
            Return Me.__memory
        End Get
        Set
            Me.__memory = value
        End Set
    End Property
    
    Public Property version() As String
        Get
            Return Me.__version
        End Get
        Set
            Me.__version = value
        End Set
    End Property
    
    Public Property internet() As String
        Get
            Return Me.__internet
        End Get
        Set
            Me.__internet = value
        End Set
    End Property
    
    Public Property osmcache() As String
        Get
            Return Me.__osmcache
        End Get
        Set
            Me.__osmcache = value
        End Set
    End Property
    
    Public Property ok() As String
        Get
            Return Me.__ok
        End Get
        Set
            Me.__ok = value
        End Set
    End Property
    
    Public Property unpacking() As String
        Get
            Return Me.__unpacking
        End Get
        Set
            Me.__unpacking = value
        End Set
    End Property
    
    Public Property maps() As String
        Get
            Return Me.__maps
        End Get
        Set
            Me.__maps = value
        End Set
    End Property
    
    Public Property loading() As String
        Get
            Return Me.__loading
        End Get
        Set
            Me.__loading = value
        End Set
    End Property
    
    ''' <summary>
    ''' The Xml string for this object.
    ''' </summary>
    Public Overridable ReadOnly Property Xml() As String
        Get
            ' Passes Me.GetType(), the runtime type, not the declared class. A subclass that
            ' inherits this property is therefore written as the subclass type, and the
            ' Overridable modifier lets such a subclass replace the text entirely. The result is
            ' whatever Serializer.ToXml returns for that object and type.
            Return Serializer.ToXml(Me, Me.GetType())
        End Get
    End Property
    
    ''' <summary> 
    ''' Loads an object of this type from an Xml string. 
    ''' </summary> 
    Public Overloads Shared Function FromXml(ByVal Xml As String) As translationMainformMessages
        ' Asks Serializer.FromXml for an instance of exactly this class and casts the result with
        ' CType. If the call returns Nothing, CType yields Nothing rather than an empty object. If
        ' it returns an object of another class, the cast throws InvalidCastException, so callers
        ' should expect either outcome.
        Return CType(Serializer.FromXml(Xml, GetType(translationMainformMessages)), translationMainformMessages)
    End Function
End Class

''' <summary>
''' Groups the general strings into three nested sections: labels, messages and units. Each section
''' is exposed twice over one shared field. The underscore-prefixed property is the one bound to XML
''' and can hold Nothing. The plain-named property is XmlIgnore and creates an empty section on
''' first read, so UI code can chain through it without null checks.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("cxsc", "0.58.0.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://maps.example/Translation.xsd", AnonymousType:=true),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class translationGeneral
    
    ''' <summary>
    ''' Shared by _labels and labels, so a value assigned through either property is seen by both.
    ''' An instance created lazily by the labels getter also becomes what _labels returns from then
    ''' on.
    ''' </summary>
    Private __labels As translationGeneralLabels
    
    Private __messages As translationGeneralMessages
    
    Private __units As translationGeneralUnits
    
    ''' <summary>
    ''' This is the XML-facing view of the labels section, written and read as the
    ''' namespace-qualified element "labels". It returns the raw field, so after loading a file with
    ''' no labels element it returns Nothing. That lets an untouched, absent section stay absent
    ''' when the object is written back.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("labels", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property _labels() As translationGeneralLabels
        Get
            Return Me.__labels
        End Get
        Set
            Me.__labels = value
        End Set
    End Property
    
    ''' <summary>
    ''' Marked XmlIgnore so the serializer never reads or writes it. On first access with a Nothing
    ''' field it stores a new translationGeneralLabels and returns it. For example, after loading
    ''' XML without labels, labels.close first creates the section and then returns Nothing for
    ''' close. From then on _labels returns that empty section.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property labels() As translationGeneralLabels
        Get
            If (Me.__labels Is Nothing) Then
                Me.__labels = New translationGeneralLabels()
            End If
            Return Me.__labels
        End Get
        Set
            Me.__labels = value
        End Set
    End Property
    
    ''' <summary>
    ''' XML-bound view of the messages section, named "messages" and namespace-qualified. It returns
    ''' Nothing when the loaded file had no such element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("messages", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property _messages() As translationGeneralMessages
        Get
            Return Me.__messages
        End Get
        Set
            Me.__messages = value
        End Set
    End Property
    
    ''' <summary>
    ''' Code-facing view of the messages section. Assigning Nothing here clears the field, but the
    ''' next read creates a fresh empty translationGeneralMessages, so this getter never returns
    ''' Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property messages() As translationGeneralMessages
        Get
            If (Me.__messages Is Nothing) Then
                Me.__messages = New translationGeneralMessages()
            End If
            Return Me.__messages
        End Get
        Set
            Me.__messages = value
        End Set
    End Property
    
    ''' <summary>
    ''' XML-bound view of the units section under the qualified element "units". It stays Nothing
    ''' unless the file supplies the element or code assigns a value.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("units", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property _units() As translationGeneralUnits
        Get
            Return Me.__units
        End Get
        Set
            Me.__units = value
        End Set
    End Property
    
    ''' <summary>
    ''' Creates an empty translationGeneralUnits on the first read that finds the shared field
    ''' unset, so unit lookups through this path never fail on a missing section. Their individual
    ''' strings can still be Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property units() As translationGeneralUnits
        Get
            If (Me.__units Is Nothing) Then
                Me.__units = New translationGeneralUnits()
            End If
            Return Me.__units
        End Get
        Set
            Me.__units = value
        End Set
    End Property
    
    ''' <summary>
    ''' The Xml string for this object.
    ''' </summary>
    Public Overridable ReadOnly Property Xml() As String
        Get
            ' Serializes the whole tree reachable from this object, including any sections the
            ' lazy getters have created. A section first created by reading labels, messages or
            ' units is non-null in _labels and the other bound properties by the time this runs.
            Return Serializer.ToXml(Me, Me.GetType())
        End Get
    End Property
    
    ''' <summary> 
    ''' Loads an object of this type from an Xml string. 
    ''' </summary> 
    Public Overloads Shared Function FromXml(ByVal Xml As String) As translationGeneral
        ' Loads the general strings and their nested sections in one call. Sections missing from
        ' the XML are left Nothing in the fields until the lazy properties are read.
        Return CType(Serializer.FromXml(Xml, GetType(translationGeneral)), translationGeneral)
    End Function
End Class

''' <summary>
''' Holds the shared button and command labels used across screens. Like the other leaf classes it
''' has only string properties with no defaults and no validation, so an empty element and a missing
''' element differ: the first gives an empty string, the second leaves Nothing.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("cxsc", "0.58.0.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://maps.example/Translation.xsd", AnonymousType:=true),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class translationGeneralLabels
    
    ''' <summary>
    ''' Backing field for close. As with every string field here, it holds exactly what was set or
    ''' loaded, with no trimming or fallback.
    ''' </summary>
    Private __close As String
    
    Private __save As String
    
    Private __send As String
    
    Private __cancel As String
    
    Private __add As String
    
    Private __search As String
    
    Private __update As String
    
    Private __select As String
    
    Private __sync As String
    
    Private __cut As String
    
    Private __copy As String
    
    Private __paste As String
    
    Public Property close() As String
        Get
            Return Me.__close
        End Get
        Set
            Me.__close = value
        End Set
    End Property
    
    Public Property save() As String
        Get
            Return Me.__save
        End Get
        Set
            Me.__save = value
        End Set
    End Property
    
    Public Property send() As String
        Get
            Return Me.__send
        End Get
        Set
            Me.__send = value
        End Set
    End Property
    
    Public Property cancel() As String
        Get
            Return Me.__cancel
        End Get
        Set
            Me.__cancel = value
        End Set
    End Property
    
    Public Property add() As String
        Get
            Return Me.__add
        End Get
        Set
            Me.__add = value
        End Set
    End Property
    
    Public Property search() As String
        Get
            Return Me.__search
        End Get
        Set
            Me.__search = value
        End Set
    End Property
    
    Public Property update() As String
        Get
            Return Me.__update
        End Get
        Set
            Me.__update = value
        End Set
    End Property
    
    ''' <summary>
    ''' The brackets escape the Visual Basic keyword Select so it can be a property name. The XML
    ''' element is still named "select", and callers write .select or .[select] depending on
    ''' context.
    ''' </summary>
    Public Property [select]() As String
        Get
            Return Me.__select
        End Get
        Set
            Me.__select = value
        End Set
    End Property
    
    Public Property sync() As String
        Get
            Return Me.__sync
        End Get
        Set
            Me.__sync = value
        End Set
    End Property
    
    Public Property cut() As String
        Get
            Return Me.__cut
        End Get
        Set
            Me.__cut = value
        End Set
    End Property
    
    Public Property copy() As String
        Get
            Return Me.__copy
        End Get
        Set
            Me.__copy = value
        End Set
    End Property
    
    Public Property paste() As String
        Get
            Return Me.__paste
        End Get
        Set
            Me.__paste = value
        End Set
    End Property
    
    ''' <summary>
    ''' The Xml string for this object.
    ''' </summary>
    Public Overridable ReadOnly Property Xml() As String
        Get
            ' Same serialization path as the other classes. It can write the labels object on its
            ' own, without the enclosing translationGeneral wrapper.
            Return Serializer.ToXml(Me, Me.GetType())
        End Get
    End Property
    
    ''' <summary> 
    ''' Loads an object of this type from an Xml string. 
    ''' </summary> 
    Public Overloads Shared Function FromXml(ByVal Xml As String) As translationGeneralLabels
        ' Reads a labels fragment on its own. The XML must match this class in the schema
        ' namespace for its strings to bind; anything else leaves them Nothing or fails inside
        ' Serializer.FromXml.
        Return CType(Serializer.FromXml(Xml, GetType(translationGeneralLabels)), translationGeneralLabels)
    End Function
End Class

''' <summary>
''' Holds the general message strings shown in dialogs and notices. It is reached through
''' translationGeneral.messages, a separate class from the map and search message groups even though
''' those share the XML element name "messages".
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("cxsc", "0.58.0.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://maps.example/Translation.xsd", AnonymousType:=true),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class translationGeneralMessages
    
    ''' <summary>
    ''' Stays Nothing until set or loaded, and is returned as is by the downloads property.
    ''' </summary>
    Private __downloads As String
    
    Private __connection As String
    
    Private __error As String
    
    Private __register As String
    
    Private __oldlang As String
    
    Private __pinchZoom As String
    
    Public Property downloads() As String
        Get
            Return Me.__downloads
        End Get
        Set
            Me.__downloads = value
        End Set
    End Property
    
    Public Property connection() As String
        Get
            Return Me.__connection
        End Get
        Set
            Me.__connection = value
        End Set
    End Property
    
    ''' <summary>
    ''' Escaped because Error is a Visual Basic keyword. The mapped element name is "error". Other
    ''' classes here also have an error property, each bound only within its own element.
    ''' </summary>
    Public Property [error]() As String
        Get
            Return Me.__error
        End Get
        Set
            Me.__error = value
        End Set
    End Property
    
    Public Property register() As String
        Get
            Return Me.__register
        End Get
        Set
            Me.__register = value
        End Set
    End Property
    
    Public Property oldlang() As String
        Get
            Return Me.__oldlang
        End Get
        Set
            Me.__oldlang = value
        End Set
    End Property
    
    ''' <summary>
    ''' The mixed-case name maps to an element spelled "pinchZoom" with the same casing. XML names
    ''' are case-sensitive, so a file using a different case will not fill this property.
    ''' </summary>
    Public Property pinchZoom() As String
        Get
            Return Me.__pinchZoom
        End Get
        Set
            Me.__pinchZoom = value
        End Set
    End Property
    
    ''' <summary>
    ''' The Xml string for this object.
    ''' </summary>
    Public Overridable ReadOnly Property Xml() As String
        Get
            ' Writes only the six message strings of this group through Serializer.ToXml, using
            ' the runtime type.
            Return Serializer.ToXml(Me, Me.GetType())
        End Get
    End Property
    
    ''' <summary> 
    ''' Loads an object of this type from an Xml string. 
    ''' </summary> 
    Public Overloads Shared Function FromXml(ByVal Xml As String) As translationGeneralMessages
        ' Casts the deserialized object to translationGeneralMessages. A Nothing result passes
        ' through the cast unchanged.
        Return CType(Serializer.FromXml(Xml, GetType(translationGeneralMessages)), translationGeneralMessages)
    End Function
End Class

''' <summary>
''' Holds the unit label strings, reached through translationGeneral.units. The class stores labels
''' only: nothing here converts or computes distances or speeds, so any choice between units is made
''' by the caller.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("cxsc", "0.58.0.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://maps.example/Translation.xsd", AnonymousType:=true),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class translationGeneralUnits
    
    ''' <summary>
    ''' Holds the label for miles. It is kept separate from __mi below, and the two are mapped to
    ''' different elements, "miles" and "mi".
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
        Set
            Me.__miles = value
        End Set
    End Property
    
    Public Property km() As String
        Get
            Return Me.__km
        End Get
        Set
            Me.__km = value
        End Set
    End Property
    
    ''' <summary>
    ''' The one-letter property m is a plain string like the rest, bound to the element "m".
    ''' </summary>
    Public Property m() As String
        Get
            Return Me.__m
        End Get
        Set
            Me.__m = value
        End Set
    End Property
    
    Public Property mph() As String
        Get
            Return Me.__mph
        End Get
        Set
            Me.__mph = value
        End Set
    End Property
    
    Public Property kmh() As String
        Get
            Return Me.__kmh
        End Get
        Set
            Me.__kmh = value
        End Set
    End Property
    
    Public Property mi() As String
        Get
            Return Me.__mi
        End Get
        Set
            Me.__mi = value
        End Set
    End Property
    
    Public Property yd() As String
        Get
            Return Me.__yd
        End Get
        Set
            Me.__yd = value
        End Set
    End Property
    
    ''' <summary>
    ''' The Xml string for this object.
    ''' </summary>
    Public Overridable ReadOnly Property Xml() As String
        Get
            ' Writes the unit labels as their own XML fragment using the object's runtime type.
            Return Serializer.ToXml(Me, Me.GetType())
        End Get
    End Property
    
    ''' <summary> 
    ''' Loads an object of this type from an Xml string. 
    ''' </summary> 
    Public Overloads Shared Function FromXml(ByVal Xml As String) As translationGeneralUnits
        ' Returns the unit labels loaded from an XML string, or Nothing if Serializer.FromXml
        ' returns Nothing.
        Return CType(Serializer.FromXml(Xml, GetType(translationGeneralUnits)), translationGeneralUnits)
    End Function
End Class

''' <summary>
''' Holds the strings for the about screen, twelve independent text values with no nesting and no
''' lazy sections. Since it has no nested objects, every property here can return Nothing directly
''' when the file omits it.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("cxsc", "0.58.0.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://maps.example/Translation.xsd", AnonymousType:=true),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class translationAbout
    
    Private __feedback As String
    
    Private __updates As String
    
    Private __donate As String
    
    Private __website As String
    
    Private __about As String
    
    ''' <summary>
    ''' Backing field for the about screen's error text. It is independent of
    ''' translationGeneralMessages.error, and each is filled only from its own element.
    ''' </summary>
    Private __error As String
    
    Private __install As String
    
    Private __download As String
    
    Private __size As String
    
    Private __register As String
    
    Private __newerversion As String
    
    Private __nonewversion As String
    
    Public Property feedback() As String
        Get
            Return Me.__feedback
        End Get
        Set
            Me.__feedback = value
        End Set
    End Property
    
    Public Property updates() As String
        Get
            Return Me.__updates
        End Get
        Set
            Me.__updates = value
        End Set
    End Property
    
    Public Property donate() As String
        Get
            Return Me.__donate
        End Get
        Set
            Me.__donate = value
        End Set
    End Property
    
    Public Property website() As String
        Get
            Return Me.__website
        End Get
        Set
            Me.__website = value
        End Set
    End Property
    
    Public Property about() As String
        Get
            Return Me.__about
        End Get
        Set
            Me.__about = value
        End Set
    End Property
    
    ''' <summary>
    ''' Keyword-escaped property mapped to the element "error" inside the about element.
    ''' </summary>
    Public Property [error]() As String
        Get
            Return Me.__error
        End Get
        Set
            Me.__error = value
        End Set
    End Property
    
    Public Property install() As String
        Get
            Return Me.__install
        End Get
        Set
            Me.__install = value
        End Set
    End Property
    
    Public Property download() As String
        Get
            Return Me.__download
        End Get
        Set
            Me.__download = value
        End Set
    End Property
    
    Public Property size() As String
        Get
            Return Me.__size
        End Get
        Set
            Me.__size = value
        End Set
    End Property
    
    ''' <summary>
    ''' A register string also exists in translationGeneralMessages. The two are separate fields
    ''' filled from different parents, so editing one translation does not change the other.
    ''' </summary>
    Public Property register() As String
        Get
            Return Me.__register
        End Get
        Set
            Me.__register = value
        End Set
    End Property
    
    Public Property newerversion() As String
        Get
            Return Me.__newerversion
        End Get
        Set
            Me.__newerversion = value
        End Set
    End Property
    
    Public Property nonewversion() As String
        Get
            Return Me.__nonewversion
        End Get
        Set
            Me.__nonewversion = value
        End Set
    End Property
    
    ''' <summary>
    ''' The Xml string for this object.
    ''' </summary>
    Public Overridable ReadOnly Property Xml() As String
        Get
            ' Serializes the about strings through the shared Serializer helper with the runtime
            ' type.
            Return Serializer.ToXml(Me, Me.GetType())
        End Get
    End Property
    
    ''' <summary> 
    ''' Loads an object of this type from an Xml string. 
    ''' </summary> 
    Public Overloads Shared Function FromXml(ByVal Xml As String) As translationAbout
        ' Loads an about fragment. A wrong root type surfaces as an exception from the call or
        ' from the CType cast.
        Return CType(Serializer.FromXml(Xml, GetType(translationAbout)), translationAbout)
    End Function
End Class

''' <summary>
''' Holds the three strings for the card selection screen, as plain properties with no defaults.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("cxsc", "0.58.0.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://maps.example/Translation.xsd", AnonymousType:=true),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class translationCards
    
    Private __select As String
    
    Private __device As String
    
    Private __application As String
    
    ''' <summary>
    ''' Escaped with brackets because Select is reserved. It binds to the element "select", the same
    ''' local name as translationGeneralLabels.select but in a different parent.
    ''' </summary>
    Public Property [select]() As String
        Get
            Return Me.__select
        End Get
        Set
            Me.__select = value
        End Set
    End Property
    
    Public Property device() As String
        Get
            Return Me.__device
        End Get
        Set
            Me.__device = value
        End Set
    End Property
    
    Public Property application() As String
        Get
            Return Me.__application
        End Get
        Set
            Me.__application = value
        End Set
    End Property
    
    ''' <summary>
    ''' The Xml string for this object.
    ''' </summary>
    Public Overridable ReadOnly Property Xml() As String
        Get
            ' Writes the card strings via Serializer.ToXml with Me.GetType().
            Return Serializer.ToXml(Me, Me.GetType())
        End Get
    End Property
    
    ''' <summary> 
    ''' Loads an object of this type from an Xml string. 
    ''' </summary> 
    Public Overloads Shared Function FromXml(ByVal Xml As String) As translationCards
        ' Reads card strings from XML and casts the result to translationCards.
        Return CType(Serializer.FromXml(Xml, GetType(translationCards)), translationCards)
    End Function
End Class

''' <summary>
''' Holds the strings for the map settings screen: four labels with no nesting.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("cxsc", "0.58.0.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://maps.example/Translation.xsd", AnonymousType:=true),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class translationMapconfigure
    
    Private __configure As String
    
    Private __mapname As String
    
    ''' <summary>
    ''' Holds the display text for the URL label only. Nothing in this class checks or uses it as an
    ''' address.
    ''' </summary>
    Private __url As String
    
    Private __directory As String
    
    Public Property configure() As String
        Get
            Return Me.__configure
        End Get
        Set
            Me.__configure = value
        End Set
    End Property
    
    Public Property mapname() As String
        Get
            Return Me.__mapname
        End Get
        Set
            Me.__mapname = value
        End Set
    End Property
    
    Public Property url() As String
        Get
            Return Me.__url
        End Get
        Set
            Me.__url = value
        End Set
    End Property
    
    Public Property directory() As String
        Get
            Return Me.__directory
        End Get
        Set
            Me.__directory = value
        End Set
    End Property
    
    ''' <summary>
    ''' The Xml string for this object.
    ''' </summary>
    Public Overridable ReadOnly Property Xml() As String
        Get
            ' Serializes the four map settings strings.
            Return Serializer.ToXml(Me, Me.GetType())
        End Get
    End Property
    
    ''' <summary> 
    ''' Loads an object of this type from an Xml string. 
    ''' </summary> 
    Public Overloads Shared Function FromXml(ByVal Xml As String) As translationMapconfigure
        Return CType(Serializer.FromXml(Xml, GetType(translationMapconfigure)), translationMapconfigure)
    End Function
End Class

''' <summary>
''' Holds the feedback screen's three strings. translationMapMessages has its own unrelated feedback
''' field.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("cxsc", "0.58.0.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://maps.example/Translation.xsd", AnonymousType:=true),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class translationFeedback
    
    Private __feedback As String
    
    Private __information As String
    
    Private __newinfo As String
    
    ''' <summary>
    ''' Maps to the element "feedback" within this class's own element, so it does not collide with
    ''' the property of the same name in translationAbout or translationMapMessages.
    ''' </summary>
    Public Property feedback() As String
        Get
            Return Me.__feedback
        End Get
        Set
            Me.__feedback = value
        End Set
    End Property
    
    Public Property information() As String
        Get
            Return Me.__information
        End Get
        Set
            Me.__information = value
        End Set
    End Property
    
    Public Property newinfo() As String
        Get
            Return Me.__newinfo
        End Get
        Set
            Me.__newinfo = value
        End Set
    End Property
    
    ''' <summary>
    ''' The Xml string for this object.
    ''' </summary>
    Public Overridable ReadOnly Property Xml() As String
        Get
            ' Writes the feedback strings through the shared serializer.
            Return Serializer.ToXml(Me, Me.GetType())
        End Get
    End Property
    
    ''' <summary> 
    ''' Loads an object of this type from an Xml string. 
    ''' </summary> 
    Public Overloads Shared Function FromXml(ByVal Xml As String) As translationFeedback
        ' Loads feedback strings and casts them to translationFeedback.
        Return CType(Serializer.FromXml(Xml, GetType(translationFeedback)), translationFeedback)
    End Function
End Class

''' <summary>
''' Holds the maps screen's title string next to a nested context menu section. The string is a
''' direct property. The menu follows the paired pattern: the raw XML-bound property is _contextmenu
''' and the lazily created one is contextmenu.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("cxsc", "0.58.0.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://maps.example/Translation.xsd", AnonymousType:=true),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class translationMaps
    
    ''' <summary>
    ''' A plain string field, unlike __contextmenu, so it has no lazy creation and can be Nothing
    ''' when read.
    ''' </summary>
    Private __maps As String
    
    Private __contextmenu As translationMapsContextmenu
    
    Public Property maps() As String
        Get
            Return Me.__maps
        End Get
        Set
            Me.__maps = value
        End Set
    End Property
    
    ''' <summary>
    ''' Bound to the qualified element "contextmenu". It returns the raw field, so it is Nothing
    ''' after loading XML without that element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("contextmenu", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property _contextmenu() As translationMapsContextmenu
        Get
            Return Me.__contextmenu
        End Get
        Set
            Me.__contextmenu = value
        End Set
    End Property
    
    ''' <summary>
    ''' Ignored by XML serialization. It guarantees a translationMapsContextmenu instance by
    ''' creating and storing one on first access, and _contextmenu sees that same instance
    ''' afterwards.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property contextmenu() As translationMapsContextmenu
        Get
            If (Me.__contextmenu Is Nothing) Then
                Me.__contextmenu = New translationMapsContextmenu()
            End If
            Return Me.__contextmenu
        End Get
        Set
            Me.__contextmenu = value
        End Set
    End Property
    
    ''' <summary>
    ''' The Xml string for this object.
    ''' </summary>
    Public Overridable ReadOnly Property Xml() As String
        Get
            ' Writes the title and, if present, the context menu section. An instance created only
            ' by reading contextmenu is non-null by then.
            Return Serializer.ToXml(Me, Me.GetType())
        End Get
    End Property
    
    ''' <summary> 
    ''' Loads an object of this type from an Xml string. 
    ''' </summary> 
    Public Overloads Shared Function FromXml(ByVal Xml As String) As translationMaps
        ' Loads the maps screen strings. The nested menu stays unset until contextmenu is read.
        Return CType(Serializer.FromXml(Xml, GetType(translationMaps)), translationMaps)
    End Function
End Class

''' <summary>
''' Holds the three context menu entries for the map list. It is reached through
''' translationMaps.contextmenu and is separate from the search screen's context menu class.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("cxsc", "0.58.0.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://maps.example/Translation.xsd", AnonymousType:=true),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class translationMapsContextmenu
    
    Private __usemap As String
    
    Private __configure As String
    
    Private __remove As String
    
    Public Property usemap() As String
        Get
            Return Me.__usemap
        End Get
        Set
            Me.__usemap = value
        End Set
    End Property
    
    ''' <summary>
    ''' Mirrors translationMapconfigure.configure in name only. The two fields are filled from
    ''' different elements.
    ''' </summary>
    Public Property configure() As String
        Get
            Return Me.__configure
        End Get
        Set
            Me.__configure = value
        End Set
    End Property
    
    Public Property remove() As String
        Get
            Return Me.__remove
        End Get
        Set
            Me.__remove = value
        End Set
    End Property
    
    ''' <summary>
    ''' The Xml string for this object.
    ''' </summary>
    Public Overridable ReadOnly Property Xml() As String
        Get
            ' Serializes just the context menu entries.
            Return Serializer.ToXml(Me, Me.GetType())
        End Get
    End Property
    
    ''' <summary> 
    ''' Loads an object of this type from an Xml string. 
    ''' </summary> 
    Public Overloads Shared Function FromXml(ByVal Xml As String) As translationMapsContextmenu
        ' Loads a context menu fragment and casts it to translationMapsContextmenu.
        Return CType(Serializer.FromXml(Xml, GetType(translationMapsContextmenu)), translationMapsContextmenu)
    End Function
End Class

''' <summary>
''' Groups the map view's strings into three nested sections: messages, status and gps. Each follows
''' the paired pattern: an underscore property bound to a qualified XML element that may hold
''' Nothing, and an XmlIgnore property that creates the section on first read. All reads through the
''' plain names therefore return an object, though its strings may be Nothing.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("cxsc", "0.58.0.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://maps.example/Translation.xsd", AnonymousType:=true),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class translationMap
    
    ''' <summary>
    ''' Backing field shared by _messages and messages. Its type is translationMapMessages, not the
    ''' general or search message classes that use the same element name.
    ''' </summary>
    Private __messages As translationMapMessages
    
    Private __status As translationMapStatus
    
    Private __gps As translationMapGps
    
    ''' <summary>
    ''' XML-bound messages section of the map view, raw and possibly Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("messages", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property _messages() As translationMapMessages
        Get
            Return Me.__messages
        End Get
        Set
            Me.__messages = value
        End Set
    End Property
    
    ''' <summary>
    ''' Lazily creates the map messages section. For example, with a file lacking the element, the
    ''' first call to messages.delsure creates the section and returns Nothing for delsure.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property messages() As translationMapMessages
        Get
            If (Me.__messages Is Nothing) Then
                Me.__messages = New translationMapMessages()
            End If
            Return Me.__messages
        End Get
        Set
            Me.__messages = value
        End Set
    End Property
    
    ''' <summary>
    ''' XML-bound status section under the qualified element "status". Nothing if absent.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("status", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property _status() As translationMapStatus
        Get
            Return Me.__status
        End Get
        Set
            Me.__status = value
        End Set
    End Property
    
    ''' <summary>
    ''' Creates a translationMapStatus on demand so status lines can read labels without checking
    ''' the section first.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property status() As translationMapStatus
        Get
            If (Me.__status Is Nothing) Then
                Me.__status = New translationMapStatus()
            End If
            Return Me.__status
        End Get
        Set
            Me.__status = value
        End Set
    End Property
    
    ''' <summary>
    ''' XML-bound gps section under the element "gps", returned raw.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("gps", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property _gps() As translationMapGps
        Get
            Return Me.__gps
        End Get
        Set
            Me.__gps = value
        End Set
    End Property
    
    ''' <summary>
    ''' Lazy accessor for the gps section. Reaching the gps heading string takes two levels,
    ''' gps.gps, because translationMapGps has its own gps string property.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property gps() As translationMapGps
        Get
            If (Me.__gps Is Nothing) Then
                Me.__gps = New translationMapGps()
            End If
            Return Me.__gps
        End Get
        Set
            Me.__gps = value
        End Set
    End Property
    
    ''' <summary>
    ''' The Xml string for this object.
    ''' </summary>
    Public Overridable ReadOnly Property Xml() As String
        Get
            ' Serializes the map view strings, including any sections the lazy getters have
            ' populated.
            Return Serializer.ToXml(Me, Me.GetType())
        End Get
    End Property
    
    ''' <summary> 
    ''' Loads an object of this type from an Xml string. 
    ''' </summary> 
    Public Overloads Shared Function FromXml(ByVal Xml As String) As translationMap
        ' Loads the map view strings. Each missing section is built only when its plain-named
        ' property is first read.
        Return CType(Serializer.FromXml(Xml, GetType(translationMap)), translationMap)
    End Function
End Class

''' <summary>
''' Holds the eleven message strings used on the map view. They are plain strings with no nesting,
''' reached through translationMap.messages.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("cxsc", "0.58.0.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://maps.example/Translation.xsd", AnonymousType:=true),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class translationMapMessages
    
    Private __startfinish As String
    
    Private __missing As String
    
    Private __errorroute As String
    
    Private __errorws As String
    
    ''' <summary>
    ''' Backing field used as is by the robert property, mapped to the element "robert".
    ''' </summary>
    Private __robert As String
    
    Private __answer As String
    
    Private __fbsent As String
    
    ''' <summary>
    ''' Separate from translationFeedback.feedback and bound only within the map messages element.
    ''' </summary>
    Private __feedback As String
    
    Private __delfolder As String
    
    Private __delmaps As String
    
    Private __delsure As String
    
    Public Property startfinish() As String
        Get
            Return Me.__startfinish
        End Get
        Set
            Me.__startfinish = value
        End Set
    End Property
    
    Public Property missing() As String
        Get
            Return Me.__missing
        End Get
        Set
            Me.__missing = value
        End Set
    End Property
    
    Public Property errorroute() As String
        Get
            Return Me.__errorroute
        End Get
        Set
            Me.__errorroute = value
        End Set
    End Property
    
    Public Property errorws() As String
        Get
            Return Me.__errorws
        End Get
        Set
            Me.__errorws = value
        End Set
    End Property
    
    Public Property robert() As String
        Get
            Return Me.__robert
        End Get
        Set
            Me.__robert = value
        End Set
    End Property
    
    Public Property answer() As String
        Get
            Return Me.__answer
        End Get
        Set
            Me.__answer = value
        End Set
    End Property
    
    Public Property fbsent() As String
        Get
            Return Me.__fbsent
        End Get
        Set
            Me.__fbsent = value
        End Set
    End Property
    
    Public Property feedback() As String
        Get
            Return Me.__feedback
        End Get
        Set
            Me.__feedback = value
        End Set
    End Property
    
    Public Property delfolder() As String
        Get
            Return Me.__delfolder
        End Get
        Set
            Me.__delfolder = value
        End Set
    End Property
    
    Public Property delmaps() As String
        Get
            Return Me.__delmaps
        End Get
        Set
            Me.__delmaps = value
        End Set
    End Property
    
    Public Property delsure() As String
        Get
            Return Me.__delsure
        End Get
        Set
            Me.__delsure = value
        End Set
    End Property
    
    ''' <summary>
    ''' The Xml string for this object.
    ''' </summary>
    Public Overridable ReadOnly Property Xml() As String
        Get
            ' Writes the map messages fragment with the runtime type.
            Return Serializer.ToXml(Me, Me.GetType())
        End Get
    End Property
    
    ''' <summary> 
    ''' Loads an object of this type from an Xml string. 
    ''' </summary> 
    Public Overloads Shared Function FromXml(ByVal Xml As String) As translationMapMessages
        ' Loads the map messages fragment and casts it to translationMapMessages.
        Return CType(Serializer.FromXml(Xml, GetType(translationMapMessages)), translationMapMessages)
    End Function
End Class

''' <summary>
''' Holds the status line labels of the map view as five plain strings. Nothing here formats values,
''' so a caller combines these labels with its own numbers.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("cxsc", "0.58.0.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://maps.example/Translation.xsd", AnonymousType:=true),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class translationMapStatus
    
    Private __downloading As String
    
    Private __datausage As String
    
    Private __route As String
    
    Private __distance As String
    
    Private __speed As String
    
    Public Property downloading() As String
        Get
            Return Me.__downloading
        End Get
        Set
            Me.__downloading = value
        End Set
    End Property
    
    Public Property datausage() As String
        Get
            Return Me.__datausage
        End Get
        Set
            Me.__datausage = value
        End Set
    End Property
    
    Public Property route() As String
        Get
            Return Me.__route
        End Get
        Set
            Me.__route = value
        End Set
    End Property
    
    Public Property distance() As String
        Get
            Return Me.__distance
        End Get
        Set
            Me.__distance = value
        End Set
    End Property
    
    Public Property speed() As String
        Get
            Return Me.__speed
        End Get
        Set
            Me.__speed = value
        End Set
    End Property
    
    ''' <summary>
    ''' The Xml string for this object.
    ''' </summary>
    Public Overridable ReadOnly Property Xml() As String
        Get
            ' Serializes the status labels.
            Return Serializer.ToXml(Me, Me.GetType())
        End Get
    End Property
    
    ''' <summary> 
    ''' Loads an object of this type from an Xml string. 
    ''' </summary> 
    Public Overloads Shared Function FromXml(ByVal Xml As String) As translationMapStatus
        ' Reads status labels from XML and casts them to translationMapStatus.
        Return CType(Serializer.FromXml(Xml, GetType(translationMapStatus)), translationMapStatus)
    End Function
End Class

''' <summary>
''' Holds the GPS panel labels of the map view as six plain strings, reached through
''' translationMap.gps.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("cxsc", "0.58.0.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://maps.example/Translation.xsd", AnonymousType:=true),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class translationMapGps
    
    ''' <summary>
    ''' The string field behind gps. The enclosing translationMap uses the same name for the whole
    ''' section, which is why the text is reached as map.gps.gps.
    ''' </summary>
    Private __gps As String
    
    Private __position As String
    
    Private __altitude As String
    
    ''' <summary>
    ''' Holds the label text for notvalid only. No validity check on positions happens in this
    ''' class.
    ''' </summary>
    Private __notvalid As String
    
    Private __heading As String
    
    Private __radius As String
    
    Public Property gps() As String
        Get
            Return Me.__gps
        End Get
        Set
            Me.__gps = value
        End Set
    End Property
    
    Public Property position() As String
        Get
            Return Me.__position
        End Get
        Set
            Me.__position = value
        End Set
    End Property
    
    Public Property altitude() As String
        Get
            Return Me.__altitude
        End Get
        Set
            Me.__altitude = value
        End Set
    End Property
    
    Public Property notvalid() As String
        Get
            Return Me.__notvalid
        End Get
        Set
            Me.__notvalid = value
        End Set
    End Property
    
    Public Property heading() As String
        Get
            Return Me.__heading
        End Get
        Set
            Me.__heading = value
        End Set
    End Property
    
    Public Property radius() As String
        Get
            Return Me.__radius
        End Get
        Set
            Me.__radius = value
        End Set
    End Property
    
    ''' <summary>
    ''' The Xml string for this object.
    ''' </summary>
    Public Overridable ReadOnly Property Xml() As String
        Get
            ' Writes the GPS labels through Serializer.ToXml.
            Return Serializer.ToXml(Me, Me.GetType())
        End Get
    End Property
    
    ''' <summary> 
    ''' Loads an object of this type from an Xml string. 
    ''' </summary> 
    Public Overloads Shared Function FromXml(ByVal Xml As String) As translationMapGps
        ' Loads GPS labels and casts them to translationMapGps.
        Return CType(Serializer.FromXml(Xml, GetType(translationMapGps)), translationMapGps)
    End Function
End Class

''' <summary>
''' Holds the twelve menu captions as plain strings. The search, maps and about captions here are
''' separate from the like-named strings in translationSearch, translationMaps and translationAbout.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("cxsc", "0.58.0.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://maps.example/Translation.xsd", AnonymousType:=true),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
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
    
    Private __bookmarks As String
    
    Private __tracks As String
    
    Private __layers As String
    
    Public Property search() As String
        Get
            Return Me.__search
        End Get
        Set
            Me.__search = value
        End Set
    End Property
    
    Public Property minimize() As String
        Get
            Return Me.__minimize
        End Get
        Set
            Me.__minimize = value
        End Set
    End Property
    
    Public Property maps() As String
        Get
            Return Me.__maps
        End Get
        Set
            Me.__maps = value
        End Set
    End Property
    
    Public Property about() As String
        Get
            Return Me.__about
        End Get
        Set
            Me.__about = value
        End Set
    End Property
    
    Public Property controls() As String
        Get
            Return Me.__controls
        End Get
        Set
            Me.__controls = value
        End Set
    End Property
    
    Public Property info() As String
        Get
            Return Me.__info
        End Get
        Set
            Me.__info = value
        End Set
    End Property
    
    Public Property settings() As String
        Get
            Return Me.__settings
        End Get
        Set
            Me.__settings = value
        End Set
    End Property
    
    ''' <summary>
    ''' Escaped because Exit is a Visual Basic keyword. It maps to the element "exit".
    ''' </summary>
    Public Property [exit]() As String
        Get
            Return Me.__exit
        End Get
        Set
            Me.__exit = value
        End Set
    End Property
    
    ''' <summary>
    ''' A property named menu inside translationMenu, holding a single caption string, bound to the
    ''' element "menu".
    ''' </summary>
    Public Property menu() As String
        Get
            Return Me.__menu
        End Get
        Set
            Me.__menu = value
        End Set
    End Property
    
    Public Property bookmarks() As String
        Get
            Return Me.__bookmarks
        End Get
        Set
            Me.__bookmarks = value
        End Set
    End Property
    
    Public Property tracks() As String
        Get
            Return Me.__tracks
        End Get
        Set
            Me.__tracks = value
        End Set
    End Property
    
    Public Property layers() As String
        Get
            Return Me.__layers
        End Get
        Set
            Me.__layers = value
        End Set
    End Property
    
    ''' <summary>
    ''' The Xml string for this object.
    ''' </summary>
    Public Overridable ReadOnly Property Xml() As String
        Get
            ' Serializes the menu captions.
            Return Serializer.ToXml(Me, Me.GetType())
        End Get
    End Property
    
    ''' <summary> 
    ''' Loads an object of this type from an Xml string. 
    ''' </summary> 
    Public Overloads Shared Function FromXml(ByVal Xml As String) As translationMenu
        ' Loads menu captions and casts them to translationMenu.
        Return CType(Serializer.FromXml(Xml, GetType(translationMenu)), translationMenu)
    End Function
End Class

''' <summary>
''' Holds the search screen's strings: three direct strings plus two nested sections, messages and
''' contextmenu. The sections use the paired pattern. The underscore properties bind to qualified
''' XML elements and may be Nothing, while the plain-named properties create the section on first
''' read and so never return Nothing.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("cxsc", "0.58.0.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://maps.example/Translation.xsd", AnonymousType:=true),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class translationSearch
    
    ''' <summary>
    ''' Search screen caption, distinct from translationMenu.search and
    ''' translationGeneralLabels.search.
    ''' </summary>
    Private __search As String
    
    Private __searching As String
    
    Private __found As String
    
    ''' <summary>
    ''' Shared by _messages and messages. Its type is translationSearchMessages, with only the two
    ''' strings empty and error.
    ''' </summary>
    Private __messages As translationSearchMessages
    
    Private __contextmenu As translationSearchContextmenu
    
    Public Property search() As String
        Get
            Return Me.__search
        End Get
        Set
            Me.__search = value
        End Set
    End Property
    
    Public Property searching() As String
        Get
            Return Me.__searching
        End Get
        Set
            Me.__searching = value
        End Set
    End Property
    
    Public Property found() As String
        Get
            Return Me.__found
        End Get
        Set
            Me.__found = value
        End Set
    End Property
    
    ''' <summary>
    ''' XML-bound messages section of the search screen, returned raw and Nothing when absent.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("messages", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property _messages() As translationSearchMessages
        Get
            Return Me.__messages
        End Get
        Set
            Me.__messages = value
        End Set
    End Property
    
    ''' <summary>
    ''' XmlIgnore accessor that creates translationSearchMessages when the shared field is Nothing,
    ''' then returns the stored instance.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property messages() As translationSearchMessages
        Get
            If (Me.__messages Is Nothing) Then
                Me.__messages = New translationSearchMessages()
            End If
            Return Me.__messages
        End Get
        Set
            Me.__messages = value
        End Set
    End Property
    
    ''' <summary>
    ''' XML-bound context menu of the search results under the qualified element "contextmenu",
    ''' returned raw.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("contextmenu", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property _contextmenu() As translationSearchContextmenu
        Get
            Return Me.__contextmenu
        End Get
        Set
            Me.__contextmenu = value
        End Set
    End Property
    
    ''' <summary>
    ''' Lazily creates translationSearchContextmenu, so show, start and finish labels can be read
    ''' without a null check on the section.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property contextmenu() As translationSearchContextmenu
        Get
            If (Me.__contextmenu Is Nothing) Then
                Me.__contextmenu = New translationSearchContextmenu()
            End If
            Return Me.__contextmenu
        End Get
        Set
            Me.__contextmenu = value
        End Set
    End Property
    
    ''' <summary>
    ''' The Xml string for this object.
    ''' </summary>
    Public Overridable ReadOnly Property Xml() As String
        Get
            ' Writes the search strings and any non-null nested sections.
            Return Serializer.ToXml(Me, Me.GetType())
        End Get
    End Property
    
    ''' <summary> 
    ''' Loads an object of this type from an Xml string. 
    ''' </summary> 
    Public Overloads Shared Function FromXml(ByVal Xml As String) As translationSearch
        ' Loads search strings. Missing nested sections are created later by the lazy properties.
        Return CType(Serializer.FromXml(Xml, GetType(translationSearch)), translationSearch)
    End Function
End Class

''' <summary>
''' Holds the search screen's two message strings, reached through translationSearch.messages.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("cxsc", "0.58.0.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://maps.example/Translation.xsd", AnonymousType:=true),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class translationSearchMessages
    
    ''' <summary>
    ''' A field behind a property named empty. It holds a translated string and can be Nothing, so
    ''' do not confuse it with String.Empty.
    ''' </summary>
    Private __empty As String
    
    Private __error As String
    
    Public Property empty() As String
        Get
            Return Me.__empty
        End Get
        Set
            Me.__empty = value
        End Set
    End Property
    
    ''' <summary>
    ''' Keyword-escaped error property bound to the element "error" inside the search messages
    ''' element.
    ''' </summary>
    Public Property [error]() As String
        Get
            Return Me.__error
        End Get
        Set
            Me.__error = value
        End Set
    End Property
    
    ''' <summary>
    ''' The Xml string for this object.
    ''' </summary>
    Public Overridable ReadOnly Property Xml() As String
        Get
            ' Serializes the two search message strings.
            Return Serializer.ToXml(Me, Me.GetType())
        End Get
    End Property
    
    ''' <summary> 
    ''' Loads an object of this type from an Xml string. 
    ''' </summary> 
    Public Overloads Shared Function FromXml(ByVal Xml As String) As translationSearchMessages
        ' Loads search messages and casts them to translationSearchMessages.
        Return CType(Serializer.FromXml(Xml, GetType(translationSearchMessages)), translationSearchMessages)
    End Function
End Class

''' <summary>
''' Holds the three entries of the search results context menu as plain strings, reached through
''' translationSearch.contextmenu.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("cxsc", "0.58.0.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://maps.example/Translation.xsd", AnonymousType:=true),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class translationSearchContextmenu
    
    Private __show As String
    
    Private __start As String
    
    Private __finish As String
    
    Public Property show() As String
        Get
            Return Me.__show
        End Get
        Set
            Me.__show = value
        End Set
    End Property
    
    Public Property start() As String
        Get
            Return Me.__start
        End Get
        Set
            Me.__start = value
        End Set
    End Property
    
    Public Property finish() As String
        Get
            Return Me.__finish
        End Get
        Set
            Me.__finish = value
        End Set
    End Property
    
    ''' <summary>
    ''' The Xml string for this object.
    ''' </summary>
    Public Overridable ReadOnly Property Xml() As String
        Get
            ' Writes the search context menu entries through the shared serializer.
            Return Serializer.ToXml(Me, Me.GetType())
        End Get
    End Property
    
    ''' <summary> 
    ''' Loads an object of this type from an Xml string. 
    ''' </summary> 
    Public Overloads Shared Function FromXml(ByVal Xml As String) As translationSearchContextmenu
        ' Loads the search context menu entries. A Nothing result from Serializer.FromXml passes
        ' through the cast, and an object of another type throws InvalidCastException.
        Return CType(Serializer.FromXml(Xml, GetType(translationSearchContextmenu)), translationSearchContextmenu)
    End Function
End Class

End Namespace
