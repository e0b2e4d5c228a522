Imports System.Xml
Imports System.Xml.Serialization
Imports System.ComponentModel

Namespace ORS.RS

    <SerializableAttribute(), _
     DesignerCategoryAttribute("code"), _
     XmlRootAttribute("_RouteSummary", Namespace:="http://www.opengis.net/xls", IsNullable:=False), _
     XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
     XmlIncludeAttribute(GetType(RouteSummaryType))> _
    Partial Public MustInherit Class AbstractRouteSummaryType
        Inherits AbstractDataType


        Private __TotalTime As String


        Private __TotalDistance As DistanceType


        Private __BoundingBox As EnvelopeType

        Public Sub New()
            MyBase.New()
        End Sub


        ''' <summary>
        ''' Kept as a String in xs:duration form, for example "PT1H30M" for one hour and thirty
        ''' minutes; it is not converted to a TimeSpan here.
        ''' </summary>
        <XmlElementAttribute(DataType:="duration", Form:=Schema.XmlSchemaForm.Qualified)> _
        Public Property TotalTime() As String
            Get
                Return __TotalTime
            End Get
            Set(ByVal Value As String)
                __TotalTime = Value
            End Set
        End Property


        ''' <summary>
        ''' The serializer uses this raw accessor, so an unset TotalDistance is omitted.
        ''' </summary>
        <XmlElementAttribute("TotalDistance", Form:=Schema.XmlSchemaForm.Qualified)> _
        Public Property _TotalDistance() As DistanceType
            Get
                Return __TotalDistance
            End Get
            Set(ByVal Value As DistanceType)
                __TotalDistance = Value
            End Set
        End Property


        <XmlIgnoreAttribute()> _
        Public Property TotalDistance() As DistanceType
            Get
                ' Reading TotalDistance creates an empty DistanceType, which is then written on
                ' serialization.
                If __TotalDistance Is Nothing Then
                    __TotalDistance = New DistanceType
                End If
                Return __TotalDistance
            End Get
            Set(ByVal Value As DistanceType)
                __TotalDistance = Value
            End Set
        End Property


        <XmlElementAttribute("BoundingBox", Form:=Schema.XmlSchemaForm.Qualified)> _
        Public Property _BoundingBox() As EnvelopeType
            Get
                Return __BoundingBox
            End Get
            Set(ByVal Value As EnvelopeType)
                __BoundingBox = Value
            End Set
        End Property


        <XmlIgnoreAttribute()> _
        Public Property BoundingBox() As EnvelopeType
            Get
                ' Reading BoundingBox creates an empty EnvelopeType, which is then written on
                ' serialization. Use _BoundingBox to test whether a box was received.
                If __BoundingBox Is Nothing Then
                    __BoundingBox = New EnvelopeType
                End If
                Return __BoundingBox
            End Get
            Set(ByVal Value As EnvelopeType)
                __BoundingBox = Value
            End Set
        End Property


        Public Overrides ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property


        Public Shadows Shared Function FromXml(ByVal Xml As String) As AbstractRouteSummaryType
            ' RouteSummaryType can stand where this type is declared only because of the
            ' XmlInclude on this class. A new subclass needs its own XmlInclude there.
            Return Serializer.FromXml(Xml, GetType(AbstractRouteSummaryType))
        End Function


        <XmlAttributeAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")> _
        Public Overrides Property schemaLocation() As String
            Get
                Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/RouteService.xsd"
            End Get
            Set(ByVal Value As String)
            End Set
        End Property
    End Class


    <SerializableAttribute(), _
     DesignerCategory("code"), _
     XmlRootAttribute("_NextSegment", Namespace:="http://www.opengis.net/xls", IsNullable:=False), _
     XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
     XmlIncludeAttribute(GetType(RouteSegmentType))> _
    Partial Public MustInherit Class AbstractRouteSegmentType


        Private __Distance As DistanceType


        Private __TravelTime As String


        Private __BoundingBox As EnvelopeType


        Private __name As String

        Public Sub New()
            MyBase.New()
        End Sub


        <XmlElementAttribute("Distance", Form:=Schema.XmlSchemaForm.Qualified)> _
        Public Property _Distance() As DistanceType
            Get
                Return __Distance
            End Get
            Set(ByVal Value As DistanceType)
                __Distance = Value
            End Set
        End Property


        <XmlIgnoreAttribute()> _
        Public Property Distance() As DistanceType
            Get
                ' Reading Distance creates an empty DistanceType, which is then written. Use
                ' _Distance to test whether a distance was received.
                If __Distance Is Nothing Then
                    __Distance = New DistanceType
                End If
                Return __Distance
            End Get
            Set(ByVal Value As DistanceType)
                __Distance = Value
            End Set
        End Property


        ''' <summary>
        ''' xs:duration text like TotalTime, for example "PT5M" for five minutes.
        ''' </summary>
        <XmlElementAttribute(DataType:="duration", Form:=Schema.XmlSchemaForm.Qualified)> _
        Public Property TravelTime() As String
            Get
                Return __TravelTime
            End Get
            Set(ByVal Value As String)
                __TravelTime = Value
            End Set
        End Property


        <XmlElementAttribute("BoundingBox", Form:=Schema.XmlSchemaForm.Qualified)> _
        Public Property _BoundingBox() As EnvelopeType
            Get
                Return __BoundingBox
            End Get
            Set(ByVal Value As EnvelopeType)
                __BoundingBox = Value
            End Set
        End Property


        <XmlIgnoreAttribute()> _
        Public Property BoundingBox() As EnvelopeType
            Get
                ' Reading BoundingBox creates an empty EnvelopeType, which is then written. Use
                ' _BoundingBox to test whether a box was received.
                If __BoundingBox Is Nothing Then
                    __BoundingBox = New EnvelopeType
                End If
                Return __BoundingBox
            End Get
            Set(ByVal Value As EnvelopeType)
                __BoundingBox = Value
            End Set
        End Property


        <XmlAttributeAttribute()> _
        Public Property name() As String
            Get
                Return __name
            End Get
            Set(ByVal Value As String)
                __name = Value
            End Set
        End Property


        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property


        Public Shared Function FromXml(ByVal Xml As String) As AbstractRouteSegmentType
            ' RouteSegmentType is known to the serializer through this class's XmlInclude; a new
            ' subclass needs an XmlInclude as well.
            Return Serializer.FromXml(Xml, GetType(AbstractRouteSegmentType))
        End Function


        <XmlAttributeAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")> _
        Public Overridable Property schemaLocation() As String
            Get
                Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/RouteService.xsd"
            End Get
            Set(ByVal Value As String)
            End Set
        End Property
    End Class


    <SerializableAttribute(), _
     XmlRootAttribute("_WayPoint", Namespace:="http://www.opengis.net/xls", IsNullable:=False), _
     XmlIncludeAttribute(GetType(WayPointType)), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
     XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"), _
     DesignerCategoryAttribute("code")> _
    Partial Public MustInherit Class AbstractWayPointType


        Public Sub New()
            MyBase.New()
        End Sub


        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property


        Public Shared Function FromXml(ByVal Xml As String) As AbstractWayPointType
            ' WayPointType is known to the serializer through this class's XmlInclude; a new
            ' subclass needs an XmlInclude as well.
            Return Serializer.FromXml(Xml, GetType(AbstractWayPointType))
        End Function


        <XmlAttributeAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")> _
        Public Overridable Property schemaLocation() As String
            Get
                Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/RouteService.xsd"
            End Get
            Set(ByVal Value As String)
            End Set
        End Property
    End Class


    <SerializableAttribute(), _
     XmlRootAttribute("RouteSummary", Namespace:="http://www.opengis.net/xls", IsNullable:=False), _
     DesignerCategoryAttribute("code"), _
     XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0")> _
    Partial Public Class RouteSummaryType
        Inherits AbstractRouteSummaryType

        Public Sub New()
            MyBase.New()
        End Sub


        Public Overrides ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, MyClass.GetType)
            End Get
        End Property


        Public Shadows Shared Function FromXml(ByVal Xml As String) As RouteSummaryType
            Return Serializer.FromXml(Xml, GetType(RouteSummaryType))
        End Function
    End Class


    <SerializableAttribute(), _
     XmlRootAttribute("NextSegment", Namespace:="http://www.opengis.net/xls", IsNullable:=False), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
     XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"), _
     DesignerCategoryAttribute("code"), _
     System.Diagnostics.DebuggerStepThroughAttribute()> _
    Partial Public Class RouteSegmentType
        Inherits AbstractRouteSegmentType

        Public Sub New()
            MyBase.New()
        End Sub


        Public Overrides ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, MyClass.GetType)
            End Get
        End Property


        Public Shadows Shared Function FromXml(ByVal Xml As String) As RouteSegmentType
            Return Serializer.FromXml(Xml, GetType(RouteSegmentType))
        End Function


        <XmlAttributeAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")> _
        Public Overrides Property schemaLocation() As String
            Get
                Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/RouteService.xsd"
            End Get
            Set(ByVal Value As String)
            End Set
        End Property
    End Class


    <SerializableAttribute(), _
     XmlRootAttribute("StartPoint", Namespace:="http://www.opengis.net/xls", IsNullable:=False), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
     XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"), _
     DesignerCategoryAttribute("code"), _
     System.Diagnostics.DebuggerStepThroughAttribute()> _
    Partial Public Class WayPointType
        Inherits AbstractWayPointType


        Private __Item As AbstractLocationType


        Private __GeocodeMatchCode As GeocodingQOSType


        Private __stop As Boolean

        Public Sub New()
            MyBase.New()
            ' The serializer builds a waypoint through this constructor and then assigns only the
            ' attributes it finds. A waypoint read without a stop attribute therefore counts as a
            ' stop, just like one created in code.
            [stop] = True
        End Sub

        ''' <summary>
        ''' The element name follows the runtime type of Item: a PositionType is written as
        ''' Position, an AddressType as Address, an AbstractPOIType as _POI. A location of any other
        ''' type cannot be serialized, and Nothing writes none of the three.
        ''' </summary>
        <XmlElementAttribute("Position", GetType(PositionType), Form:=Schema.XmlSchemaForm.Qualified), _
         XmlElementAttribute("_POI", GetType(AbstractPOIType), Form:=Schema.XmlSchemaForm.Qualified), _
         XmlElementAttribute("Address", GetType(AddressType), Form:=Schema.XmlSchemaForm.Qualified)> _
        Public Property Item() As AbstractLocationType
            Get
                Return __Item
            End Get
            Set(ByVal Value As AbstractLocationType)
                __Item = Value
            End Set
        End Property

        ''' <summary>
        ''' The serializer uses this raw accessor, so a waypoint without a match code writes no
        ''' GeocodeMatchCode element.
        ''' </summary>
        <XmlElementAttribute("GeocodeMatchCode", Form:=Schema.XmlSchemaForm.Qualified)> _
        Public Property _GeocodeMatchCode() As GeocodingQOSType
            Get
                Return __GeocodeMatchCode
            End Get
            Set(ByVal Value As GeocodingQOSType)
                __GeocodeMatchCode = Value
            End Set
        End Property

        <XmlIgnoreAttribute()> _
        Public Property GeocodeMatchCode() As GeocodingQOSType
            Get
                ' Reading GeocodeMatchCode creates an empty GeocodingQOSType. The next
                ' serialization then writes an empty GeocodeMatchCode element, because
                ' accuracySpecified is still False and matchType is Nothing.
                If __GeocodeMatchCode Is Nothing Then
                    __GeocodeMatchCode = New GeocodingQOSType
                End If
                Return __GeocodeMatchCode
            End Get
            Set(ByVal Value As GeocodingQOSType)
                __GeocodeMatchCode = Value
            End Set
        End Property

        ''' <summary>
        ''' There is no Specified flag, so stop is always written, as "true" or "false".
        ''' </summary>
        <XmlAttributeAttribute()> _
        Public Property [stop]() As Boolean
            Get
                Return __stop
            End Get
            Set(ByVal Value As Boolean)
                __stop = Value
            End Set
        End Property

        Public Overrides ReadOnly Property Xml() As String
            Get
                ' Serializes under the runtime type, so a subclass of WayPointType uses its own
                ' mapping.
                Return Serializer.ToXml(Me, MyClass.GetType)
            End Get
        End Property


        Public Shadows Shared Function FromXml(ByVal Xml As String) As WayPointType
            Return Serializer.FromXml(Xml, GetType(WayPointType))
        End Function
    End Class
End Namespace
