Option Explicit On
Option Strict On

Imports System
Imports System.Xml.Serialization
Imports System.Xml.Schema
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.CodeDom.Compiler

Namespace ORS.LUS
    ''' <summary>
    ''' Ellipse root element in the xls namespace. The centre pos is a gml element, while the axes
    ''' and rotation are xls elements.
    ''' </summary>
    <XmlTypeAttribute(Namespace := "http://www.opengis.net/xls")> _
    <Serializable()> _
    <GeneratedCodeAttribute("Director", "0.0.57.0")> _
    <XmlRootAttribute("Ellipse", Namespace := "http://www.opengis.net/xls", IsNullable := False)> _
    <DebuggerStepThrough()> _
    <DesignerCategoryAttribute("code")> _
    Public Class EllipseType
        Inherits AbstractGeometricPrimitiveType

        Private __pos As DirectPositionType

        Private __majorAxis As LengthType

        Private __minorAxis As LengthType

        Private __rotation As AngleType

        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Serializer-facing accessor. It returns the raw field, so an unset position stays Nothing
        ''' and no pos element is written. The explicit gml namespace differs from the other
        ''' elements of this class.
        ''' </summary>
        <XmlElementAttribute("pos", Form:=XmlSchemaForm.Qualified, Namespace:="http://www.opengis.net/gml")> _
        Public Property _pos() As DirectPositionType
            Get
                Return __pos
            End Get
            Set(ByVal value As DirectPositionType)
                __pos = value
            End Set
        End Property

        ''' <summary>
        ''' Code-facing accessor, hidden from XML. Reading it creates an empty DirectPositionType,
        ''' after which serialization emits an empty pos element. Test _pos to check for presence
        ''' without that side effect.
        ''' </summary>
        <XmlIgnore()> _
        Public Property pos() As DirectPositionType
            Get
                If (__pos Is Nothing) Then
                    __pos = New DirectPositionType
                End If
                Return __pos
            End Get
            Set(ByVal value As DirectPositionType)
                __pos = value
            End Set
        End Property

        <XmlElementAttribute("majorAxis", Form:=XmlSchemaForm.Qualified)> _
        Public Property _majorAxis() As LengthType
            Get
                Return __majorAxis
            End Get
            Set(ByVal value As LengthType)
                __majorAxis = value
            End Set
        End Property

        ''' <summary>
        ''' Same lazy pattern as pos: merely reading majorAxis makes it appear in the output.
        ''' </summary>
        <XmlIgnore()> _
        Public Property majorAxis() As LengthType
            Get
                If (__majorAxis Is Nothing) Then
                    __majorAxis = New LengthType
                End If
                Return __majorAxis
            End Get
            Set(ByVal value As LengthType)
                __majorAxis = value
            End Set
        End Property

        <XmlElementAttribute("minorAxis", Form:=XmlSchemaForm.Qualified)> _
        Public Property _minorAxis() As LengthType
            Get
                Return __minorAxis
            End Get
            Set(ByVal value As LengthType)
                __minorAxis = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property minorAxis() As LengthType
            Get
                If (__minorAxis Is Nothing) Then
                    __minorAxis = New LengthType
                End If
                Return __minorAxis
            End Get
            Set(ByVal value As LengthType)
                __minorAxis = value
            End Set
        End Property

        <XmlElementAttribute("rotation", Form:=XmlSchemaForm.Qualified)> _
        Public Property _rotation() As AngleType
            Get
                Return __rotation
            End Get
            Set(ByVal value As AngleType)
                __rotation = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property rotation() As AngleType
            Get
                If (__rotation Is Nothing) Then
                    __rotation = New AngleType
                End If
                Return __rotation
            End Get
            Set(ByVal value As AngleType)
                __rotation = value
            End Set
        End Property

        Public Overrides ReadOnly Property Xml() As String
            Get
                Dim Result As String = Serializer.ToXml(Me, Me.GetType)
                Return Result
            End Get
        End Property

        ''' <summary>
        ''' Shadows the base FromXml so the result is typed as EllipseType. Calling it through a
        ''' base class name returns the base type instead.
        ''' </summary>
        Public Shared Shadows Function FromXml(ByVal Xml As String) As EllipseType
            Dim Result As EllipseType
            Result = CType(Serializer.FromXml(Xml, GetType(EllipseType)), EllipseType)
            Return Result
        End Function

        ''' <summary>
        ''' Written as xsi:schemaLocation on every serialization. The empty setter lets
        ''' XmlSerializer treat the property as read/write, and any incoming value is discarded.
        ''' </summary>
        <XmlAttributeAttribute(Namespace := "http://www.w3.org/2001/XMLSchema-instance")> _
        Public Overridable Property schemaLocation() As String
            Get
                Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/LocationUtilityService.xsd"
            End Get
            Set(ByVal value As String)
            End Set
        End Property
    End Class

    ''' <summary>
    ''' CircularArc root element in xls. The centre pos is a gml element, the radii and angles are
    ''' xls elements, and interpolation and numArc are attributes.
    ''' </summary>
    <GeneratedCodeAttribute("Director", "0.0.57.0")> _
    <XmlRootAttribute("CircularArc", Namespace := "http://www.opengis.net/xls", IsNullable := False)> _
    <XmlTypeAttribute(Namespace:="http://www.opengis.net/xls")> _
    <Serializable()> _
    <DebuggerStepThrough()> _
    <DesignerCategoryAttribute("code")> _
    Public Class CircularArcType
        Inherits AbstractGeometricPrimitiveType

        Private __pos As DirectPositionType

        Private __innerRadius As LengthType

        Private __outerRadius As LengthType

        Private __startAngle As AngleType

        Private __endAngle As AngleType

        Private __interpolation As CurveInterpolationType

        Private __interpolationSpecified As Boolean

        Private __numArc As String

        Public Sub New()
            MyBase.New()
            ' Set through the property so that interpolationSpecified becomes True and the
            ' attribute is written unless the flag is cleared afterwards. A deserialized object
            ' keeps these defaults for any attribute absent from the XML.
            Me.interpolation = CurveInterpolationType.circularArcCenterPointWithRadius
            Me.numArc = "1"
        End Sub

        <XmlElementAttribute("pos", Form:=XmlSchemaForm.Qualified, Namespace:="http://www.opengis.net/gml")> _
        Public Property _pos() As DirectPositionType
            Get
                Return __pos
            End Get
            Set(ByVal value As DirectPositionType)
                __pos = value
            End Set
        End Property

        ''' <summary>
        ''' Lazy accessor like EllipseType.pos. Reading any of these creates an empty element that
        ''' is then serialized.
        ''' </summary>
        <XmlIgnore()> _
        Public Property pos() As DirectPositionType
            Get
                If (__pos Is Nothing) Then
                    __pos = New DirectPositionType
                End If
                Return __pos
            End Get
            Set(ByVal value As DirectPositionType)
                __pos = value
            End Set
        End Property

        <XmlElementAttribute("innerRadius", Form:=XmlSchemaForm.Qualified)> _
        Public Property _innerRadius() As LengthType
            Get
                Return __innerRadius
            End Get
            Set(ByVal value As LengthType)
                __innerRadius = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property innerRadius() As LengthType
            Get
                If (__innerRadius Is Nothing) Then
                    __innerRadius = New LengthType
                End If
                Return __innerRadius
            End Get
            Set(ByVal value As LengthType)
                __innerRadius = value
            End Set
        End Property

        <XmlElementAttribute("outerRadius", Form:=XmlSchemaForm.Qualified)> _
        Public Property _outerRadius() As LengthType
            Get
                Return __outerRadius
            End Get
            Set(ByVal value As LengthType)
                __outerRadius = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property outerRadius() As LengthType
            Get
                If (__outerRadius Is Nothing) Then
                    __outerRadius = New LengthType
                End If
                Return __outerRadius
            End Get
            Set(ByVal value As LengthType)
                __outerRadius = value
            End Set
        End Property

        <XmlElementAttribute("startAngle", Form:=XmlSchemaForm.Qualified)> _
        Public Property _startAngle() As AngleType
            Get
                Return __startAngle
            End Get
            Set(ByVal value As AngleType)
                __startAngle = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property startAngle() As AngleType
            Get
                If (__startAngle Is Nothing) Then
                    __startAngle = New AngleType
                End If
                Return __startAngle
            End Get
            Set(ByVal value As AngleType)
                __startAngle = value
            End Set
        End Property

        <XmlElementAttribute("endAngle", Form:=XmlSchemaForm.Qualified)> _
        Public Property _endAngle() As AngleType
            Get
                Return __endAngle
            End Get
            Set(ByVal value As AngleType)
                __endAngle = value
            End Set
        End Property

        <XmlIgnore()> _
        Public Property endAngle() As AngleType
            Get
                If (__endAngle Is Nothing) Then
                    __endAngle = New AngleType
                End If
                Return __endAngle
            End Get
            Set(ByVal value As AngleType)
                __endAngle = value
            End Set
        End Property

        <XmlAttributeAttribute()> _
        Public Property interpolation() As CurveInterpolationType
            Get
                Return __interpolation
            End Get
            Set(ByVal value As CurveInterpolationType)
                __interpolation = value
                ' Any assignment, even of the current value, marks the attribute for output.
                Me.interpolationSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' XmlSerializer writes interpolation only while this is True. Set it to False after
        ''' construction to omit the attribute.
        ''' </summary>
        <XmlIgnore()> _
        Public Property interpolationSpecified() As Boolean
            Get
                Return __interpolationSpecified
            End Get
            Set(ByVal value As Boolean)
                __interpolationSpecified = value
            End Set
        End Property

        ''' <summary>
        ''' Held as text. The integer datatype describes the XML content, and no numeric range is
        ''' checked here.
        ''' </summary>
        <XmlAttributeAttribute(DataType:="integer")> _
        Public Property numArc() As String
            Get
                Return __numArc
            End Get
            Set(ByVal value As String)
                __numArc = value
            End Set
        End Property

        Public Overrides ReadOnly Property Xml() As String
            Get
                Dim Result As String = Serializer.ToXml(Me, Me.GetType)
                Return Result
            End Get
        End Property

        Public Shared Shadows Function FromXml(ByVal Xml As String) As CircularArcType
            Dim Result As CircularArcType
            Result = CType(Serializer.FromXml(Xml, GetType(CircularArcType)), CircularArcType)
            Return Result
        End Function

        ''' <summary>
        ''' Fixed schemaLocation as on EllipseType; assignments are ignored.
        ''' </summary>
        <XmlAttributeAttribute(Namespace := "http://www.w3.org/2001/XMLSchema-instance")> _
        Public Overridable Property schemaLocation() As String
            Get
                Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/LocationUtilityService.xsd"
            End Get
            Set(ByVal value As String)
            End Set
        End Property

    End Class

End Namespace
