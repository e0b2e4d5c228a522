Namespace ORS.LUS
''' <summary>
''' Arc given by a centre pos, a radius, and start and end angles. Each child has a raw serializer
''' property and a lazy property, and the constructor presets the interpolation and numArc
''' attributes.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/gml"), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(CircleByCenterPointType))> _
Public Class ArcByCenterPointType
    Inherits AbstractCurveSegmentType


    Private __pos As DirectPositionType

    Private __radius As LengthType

    Private __startAngle As AngleType

    Private __endAngle As AngleType

    Private __interpolation As CurveInterpolationType

    Private __interpolationSpecified As Boolean

    Private __numArc As String

    ''' <summary>
    ''' The serializer calls this constructor before it reads attributes. XML that lacks
    ''' interpolation or numArc therefore still produces circularArcCenterPointWithRadius and "1".
    ''' </summary>
    Public Sub New()
        MyBase.new()

        ' Goes through the property rather than the field, so that interpolationSpecified also
        ' becomes True and the attribute is written by default.
        Me.interpolation = CurveInterpolationType.circularArcCenterPointWithRadius
        Me.numArc = "1"
    End Sub

    ''' <summary>
    ''' While this is Nothing, no pos element is written. Code that reads pos first will have
    ''' created an empty position, and that is written instead.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("pos", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _pos() As DirectPositionType
        Get
            Return Me.__pos
        End Get
        Set(ByVal value As DirectPositionType)
            Me.__pos = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property pos() As DirectPositionType
        Get
            If (Me.__pos Is Nothing) Then
                Me.__pos = New DirectPositionType
            End If
            Return Me.__pos
        End Get
        Set(ByVal value As DirectPositionType)
            Me.__pos = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("radius", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _radius() As LengthType
        Get
            Return Me.__radius
        End Get
        Set(ByVal value As LengthType)
            Me.__radius = value
        End Set
    End Property

    ''' <summary>
    ''' Reading radius on a fresh arc gives a LengthType with no uom or value, which is then
    ''' serialized as an empty radius element.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property radius() As LengthType
        Get
            If (Me.__radius Is Nothing) Then
                Me.__radius = New LengthType
            End If
            Return Me.__radius
        End Get
        Set(ByVal value As LengthType)
            Me.__radius = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("startAngle", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _startAngle() As AngleType
        Get
            Return Me.__startAngle
        End Get
        Set(ByVal value As AngleType)
            Me.__startAngle = value
        End Set
    End Property

    ''' <summary>
    ''' startAngle and endAngle are separate AngleType objects, so changing one never changes the
    ''' other. Each is created on its first read.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property startAngle() As AngleType
        Get
            If (Me.__startAngle Is Nothing) Then
                Me.__startAngle = New AngleType
            End If
            Return Me.__startAngle
        End Get
        Set(ByVal value As AngleType)
            Me.__startAngle = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("endAngle", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _endAngle() As AngleType
        Get
            Return Me.__endAngle
        End Get
        Set(ByVal value As AngleType)
            Me.__endAngle = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property endAngle() As AngleType
        Get
            If (Me.__endAngle Is Nothing) Then
                Me.__endAngle = New AngleType
            End If
            Return Me.__endAngle
        End Get
        Set(ByVal value As AngleType)
            Me.__endAngle = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property interpolation() As CurveInterpolationType
        Get
            Return Me.__interpolation
        End Get
        Set(ByVal value As CurveInterpolationType)
            ' Any assignment, even of the value already held, marks the attribute as specified. To
            ' leave the attribute out of the XML, set interpolationSpecified to False after the
            ' last assignment.
            Me.__interpolation = value
            Me.interpolationSpecified = True
        End Set
    End Property

    ''' <summary>
    ''' Not written as XML itself. Through the Specified naming convention, the serializer omits
    ''' interpolation while this is False.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property interpolationSpecified() As Boolean
        Get
            Return Me.__interpolationSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.__interpolationSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' No conversion happens in this class: the value is stored and written as given, with "1" as
    ''' the constructor default.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="integer")> _
    Public Property numArc() As String
        Get
            Return Me.__numArc
        End Get
        Set(ByVal value As String)
            Me.__numArc = value
        End Set
    End Property


    Public Overrides ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType())
        End Get
    End Property

    Public Shared Shadows Function FromXml(ByVal Xml As String) As ArcByCenterPointType
        Return CType(Serializer.FromXml(Xml, GetType(ArcByCenterPointType)), ArcByCenterPointType)
    End Function
End Class
End Namespace
