Imports System.Xml.Serialization

Namespace ORS.LUS
'''<remarks/>
<System.SerializableAttribute()> _
<System.Xml.Serialization.XmlIncludeAttribute(GetType(RouteSummaryType))> _
<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0")> _
<System.Xml.Serialization.XmlRootAttribute("_RouteSummary", [Namespace]:="http://www.opengis.net/xls", IsNullable:=False)> _
<System.Diagnostics.DebuggerStepThroughAttribute()> _
<System.ComponentModel.DesignerCategoryAttribute("code")> _
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls")> _
Public MustInherit Class AbstractRouteSummaryType
    Inherits AbstractDataType

    ''' <summary>
    ''' An xs:duration kept as a String, for example "PT1H30M" for one and a half hours. Nothing
    ''' here checks the format.
    ''' </summary>
    Private __TotalTime As String

    ''' <summary>
    ''' No TotalDistance element is written while this is Nothing.
    ''' </summary>
    Private __TotalDistance As DistanceType

    ''' <summary>
    ''' No BoundingBox element is written while this is Nothing.
    ''' </summary>
    Private __BoundingBox As EnvelopeType

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="duration", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property TotalTime() As String
        Get
            Return Me.__TotalTime
        End Get
        Set(ByVal value As String)
            Me.__TotalTime = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("TotalDistance", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _TotalDistance() As DistanceType
        Get
            Return Me.__TotalDistance
        End Get
        Set(ByVal value As DistanceType)
            Me.__TotalDistance = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property TotalDistance() As DistanceType
        Get
            ' Reading TotalDistance creates an empty DistanceType, which then appears in the
            ' output. Read _TotalDistance to test whether a distance exists.
            If (Me.__TotalDistance Is Nothing) Then
                Me.__TotalDistance = New DistanceType()
            End If
            Return Me.__TotalDistance
        End Get
        Set(ByVal value As DistanceType)
            Me.__TotalDistance = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("BoundingBox", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _BoundingBox() As EnvelopeType
        Get
            Return Me.__BoundingBox
        End Get
        Set(ByVal value As EnvelopeType)
            Me.__BoundingBox = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property BoundingBox() As EnvelopeType
        Get
            ' Reading BoundingBox creates an empty envelope with the same side effect. Use
            ' _BoundingBox to check for one.
            If (Me.__BoundingBox Is Nothing) Then
                Me.__BoundingBox = New EnvelopeType()
            End If
            Return Me.__BoundingBox
        End Get
        Set(ByVal value As EnvelopeType)
            Me.__BoundingBox = value
        End Set
    End Property

    Public Overrides ReadOnly Property Xml() As String
        Get
            ' Because of Me.GetType, a RouteSummaryType is written as its own type with its own
            ' RouteSummary root, not as this abstract type.
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property

    ''' <summary>
    ''' The class is MustInherit, so the serializer cannot create it directly. The XmlInclude for
    ''' RouteSummaryType lets the input name that type through xsi:type under a _RouteSummary root.
    ''' CType then returns the derived object typed as this base.
    ''' </summary>
    Public Shared Function FromXml(ByVal Xml As String) As AbstractRouteSummaryType
        Return CType(Serializer.FromXml(Xml, GetType(AbstractRouteSummaryType)), AbstractRouteSummaryType)
    End Function

    ''' <summary>
    ''' Overrides AbstractDataType's property with the fixed schema location. The empty setter
    ''' discards read values and keeps the property writable for XmlSerializer.
    ''' </summary>
    <XmlAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")> _
    Public Overrides Property schemaLocation() As String
        Get
            Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/LocationUtilityService.xsd"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

End Namespace
