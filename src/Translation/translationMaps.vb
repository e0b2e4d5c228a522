Imports ZenvoRo.Translation
Imports Serialization = System.Xml.Serialization

Namespace Translation
''' <summary>
''' Root of the map texts: one caption and the context menu group, each stored as an element in the
''' translation namespace. Property names are the element names. If one is renamed, existing XML
''' files no longer fill it, and the value stays Nothing.
''' </summary>
<Serializable(),  _
System.CodeDom.Compiler.GeneratedCodeAttribute("cxsc", "0.58.0.0"),  _
System.Diagnostics.DebuggerStepThroughAttribute(),  _
System.ComponentModel.DesignerCategoryAttribute("code"),  _
System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://omm.example/Translation.xsd")>  _
Public Class translationMaps
    
    ''' <summary>
    ''' Stays Nothing when the XML has no maps element. A Nothing string is left out when the object
    ''' is written.
    ''' </summary>
    Private __maps As String
    
    Private __contextmenu As translationMapsContextmenu
    
    Public Property maps() As String
        Get
            Return Me.__maps
        End Get
        Set(ByVal value As String)
            Me.__maps = value
        End Set
    End Property
    
    ''' <summary>
    ''' This is the member the serializer reads and writes under the name contextmenu. It returns
    ''' the raw field, so a group that was never read or assigned stays Nothing and writes no
    ''' element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("contextmenu", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property _contextmenu() As translationMapsContextmenu
        Get
            Return Me.__contextmenu
        End Get
        Set(ByVal value As translationMapsContextmenu)
            Me.__contextmenu = value
        End Set
    End Property
    
    ''' <summary>
    ''' Hidden from the serializer. Otherwise this property and _contextmenu would both claim the
    ''' element name contextmenu.
    ''' </summary>
    <Serialization.XmlIgnore()> _
    Public Property contextmenu() As translationMapsContextmenu
        Get
            ' The first read creates an empty group and keeps it, so callers never get Nothing.
            ' After that, _contextmenu is no longer Nothing, and a save writes an empty
            ' contextmenu element even if the loaded file had none.
            If Me.__contextmenu Is Nothing Then
                Me.__contextmenu = New translationMapsContextmenu
            End If
            Return Me.__contextmenu
        End Get
        Set(ByVal value As translationMapsContextmenu)
            ' Nothing may be assigned. The next read then creates a fresh empty group.
            Me.__contextmenu = value
        End Set
    End Property

    ''' <summary>
    ''' Me.GetType passes the runtime type, so an instance of a derived class is written as that
    ''' class.
    ''' </summary>
    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property

    ''' <summary>
    ''' If Serializer.FromXml returns Nothing, so does this. A result of any other type makes CType
    ''' throw InvalidCastException.
    ''' </summary>
    Public Shared Function FromXml(ByVal Xml As String) As translationMaps
        Return CType(Serializer.FromXml(Xml, GetType(translationMaps)), translationMaps)
    End Function
    
End Class

''' <summary>
''' Three captions for the map context menu. Each stays Nothing when its element is absent, because
''' string members are never created on read.
''' </summary>
<Serializable(),  _
System.CodeDom.Compiler.GeneratedCodeAttribute("cxsc", "0.58.0.0"),  _
System.Diagnostics.DebuggerStepThroughAttribute(),  _
System.ComponentModel.DesignerCategoryAttribute("code"),  _
System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://omm.example/Translation.xsd")>  _
Public Class translationMapsContextmenu
    
    Private __usemap As String
    
    Private __configure As String
    
    Private __remove As String
    
    Public Property usemap() As String
        Get
            Return Me.__usemap
        End Get
        Set(ByVal value As String)
            Me.__usemap = value
        End Set
    End Property
    
    Public Property configure() As String
        Get
            Return Me.__configure
        End Get
        Set(ByVal value As String)
            Me.__configure = value
        End Set
    End Property
    
    Public Property remove() As String
        Get
            Return Me.__remove
        End Get
        Set(ByVal value As String)
            Me.__remove = value
        End Set
    End Property
    
    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property

    Public Shared Function FromXml(ByVal Xml As String) As translationMapsContextmenu
        Return CType(Serializer.FromXml(Xml, GetType(translationMapsContextmenu)), translationMapsContextmenu)
    End Function
    
End Class

''' <summary>
''' Groups the messages, status and gps texts and has no texts of its own. Each group uses the same
''' raw and lazy property pair as translationMaps.contextmenu.
''' </summary>
<Serializable(),  _
System.CodeDom.Compiler.GeneratedCodeAttribute("cxsc", "0.58.0.0"),  _
System.Diagnostics.DebuggerStepThroughAttribute(),  _
System.ComponentModel.DesignerCategoryAttribute("code"),  _
System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://omm.example/Translation.xsd")>  _
Public Class translationMap
    
    Private __messages As translationMapMessages
    
    Private __status As translationMapStatus
    
    Private __gps As translationMapGps
    
    ''' <summary>
    ''' Serialized member for messages. It may return Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("messages", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property _messages() As translationMapMessages
        Get
            Return Me.__messages
        End Get
        Set(ByVal value As translationMapMessages)
            Me.__messages = value
        End Set
    End Property
    
    ''' <summary>
    ''' Lazy accessor for callers. Reading it makes a messages element appear on the next save.
    ''' </summary>
    <Serialization.XmlIgnore()> _
    Public Property messages() As translationMapMessages
        Get
            If Me.__messages Is Nothing Then
                Me.__messages = New translationMapMessages
            End If
            Return Me.__messages
        End Get
        Set(ByVal value As translationMapMessages)
            Me.__messages = value
        End Set
    End Property
    
    ''' <summary>
    ''' Serialized member for status. It returns the raw field, which may be Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("status", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property _status() As translationMapStatus
        Get
            Return Me.__status
        End Get
        Set(ByVal value As translationMapStatus)
            Me.__status = value
        End Set
    End Property
    
    ''' <summary>
    ''' Reading this creates and keeps an empty status group, so it is written on the next save.
    ''' </summary>
    <Serialization.XmlIgnore()> _
    Public Property status() As translationMapStatus
        Get
            If Me.__status Is Nothing Then
                Me.__status = New translationMapStatus
            End If
            Return Me.__status
        End Get
        Set(ByVal value As translationMapStatus)
            Me.__status = value
        End Set
    End Property
    
    ''' <summary>
    ''' Serialized member for gps. It may return Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("gps", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property _gps() As translationMapGps
        Get
            Return Me.__gps
        End Get
        Set(ByVal value As translationMapGps)
            Me.__gps = value
        End Set
    End Property
    
    ''' <summary>
    ''' This gps is the group element inside the map element. The string gps of translationMapGps
    ''' sits one level deeper, so the two names do not clash.
    ''' </summary>
    <Serialization.XmlIgnore()> _
    Public Property gps() As translationMapGps
        Get
            If Me.__gps Is Nothing Then
                Me.__gps = New translationMapGps
            End If
            Return Me.__gps
        End Get
        Set(ByVal value As translationMapGps)
            Me.__gps = value
        End Set
    End Property

    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property

    Public Shared Function FromXml(ByVal Xml As String) As translationMap
        Return CType(Serializer.FromXml(Xml, GetType(translationMap)), translationMap)
    End Function
    
End Class

''' <summary>
''' Ten message texts as plain strings. Any that are absent from the XML stay Nothing.
''' </summary>
<Serializable(),  _
System.CodeDom.Compiler.GeneratedCodeAttribute("cxsc", "0.58.0.0"),  _
System.Diagnostics.DebuggerStepThroughAttribute(),  _
System.ComponentModel.DesignerCategoryAttribute("code"),  _
System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://omm.example/Translation.xsd")>  _
Public Class translationMapMessages
    
    Private __startfinish As String
    
    Private __missing As String
    
    Private __errorroute As String
    
    Private __errorws As String
    
    Private __robert As String
    
    Private __answer As String
    
    Private __fbsent As String
    
    Private __feedback As String
    
    Private __delfolder As String
    
    Private __delmaps As String
    
    Public Property startfinish() As String
        Get
            Return Me.__startfinish
        End Get
        Set(ByVal value As String)
            Me.__startfinish = value
        End Set
    End Property
    
    Public Property missing() As String
        Get
            Return Me.__missing
        End Get
        Set(ByVal value As String)
            Me.__missing = value
        End Set
    End Property
    
    Public Property errorroute() As String
        Get
            Return Me.__errorroute
        End Get
        Set(ByVal value As String)
            Me.__errorroute = value
        End Set
    End Property
    
    Public Property errorws() As String
        Get
            Return Me.__errorws
        End Get
        Set(ByVal value As String)
            Me.__errorws = value
        End Set
    End Property
    
    Public Property robert() As String
        Get
            Return Me.__robert
        End Get
        Set(ByVal value As String)
            Me.__robert = value
        End Set
    End Property
    
    Public Property answer() As String
        Get
            Return Me.__answer
        End Get
        Set(ByVal value As String)
            Me.__answer = value
        End Set
    End Property
    
    Public Property fbsent() As String
        Get
            Return Me.__fbsent
        End Get
        Set(ByVal value As String)
            Me.__fbsent = value
        End Set
    End Property
    
    Public Property feedback() As String
        Get
            Return Me.__feedback
        End Get
        Set(ByVal value As String)
            Me.__feedback = value
        End Set
    End Property
    
    Public Property delfolder() As String
        Get
            Return Me.__delfolder
        End Get
        Set(ByVal value As String)
            Me.__delfolder = value
        End Set
    End Property
    
    Public Property delmaps() As String
        Get
            Return Me.__delmaps
        End Get
        Set(ByVal value As String)
            Me.__delmaps = value
        End Set
    End Property
    
    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property

    Public Shared Function FromXml(ByVal Xml As String) As translationMapMessages
        Return CType(Serializer.FromXml(Xml, GetType(translationMapMessages)), translationMapMessages)
    End Function
    
End Class

''' <summary>
''' Status line texts. Each stays Nothing when its element is missing.
''' </summary>
<Serializable(),  _
System.CodeDom.Compiler.GeneratedCodeAttribute("cxsc", "0.58.0.0"),  _
System.Diagnostics.DebuggerStepThroughAttribute(),  _
System.ComponentModel.DesignerCategoryAttribute("code"),  _
System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://omm.example/Translation.xsd")>  _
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
        Set(ByVal value As String)
            Me.__downloading = value
        End Set
    End Property
    
    Public Property datausage() As String
        Get
            Return Me.__datausage
        End Get
        Set(ByVal value As String)
            Me.__datausage = value
        End Set
    End Property
    
    Public Property route() As String
        Get
            Return Me.__route
        End Get
        Set(ByVal value As String)
            Me.__route = value
        End Set
    End Property
    
    Public Property distance() As String
        Get
            Return Me.__distance
        End Get
        Set(ByVal value As String)
            Me.__distance = value
        End Set
    End Property
    
    Public Property speed() As String
        Get
            Return Me.__speed
        End Get
        Set(ByVal value As String)
            Me.__speed = value
        End Set
    End Property
    
    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property

    Public Shared Function FromXml(ByVal Xml As String) As translationMapStatus
        Return CType(Serializer.FromXml(Xml, GetType(translationMapStatus)), translationMapStatus)
    End Function
    
End Class

''' <summary>
''' GPS display texts. The string gps here is an element inside the gps group element.
''' </summary>
<Serializable(),  _
System.CodeDom.Compiler.GeneratedCodeAttribute("cxsc", "0.58.0.0"),  _
System.Diagnostics.DebuggerStepThroughAttribute(),  _
System.ComponentModel.DesignerCategoryAttribute("code"),  _
System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://omm.example/Translation.xsd")>  _
Public Class translationMapGps
    
    Private __gps As String
    
    Private __position As String
    
    Private __altitude As String
    
    Private __notvalid As String
    
    Private __heading As String
    
    Private __radius As String
    
    Public Property gps() As String
        Get
            Return Me.__gps
        End Get
        Set(ByVal value As String)
            Me.__gps = value
        End Set
    End Property
    
    Public Property position() As String
        Get
            Return Me.__position
        End Get
        Set(ByVal value As String)
            Me.__position = value
        End Set
    End Property
    
    Public Property altitude() As String
        Get
            Return Me.__altitude
        End Get
        Set(ByVal value As String)
            Me.__altitude = value
        End Set
    End Property
    
    Public Property notvalid() As String
        Get
            Return Me.__notvalid
        End Get
        Set(ByVal value As String)
            Me.__notvalid = value
        End Set
    End Property
    
    Public Property heading() As String
        Get
            Return Me.__heading
        End Get
        Set(ByVal value As String)
            Me.__heading = value
        End Set
    End Property
    
    Public Property radius() As String
        Get
            Return Me.__radius
        End Get
        Set(ByVal value As String)
            Me.__radius = value
        End Set
    End Property
    
    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property

    Public Shared Function FromXml(ByVal Xml As String) As translationMapGps
        Return CType(Serializer.FromXml(Xml, GetType(translationMapGps)), translationMapGps)
    End Function
    
End Class
End Namespace
