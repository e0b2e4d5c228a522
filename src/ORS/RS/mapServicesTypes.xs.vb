Option Explicit On
Option Strict On

Imports System
Imports System.Collections    
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Xml.Serialization

Namespace ORS.RS
  
  ''' <summary>
  ''' The plan for one route request: preference, waypoints, things to avoid, the traffic flag, and
  ''' optional expected start and end times. Each child element is exposed twice. The
  ''' underscore-prefixed property is what the serializer uses and may hold Nothing. The plain
  ''' property is for code and creates the child on first read.
  ''' </summary>
  <GeneratedCodeAttribute("Director", "0.0.57.0"),  _
   SerializableAttribute(),  _
   DebuggerStepThroughAttribute(),  _
   DesignerCategoryAttribute("code"),  _
   XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"),  _
   XmlRootAttribute("RoutePlan", Namespace:="http://www.opengis.net/xls", IsNullable:=false)>  _
       Public Class RoutePlanType
    
        Private __RoutePreference As RoutePreferenceType
    
        Private __WayPointList As WayPointListType
    
        Private __AvoidList As AvoidListType
    
        Private __useRealTimeTraffic As Boolean = False
    
        Private __expectedStartTime As Date
    
        Private __expectedStartTimeSpecified As Boolean
    
        Private __expectedEndTime As Date
    
        Private __expectedEndTimeSpecified As Boolean
    
        Public Property [RoutePreference]() As RoutePreferenceType
            Get
                Return Me.__RoutePreference
            End Get
            Set
                Me.__RoutePreference = Value
            End Set
        End Property
    
        <XmlElementAttribute("WayPointList", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
         Public Property [_WayPointList]() As WayPointListType
            Get
                Return Me.__WayPointList
            End Get
            Set
                Me.__WayPointList = Value
            End Set
        End Property
    
        <XmlIgnoreAttribute()>  _
         Public Property [WayPointList]() As WayPointListType
            Get
                If (Me.__WayPointList Is Nothing) Then
                    Me.__WayPointList = New WayPointListType()
                End If
                Return Me.__WayPointList
            End Get
            Set
                Me.__WayPointList = Value
            End Set
        End Property
    
        <XmlElementAttribute("AvoidList", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
         Public Property [_AvoidList]() As AvoidListType
            Get
                Return Me.__AvoidList
            End Get
            Set
                Me.__AvoidList = Value
            End Set
        End Property
    
        <XmlIgnoreAttribute()>  _
         Public Property [AvoidList]() As AvoidListType
            Get
                If (Me.__AvoidList Is Nothing) Then
                    Me.__AvoidList = New AvoidListType()
                End If
                Return Me.__AvoidList
            End Get
            Set
                Me.__AvoidList = Value
            End Set
        End Property
    
        <XmlAttributeAttribute()>  _
         Public Property [useRealTimeTraffic]() As Boolean
            Get
                Return Me.__useRealTimeTraffic
            End Get
            Set
                Me.__useRealTimeTraffic = Value
            End Set
        End Property
    
        <XmlAttributeAttribute()>  _
         Public Property [expectedStartTime]() As Date
            Get
                Return Me.__expectedStartTime
            End Get
            Set
                Me.__expectedStartTime = Value
                ' Assigning a time also sets expectedStartTimeSpecified, which the XML serializer
                ' checks by name before writing the attribute. To leave the attribute out after it
                ' was set, set expectedStartTimeSpecified to False after the last assignment,
                ' because assigning the time again turns it back on.
                Me.expectedStartTimeSpecified = true
            End Set
        End Property
    
        <XmlIgnoreAttribute()>  _
         Public Property [expectedStartTimeSpecified]() As Boolean
            Get
                Return Me.__expectedStartTimeSpecified
            End Get
            Set
                Me.__expectedStartTimeSpecified = Value
            End Set
        End Property
    
        <XmlAttributeAttribute()>  _
         Public Property [expectedEndTime]() As Date
            Get
                Return Me.__expectedEndTime
            End Get
            Set
                Me.__expectedEndTime = Value
                ' Same rule as expectedStartTime: the assignment switches the attribute on, and
                ' clearing expectedEndTimeSpecified afterwards switches it off.
                Me.expectedEndTimeSpecified = true
            End Set
        End Property
    
        <XmlIgnoreAttribute()>  _
         Public Property [expectedEndTimeSpecified]() As Boolean
            Get
                Return Me.__expectedEndTimeSpecified
            End Get
            Set
                Me.__expectedEndTimeSpecified = Value
            End Set
        End Property
    
        Public Overridable ReadOnly Property [Xml]() As String
            Get
                ' Me.GetType() is used so that a derived instance serializes with its own members
                ' and root.
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property
    
        Public Shared Function FromXml(ByVal Xml As String) As RoutePlanType
            ' The result is cast to RoutePlanType. A result of any other type makes the cast throw
            ' InvalidCastException.
            Return CType(Serializer.FromXml(Xml, GetType(RoutePlanType)),RoutePlanType)
        End Function
    
        ''' <summary>
        ''' The getter always returns the same fixed schema pair and the setter discards its value.
        ''' Every serialized plan therefore carries this xsi:schemaLocation, and any value read from
        ''' incoming XML is dropped.
        ''' </summary>
        <XmlAttributeAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")> Public Overridable Property [schemaLocation]() As String
            Get
                Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/RouteService.xsd"
            End Get
            Set
            End Set
        End Property
    End Class
    
    
  ''' <summary>
  ''' The areas, locations and features the route should avoid. Each list serializes as repeated
  ''' elements of its own name, and a list that is empty or was never created writes no elements.
  ''' </summary>
  <GeneratedCodeAttribute("Director", "0.0.57.0"),  _
   SerializableAttribute(),  _
   DebuggerStepThroughAttribute(),  _
   DesignerCategoryAttribute("code"),  _
   XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"),  _
   XmlRootAttribute("AvoidList", Namespace:="http://www.opengis.net/xls", IsNullable:=false)>  _
       Public Class AvoidListType
    
        Private __AOI As AreaOfInterestTypeCollection
    
        Private __Items As AbstractLocationTypeCollection
    
        Private __AvoidFeature As AvoidFeatureTypeCollection
    
        <XmlElementAttribute("AOI", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
         Public Property [_AOI]() As AreaOfInterestType()
            Get
                ' ToArray passes Nothing through when no collection exists, so no AOI elements are
                ' written. An empty collection gives an empty array, which also writes none. Each
                ' read builds a new array, so changing its slots leaves the collection unchanged.
                Return AreaOfInterestTypeCollection.ToArray(Me.__AOI)
            End Get
            Set
                ' On reading, the serializer assigns the whole array here. This replaces the
                ' collection, so a reference taken earlier from AOI no longer tracks this object.
                ' A Nothing array becomes an empty collection.
                Me.__AOI = AreaOfInterestTypeCollection.FromArray(Value)
            End Set
        End Property
    
        <XmlIgnoreAttribute()>  _
         Public Property [AOI]() As AreaOfInterestTypeCollection
            Get
                If (Me.__AOI Is Nothing) Then
                    Me.__AOI = New AreaOfInterestTypeCollection()
                End If
                Return Me.__AOI
            End Get
            Set
                Me.__AOI = Value
            End Set
        End Property
    
        ''' <summary>
        ''' The element name selects the type: a "_POI" element maps to AbstractPOIType and an
        ''' "Address" element maps to AddressType. Only items of these two types have an element
        ''' name here.
        ''' </summary>
        <XmlElementAttribute("_POI", GetType(AbstractPOIType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
         XmlElementAttribute("Address", GetType(AddressType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
         Public Property [_Items]() As AbstractLocationType()
            Get
                Return AbstractLocationTypeCollection.ToArray(Me.__Items)
            End Get
            Set
                ' Replaces the whole collection. A Nothing array becomes an empty one, and a
                ' Nothing element throws ArgumentNullException.
                Me.__Items = AbstractLocationTypeCollection.FromArray(Value)
            End Set
        End Property
    
        <XmlIgnoreAttribute()>  _
         Public Property [Items]() As AbstractLocationTypeCollection
            Get
                If (Me.__Items Is Nothing) Then
                    Me.__Items = New AbstractLocationTypeCollection()
                End If
                Return Me.__Items
            End Get
            Set
                Me.__Items = Value
            End Set
        End Property
    
        <XmlElementAttribute("AvoidFeature", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
         Public Property [_AvoidFeature]() As AvoidFeatureType()
            Get
                Return AvoidFeatureTypeCollection.ToArray(Me.__AvoidFeature)
            End Get
            Set
                Me.__AvoidFeature = AvoidFeatureTypeCollection.FromArray(Value)
            End Set
        End Property
    
        <XmlIgnoreAttribute()>  _
         Public Property [AvoidFeature]() As AvoidFeatureTypeCollection
            Get
                If (Me.__AvoidFeature Is Nothing) Then
                    Me.__AvoidFeature = New AvoidFeatureTypeCollection()
                End If
                Return Me.__AvoidFeature
            End Get
            Set
                Me.__AvoidFeature = Value
            End Set
        End Property
    
        Public Overridable ReadOnly Property [Xml]() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property
    
        Public Shared Function FromXml(ByVal Xml As String) As AvoidListType
            Return CType(Serializer.FromXml(Xml, GetType(AvoidListType)),AvoidListType)
        End Function
    End Class
    
    
  ''' <summary>
  ''' Requests route map images, written as one Output element per entry in Output.
  ''' </summary>
  <GeneratedCodeAttribute("Director", "0.0.57.0"),  _
   SerializableAttribute(),  _
   DebuggerStepThroughAttribute(),  _
   DesignerCategoryAttribute("code"),  _
   XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"),  _
   XmlRootAttribute("RouteMapRequest", Namespace:="http://www.opengis.net/xls", IsNullable:=false)>  _
       Public Class RouteMapRequestType
    
        Private __Output As RouteMapOutputTypeCollection
    
        <XmlElementAttribute("Output", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
         Public Property [_Output]() As RouteMapOutputType()
            Get
                Return RouteMapOutputTypeCollection.ToArray(Me.__Output)
            End Get
            Set
                ' Replaces the whole collection. A Nothing array becomes an empty one.
                Me.__Output = RouteMapOutputTypeCollection.FromArray(Value)
            End Set
        End Property
    
        <XmlIgnoreAttribute()>  _
         Public Property [Output]() As RouteMapOutputTypeCollection
            Get
                If (Me.__Output Is Nothing) Then
                    Me.__Output = New RouteMapOutputTypeCollection()
                End If
                Return Me.__Output
            End Get
            Set
                Me.__Output = Value
            End Set
        End Property
    
        Public Overridable ReadOnly Property [Xml]() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property
    
        Public Shared Function FromXml(ByVal Xml As String) As RouteMapRequestType
            Return CType(Serializer.FromXml(Xml, GetType(RouteMapRequestType)),RouteMapRequestType)
        End Function
    
        ''' <summary>
        ''' The fixed schemaLocation is always written and any incoming value is discarded.
        ''' </summary>
        <XmlAttributeAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")> Public Overridable Property [schemaLocation]() As String
            Get
                Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/RouteService.xsd"
            End Get
            Set
            End Set
        End Property
    End Class
    
    
  ''' <summary>
  ''' One requested map image. It has an optional bounding box, the image size as text, format and
  ''' background colour. The transparent and style attributes are written only after they have been
  ''' set.
  ''' </summary>
  <GeneratedCodeAttribute("Director", "0.0.57.0"),  _
   SerializableAttribute(),  _
   DebuggerStepThroughAttribute(),  _
   DesignerCategoryAttribute("code"),  _
   XmlTypeAttribute(Namespace:="http://www.opengis.net/xls")>  _
       Public Class RouteMapOutputType
    
        Private __BBoxContext As EnvelopeType
    
        Private __width As String
    
        Private __height As String
    
        Private __format As String
    
        Private __BGcolor As String
    
        Private __transparent As Boolean
    
        Private __transparentSpecified As Boolean
    
        Private __style As RouteMapStyleType
    
        Private __styleSpecified As Boolean
    
        <XmlElementAttribute("BBoxContext", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
         Public Property [_BBoxContext]() As EnvelopeType
            Get
                Return Me.__BBoxContext
            End Get
            Set
                Me.__BBoxContext = Value
            End Set
        End Property
    
        <XmlIgnoreAttribute()>  _
         Public Property [BBoxContext]() As EnvelopeType
            Get
                If (Me.__BBoxContext Is Nothing) Then
                    Me.__BBoxContext = New EnvelopeType()
                End If
                Return Me.__BBoxContext
            End Get
            Set
                Me.__BBoxContext = Value
            End Set
        End Property
    
        ''' <summary>
        ''' Held as text but typed as nonNegativeInteger in the schema, so it should be a digit
        ''' string such as "480".
        ''' </summary>
        <XmlAttributeAttribute(DataType:="nonNegativeInteger")>  _
         Public Property [width]() As String
            Get
                Return Me.__width
            End Get
            Set
                Me.__width = Value
            End Set
        End Property
    
        <XmlAttributeAttribute(DataType:="nonNegativeInteger")>  _
         Public Property [height]() As String
            Get
                Return Me.__height
            End Get
            Set
                Me.__height = Value
            End Set
        End Property
    
        <XmlAttributeAttribute()>  _
         Public Property [format]() As String
            Get
                Return Me.__format
            End Get
            Set
                Me.__format = Value
            End Set
        End Property
    
        <XmlAttributeAttribute()>  _
         Public Property [BGcolor]() As String
            Get
                Return Me.__BGcolor
            End Get
            Set
                Me.__BGcolor = Value
            End Set
        End Property
    
        <XmlAttributeAttribute()>  _
         Public Property [transparent]() As Boolean
            Get
                Return Me.__transparent
            End Get
            Set
                Me.__transparent = Value
                ' Setting the value marks it as specified. Without that flag the serializer would
                ' skip the attribute, and an untouched Boolean is never written as
                ' transparent="false".
                Me.transparentSpecified = true
            End Set
        End Property
    
        <XmlIgnoreAttribute()>  _
         Public Property [transparentSpecified]() As Boolean
            Get
                Return Me.__transparentSpecified
            End Get
            Set
                Me.__transparentSpecified = Value
            End Set
        End Property
    
        <XmlAttributeAttribute()>  _
         Public Property [style]() As RouteMapStyleType
            Get
                Return Me.__style
            End Get
            Set
                Me.__style = Value
                ' Setting a style marks it as specified. Until then the enum's zero value is not
                ' written.
                Me.styleSpecified = true
            End Set
        End Property
    
        <XmlIgnoreAttribute()>  _
         Public Property [styleSpecified]() As Boolean
            Get
                Return Me.__styleSpecified
            End Get
            Set
                Me.__styleSpecified = Value
            End Set
        End Property
    
        Public Overridable ReadOnly Property [Xml]() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property
    
        Public Shared Function FromXml(ByVal Xml As String) As RouteMapOutputType
            Return CType(Serializer.FromXml(Xml, GetType(RouteMapOutputType)),RouteMapOutputType)
        End Function
    End Class
    
    
  ''' <summary>
  ''' Asks for turn-by-turn instructions. It has attributes only, and each one is always written.
  ''' </summary>
  <GeneratedCodeAttribute("Director", "0.0.57.0"),  _
   SerializableAttribute(),  _
   DebuggerStepThroughAttribute(),  _
   DesignerCategoryAttribute("code"),  _
   XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"),  _
   XmlRootAttribute("RouteInstructionsRequest", Namespace:="http://www.opengis.net/xls", IsNullable:=false)>  _
       Public Class RouteInstructionsRequestType
    
        ''' <summary>
        ''' Field initializers also apply to objects built by deserialization, so a missing
        ''' attribute keeps these defaults. None of them has a Specified flag, so format,
        ''' provideGeometry and provideBoundingBox are written every time.
        ''' </summary>
        Private __format As String = "text/plain"
    
        Private __provideGeometry As Boolean = false
    
        Private __provideBoundingBox As Boolean = false
    
        <XmlAttributeAttribute()>  _
         Public Property [format]() As String
            Get
                Return Me.__format
            End Get
            Set
                Me.__format = Value
            End Set
        End Property
    
        <XmlAttributeAttribute()>  _
         Public Property [provideGeometry]() As Boolean
            Get
                Return Me.__provideGeometry
            End Get
            Set
                Me.__provideGeometry = Value
            End Set
        End Property
    
        <XmlAttributeAttribute()>  _
         Public Property [provideBoundingBox]() As Boolean
            Get
                Return Me.__provideBoundingBox
            End Get
            Set
                Me.__provideBoundingBox = Value
            End Set
        End Property
    
        Public Overridable ReadOnly Property [Xml]() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property
    
        Public Shared Function FromXml(ByVal Xml As String) As RouteInstructionsRequestType
            Return CType(Serializer.FromXml(Xml, GetType(RouteInstructionsRequestType)),RouteInstructionsRequestType)
        End Function
    End Class
    
    
  ''' <summary>
  ''' Asks for route geometry, optionally limited to BoundingBox, with scale and point-count limits
  ''' held as positiveInteger text.
  ''' </summary>
  <GeneratedCodeAttribute("Director", "0.0.57.0"),  _
   SerializableAttribute(),  _
   DebuggerStepThroughAttribute(),  _
   DesignerCategoryAttribute("code"),  _
   XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"),  _
   XmlRootAttribute("RouteGeometryRequest", Namespace:="http://www.opengis.net/xls", IsNullable:=false)>  _
       Public Class RouteGeometryRequestType
    
        Private __BoundingBox As EnvelopeType
    
        ''' <summary>
        ''' Defaults to "1". The attribute's schema type is positiveInteger, so the text must be a
        ''' digit string of at least 1.
        ''' </summary>
        Private __scale As String = "1"
    
        Private __provideStartingPortion As Boolean = false
    
        ''' <summary>
        ''' Defaults to "100". The same positiveInteger rule applies as for scale.
        ''' </summary>
        Private __maxPoints As String = "100"
    
        <XmlElementAttribute("BoundingBox", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
         Public Property [_BoundingBox]() As EnvelopeType
            Get
                Return Me.__BoundingBox
            End Get
            Set
                Me.__BoundingBox = Value
            End Set
        End Property
    
        <XmlIgnoreAttribute()>  _
         Public Property [BoundingBox]() As EnvelopeType
            Get
                If (Me.__BoundingBox Is Nothing) Then
                    Me.__BoundingBox = New EnvelopeType()
                End If
                Return Me.__BoundingBox
            End Get
            Set
                Me.__BoundingBox = Value
            End Set
        End Property
    
        <XmlAttributeAttribute(DataType:="positiveInteger")>  _
         Public Property [scale]() As String
            Get
                Return Me.__scale
            End Get
            Set
                Me.__scale = Value
            End Set
        End Property
    
        <XmlAttributeAttribute()>  _
         Public Property [provideStartingPortion]() As Boolean
            Get
                Return Me.__provideStartingPortion
            End Get
            Set
                Me.__provideStartingPortion = Value
            End Set
        End Property
    
        <XmlAttributeAttribute(DataType:="positiveInteger")>  _
         Public Property [maxPoints]() As String
            Get
                Return Me.__maxPoints
            End Get
            Set
                Me.__maxPoints = Value
            End Set
        End Property
    
        Public Overridable ReadOnly Property [Xml]() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property
    
        Public Shared Function FromXml(ByVal Xml As String) As RouteGeometryRequestType
            Return CType(Serializer.FromXml(Xml, GetType(RouteGeometryRequestType)),RouteGeometryRequestType)
        End Function
    End Class
    
    
  ''' <summary>
  ''' The route service's answer. Each child element is optional. When an element is absent from the
  ''' XML, its underscore property reads Nothing, while the plain property creates an empty object
  ''' on first read.
  ''' </summary>
  <GeneratedCodeAttribute("Director", "0.0.57.0"),  _
   SerializableAttribute(),  _
   DebuggerStepThroughAttribute(),  _
   DesignerCategoryAttribute("code"),  _
   XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"),  _
   XmlRootAttribute("DetermineRouteResponse", Namespace:="http://www.opengis.net/xls", IsNullable:=false)>  _
       Public Class DetermineRouteResponseType
        Inherits AbstractResponseParametersType
    
        Private __RouteHandle As RouteHandleType
    
        Private __RouteSummary As RouteSummaryType
    
        Private __RouteGeometry As RouteGeometryType
    
        Private __RouteInstructionsList As RouteInstructionsListType
    
        Private __RouteMap As RouteMapTypeCollection
    
        <XmlElementAttribute("RouteHandle", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
         Public Property [_RouteHandle]() As RouteHandleType
            Get
                Return Me.__RouteHandle
            End Get
            Set
                Me.__RouteHandle = Value
            End Set
        End Property
    
        <XmlIgnoreAttribute()>  _
         Public Property [RouteHandle]() As RouteHandleType
            Get
                If (Me.__RouteHandle Is Nothing) Then
                    Me.__RouteHandle = New RouteHandleType()
                End If
                Return Me.__RouteHandle
            End Get
            Set
                Me.__RouteHandle = Value
            End Set
        End Property
    
        <XmlElementAttribute("RouteSummary", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
         Public Property [_RouteSummary]() As RouteSummaryType
            Get
                Return Me.__RouteSummary
            End Get
            Set
                Me.__RouteSummary = Value
            End Set
        End Property
    
        <XmlIgnoreAttribute()>  _
         Public Property [RouteSummary]() As RouteSummaryType
            Get
                If (Me.__RouteSummary Is Nothing) Then
                    Me.__RouteSummary = New RouteSummaryType()
                End If
                Return Me.__RouteSummary
            End Get
            Set
                Me.__RouteSummary = Value
            End Set
        End Property
    
        <XmlElementAttribute("RouteGeometry", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
         Public Property [_RouteGeometry]() As RouteGeometryType
            Get
                Return Me.__RouteGeometry
            End Get
            Set
                Me.__RouteGeometry = Value
            End Set
        End Property
    
        <XmlIgnoreAttribute()>  _
         Public Property [RouteGeometry]() As RouteGeometryType
            Get
                If (Me.__RouteGeometry Is Nothing) Then
                    Me.__RouteGeometry = New RouteGeometryType()
                End If
                Return Me.__RouteGeometry
            End Get
            Set
                Me.__RouteGeometry = Value
            End Set
        End Property
    
        <XmlElementAttribute("RouteInstructionsList", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
         Public Property [_RouteInstructionsList]() As RouteInstructionsListType
            Get
                Return Me.__RouteInstructionsList
            End Get
            Set
                Me.__RouteInstructionsList = Value
            End Set
        End Property
    
        <XmlIgnoreAttribute()>  _
         Public Property [RouteInstructionsList]() As RouteInstructionsListType
            Get
                If (Me.__RouteInstructionsList Is Nothing) Then
                    Me.__RouteInstructionsList = New RouteInstructionsListType()
                End If
                Return Me.__RouteInstructionsList
            End Get
            Set
                Me.__RouteInstructionsList = Value
            End Set
        End Property
    
        <XmlElementAttribute("RouteMap", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
         Public Property [_RouteMap]() As RouteMapType()
            Get
                ' Returns Nothing when no collection exists, so no RouteMap elements are written.
                Return RouteMapTypeCollection.ToArray(Me.__RouteMap)
            End Get
            Set
                ' A Nothing array from the serializer becomes an empty collection. Assigning
                ' replaces any collection obtained earlier from RouteMap.
                Me.__RouteMap = RouteMapTypeCollection.FromArray(Value)
            End Set
        End Property
    
        <XmlIgnoreAttribute()>  _
         Public Property [RouteMap]() As RouteMapTypeCollection
            Get
                If (Me.__RouteMap Is Nothing) Then
                    Me.__RouteMap = New RouteMapTypeCollection()
                End If
                Return Me.__RouteMap
            End Get
            Set
                Me.__RouteMap = Value
            End Set
        End Property
    
        ''' <summary>
        ''' Declared Overrides, so a call through an AbstractResponseParametersType reference still
        ''' serializes the route members below.
        ''' </summary>
        Public Overrides ReadOnly Property [Xml]() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property
    
        Public Shared Function FromXml(ByVal Xml As String) As DetermineRouteResponseType
            Return CType(Serializer.FromXml(Xml, GetType(DetermineRouteResponseType)),DetermineRouteResponseType)
        End Function
    End Class
    
    
  ''' <summary>
  ''' A map returned with a route response. It adds a description attribute to MapType.
  ''' </summary>
  <GeneratedCodeAttribute("Director", "0.0.57.0"),  _
   SerializableAttribute(),  _
   DebuggerStepThroughAttribute(),  _
   DesignerCategoryAttribute("code"),  _
   XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"),  _
   XmlRootAttribute("RouteMap", Namespace:="http://www.opengis.net/xls", IsNullable:=false)>  _
       Public Class RouteMapType
        Inherits MapType
    
        Private __description As String
    
        <XmlAttributeAttribute()>  _
         Public Property [description]() As String
            Get
                Return Me.__description
            End Get
            Set
                Me.__description = Value
            End Set
        End Property
    
        Public Overrides ReadOnly Property [Xml]() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property
    
        Public Shared Function FromXml(ByVal Xml As String) As RouteMapType
            Return CType(Serializer.FromXml(Xml, GetType(RouteMapType)),RouteMapType)
        End Function
    End Class
    
    
    ''' <summary>
    ''' A typed list over CollectionBase that backs AvoidListType._Items. The serializer never sees
    ''' it directly, only the arrays from ToArray and FromArray.
    ''' </summary>
    Public Class AbstractLocationTypeCollection : Inherits CollectionBase
        Default Overridable Property [Item](ByVal index As Integer) As AbstractLocationType
            Get
                ' An index outside 0 to Count-1 throws ArgumentOutOfRangeException.
                Return CType(List(index),AbstractLocationType)
            End Get
            Set
                ' The assignment goes through CollectionBase validation, which throws
                ' ArgumentNullException for Nothing.
                List(index) = Value
            End Set
        End Property
        
        Shared Function ToArray(ByVal AbstractLocationTypeCollection As AbstractLocationTypeCollection) As AbstractLocationType()
            ' Nothing in gives Nothing out, not an empty array, so an absent collection writes no
            ' elements.
            If (AbstractLocationTypeCollection Is Nothing) Then
                Return Nothing
            Else
                ' Builds a new array of the element type. Edits to that array do not reach the
                ' collection.
                Return CType(AbstractLocationTypeCollection.InnerList.ToArray(GetType(AbstractLocationType)),AbstractLocationType())
            End If
        End Function
        
        Shared Function FromArray(ByVal Array() As AbstractLocationType) As AbstractLocationTypeCollection
            Dim c As AbstractLocationTypeCollection = New AbstractLocationTypeCollection()
            ' A Nothing array yields an empty collection, never Nothing. Together with ToArray,
            ' this means a round trip turns Nothing into an empty collection.
            If (Array Is Nothing) Then
                Return c
            Else
                Dim i As Integer = 0
                Do While (i < Array.GetLength(0))
                    ' Add validates each element, so a Nothing entry throws ArgumentNullException
                    ' and the partly filled collection is discarded.
                    c.Add(Array(i))
                    i = (i + 1)
                Loop
                Return c
            End If
        End Function
        
        Overridable Function Add(ByVal AbstractLocationType As AbstractLocationType) As Integer
            ' Returns the index where the item was stored, which is the previous Count.
            Return List.Add(AbstractLocationType)
        End Function
        
        Overridable Overloads Sub AddRange(ByVal AbstractLocationTypeCollection As AbstractLocationTypeCollection)
            ' The argument must not be Nothing and must not be this collection. Adding to a list
            ' while enumerating it makes MoveNext throw InvalidOperationException. Items are
            ' appended in the argument's order.
            Dim enumItem As System.Collections.IEnumerator = AbstractLocationTypeCollection.GetEnumerator
            Dim addItem As AbstractLocationType
            Do While enumItem.MoveNext
                addItem = CType(enumItem.Current,AbstractLocationType)
                List.Add(addItem)
            Loop
        End Sub
        
        Overridable Function Contains(ByVal AbstractLocationType As AbstractLocationType) As Boolean
            ' Matching uses each element's Equals.
            Return List.Contains(AbstractLocationType)
        End Function
        
        Overridable Sub Remove(ByVal AbstractLocationType As AbstractLocationType)
            ' Throws ArgumentException when the item is not present and ArgumentNullException for
            ' Nothing. Only the first match is removed.
            List.Remove(AbstractLocationType)
        End Sub
        
        Overridable Sub Insert(ByVal index As Integer, ByVal AbstractLocationType As AbstractLocationType)
            ' The index may range from 0 to Count inclusive; Count appends. Nothing throws
            ' ArgumentNullException.
            List.Insert(index, AbstractLocationType)
        End Sub
        
        Overridable Function IndexOf(ByVal AbstractLocationType As AbstractLocationType) As Integer
            ' Returns -1 when the item is absent.
            Return List.IndexOf(AbstractLocationType)
        End Function
        
        Overridable Function GetEnumerator() As Enumerator
            ' Returns the typed enumerator, so Current comes back as AbstractLocationType without
            ' a cast.
            Return New Enumerator(Me)
        End Function
        
        Overridable ReadOnly Property [Xml]() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property
        
        Shared Function FromXml(ByVal Xml As String) As AbstractLocationTypeCollection
            Return CType(Serializer.FromXml(Xml, GetType(AbstractLocationTypeCollection)),AbstractLocationTypeCollection)
        End Function
        
        ''' <summary>
        ''' A typed wrapper over the CollectionBase enumerator. Changing the collection during
        ''' enumeration makes MoveNext throw, as with the underlying list.
        ''' </summary>
        Public Class Enumerator : Implements System.Collections.IEnumerator
            
            Dim _enumerator As IEnumerator
            
            Sub New(ByVal Collection As AbstractLocationTypeCollection)
                ' The cast to CollectionBase is required. It calls the base enumerator over the
                ' inner list. Without it, the call binds to this collection's own typed
                ' GetEnumerator, which builds a new Enumerator, which calls back here and recurses
                ' until the stack overflows.
                _enumerator = CType(Collection, CollectionBase).GetEnumerator
            End Sub
            
            Overridable ReadOnly Property Current() As AbstractLocationType
                Get
                    Return CType(_enumerator.Current,AbstractLocationType)
                End Get
            End Property
            
            ''' <summary>
            ''' A private implementation of the untyped IEnumerator.Current, so the public Current
            ''' can return the element type.
            ''' </summary>
            Private ReadOnly Property Current1() As Object Implements System.Collections.IEnumerator.Current
                Get
                    Return Current
                End Get
            End Property
            
            Overridable Sub Reset() Implements System.Collections.IEnumerator.Reset
                _enumerator.Reset
            End Sub
            
            Overridable Function MoveNext() As Boolean Implements System.Collections.IEnumerator.MoveNext
                Return _enumerator.MoveNext
            End Function
        End Class
    End Class
    
    
    ''' <summary>
    ''' A typed list over CollectionBase that backs AvoidListType._AOI. It follows the same Nothing
    ''' and validation rules as AbstractLocationTypeCollection.
    ''' </summary>
    Public Class AreaOfInterestTypeCollection : Inherits CollectionBase
        Default Overridable Property [Item](ByVal index As Integer) As AreaOfInterestType
            Get
                Return CType(List(index),AreaOfInterestType)
            End Get
            Set
                List(index) = Value
            End Set
        End Property
        
        Shared Function ToArray(ByVal AreaOfInterestTypeCollection As AreaOfInterestTypeCollection) As AreaOfInterestType()
            ' Returns Nothing for Nothing, so no AOI elements are written.
            If (AreaOfInterestTypeCollection Is Nothing) Then
                Return Nothing
            Else
                Return CType(AreaOfInterestTypeCollection.InnerList.ToArray(GetType(AreaOfInterestType)),AreaOfInterestType())
            End If
        End Function
        
        Shared Function FromArray(ByVal Array() As AreaOfInterestType) As AreaOfInterestTypeCollection
            Dim c As AreaOfInterestTypeCollection = New AreaOfInterestTypeCollection()
            ' A Nothing array yields an empty collection, never Nothing.
            If (Array Is Nothing) Then
                Return c
            Else
                Dim i As Integer = 0
                Do While (i < Array.GetLength(0))
                    c.Add(Array(i))
                    i = (i + 1)
                Loop
                Return c
            End If
        End Function
        
        Overridable Function Add(ByVal AreaOfInterestType As AreaOfInterestType) As Integer
            Return List.Add(AreaOfInterestType)
        End Function
        
        Overridable Overloads Sub AddRange(ByVal AreaOfInterestTypeCollection As AreaOfInterestTypeCollection)
            ' The argument must not be Nothing or this same collection, because enumerating a list
            ' while adding to it throws.
            Dim enumItem As System.Collections.IEnumerator = AreaOfInterestTypeCollection.GetEnumerator
            Dim addItem As AreaOfInterestType
            Do While enumItem.MoveNext
                addItem = CType(enumItem.Current,AreaOfInterestType)
                List.Add(addItem)
            Loop
        End Sub
        
        Overridable Function Contains(ByVal AreaOfInterestType As AreaOfInterestType) As Boolean
            Return List.Contains(AreaOfInterestType)
        End Function
        
        Overridable Sub Remove(ByVal AreaOfInterestType As AreaOfInterestType)
            ' Throws ArgumentException when the item is absent.
            List.Remove(AreaOfInterestType)
        End Sub
        
        Overridable Sub Insert(ByVal index As Integer, ByVal AreaOfInterestType As AreaOfInterestType)
            List.Insert(index, AreaOfInterestType)
        End Sub
        
        Overridable Function IndexOf(ByVal AreaOfInterestType As AreaOfInterestType) As Integer
            Return List.IndexOf(AreaOfInterestType)
        End Function
        
        Overridable Function GetEnumerator() As Enumerator
            Return New Enumerator(Me)
        End Function
        
        Overridable ReadOnly Property [Xml]() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property
        
        Shared Function FromXml(ByVal Xml As String) As AreaOfInterestTypeCollection
            Return CType(Serializer.FromXml(Xml, GetType(AreaOfInterestTypeCollection)),AreaOfInterestTypeCollection)
        End Function
        
        Public Class Enumerator : Implements System.Collections.IEnumerator
            
            Dim _enumerator As IEnumerator
            
            Sub New(ByVal Collection As AreaOfInterestTypeCollection)
                ' Cast to CollectionBase so the base enumerator is used. Calling the typed
                ' GetEnumerator here would construct another Enumerator and recurse without end.
                _enumerator = CType(Collection, CollectionBase).GetEnumerator
            End Sub
            
            Overridable ReadOnly Property Current() As AreaOfInterestType
                Get
                    Return CType(_enumerator.Current,AreaOfInterestType)
                End Get
            End Property
            
            Private ReadOnly Property Current1() As Object Implements System.Collections.IEnumerator.Current
                Get
                    Return Current
                End Get
            End Property
            
            Overridable Sub Reset() Implements System.Collections.IEnumerator.Reset
                _enumerator.Reset
            End Sub
            
            Overridable Function MoveNext() As Boolean Implements System.Collections.IEnumerator.MoveNext
                Return _enumerator.MoveNext
            End Function
        End Class
    End Class
    
    
    ''' <summary>
    ''' A typed list over CollectionBase that backs AvoidListType._AvoidFeature. It follows the same
    ''' Nothing and validation rules as the other collections.
    ''' </summary>
    Public Class AvoidFeatureTypeCollection : Inherits CollectionBase
        Default Overridable Property [Item](ByVal index As Integer) As AvoidFeatureType
            Get
                Return CType(List.Item(index),AvoidFeatureType)
            End Get
            Set
                List.Item(index) = Value
            End Set
        End Property
        
        Shared Function ToArray(ByVal AvoidFeatureTypeCollection As AvoidFeatureTypeCollection) As AvoidFeatureType()
            ' Returns Nothing for Nothing, so no AvoidFeature elements are written.
            If (AvoidFeatureTypeCollection Is Nothing) Then
                Return Nothing
            Else
                Return CType(AvoidFeatureTypeCollection.InnerList.ToArray(GetType(AvoidFeatureType)),AvoidFeatureType())
            End If
        End Function
        
        Shared Function FromArray(ByVal Array() As AvoidFeatureType) As AvoidFeatureTypeCollection
            Dim c As AvoidFeatureTypeCollection = New AvoidFeatureTypeCollection()
            ' A Nothing array yields an empty collection, never Nothing.
            If (Array Is Nothing) Then
                Return c
            Else
                Dim i As Integer = 0
                Do While (i < Array.GetLength(0))
                    c.Add(Array(i))
                    i = (i + 1)
                Loop
                Return c
            End If
        End Function
        
        Overridable Function Add(ByVal AvoidFeatureType As AvoidFeatureType) As Integer
            Return List.Add(AvoidFeatureType)
        End Function
        
        Overridable Overloads Sub AddRange(ByVal AvoidFeatureTypeCollection As AvoidFeatureTypeCollection)
            ' The argument must not be Nothing or this same collection, because enumerating a list
            ' while adding to it throws.
            Dim enumItem As System.Collections.IEnumerator = AvoidFeatureTypeCollection.GetEnumerator
            Dim addItem As AvoidFeatureType
            Do While enumItem.MoveNext
                addItem = CType(enumItem.Current,AvoidFeatureType)
                List.Add(addItem)
            Loop
        End Sub
        
        Overridable Function Contains(ByVal AvoidFeatureType As AvoidFeatureType) As Boolean
            Return List.Contains(AvoidFeatureType)
        End Function
        
        Overridable Sub Remove(ByVal AvoidFeatureType As AvoidFeatureType)
            ' Throws ArgumentException when the item is absent.
            List.Remove(AvoidFeatureType)
        End Sub
        
        Overridable Sub Insert(ByVal index As Integer, ByVal AvoidFeatureType As AvoidFeatureType)
            List.Insert(index, AvoidFeatureType)
        End Sub
        
        Overridable Function IndexOf(ByVal AvoidFeatureType As AvoidFeatureType) As Integer
            Return List.IndexOf(AvoidFeatureType)
        End Function
        
        Overridable Function GetEnumerator() As Enumerator
            Return New Enumerator(Me)
        End Function
        
        Overridable ReadOnly Property [Xml]() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property
        
        Shared Function FromXml(ByVal Xml As String) As AvoidFeatureTypeCollection
            Return CType(Serializer.FromXml(Xml, GetType(AvoidFeatureTypeCollection)),AvoidFeatureTypeCollection)
        End Function
        
        Public Class Enumerator : Implements System.Collections.IEnumerator
            
            Dim _enumerator As IEnumerator
            
            Sub New(ByVal Collection As AvoidFeatureTypeCollection)
                ' Cast to CollectionBase so the base enumerator is used. Calling the typed
                ' GetEnumerator here would construct another Enumerator and recurse without end.
                _enumerator = CType(Collection, CollectionBase).GetEnumerator
            End Sub
            
            Overridable ReadOnly Property Current() As AvoidFeatureType
                Get
                    Return CType(_enumerator.Current,AvoidFeatureType)
                End Get
            End Property
            
            Private ReadOnly Property Current1() As Object Implements System.Collections.IEnumerator.Current
                Get
                    Return Current
                End Get
            End Property
            
            Overridable Sub Reset() Implements System.Collections.IEnumerator.Reset
                _enumerator.Reset
            End Sub
            
            Overridable Function MoveNext() As Boolean Implements System.Collections.IEnumerator.MoveNext
                Return _enumerator.MoveNext
            End Function
        End Class
    End Class
    
End Namespace
