Imports System.Xml.Serialization
Imports System
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Web.Services.Protocols
Imports System.Diagnostics
Imports ZenvoRo.ORS
Imports ZenvoRo.ORS.LUS

Namespace ORS.LUS

#Region " Via Points "

''' <remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
System.SerializableAttribute(), _
System.Diagnostics.DebuggerStepThroughAttribute(), _
System.ComponentModel.DesignerCategoryAttribute("code"), _
System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"), _
System.Xml.Serialization.XmlRootAttribute("WayPointList", Namespace:="http://www.opengis.net/xls", IsNullable:=false)> _
Public Class WayPointListType
    Private _StartPointField As WayPointType
    Private _ViaPointField As WayPointTypeCollection
    Private _EndPointField As WayPointType

    ''' <remarks/>
    <System.Xml.Serialization.XmlElementAttribute("StartPoint", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property _StartPoint() As WayPointType
        Get
            ' Serialization goes through this property and returns the raw field. While nothing
            ' has been set, the field is Nothing and the StartPoint element is left out.
            Return Me._StartPointField
        End Get
        Set(ByVal value As WayPointType)
            Me._StartPointField = value
        End Set
    End Property

    ''' <summary>
    ''' This wrapper is excluded from XML and creates an empty WayPointType on first read. Reading
    ''' StartPoint before serializing therefore makes an empty StartPoint element appear in the
    ''' output.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property StartPoint() As WayPointType
        Get
            If (Me._StartPointField Is Nothing) Then
                Me._StartPointField = New WayPointType
            End If
            Return Me._StartPointField
        End Get
        Set(ByVal value As WayPointType)
            Me._StartPointField = value
        End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlElementAttribute("ViaPoint", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property _ViaPoint() As WayPointType()
        Get
            ' ToArray returns Nothing for a Nothing collection, so no ViaPoint elements are
            ' written until ViaPoint has been touched or assigned. An empty collection writes no
            ' elements either.
            Return WayPointTypeCollection.ToArray(Me._ViaPointField)
        End Get
        Set(ByVal value As WayPointType())
            ' FromArray turns Nothing into a new empty collection. Any collection obtained earlier
            ' from ViaPoint is no longer attached to this object after this setter runs.
            Me._ViaPointField = WayPointTypeCollection.FromArray(value)
        End Set
    End Property

    ''' <summary>
    ''' This creates the collection lazily, so callers can Add to ViaPoint without a null check. The
    ''' instance it returns is the one _ViaPoint converts when serializing.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property ViaPoint() As WayPointTypeCollection
        Get
            If (Me._ViaPointField Is Nothing) Then
                Me._ViaPointField = New WayPointTypeCollection
            End If
            Return Me._ViaPointField
        End Get
        Set(ByVal value As WayPointTypeCollection)
            Me._ViaPointField = value
        End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlElementAttribute("EndPoint", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property _EndPoint() As WayPointType
        Get
            ' This returns Nothing until a value is set, and in that case the EndPoint element is
            ' omitted.
            Return Me._EndPointField
        End Get
        Set(ByVal value As WayPointType)
            Me._EndPointField = value
        End Set
    End Property

    ''' <summary>
    ''' Like StartPoint, reading this creates an empty EndPoint that will then be serialized.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property EndPoint() As WayPointType
        Get
            If (Me._EndPointField Is Nothing) Then
                Me._EndPointField = New WayPointType
            End If
            Return Me._EndPointField
        End Get
        Set(ByVal value As WayPointType)
            Me._EndPointField = value
        End Set
    End Property

    ''' <remarks/>
    Public Overridable ReadOnly Property Xml() As String
        Get
            ' The runtime type is passed, so a subclass serializes with its own members. FromXml
            ' below always reads as WayPointListType.
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property

    Public Shared Function FromXml(ByVal Xml As String) As WayPointListType
        Return CType(Serializer.FromXml(Xml, GetType(WayPointListType)), WayPointListType)
    End Function

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")> _
    Public Overridable Property schemaLocation() As String
        Get
            ' The getter is a constant and the setter discards its value. Every output therefore
            ' carries this xsi:schemaLocation, and the one read from incoming XML is dropped.
            Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/LocationUtilityService.xsd"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

#End Region

#Region " Route Instructions "

''' <remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
System.SerializableAttribute(), _
System.Diagnostics.DebuggerStepThroughAttribute(), _
System.ComponentModel.DesignerCategoryAttribute("code"), _
System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"), _
System.Xml.Serialization.XmlRootAttribute("RouteInstructionsList", Namespace:="http://www.opengis.net/xls", IsNullable:=False)> _
Public Class RouteInstructionsListType
    Inherits AbstractDataType
    
    Private _RouteInstructionField As RouteInstructionTypeCollection
    
    Private _formatField As String
    
    Private _langField As String
    
    '''<remarks/>
    Public Sub New()
        MyBase.New
        ' The serializer runs this constructor before it reads attributes. When the XML has no
        ' format attribute, format stays "text/plain" instead of Nothing.
        Me.format = "text/plain"
    End Sub
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("RouteInstruction", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public Property _RouteInstruction() As RouteInstructionType()
        Get
            ' A Nothing field gives Nothing here, so no RouteInstruction elements are written.
            Return RouteInstructionTypeCollection.ToArray(Me._RouteInstructionField)
        End Get
        Set(value As RouteInstructionType())
            ' Deserialization replaces the collection, so references taken earlier from
            ' RouteInstruction are detached.
            Me._RouteInstructionField = RouteInstructionTypeCollection.FromArray(value)
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property RouteInstruction() As RouteInstructionTypeCollection
        Get
            ' This lazy creation lets callers Add instructions directly. It shares the instance
            ' that _RouteInstruction serializes.
            If (Me._RouteInstructionField Is Nothing) Then
                Me._RouteInstructionField = New RouteInstructionTypeCollection
            End If
            Return Me._RouteInstructionField
        End Get
        Set(value As RouteInstructionTypeCollection)
            Me._RouteInstructionField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property format() As String
        Get
            Return Me._formatField
        End Get
        Set(value As String)
            Me._formatField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="language")>  _
    Public Property lang() As String
        Get
            ' The attribute uses the XML Schema language type, for example "en" or "de-DE". The
            ' string is passed through without any check in this class.
            Return Me._langField
        End Get
        Set(value As String)
            Me._langField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Overrides ReadOnly Property Xml() As String
        Get
            ' This overrides the AbstractDataType member, so calls through a base reference still
            ' serialize the runtime type.
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    
    Public Shared Function FromXml(ByVal Xml As String) As RouteInstructionsListType
        Return CType(Serializer.FromXml(Xml, GetType(RouteInstructionsListType)),RouteInstructionsListType)
    End Function
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")>  _
    Public Overrides Property schemaLocation() As String
        Get
            ' This is a fixed value with an ignored setter, as in WayPointListType. It overrides
            ' the base property, so the attribute is always emitted.
            Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/LocationUtilityService.xsd"
        End Get
        Set(value As String)
        End Set
    End Property
End Class

''' <remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
System.SerializableAttribute(), _
System.Diagnostics.DebuggerStepThroughAttribute(), _
System.ComponentModel.DesignerCategoryAttribute("code"), _
System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls"), _
System.Xml.Serialization.XmlRootAttribute("RouteInstruction", Namespace:="http://www.opengis.net/xls", IsNullable:=false)> _
Public Class RouteInstructionType

    ''' <summary>
    ''' Instruction has no XmlElementAttribute, so it is written under its property name with the
    ''' default form, unlike its Unqualified siblings.
    ''' </summary>
    Private _InstructionField As String

    Private _distanceField As DistanceType

    Private _RouteInstructionGeometryField As RouteGeometryType

    Private _BoundingBoxField As EnvelopeType

    Private _durationField As String

    Private _descriptionField As String

    '''<remarks/>
    Public Property Instruction() As String
        Get
            Return Me._InstructionField
        End Get
        Set(ByVal value As String)
            Me._InstructionField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("distance", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property _distance() As DistanceType
        Get
            ' These return Nothing until a value is set, and the element is then omitted. The
            ' distance wrapper below creates an empty DistanceType on read, and that one is
            ' serialized.
            Return Me._distanceField
        End Get
        Set(ByVal value As DistanceType)
            Me._distanceField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property distance() As DistanceType
        Get
            If (Me._distanceField Is Nothing) Then
                Me._distanceField = New DistanceType
            End If
            Return Me._distanceField
        End Get
        Set(ByVal value As DistanceType)
            Me._distanceField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("RouteInstructionGeometry", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property _RouteInstructionGeometry() As RouteGeometryType
        Get
            Return Me._RouteInstructionGeometryField
        End Get
        Set(ByVal value As RouteGeometryType)
            Me._RouteInstructionGeometryField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property RouteInstructionGeometry() As RouteGeometryType
        Get
            ' Reading RouteInstructionGeometry creates an empty RouteGeometryType, which then
            ' appears in the output.
            If (Me._RouteInstructionGeometryField Is Nothing) Then
                Me._RouteInstructionGeometryField = New RouteGeometryType
            End If
            Return Me._RouteInstructionGeometryField
        End Get
        Set(ByVal value As RouteGeometryType)
            Me._RouteInstructionGeometryField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("BoundingBox", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property _BoundingBox() As EnvelopeType
        Get
            Return Me._BoundingBoxField
        End Get
        Set(ByVal value As EnvelopeType)
            Me._BoundingBoxField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property BoundingBox() As EnvelopeType
        Get
            ' Reading BoundingBox creates an empty EnvelopeType. The BoundingBox element is
            ' serialized from then on.
            If (Me._BoundingBoxField Is Nothing) Then
                Me._BoundingBoxField = New EnvelopeType
            End If
            Return Me._BoundingBoxField
        End Get
        Set(ByVal value As EnvelopeType)
            Me._BoundingBoxField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="duration")> _
    Public Property duration() As String
        Get
            ' This is held as a string in XML Schema duration syntax. For example, 90 seconds is
            ' "PT1M30S" and 1 h 5 min is "PT1H5M". Callers must build and parse this format
            ' themselves.
            Return Me._durationField
        End Get
        Set(ByVal value As String)
            Me._durationField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property description() As String
        Get
            Return Me._descriptionField
        End Get
        Set(ByVal value As String)
            Me._descriptionField = value
        End Set
    End Property

    ''' <remarks/>
    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property

    Public Shared Function FromXml(ByVal Xml As String) As RouteInstructionType
        Return CType(Serializer.FromXml(Xml, GetType(RouteInstructionType)), RouteInstructionType)
    End Function
End Class


#End Region

#Region " Route Handle "

''' <remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
System.SerializableAttribute(), _
System.Diagnostics.DebuggerStepThroughAttribute(), _
System.ComponentModel.DesignerCategoryAttribute("code"), _
System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"), _
System.Xml.Serialization.XmlRootAttribute("RouteHandle", Namespace:="http://www.opengis.net/xls", IsNullable:=false)> _
Public Class RouteHandleType

    ''' <summary>
    ''' Both IDs are plain string attributes, and each one is omitted from the XML while it is
    ''' Nothing.
    ''' </summary>
    Private _serviceIDField As String

    Private _routeIDField As String

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property serviceID() As String
        Get
            Return Me._serviceIDField
        End Get
        Set(ByVal value As String)
            Me._serviceIDField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property routeID() As String
        Get
            Return Me._routeIDField
        End Get
        Set(ByVal value As String)
            Me._routeIDField = value
        End Set
    End Property

    ''' <remarks/>
    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property

    Public Shared Function FromXml(ByVal Xml As String) As RouteHandleType
        Return CType(Serializer.FromXml(Xml, GetType(RouteHandleType)), RouteHandleType)
    End Function

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")> _
    Public Overridable Property schemaLocation() As String
        Get
            ' This is a constant like the other schemaLocation getters. Values set or read from
            ' XML are discarded.
            Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/LocationUtilityService.xsd"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

#End Region

#Region " Route Geometry "

''' <remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"),  _
 System.Xml.Serialization.XmlRootAttribute("RouteGeometry", Namespace:="http://www.opengis.net/xls", IsNullable:=false)>  _
Public Class RouteGeometryType
    Inherits AbstractDataType

    Private _LineStringField As LineStringType

    <System.Xml.Serialization.XmlElementAttribute("LineString", Namespace:="http://www.opengis.net/gml", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _LineString() As LineStringType
        Get
            Return Me._LineStringField
        End Get
        Set(ByVal value As LineStringType)
            Me._LineStringField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property LineString() As LineStringType
        Get
            ' Reading LineString creates an empty LineStringType, which is then written by
            ' _LineString.
            If (Me._LineStringField Is Nothing) Then
                Me._LineStringField = New LineStringType
            End If
            Return Me._LineStringField
        End Get
        Set(ByVal value As LineStringType)
            Me._LineStringField = value
        End Set
    End Property

    '''<remarks/>
    Public Overrides ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property

    Public Shared Function FromXml(ByVal Xml As String) As RouteGeometryType
        Return CType(Serializer.FromXml(Xml, GetType(RouteGeometryType)), RouteGeometryType)
    End Function
End Class

#End Region

End Namespace
