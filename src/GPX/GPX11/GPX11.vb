Option Strict On
Option Explicit On


Namespace GPX.GPX11

'''<summary>
'''Represents a waypoint, point of interest, or named feature on a map.
'''</summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.topografix.com/GPX/1/1"), _
 System.Serializable()> _
Public Class wptType
    ''' <summary>
    ''' Each optional value-type field here is paired with a Boolean Specified field. Decimal fields
    ''' default to 0 and the Date field to Date.MinValue, so only the flag can tell an absent
    ''' element from a real zero or minimum date.
    ''' </summary>
    Private __ele As Decimal
    Private __eleSpecified As Boolean
    Private __time As Date
    Private __timeSpecified As Boolean
    Private __magvar As Decimal
    Private __magvarSpecified As Boolean
    Private __geoidheight As Decimal
    Private __geoidheightSpecified As Boolean
    Private __name As String
    Private __cmt As String
    Private __desc As String
    Private __src As String
    ''' <summary>
    ''' Backing store shared by link and _link. It stays Nothing until the link getter creates it or
    ''' the _link setter assigns it from a deserialized array.
    ''' </summary>
    Private __link As linkTypeCollection
    Private __sym As String
    Private __type As String
    ''' <summary>
    ''' Like the other value-type fields, fix is written only while fixSpecified is True. Otherwise
    ''' the enum's default value would be indistinguishable from a real reading.
    ''' </summary>
    Private __fix As fixType
    Private __fixSpecified As Boolean
    ''' <summary>
    ''' Number of satellites is kept as text rather than an integer type, so this class never parses
    ''' it or checks its range.
    ''' </summary>
    Private __sat As String
    Private __hdop As Decimal
    Private __hdopSpecified As Boolean
    Private __vdop As Decimal
    Private __vdopSpecified As Boolean
    Private __pdop As Decimal
    Private __pdopSpecified As Boolean
    Private __ageofdgpsdata As Decimal
    Private __ageofdgpsdataSpecified As Boolean
    Private __dgpsid As String
    ''' <summary>
    ''' Nothing by default, so no extensions element is written until code assigns one or reads the
    ''' extensions property.
    ''' </summary>
    Private __extensions As extensionsType
    ''' <summary>
    ''' lat and lon have no Specified partner. Both are always written as attributes, so a freshly
    ''' constructed wptType serializes with lat="0" and lon="0".
    ''' </summary>
    Private __lat As Decimal
    Private __lon As Decimal

    ''' <summary>
    ''' XmlSerializer needs a public parameterless constructor to create instances while reading
    ''' XML. Every class in this namespace keeps one for that reason.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
        MyBase.New()
    End Sub

    '''<summary>
    '''Elevation in meters.
    '''</summary>
    Public Property ele() As Decimal
        Get
            Return Me.__ele
        End Get
        Set(ByVal Value As Decimal)
            ' No range or unit check is made; any Decimal is stored and later written as given.
            Me.__ele = value
            ' Setting ele always turns the flag on, so assigning 0 still produces an ele element.
            ' To drop the element after assigning a value, set eleSpecified to False afterwards,
            ' because assigning ele again turns the flag back on.
            Me.eleSpecified = True
        End Set
    End Property

    ''' <summary>
    ''' XmlSerializer treats a public Boolean named after a member plus "Specified" as that member's
    ''' presence flag. When it is False, ele is omitted on write; on read, the serializer sets it
    ''' True if the element was found. XmlIgnore keeps the flag out of the XML itself. Example: a
    ''' new wptType has ele 0 and eleSpecified False, so no ele element is written. After ele = 0
    ''' the flag is True and an ele element with 0 is written.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property eleSpecified() As Boolean
        Get
            Return Me.__eleSpecified
        End Get
        Set(ByVal Value As Boolean)
            Me.__eleSpecified = value
        End Set
    End Property

    '''<summary>
    '''Creation/modification timestamp for element. Date and time in are in Univeral Coordinated Time (UTC), not local time! Conforms to ISO 8601 specification for date/time representation. Fractional seconds are allowed for millisecond timing in tracklogs.
    '''</summary>
    Public Property time() As Date
        Get
            Return Me.__time
        End Get
        Set(ByVal Value As Date)
            ' The Date is stored exactly as passed. Nothing here converts it to UTC, so the caller
            ' must supply a UTC value to meet the rule in the summary.
            Me.__time = value
            ' Any assignment, including Date.MinValue, marks the timestamp as present.
            Me.timeSpecified = True
        End Set
    End Property

    ''' <summary>
    ''' Presence flag for time. Leaving it False is the only thing that keeps the default
    ''' Date.MinValue out of the output.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property timeSpecified() As Boolean
        Get
            Return Me.__timeSpecified
        End Get
        Set(ByVal Value As Boolean)
            Me.__timeSpecified = value
        End Set
    End Property

    '''<summary>
    '''Magnetic variation (in degrees) at the point
    '''</summary>
    Public Property magvar() As Decimal
        Get
            Return Me.__magvar
        End Get
        Set(ByVal Value As Decimal)
            ' Stored without normalisation, so a value such as 370 or -5 is kept and written as
            ' is.
            Me.__magvar = value
            ' Marks magvar present for the serializer, the same way ele does.
            Me.magvarSpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property magvarSpecified() As Boolean
        Get
            Return Me.__magvarSpecified
        End Get
        Set(ByVal Value As Boolean)
            Me.__magvarSpecified = value
        End Set
    End Property

    '''<summary>
    '''Height (in meters) of geoid (mean sea level) above WGS84 earth ellipsoid. As defined in NMEA GGA message.
    '''</summary>
    Public Property geoidheight() As Decimal
        Get
            Return Me.__geoidheight
        End Get
        Set(ByVal Value As Decimal)
            ' A negative geoid height is accepted; only the flag below decides whether it is
            ' written.
            Me.__geoidheight = value
            Me.geoidheightSpecified = True
        End Set
    End Property

    ''' <summary>
    ''' Presence flag for geoidheight. Clearing it after an assignment removes the element without
    ''' altering the stored number.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property geoidheightSpecified() As Boolean
        Get
            Return Me.__geoidheightSpecified
        End Get
        Set(ByVal Value As Boolean)
            Me.__geoidheightSpecified = value
        End Set
    End Property

    '''<summary>
    '''The GPS name of the waypoint. This field will be transferred to and from the GPS. GPX does not place restrictions on the length of this field or the characters contained in it. It is up to the receiving application to validate the field before sending it to the GPS.
    '''</summary>
    Public Property name() As String
        Get
            Return Me.__name
        End Get
        Set(ByVal Value As String)
            ' Stored without any length or character check, matching the summary's note that
            ' validation is left to the receiver.
            Me.__name = value
        End Set
    End Property

    '''<summary>
    '''GPS waypoint comment. Sent to GPS as comment.
    '''</summary>
    Public Property cmt() As String
        Get
            Return Me.__cmt
        End Get
        Set(ByVal Value As String)
            Me.__cmt = value
        End Set
    End Property

    '''<summary>
    '''A text description of the element. Holds additional information about the element intended for the user, not the GPS.
    '''</summary>
    Public Property desc() As String
        Get
            Return Me.__desc
        End Get
        Set(ByVal Value As String)
            Me.__desc = value
        End Set
    End Property

    '''<summary>
    '''Source of data. Included to give user some idea of reliability and accuracy of data.
    '''</summary>
    Public Property src() As String
        Get
            Return Me.__src
        End Get
        Set(ByVal Value As String)
            Me.__src = value
        End Set
    End Property

    ''' <summary>
    ''' This array is the member the serializer actually reads and writes. XmlElementAttribute emits
    ''' each item as its own repeated "link" element, qualified in the GPX namespace, with no
    ''' wrapping "_link" element. Application code is meant to use the link collection instead; both
    ''' views share __link.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("link", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _link() As linkType()
        Get
            ' Converts the current collection to the array form the serializer expects.
            Return linkTypeCollection.ToArray(Me.__link)
        End Get
        Set(ByVal Value As linkType())
            ' On read the serializer hands over the finished array, and the whole collection is
            ' replaced rather than appended to.
            Me.__link = linkTypeCollection.FromArray(value)
        End Set
    End Property

    '''<summary>
    '''Link to additional information about the waypoint.
    '''</summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property link() As linkTypeCollection
        Get
            ' Creating the collection on first read means link never returns Nothing, even after
            ' link was set to Nothing. Callers can therefore use it directly. Reading it assigns
            ' __link as a side effect.
            If Me.__link Is Nothing Then
                Me.__link = New linkTypeCollection
            End If

            Return Me.__link
        End Get
        Set(ByVal Value As linkTypeCollection)
            Me.__link = value
        End Set
    End Property

    '''<summary>
    '''GPS symbol name. When sent to a GPS, this represents the waypoint icon displayed on the map, the paperchart, or both, depending on whether the GPS is hand-held or automotive.
    '''</summary>
    Public Property sym() As String
        Get
            Return Me.__sym
        End Get
        Set(ByVal Value As String)
            Me.__sym = value
        End Set
    End Property

    '''<summary>
    '''Type (classification) of the waypoint.
    '''</summary>
    Public Property type() As String
        Get
            Return Me.__type
        End Get
        Set(ByVal Value As String)
            Me.__type = value
        End Set
    End Property

    '''<summary>
    '''Type of GPX fix describing the type of GPS reception for the waypoint.
    '''</summary>
    Public Property fix() As fixType
        Get
            ' While fixSpecified is False this returns the enum's default value, which is not
            ' written to XML.
            Return Me.__fix
        End Get
        Set(ByVal Value As fixType)
            Me.__fix = value
            ' Setting fix marks it present. Clear fixSpecified afterwards to omit it again.
            Me.fixSpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property fixSpecified() As Boolean
        Get
            Return Me.__fixSpecified
        End Get
        Set(ByVal Value As Boolean)
            Me.__fixSpecified = value
        End Set
    End Property

    '''<summary>
    '''Number of satellites used to calculate the GPX fix.
    '''</summary>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property sat() As String
        Get
            ' DataType nonNegativeInteger only tells the serializer the schema type. The value
            ' remains a String written as given.
            Return Me.__sat
        End Get
        Set(ByVal Value As String)
            Me.__sat = value
        End Set
    End Property

    '''<summary>
    '''Horizontal dilution of precision.
    '''</summary>
    Public Property hdop() As Decimal
        Get
            Return Me.__hdop
        End Get
        Set(ByVal Value As Decimal)
            ' Dilution-of-precision values are stored unchecked; 0 or negative numbers are
            ' accepted.
            Me.__hdop = value
            ' Marks hdop present, so even a value of 0 is written.
            Me.hdopSpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property hdopSpecified() As Boolean
        Get
            ' Presence flag for hdop, following the same Specified rule as eleSpecified.
            Return Me.__hdopSpecified
        End Get
        Set(ByVal Value As Boolean)
            Me.__hdopSpecified = value
        End Set
    End Property

    '''<summary>
    '''Vertical dilution of precision.
    '''</summary>
    Public Property vdop() As Decimal
        Get
            Return Me.__vdop
        End Get
        Set(ByVal Value As Decimal)
            ' Follows the same store-then-flag order as hdop, so vdop is written from this point
            ' on.
            Me.__vdop = value
            Me.vdopSpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property vdopSpecified() As Boolean
        Get
            Return Me.__vdopSpecified
        End Get
        Set(ByVal Value As Boolean)
            Me.__vdopSpecified = value
        End Set
    End Property

    '''<summary>
    '''Position dilution of precision.
    '''</summary>
    Public Property pdop() As Decimal
        Get
            Return Me.__pdop
        End Get
        Set(ByVal Value As Decimal)
            ' Follows the same store-then-flag order as hdop and vdop.
            Me.__pdop = value
            Me.pdopSpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property pdopSpecified() As Boolean
        Get
            Return Me.__pdopSpecified
        End Get
        Set(ByVal Value As Boolean)
            Me.__pdopSpecified = value
        End Set
    End Property

    '''<summary>
    '''Number of seconds since last DGPS update.
    '''</summary>
    Public Property ageofdgpsdata() As Decimal
        Get
            Return Me.__ageofdgpsdata
        End Get
        Set(ByVal Value As Decimal)
            ' Seconds are held as a Decimal, so fractional ages are kept as given.
            Me.__ageofdgpsdata = value
            Me.ageofdgpsdataSpecified = True
        End Set
    End Property

    ''' <summary>
    ''' Presence flag for ageofdgpsdata. False means the element is left out entirely.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property ageofdgpsdataSpecified() As Boolean
        Get
            Return Me.__ageofdgpsdataSpecified
        End Get
        Set(ByVal Value As Boolean)
            Me.__ageofdgpsdataSpecified = value
        End Set
    End Property

    '''<summary>
    '''ID of DGPS station used in differential correction.
    '''</summary>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="integer", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property dgpsid() As String
        Get
            ' Held as a String even though the schema type is integer, so the station ID is
            ' neither parsed nor range-checked here.
            Return Me.__dgpsid
        End Get
        Set(ByVal Value As String)
            Me.__dgpsid = value
        End Set
    End Property

    ''' <summary>
    ''' Serialized view of the extensions element. It returns the raw field, which may be Nothing;
    ''' in that case the serializer writes no extensions element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("extensions", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _extensions() As extensionsType
        Get
            Return Me.__extensions
        End Get
        Set(ByVal Value As extensionsType)
            Me.__extensions = value
        End Set
    End Property

    '''<summary>
    '''You can add extend GPX by adding your own elements from another schema here.
    '''</summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property extensions() As extensionsType
        Get
            ' Reading extensions creates an empty extensionsType when none exists. Because
            ' _extensions then returns that object, the next serialization writes an empty
            ' extensions element even if nothing was added.
            If Me.__extensions Is Nothing Then
                Me.__extensions = New extensionsType
            End If

            Return Me.__extensions
        End Get
        Set(ByVal Value As extensionsType)
            Me.__extensions = value
        End Set
    End Property

    '''<summary>
    '''Latitude of the point. This is always in decimal degrees, and always in WGS84 datum.
    '''</summary>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property lat() As Decimal
        Get
            ' The stored decimal degrees are returned unchanged. No range check exists, so a
            ' latitude outside -90 to 90 is written as given.
            Return Me.__lat
        End Get
        Set(ByVal Value As Decimal)
            Me.__lat = value
        End Set
    End Property

    '''<summary>
    '''Longitude of the point. This is always in decimal degrees, and always in WGS84 datum.
    '''</summary>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property lon() As Decimal
        Get
            ' Longitude is likewise unchecked; normalising it to -180..180 is left to the caller.
            Return Me.__lon
        End Get
        Set(ByVal Value As Decimal)
            Me.__lon = value
        End Set
    End Property

    ''' <summary>
    ''' Passes Me.GetType rather than GetType(wptType), so an instance of a derived class is
    ''' serialized as that derived type. The string is rebuilt on every read; nothing is cached.
    ''' </summary>
    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property

    ''' <summary>
    ''' Shared, so it is called on the class as wptType.FromXml(text). CType passes Nothing through
    ''' unchanged and throws InvalidCastException if Serializer.FromXml returns an object that is
    ''' not a wptType.
    ''' </summary>
    Public Shared Shadows Function FromXml(ByVal Xml As String) As wptType
        Return CType(Serializer.FromXml(Xml, GetType(wptType)), wptType)
    End Function
End Class

'''<summary>
'''rte represents route - an ordered list of waypoints representing a series of turn points leading to a destination.
'''</summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.topografix.com/GPX/1/1"), _
 System.Serializable()> _
Public Class rteType
    ''' <summary>
    ''' All route fields are reference types, so no Specified flags are needed. A field left as
    ''' Nothing is simply not written.
    ''' </summary>
    Private __name As String
    Private __cmt As String
    Private __desc As String
    Private __src As String
    ''' <summary>
    ''' Backing store for both link views, with the same lazy-creation and array-conversion rules as
    ''' in wptType.
    ''' </summary>
    Private __link As linkTypeCollection
    ''' <summary>
    ''' The route number is text typed as nonNegativeInteger for the schema only. It is not parsed
    ''' into a number in this class.
    ''' </summary>
    Private __number As String
    Private __type As String
    Private __extensions As extensionsType
    ''' <summary>
    ''' Route points, stored as a wptTypeCollection and exposed to the serializer as an array
    ''' through _rtept.
    ''' </summary>
    Private __rtept As wptTypeCollection

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
        MyBase.New()
    End Sub

    '''<summary>
    '''GPS name of route.
    '''</summary>
    Public Property name() As String
        Get
            Return Me.__name
        End Get
        Set(ByVal Value As String)
            Me.__name = value
        End Set
    End Property

    '''<summary>
    '''GPS comment for route.
    '''</summary>
    Public Property cmt() As String
        Get
            Return Me.__cmt
        End Get
        Set(ByVal Value As String)
            Me.__cmt = value
        End Set
    End Property

    '''<summary>
    '''Text description of route for user. Not sent to GPS.
    '''</summary>
    Public Property desc() As String
        Get
            Return Me.__desc
        End Get
        Set(ByVal Value As String)
            Me.__desc = value
        End Set
    End Property

    '''<summary>
    '''Source of data. Included to give user some idea of reliability and accuracy of data.
    '''</summary>
    Public Property src() As String
        Get
            Return Me.__src
        End Get
        Set(ByVal Value As String)
            Me.__src = value
        End Set
    End Property

    ''' <summary>
    ''' Serialized form of link. Each linkType becomes a separate qualified "link" element inside
    ''' the route.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("link", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _link() As linkType()
        Get
            Return linkTypeCollection.ToArray(Me.__link)
        End Get
        Set(ByVal Value As linkType())
            Me.__link = linkTypeCollection.FromArray(value)
        End Set
    End Property

    '''<summary>
    '''Links to external information about the route.
    '''</summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property link() As linkTypeCollection
        Get
            ' Reading link guarantees a non-Nothing collection and stores it in __link.
            If Me.__link Is Nothing Then
                Me.__link = New linkTypeCollection
            End If

            Return Me.__link
        End Get
        Set(ByVal Value As linkTypeCollection)
            Me.__link = value
        End Set
    End Property

    '''<summary>
    '''GPS route number.
    '''</summary>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property number() As String
        Get
            Return Me.__number
        End Get
        Set(ByVal Value As String)
            Me.__number = value
        End Set
    End Property

    '''<summary>
    '''Type (classification) of route.
    '''</summary>
    Public Property type() As String
        Get
            Return Me.__type
        End Get
        Set(ByVal Value As String)
            Me.__type = value
        End Set
    End Property

    ''' <summary>
    ''' Serialized view that may return Nothing, in which case the route has no extensions element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("extensions", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _extensions() As extensionsType
        Get
            Return Me.__extensions
        End Get
        Set(ByVal Value As extensionsType)
            Me.__extensions = value
        End Set
    End Property

    '''<summary>
    '''You can add extend GPX by adding your own elements from another schema here.
    '''</summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property extensions() As extensionsType
        Get
            ' The lazy getter stores a new empty extensionsType. From then on, _extensions is
            ' non-Nothing and an empty extensions element will be written.
            If Me.__extensions Is Nothing Then
                Me.__extensions = New extensionsType
            End If

            Return Me.__extensions
        End Get
        Set(ByVal Value As extensionsType)
            Me.__extensions = value
        End Set
    End Property

    ''' <summary>
    ''' Each route point is written as a qualified "rtept" element using the wptType layout. Every
    ''' rtept therefore carries lat and lon attributes, including the default zeros.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("rtept", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _rtept() As wptType()
        Get
            ' Builds the array from __rtept each time the serializer reads this property.
            Return wptTypeCollection.ToArray(Me.__rtept)
        End Get
        Set(ByVal Value As wptType())
            ' Deserialized route points arrive as one array, and the collection is rebuilt from it
            ' as a whole.
            Me.__rtept = wptTypeCollection.FromArray(value)
        End Set
    End Property

    '''<summary>
    '''A list of route points.
    '''</summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property rtept() As wptTypeCollection
        Get
            ' Lazy creation means callers can add route points to rtept without checking for
            ' Nothing first.
            If Me.__rtept Is Nothing Then
                Me.__rtept = New wptTypeCollection
            End If

            Return Me.__rtept
        End Get
        Set(ByVal Value As wptTypeCollection)
            Me.__rtept = value
        End Set
    End Property

    ''' <summary>
    ''' Serializes the route, including its rtept elements, using the instance's runtime type.
    ''' </summary>
    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property

    ''' <summary>
    ''' The result is cast to rteType with CType. A Nothing result is passed through; any other type
    ''' raises InvalidCastException.
    ''' </summary>
    Public Shared Shadows Function FromXml(ByVal Xml As String) As rteType
        Return CType(Serializer.FromXml(Xml, GetType(rteType)), rteType)
    End Function
End Class

'''<summary>
'''Represents a track - an ordered list of points describing a path.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.topografix.com/GPX/1/1"), _
 System.Serializable()> _
Public Class trkType
    ''' <summary>
    ''' The track holds the same descriptive fields as a route, but its points live inside segments
    ''' rather than directly on the track.
    ''' </summary>
    Private __name As String
    Private __cmt As String
    Private __desc As String
    Private __src As String
    ''' <summary>
    ''' Shared backing store for the link collection and its array view _link.
    ''' </summary>
    Private __link As linkTypeCollection
    ''' <summary>
    ''' The track number is held as text, so values are neither parsed nor range-checked.
    ''' </summary>
    Private __number As String
    Private __type As String
    Private __extensions As extensionsType
    ''' <summary>
    ''' The list of segments. Each segment owns its own point list, so a track's points are reached
    ''' through trkseg and then trkpt.
    ''' </summary>
    Private __trkseg As trksegTypeCollection

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
        MyBase.New()
    End Sub

    '''<summary>
    '''GPS name of track.
    '''</summary>
    Public Property name() As String
        Get
            Return Me.__name
        End Get
        Set(ByVal Value As String)
            Me.__name = value
        End Set
    End Property

    '''<summary>
    '''GPS comment for track.
    '''</summary>
    Public Property cmt() As String
        Get
            Return Me.__cmt
        End Get
        Set(ByVal Value As String)
            Me.__cmt = value
        End Set
    End Property

    '''<summary>
    '''User description of track.
    '''</summary>
    Public Property desc() As String
        Get
            Return Me.__desc
        End Get
        Set(ByVal Value As String)
            Me.__desc = value
        End Set
    End Property

    '''<summary>
    '''Source of data. Included to give user some idea of reliability and accuracy of data.
    '''</summary>
    Public Property src() As String
        Get
            Return Me.__src
        End Get
        Set(ByVal Value As String)
            Me.__src = value
        End Set
    End Property

    ''' <summary>
    ''' Writes each linkType as a separate "link" element of the track.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("link", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _link() As linkType()
        Get
            Return linkTypeCollection.ToArray(Me.__link)
        End Get
        Set(ByVal Value As linkType())
            Me.__link = linkTypeCollection.FromArray(value)
        End Set
    End Property

    '''<summary>
    '''Links to external information about track.
    '''</summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property link() As linkTypeCollection
        Get
            ' Creates the collection on first read, so link is never Nothing for callers.
            If Me.__link Is Nothing Then
                Me.__link = New linkTypeCollection
            End If

            Return Me.__link
        End Get
        Set(ByVal Value As linkTypeCollection)
            Me.__link = value
        End Set
    End Property

    '''<summary>
    '''GPS track number.
    '''</summary>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property number() As String
        Get
            Return Me.__number
        End Get
        Set(ByVal Value As String)
            Me.__number = value
        End Set
    End Property

    '''<summary>
    '''Type (classification) of track.
    '''</summary>
    Public Property type() As String
        Get
            Return Me.__type
        End Get
        Set(ByVal Value As String)
            Me.__type = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the field as is. Nothing means no extensions element is written for this track.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("extensions", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _extensions() As extensionsType
        Get
            Return Me.__extensions
        End Get
        Set(ByVal Value As extensionsType)
            Me.__extensions = value
        End Set
    End Property

    '''<summary>
    '''You can add extend GPX by adding your own elements from another schema here.
    '''</summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property extensions() As extensionsType
        Get
            ' Like the other extensions getters, this one creates and stores an empty object. That
            ' causes an empty extensions element to be written later.
            If Me.__extensions Is Nothing Then
                Me.__extensions = New extensionsType
            End If

            Return Me.__extensions
        End Get
        Set(ByVal Value As extensionsType)
            Me.__extensions = value
        End Set
    End Property

    ''' <summary>
    ''' Each segment is written as a qualified "trkseg" element whose content follows the trksegType
    ''' layout.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("trkseg", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _trkseg() As trksegType()
        Get
            Return trksegTypeCollection.ToArray(Me.__trkseg)
        End Get
        Set(ByVal Value As trksegType())
            ' A deserialized array replaces any segments already held.
            Me.__trkseg = trksegTypeCollection.FromArray(value)
        End Set
    End Property

    '''<summary>
    '''Track Segment holds a list of Track Points which are logically connected in order. To represent a single GPS track where GPS reception was lost, or the GPS receiver was turned off, start a new Track Segment for each continuous span of track data.
    '''</summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property trkseg() As trksegTypeCollection
        Get
            ' Guarantees a segment collection exists, so new segments can be added directly
            ' through trkseg.
            If Me.__trkseg Is Nothing Then
                Me.__trkseg = New trksegTypeCollection
            End If

            Return Me.__trkseg
        End Get
        Set(ByVal Value As trksegTypeCollection)
            Me.__trkseg = value
        End Set
    End Property

    ''' <summary>
    ''' Serializes the whole track with its segments and their points, using the runtime type of
    ''' this instance.
    ''' </summary>
    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property

    ''' <summary>
    ''' Casts the deserialized object with CType. Nothing passes through, and a different type
    ''' throws InvalidCastException.
    ''' </summary>
    Public Shared Shadows Function FromXml(ByVal Xml As String) As trkType
        Return CType(Serializer.FromXml(Xml, GetType(trkType)), trkType)
    End Function
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.topografix.com/GPX/1/1"), _
 System.Serializable()> _
Public Class extensionsType
    ''' <summary>
    ''' Holds the child elements of an extensions element. No other member maps any named child, so
    ''' every child element ends up in this list.
    ''' </summary>
    Private __Any As XmlElementCollection

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' XmlAnyElementAttribute with no name collects every child element not mapped by another
    ''' member into this array on read, and writes the elements back on write. Elements from other
    ''' schemas can therefore be carried through a read and write.
    ''' </summary>
    <System.Xml.Serialization.XmlAnyElementAttribute()> _
    Public Property _Any() As System.Xml.XmlElement()
        Get
            Return XmlElementCollection.ToArray(Me.__Any)
        End Get
        Set(ByVal Value As System.Xml.XmlElement())
            ' The serializer delivers all captured elements in one array, which replaces the
            ' current collection.
            Me.__Any = XmlElementCollection.FromArray(value)
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property Any() As XmlElementCollection
        Get
            ' Lazy creation lets callers add XmlElement objects to Any without checking for
            ' Nothing.
            If Me.__Any Is Nothing Then
                Me.__Any = New XmlElementCollection
            End If

            Return Me.__Any
        End Get
        Set(ByVal Value As XmlElementCollection)
            Me.__Any = value
        End Set
    End Property

    ''' <summary>
    ''' Serializes only this extensions element and whatever elements Any holds.
    ''' </summary>
    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property

    Public Shared Shadows Function FromXml(ByVal Xml As String) As extensionsType
        Return CType(Serializer.FromXml(Xml, GetType(extensionsType)), extensionsType)
    End Function
End Class

'''<summary>
'''Holds a list of Track Points which are logically connected in order. To represent a single GPS track where GPS reception was lost, or the GPS receiver was turned off, start a new Track Segment for each continuous span of track data.
'''</summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.topografix.com/GPX/1/1"), _
 System.Serializable()> _
Public Class trksegType
    ''' <summary>
    ''' Track points use the same wptType class as waypoints and route points, so each one carries
    ''' lat and lon attributes plus the optional fields.
    ''' </summary>
    Private __trkpt As wptTypeCollection
    ''' <summary>
    ''' Nothing unless assigned or created by reading the extensions property.
    ''' </summary>
    Private __extensions As extensionsType

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Writes each point as a qualified "trkpt" element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("trkpt", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _trkpt() As wptType()
        Get
            Return wptTypeCollection.ToArray(Me.__trkpt)
        End Get
        Set(ByVal Value As wptType())
            ' Replaces the whole point collection with one built from the deserialized array.
            Me.__trkpt = wptTypeCollection.FromArray(value)
        End Set
    End Property

    '''<summary>
    '''A Track Point holds the coordinates, elevation, timestamp, and metadata for a single point in a track.
    '''</summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property trkpt() As wptTypeCollection
        Get
            ' Creating the collection here means trkpt never returns Nothing, even after being set
            ' to Nothing.
            If Me.__trkpt Is Nothing Then
                Me.__trkpt = New wptTypeCollection
            End If

            Return Me.__trkpt
        End Get
        Set(ByVal Value As wptTypeCollection)
            Me.__trkpt = value
        End Set
    End Property

    ''' <summary>
    ''' Serialized view that may be Nothing, which keeps the extensions element out of the segment.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("extensions", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _extensions() As extensionsType
        Get
            Return Me.__extensions
        End Get
        Set(ByVal Value As extensionsType)
            Me.__extensions = value
        End Set
    End Property

    '''<summary>
    '''You can add extend GPX by adding your own elements from another schema here.
    '''</summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property extensions() As extensionsType
        Get
            ' Reading extensions stores a new empty instance, so the segment will afterwards be
            ' written with an empty extensions element.
            If Me.__extensions Is Nothing Then
                Me.__extensions = New extensionsType
            End If

            Return Me.__extensions
        End Get
        Set(ByVal Value As extensionsType)
            Me.__extensions = value
        End Set
    End Property

    ''' <summary>
    ''' Produces the XML for this segment alone, with its trkpt elements.
    ''' </summary>
    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property

    ''' <summary>
    ''' Casts the deserialized object with CType. Nothing passes through, and any other type throws
    ''' InvalidCastException.
    ''' </summary>
    Public Shared Shadows Function FromXml(ByVal Xml As String) As trksegType
        Return CType(Serializer.FromXml(Xml, GetType(trksegType)), trksegType)
    End Function
End Class

'''<summary>
'''Information about the copyright holder and any license governing use of this file. By linking to an appropriate license, GPX does not prohibit the addition of any additional license. However, third parties cannot be forced to accept licenses other than those listed in these specifications. The absence of a license in a file indicates the the copyright holder disclaims any copyright protection for the file content. 
'''</summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.topografix.com/GPX/1/1"), _
 System.Serializable()> _
Public Class copyrightType
    ''' <summary>
    ''' Stored as a String mapped to gYear, so the year text is written as given and never converted
    ''' to a number here.
    ''' </summary>
    Private __year As String
    ''' <summary>
    ''' The license location is kept as plain text. The anyURI type below labels it for the schema
    ''' but does not turn it into a Uri.
    ''' </summary>
    Private __license As String
    Private __author As String

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' DataType gYear tells XmlSerializer which schema type to use for this String value.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="gYear", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property year() As String
        Get
            Return Me.__year
        End Get
        Set(ByVal Value As String)
            Me.__year = value
        End Set
    End Property

    ''' <summary>
    ''' Qualified element of schema type anyURI. A Nothing value leaves the element out.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="anyURI", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property license() As String
        Get
            Return Me.__license
        End Get
        Set(ByVal Value As String)
            Me.__license = value
        End Set
    End Property

    ''' <summary>
    ''' Because this is an attribute, a Nothing author is simply not written.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property author() As String
        Get
            Return Me.__author
        End Get
        Set(ByVal Value As String)
            Me.__author = value
        End Set
    End Property

    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property

    ''' <summary>
    ''' Casts the deserialized object with CType. Nothing passes through, and any other type throws
    ''' InvalidCastException.
    ''' </summary>
    Public Shared Shadows Function FromXml(ByVal Xml As String) As copyrightType
        Return CType(Serializer.FromXml(Xml, GetType(copyrightType)), copyrightType)
    End Function
End Class

'''<summary>
'''A link to an external resource (Web page, digital photo, video clip, etc) with additional information. 
'''</summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.topografix.com/GPX/1/1"), _
 System.Serializable()> _
Public Class linkType
    ''' <summary>
    ''' text and type become child elements of the link, while href becomes an attribute of it.
    ''' </summary>
    Private __text As String
    Private __type As String
    ''' <summary>
    ''' Holds the target address as a String; no format check is made here.
    ''' </summary>
    Private __href As String

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
        MyBase.New()
    End Sub

    '''<summary>
    '''Text of hyperlink.
    '''</summary>
    Public Property text() As String
        Get
            Return Me.__text
        End Get
        Set(ByVal Value As String)
            Me.__text = value
        End Set
    End Property

    '''<summary>
    '''Mime type of content (image/jpeg)
    '''</summary>
    Public Property type() As String
        Get
            Return Me.__type
        End Get
        Set(ByVal Value As String)
            ' The MIME type is stored as free text and never checked against a list of types.
            Me.__type = value
        End Set
    End Property

    '''<summary>
    '''URL of hyperlink.
    '''</summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="anyURI")> _
    Public Property href() As String
        Get
            ' The address is returned exactly as stored; any parsing or validation is left to the
            ' caller.
            Return Me.__href
        End Get
        Set(ByVal Value As String)
            Me.__href = value
        End Set
    End Property

    ''' <summary>
    ''' Serializes the link on its own, with href as an attribute and text and type as child
    ''' elements.
    ''' </summary>
    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property

    ''' <summary>
    ''' Casts the deserialized object with CType. Nothing passes through, and any other type throws
    ''' InvalidCastException.
    ''' </summary>
    Public Shared Shadows Function FromXml(ByVal Xml As String) As linkType
        Return CType(Serializer.FromXml(Xml, GetType(linkType)), linkType)
    End Function
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.topografix.com/GPX/1/1"), _
 System.Serializable()> _
Public Class emailType
    ''' <summary>
    ''' An address is held as two separate attributes, id and domain. Nothing in this class joins or
    ''' splits them.
    ''' </summary>
    Private __id As String
    Private __domain As String

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Written as an attribute. When left as Nothing, the attribute is omitted.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property id() As String
        Get
            Return Me.__id
        End Get
        Set(ByVal Value As String)
            Me.__id = value
        End Set
    End Property

    ''' <summary>
    ''' Also an attribute. No check ensures that both parts are set together.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property domain() As String
        Get
            Return Me.__domain
        End Get
        Set(ByVal Value As String)
            Me.__domain = value
        End Set
    End Property

    ''' <summary>
    ''' Serializes only the two address attributes of this instance.
    ''' </summary>
    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property

    ''' <summary>
    ''' Casts the deserialized object with CType. Nothing passes through, and any other type throws
    ''' InvalidCastException.
    ''' </summary>
    Public Shared Shadows Function FromXml(ByVal Xml As String) As emailType
        Return CType(Serializer.FromXml(Xml, GetType(emailType)), emailType)
    End Function
End Class

'''<summary>
'''A person or organization.
'''</summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.topografix.com/GPX/1/1"), _
 System.Serializable()> _
Public Class personType
    ''' <summary>
    ''' A person has at most one email and one link, so these are single objects rather than
    ''' collections.
    ''' </summary>
    Private __name As String
    Private __email As emailType
    ''' <summary>
    ''' A single linkType, unlike the link collections on waypoints, routes and tracks.
    ''' </summary>
    Private __link As linkType

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
        MyBase.New()
    End Sub

    '''<summary>
    '''Name of person or organization.
    '''</summary>
    Public Property name() As String
        Get
            Return Me.__name
        End Get
        Set(ByVal Value As String)
            Me.__name = value
        End Set
    End Property

    ''' <summary>
    ''' Serialized view of the email element. It returns the raw field, so Nothing means no email
    ''' element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("email", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _email() As emailType
        Get
            Return Me.__email
        End Get
        Set(ByVal Value As emailType)
            Me.__email = value
        End Set
    End Property

    '''<summary>
    '''Email address.
    '''</summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property email() As emailType
        Get
            ' Reading email creates and stores an empty emailType. That object is then written as
            ' an email element with no attributes.
            If Me.__email Is Nothing Then
                Me.__email = New emailType
            End If

            Return Me.__email
        End Get
        Set(ByVal Value As emailType)
            Me.__email = value
        End Set
    End Property

    ''' <summary>
    ''' Serialized view of the single link element. Nothing leaves it out.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("link", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _link() As linkType
        Get
            Return Me.__link
        End Get
        Set(ByVal Value As linkType)
            Me.__link = value
        End Set
    End Property

    '''<summary>
    '''Link to Web site or other external information about person.
    '''</summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property link() As linkType
        Get
            ' Like email, reading link stores a new empty linkType that will be serialized as an
            ' empty link element.
            If Me.__link Is Nothing Then
                Me.__link = New linkType
            End If

            Return Me.__link
        End Get
        Set(ByVal Value As linkType)
            Me.__link = value
        End Set
    End Property

    ''' <summary>
    ''' Serializes the person with its name and any email and link objects held at that moment.
    ''' </summary>
    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property

    ''' <summary>
    ''' Casts the deserialized object with CType. Nothing passes through, and any other type throws
    ''' InvalidCastException.
    ''' </summary>
    Public Shared Shadows Function FromXml(ByVal Xml As String) As personType
        Return CType(Serializer.FromXml(Xml, GetType(personType)), personType)
    End Function
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.topografix.com/GPX/1/1"), _
 System.Serializable()> _
Public Class boundsType
    ''' <summary>
    ''' All four bounds are attributes with no Specified flags, so they are always written. A new
    ''' boundsType writes minlat, minlon, maxlat and maxlon all as 0. Nothing here checks that each
    ''' minimum is at most its maximum.
    ''' </summary>
    Private __minlat As Decimal
    Private __minlon As Decimal
    Private __maxlat As Decimal
    Private __maxlon As Decimal

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
        MyBase.New()
    End Sub

    '''<summary>
    '''Minimum latitude of all points. 
    '''</summary>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property minlat() As Decimal
        Get
            ' Returns the stored value. This class does not compute it from any points.
            Return Me.__minlat
        End Get
        Set(ByVal Value As Decimal)
            Me.__minlat = value
        End Set
    End Property

    '''<summary>
    '''Minimum longitude of all points. 
    '''</summary>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property minlon() As Decimal
        Get
            Return Me.__minlon
        End Get
        Set(ByVal Value As Decimal)
            Me.__minlon = value
        End Set
    End Property

    '''<summary>
    '''Maximum latitude of all points. 
    '''</summary>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property maxlat() As Decimal
        Get
            Return Me.__maxlat
        End Get
        Set(ByVal Value As Decimal)
            ' Any Decimal is accepted, including one smaller than minlat.
            Me.__maxlat = value
        End Set
    End Property

    '''<summary>
    '''Maximum longitude of all points. 
    '''</summary>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property maxlon() As Decimal
        Get
            Return Me.__maxlon
        End Get
        Set(ByVal Value As Decimal)
            Me.__maxlon = value
        End Set
    End Property

    ''' <summary>
    ''' Serializes just the bounds element with its four attributes.
    ''' </summary>
    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property

    ''' <summary>
    ''' Casts the deserialized object with CType. Nothing passes through, and any other type throws
    ''' InvalidCastException.
    ''' </summary>
    Public Shared Shadows Function FromXml(ByVal Xml As String) As boundsType
        Return CType(Serializer.FromXml(Xml, GetType(boundsType)), boundsType)
    End Function
End Class

End Namespace
