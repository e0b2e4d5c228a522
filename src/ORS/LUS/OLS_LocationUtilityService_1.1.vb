Option Strict On
Option Explicit On

Imports System
Imports System.Xml.Serialization
Imports System.Collections
Imports System.ComponentModel
Imports System.IO
Imports System.Xml

Imports Serialization

Namespace ORS.LUS
	
	'''<summary>
	'''The AbstractGeometricAggregateType is an abstract type; extensions of this type combine basic 
	'''geometric types (which share a common coordinate reference system). Three of the classes 
	'''extending this abstract class are defined in GML; they are specific aggregations of simpler 
	'''geometry objects. These geometry collections are defined in Clause 9 of [ISO 19107]. 
	'''The three concrete classes extending this class defined by GML are: 
	'''MultiPoint, with member elements of pointMember, 
	'''MultiCurve, with member elements of curveMember, and 
	'''MultiSurface, with member elements of surfaceMember. 
	'''In addition, applications may create geometrical aggregates using the abstractGeometry element 
	'''directly to reference an arbitrary set of geometry elements. It is expected that most implementations can use these 
	'''types directly without requiring further derivation.
	'''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0")> _
    <XmlTypeAttribute(Namespace:="http://www.opengis.net/gml")> _
    <XmlIncludeAttribute(GetType(MultiPolygonType))> _
    <System.Diagnostics.DebuggerStepThrough()> _
    <System.ComponentModel.DesignerCategoryAttribute("code")> _
    <Serializable()> _
    Public MustInherit Class AbstractGeometricAggregateType
        Inherits AbstractGeometryType
		
		''' <summary>
		''' Serialising with Me.GetType writes the runtime class, so a MultiPolygonType held through
		''' this base still emits its polygonMember elements.
		''' </summary>
		Public Overrides ReadOnly Property Xml() As String
			Get
				Return Serializer.ToXml(Me, Me.GetType)
			End Get
		End Property
		
		Public Shared Function FromXml(ByVal Xml As String) As AbstractGeometricAggregateType
			Return CType(Serializer.FromXml(Xml, GetType(AbstractGeometricAggregateType)),AbstractGeometricAggregateType)
		End Function
	End Class
	
	'''<summary>
	'''A MultiPolygon is defined by one or more Polygons, referenced through polygonMember elements.
	'''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0")> _
    <XmlTypeAttribute(Namespace:="http://www.opengis.net/gml")> _
    <System.Diagnostics.DebuggerStepThrough()> _
    <System.ComponentModel.DesignerCategoryAttribute("code")> _
    <Serializable()> _
    Public Class MultiPolygonType
        Inherits AbstractGeometricAggregateType
		
		''' <summary>
		''' This is the backing store for both properties below. Code uses polygonMember, and the
		''' serializer uses _polygonMember.
		''' </summary>
		Private __polygonMember As PolygonPropertyTypeCollection
		
		''' <summary>
		''' This never returns Nothing. The first read creates an empty collection, so callers can
		''' Add without a null check. An empty collection then serialises as no polygonMember
		''' elements at all.
		''' </summary>
		<XmlIgnore()>  _
		Public Property polygonMember() As PolygonPropertyTypeCollection
			Get
				If __polygonMember Is Nothing Then
					__polygonMember = New PolygonPropertyTypeCollection
				End If
				Return __polygonMember
			End Get
			Set
				__polygonMember = Value
			End Set
		End Property
		
		''' <summary>
		''' This is the serialisation view of the same field. Each get builds a fresh array, so
		''' replacing slots in it does not reach the collection; add through polygonMember instead.
		''' Each item is written as its own polygonMember element, with no wrapper.
		''' </summary>
		<XmlElement("polygonMember", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
		Public Property _polygonMember() As PolygonPropertyType()
			Get
				' This returns Nothing while the field is still unset, which keeps the element out
				' of the output.
				Return PolygonPropertyTypeCollection.ToArray(__polygonMember)
			End Get
			Set
				' FromArray turns Nothing into an empty collection, so after a set the field is
				' never Nothing.
				__polygonMember = PolygonPropertyTypeCollection.FromArray(value)
			End Set
		End Property
		
		Public Overrides ReadOnly Property Xml() As String
			Get
				Return Serializer.ToXml(Me, Me.GetType)
			End Get
		End Property
		
		''' <summary>
		''' Shared members cannot be overridden, hence Shadows. This one parses with
		''' MultiPolygonType itself, while the base FromXml parses against
		''' AbstractGeometricAggregateType.
		''' </summary>
		Public Shared Shadows Function FromXml(ByVal Xml As String) As MultiPolygonType
			Return CType(Serializer.FromXml(Xml, GetType(MultiPolygonType)),MultiPolygonType)
		End Function
	End Class
	
	'''<summary>
	'''This property-type allows either standard specification of the contained Polygon according to 
	'''the constraints specified in 19107 (via the GML Polygon element) or a local one that 
	'''augments the standard using either the gml:AssociationAttributeGroup, or the gml:OwnershipAttributeGroup.
	'''</summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0")>  _
	<XmlTypeAttribute(Namespace:="http://www.opengis.net/gml")>  _
	<System.Diagnostics.DebuggerStepThrough()>  _
    <System.ComponentModel.DesignerCategoryAttribute("code")> _
    <Serializable()> _
    Public Class PolygonPropertyType
		
		Private __Polygon As PolygonType
		
		''' <summary>
		''' Reading this creates an empty PolygonType. After that _Polygon is no longer Nothing, and
		''' an empty Polygon element will be written. To test whether a polygon is present without
		''' creating one, check _Polygon.
		''' </summary>
		<XmlIgnore()>  _
		Public Property Polygon() As PolygonType
			Get
				If __Polygon Is Nothing Then
					__Polygon = New PolygonType
				End If
				Return __Polygon
			End Get
			Set
				__Polygon = Value
			End Set
		End Property
		
		''' <summary>
		''' This returns the raw field with no lazy creation, so an unset Polygon stays out of the
		''' XML.
		''' </summary>
		<XmlElement("Polygon", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
		Public Property _Polygon() As PolygonType
			Get
				Return __Polygon
			End Get
			Set
				__Polygon = Value
			End Set
		End Property
		
		Public Overridable ReadOnly Property Xml() As String
			Get
				Return Serializer.ToXml(Me, Me.GetType)
			End Get
		End Property
		
		Public Shared Function FromXml(ByVal Xml As String) As PolygonPropertyType
			Return CType(Serializer.FromXml(Xml, GetType(PolygonPropertyType)),PolygonPropertyType)
		End Function
	End Class
	
	'''<summary>
	'''A envelope defines an extent using a pair of positions defining opposite corners 
	'''in arbitrary dimensions. The first direct position is the "lower corner" 
	'''(a coordinate position consisting of all the minimal ordinates for each dimension 
	'''for all points within the envelope), the second one the "upper corner" 
	'''(a coordinate position consisting of all the maximal ordinates for each dimension 
	'''for all points within the envelope). The use of the pos element to define an envelope 
	'''is deprecated in this version of GML. In the future this will require use of two direct 
	'''position instances (with the use of pointProperty to ensure encoding flexibility). 
	'''In this version it is recommended that the properties lowerCorner and upperCorner be 
	'''used to specify the corners of an envelope.
	'''</summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0")>  _
	<XmlTypeAttribute(Namespace:="http://www.opengis.net/gml")>  _
	<System.Diagnostics.DebuggerStepThrough()>  _
    <System.ComponentModel.DesignerCategoryAttribute("code")> _
    <XmlRootAttribute("BoundingBox", Namespace:="http://www.opengis.net/xls", IsNullable:=False)> _
    <Serializable()> _
    Public Class EnvelopeType
        Inherits AbstractGeometryType
		
		''' <summary>
		''' When this class is the document root, the element is xls BoundingBox; nested use takes
		''' the name from the referencing member. Following the summary, index 0 is the lower corner
		''' and index 1 the upper. Nothing here enforces that count or that order.
		''' </summary>
		Private __pos As DirectPositionTypeCollection
		
		<XmlIgnore()>  _
		Public Property pos() As DirectPositionTypeCollection
			Get
				If __pos Is Nothing Then
					__pos = New DirectPositionTypeCollection
				End If
				Return __pos
			End Get
			Set
				__pos = Value
			End Set
		End Property
		
		<XmlElement("pos", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
		Public Property _pos() As DirectPositionType()
			Get
				Return DirectPositionTypeCollection.ToArray(__pos)
			End Get
			Set
				__pos = DirectPositionTypeCollection.FromArray(value)
			End Set
		End Property
		
		Public Overrides ReadOnly Property Xml() As String
			Get
				Return Serializer.ToXml(Me, Me.GetType)
			End Get
		End Property
		
		Public Shared Shadows Function FromXml(ByVal Xml As String) As EnvelopeType
			Return CType(Serializer.FromXml(Xml, GetType(EnvelopeType)),EnvelopeType)
		End Function
	End Class
	
	'''<summary>
	'''A CircleByCenterPoint is an ArcByCenterPoint whose angle is 360 degrees. 
	'''It is backwards compatible with the CircleByCenterPoint in GML 2.
	'''</summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0")>  _
	<XmlTypeAttribute(Namespace:="http://www.opengis.net/gml")>  _
	<System.Diagnostics.DebuggerStepThrough()>  _
    <System.ComponentModel.DesignerCategoryAttribute("code")> _
    <Serializable()> _
    Public Class CircleByCenterPointType
        Inherits ArcByCenterPointType
		
		''' <summary>
		''' This adds no members. The summary's 360 degrees is not applied here: startAngle and
		''' endAngle are inherited unchanged and are left unset.
		''' </summary>
		Public Overrides ReadOnly Property Xml() As String
			Get
				Return Serializer.ToXml(Me, Me.GetType)
			End Get
		End Property
		
		Public Shared Shadows Function FromXml(ByVal Xml As String) As CircleByCenterPointType
			Return CType(Serializer.FromXml(Xml, GetType(CircleByCenterPointType)),CircleByCenterPointType)
		End Function
	End Class
	
	'''<summary>
	'''The element ArcByCenterPoint inherits the variation from the type LineTypeString of CURVETYPE, 
	'''adding the additional attributes radius, startAngle, and endAngle. 
	'''The "pos" element uses DirectPositionType which is flexible enough so that it can be used to 
	'''specify the center point in different reference systems, for instances local grids. If the 
	'''normal axis order for a CRS as specified in 6.5.2 of GML is followed, then as specified in 
	'''6.2.10.3.2 these angles are measured from the positive X semi-axis to the position vector 
	'''(defining the point) and then to the positive Y semi-axis. Optional attributes are added in this type to specify 
	'''the type of arc interpolation and the number of geometric primitives used for each full circle.
	'''</summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0")>  _
	<XmlTypeAttribute(Namespace:="http://www.opengis.net/gml")>  _
	<XmlIncludeAttribute(GetType(CircleByCenterPointType))>  _
	<System.Diagnostics.DebuggerStepThrough()>  _
    <System.ComponentModel.DesignerCategoryAttribute("code")> _
    <Serializable()> _
    Public Class ArcByCenterPointType
        Inherits AbstractCurveSegmentType
		
		''' <summary>
		''' pos, radius, startAngle and endAngle each pair a lazy XmlIgnore property for code with
		''' an underscore property the serializer reads. The underscore property returns Nothing
		''' when unset, so the element is left out.
		''' </summary>
		Private __pos As DirectPositionType
		
		Private __radius As LengthType
		
		Private __startAngle As AngleType
		
		Private __endAngle As AngleType
		
		Private __interpolation As CurveInterpolationType
		
		Private __interpolationSpecified As Boolean
		
		Private __numArc As String
		
		''' <summary>
		''' Both defaults go through the properties, so interpolationSpecified is already True. A
		''' new instance therefore writes interpolation and numArc="1" unless they are changed. The
		''' serializer runs this constructor before reading, so XML lacking either attribute keeps
		''' these defaults.
		''' </summary>
		Public Sub New()
			MyBase.New
			' This must use the property, not the field. The setter is what raises
			' interpolationSpecified.
			Me.interpolation = CurveInterpolationType.circularArcCenterPointWithRadius
			Me.numArc = "1"
		End Sub
		
		<XmlIgnore()>  _
		Public Property pos() As DirectPositionType
			Get
				If __pos Is Nothing Then
					__pos = New DirectPositionType
				End If
				Return __pos
			End Get
			Set
				__pos = Value
			End Set
		End Property
		
		<XmlElement("pos", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
		Public Property _pos() As DirectPositionType
			Get
				Return __pos
			End Get
			Set
				__pos = Value
			End Set
		End Property
		
		<XmlIgnore()>  _
		Public Property radius() As LengthType
			Get
				If __radius Is Nothing Then
					__radius = New LengthType
				End If
				Return __radius
			End Get
			Set
				__radius = Value
			End Set
		End Property
		
		<XmlElement("radius", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
		Public Property _radius() As LengthType
			Get
				Return __radius
			End Get
			Set
				__radius = Value
			End Set
		End Property
		
		<XmlIgnore()>  _
		Public Property startAngle() As AngleType
			Get
				If __startAngle Is Nothing Then
					__startAngle = New AngleType
				End If
				Return __startAngle
			End Get
			Set
				__startAngle = Value
			End Set
		End Property
		
		<XmlElement("startAngle", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
		Public Property _startAngle() As AngleType
			Get
				Return __startAngle
			End Get
			Set
				__startAngle = Value
			End Set
		End Property
		
		<XmlIgnore()>  _
		Public Property endAngle() As AngleType
			Get
				If __endAngle Is Nothing Then
					__endAngle = New AngleType
				End If
				Return __endAngle
			End Get
			Set
				__endAngle = Value
			End Set
		End Property
		
		<XmlElement("endAngle", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
		Public Property _endAngle() As AngleType
			Get
				Return __endAngle
			End Get
			Set
				__endAngle = Value
			End Set
		End Property
		
		''' <summary>
		''' Assigning any value, including the enum's first member, marks it specified. To omit the
		''' attribute, set interpolationSpecified to False after the last assignment.
		''' </summary>
		<XmlAttribute()>  _
		Public Property interpolation() As CurveInterpolationType
			Get
				Return __interpolation
			End Get
			Set
				__interpolation = Value
				Me.interpolationSpecified = true
			End Set
		End Property
		
		''' <summary>
		''' XmlSerializer treats a member named interpolation plus Specified as the presence flag.
		''' When it is False, the interpolation attribute is not written. On reading, it reflects
		''' whether the attribute was there.
		''' </summary>
		<XmlIgnore()>  _
		Public Property interpolationSpecified() As Boolean
			Get
				Return __interpolationSpecified
			End Get
			Set
				__interpolationSpecified = Value
			End Set
		End Property
		
		''' <summary>
		''' This is held as text typed xsd:integer. Nothing in this class checks that the string is
		''' a number or in range.
		''' </summary>
		<XmlAttribute(DataType:="integer")>  _
		Public Property numArc() As String
			Get
				Return __numArc
			End Get
			Set
				__numArc = Value
			End Set
		End Property
		
		Public Overrides ReadOnly Property Xml() As String
			Get
				Return Serializer.ToXml(Me, Me.GetType)
			End Get
		End Property
		
		Public Shared Function FromXml(ByVal Xml As String) As ArcByCenterPointType
			Return CType(Serializer.FromXml(Xml, GetType(ArcByCenterPointType)),ArcByCenterPointType)
		End Function
	End Class
	
	'''<summary>
	'''AbstractCurveSegmentType is abstract and is substituted for by the various curve segment 
	'''elements. The members of this substitution group are direct elements of the abstractCurveSegment 
	'''substitution group. The substitution group provides a basis for type-safe construction of 
	'''curves from segments.
	'''</summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0")>  _
	<XmlTypeAttribute(Namespace:="http://www.opengis.net/gml")>  _
	<XmlIncludeAttribute(GetType(CircleByCenterPointType))>  _
	<XmlIncludeAttribute(GetType(ArcByCenterPointType))>  _
	<System.Diagnostics.DebuggerStepThrough()>  _
    <System.ComponentModel.DesignerCategoryAttribute("code")> _
    <Serializable()> _
    Public MustInherit Class AbstractCurveSegmentType
		
		''' <summary>
		''' Every subclass override makes the same call. Me.GetType already selects the runtime
		''' type, so the overrides change nothing in the output.
		''' </summary>
		Public Overridable ReadOnly Property Xml() As String
			Get
				Return Serializer.ToXml(Me, Me.GetType)
			End Get
		End Property
		
		Public Shared Function FromXml(ByVal Xml As String) As AbstractCurveSegmentType
			Return CType(Serializer.FromXml(Xml, GetType(AbstractCurveSegmentType)),AbstractCurveSegmentType)
		End Function
	End Class
	
	'''<summary>
	'''The LengthType is a measure of distance from one position to another. As distance is a 
	'''unidimensional quantity, a length (distance along a curve) is frequently represented as a double. 
	'''When it represents a coordinate position in its own right, it is necessary to indicate its 
	'''direction and hence to specify a measurement datum. This usually takes the form of a relative 
	'''distance along an axis from an origin point, which again is represented by a length in the other SRS.
	'''</summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0")>  _
	<XmlTypeAttribute(Namespace:="http://www.opengis.net/gml")>  _
	<System.Diagnostics.DebuggerStepThrough()>  _
    <System.ComponentModel.DesignerCategoryAttribute("code")> _
    <Serializable()> _
    Public Class LengthType
        Inherits MeasureType
		
		Public Overrides ReadOnly Property Xml() As String
			Get
				Return Serializer.ToXml(Me, Me.GetType)
			End Get
		End Property
		
		Public Shared Shadows Function FromXml(ByVal Xml As String) As LengthType
			Return CType(Serializer.FromXml(Xml, GetType(LengthType)),LengthType)
		End Function
	End Class
	
	'''<summary>
	'''A measure value is associated with a unit of measure (uom), which is a reference to a clearly 
	'''defined standard for this type of measure. For many engineering applications, SI units, i.e., 
	'''the International System of Units (also known as Système International or SI Units) are used, 
	'''and for these unit of measure definitions see ISO 1000 (1992). Some commonly used non-SI 
	'''uom identifiers are intentionally permitted to facilitate the use of ratio or derived measures (for example, % and ppm).
	'''</summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0")>  _
	<XmlTypeAttribute(Namespace:="http://www.opengis.net/gml")>  _
	<System.Diagnostics.DebuggerStepThrough()>  _
    <System.ComponentModel.DesignerCategoryAttribute("code")> _
    <Serializable()> _
    <XmlIncludeAttribute(GetType(LengthType)), XmlIncludeAttribute(GetType(AngleType))> _
    Public Class MeasureType
		
		''' <summary>
		''' uom is an attribute typed xs:anyURI, and Value is the element text. Both are plain
		''' strings, so a number keeps its exact text, with no parsing or culture conversion.
		''' </summary>
		Private __uom As String
		
		Private __Value As String
		
		<XmlAttribute(DataType:="anyURI")>  _
		Public Property uom() As String
			Get
				Return __uom
			End Get
			Set
				__uom = Value
			End Set
		End Property
		
		''' <summary>
		''' XmlText writes this as the element's content. For example, a LengthType with Value
		''' "250.5" serialises with 250.5 as the text of its element and uom as an attribute.
		''' </summary>
		<XmlText()>  _
		Public Property Value() As String
			Get
				Return __Value
			End Get
			Set
				__Value = Value
			End Set
		End Property
		
		Public Overridable ReadOnly Property Xml() As String
			Get
				Return Serializer.ToXml(Me, Me.GetType)
			End Get
		End Property
		
		Public Shared Function FromXml(ByVal Xml As String) As MeasureType
			Return CType(Serializer.FromXml(Xml, GetType(MeasureType)),MeasureType)
		End Function
	End Class
	
	''' <summary>
	''' The .NET name carries a 1 because the gml AngleType below already uses AngleType in this
	''' namespace. XmlTypeAttribute restores the schema name AngleType, but in the xls namespace,
	''' with Angle as the root element.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0")>  _
	<XmlTypeAttribute("AngleType", Namespace:="http://www.opengis.net/xls")>  _
	<XmlRootAttribute("Angle", Namespace:="http://www.opengis.net/xls", IsNullable:=false)>  _
	<System.Diagnostics.DebuggerStepThrough()> _
    <System.ComponentModel.DesignerCategoryAttribute("code")> _
    <Serializable()> _
    Public Class AngleType1
        Inherits AbstractMeasureType
		
		''' <summary>
		''' This is declared with no DataType, so it is written as a plain string attribute, unlike
		''' the anyURI uom of MeasureType.
		''' </summary>
		Private __uom As String
		
		Public Sub New()
			MyBase.New
			' Deserialised XML without a uom attribute keeps "DecimalDegrees", because the
			' constructor runs before attributes are read.
			Me.uom = "DecimalDegrees"
		End Sub
		
		<XmlAttribute()>  _
		Public Property uom() As String
			Get
				Return __uom
			End Get
			Set
				__uom = Value
			End Set
		End Property
		
		Public Overrides ReadOnly Property Xml() As String
			Get
				Return Serializer.ToXml(Me, Me.GetType)
			End Get
		End Property
		
		Public Shared Shadows Function FromXml(ByVal Xml As String) As AngleType1
			Return CType(Serializer.FromXml(Xml, GetType(AngleType1)),AngleType1)
		End Function
	End Class
	
	'''<summary>
	'''An angle value is associated with a unit of measure (uom), which is a reference to a clearly 
	'''defined standard for this type of measure. For many engineering applications, SI units, i.e., 
	'''the International System of Units (also known as Système International or SI Units) are used, 
	'''and for these unit of measure definitions see ISO 1000 (1992). Some commonly used non-SI 
	'''uom identifiers are intentionally permitted to facilitate the use of ratio or derived measures. 
	'''They are the SI conventional units for plane angle, which are degree (°), arc-minute ('), 
	'''and arc-second ("), and allow also the use of decimal fractions of the degree (or "decimal 
	'''degrees") for navigational purposes.
	'''</summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0")>  _
	<XmlTypeAttribute(Namespace:="http://www.opengis.net/gml")>  _
	<System.Diagnostics.DebuggerStepThrough()>  _
    <System.ComponentModel.DesignerCategoryAttribute("code")> _
    <Serializable()> _
    Public Class AngleType
        Inherits MeasureType
		
		Public Overrides ReadOnly Property Xml() As String
			Get
				Return Serializer.ToXml(Me, Me.GetType)
			End Get
		End Property
		
		Public Shared Shadows Function FromXml(ByVal Xml As String) As AngleType
			Return CType(Serializer.FromXml(Xml, GetType(AngleType)),AngleType)
		End Function
	End Class
	
    '''<summary>
    '''A strongly typed collection of AbstractRingPropertyType objects.
    '''</summary>
    Public Class AbstractRingPropertyTypeCollection
        Inherits CollectionBase

        '''<summary>
        '''A strongly typed enumerator of AbstractRingPropertyType objects.
        '''</summary>
        Public Class Enumerator
            Implements IEnumerator

            ''' <summary>
            ''' This shares the collection's underlying list. Adding or removing items while
            ''' enumerating makes the next MoveNext throw InvalidOperationException.
            ''' </summary>
            Private _enumerator As IEnumerator

            Public Sub New(ByVal Collection As AbstractRingPropertyTypeCollection)
                MyBase.New()
                _enumerator = CType(Collection, CollectionBase).GetEnumerator()
            End Sub

            ''' <summary>
            ''' This is valid only after MoveNext has returned True. Before that, or past the end,
            ''' the inner enumerator throws InvalidOperationException.
            ''' </summary>
            Public Overridable ReadOnly Property Current() As AbstractRingPropertyType
                Get
                    Return CType(_enumerator.Current, AbstractRingPropertyType)
                End Get
            End Property

            ''' <summary>
            ''' The non-generic IEnumerator.Current forwards to the typed property, so both views
            ''' yield the same item.
            ''' </summary>
            Private ReadOnly Property IEnumerator_Current() As Object Implements IEnumerator.Current
                Get
                    Return Current
                End Get
            End Property

#Region "IEnumerator"
            Public Overridable Sub Reset() Implements IEnumerator.Reset
                _enumerator.Reset()
            End Sub

            Public Overridable Function MoveNext() As Boolean Implements IEnumerator.MoveNext
                Return _enumerator.MoveNext
            End Function
#End Region

        End Class


        ''' <summary>
        ''' index must lie from 0 to Count - 1, otherwise ArgumentOutOfRangeException is thrown.
        ''' Assigning Nothing is rejected by CollectionBase validation with ArgumentNullException.
        ''' </summary>
        Default Public Overridable Property Item(ByVal index As Integer) As AbstractRingPropertyType
            Get
                Return CType(List.Item(index), AbstractRingPropertyType)
            End Get
            Set(ByVal value As AbstractRingPropertyType)
                List.Item(index) = value
            End Set
        End Property


        '''<summary>
        '''Convert a AbstractRingPropertyTypeCollection to an array of AbstractRingPropertyType objects
        '''</summary>
        Public Shared Function ToArray(ByVal AbstractRingPropertyTypeCollection As AbstractRingPropertyTypeCollection) As AbstractRingPropertyType()
            ' Nothing maps to Nothing, not to an empty array. The serialising properties rely on
            ' this to leave an unset element out.
            If AbstractRingPropertyTypeCollection Is Nothing Then
                Return Nothing
            End If
            ' The result is a new array holding the same item references. Resizing or refilling it
            ' does not touch the collection, but editing an item does.
            Return CType(AbstractRingPropertyTypeCollection.InnerList.ToArray(GetType(AbstractRingPropertyType)), AbstractRingPropertyType())
        End Function


        '''<summary>
        '''Convert an array of AbstractRingPropertyType objects into a AbstractRingPropertyTypeCollection
        '''</summary>
        Public Shared Function FromArray(ByVal Array() As AbstractRingPropertyType) As AbstractRingPropertyTypeCollection
            ' This never returns Nothing: a Nothing array yields an empty collection.
            Dim c As New AbstractRingPropertyTypeCollection
            If Array Is Nothing Then
                Return c
            End If
            ' Order is kept. A Nothing entry makes CollectionBase throw ArgumentNullException
            ' partway through, and the partly filled collection is not returned.
            For Each o As AbstractRingPropertyType In Array
                c.Add(o)
            Next
            Return c
        End Function


        ''' <summary>
        ''' This returns the zero-based index the item landed at. Duplicates are accepted, and
        ''' Nothing is rejected.
        ''' </summary>
        Public Overridable Function Add(ByVal AbstractRingPropertyType As AbstractRingPropertyType) As Integer
            Return List.Add(AbstractRingPropertyType)
        End Function


        ''' <summary>
        ''' The argument must not be Nothing, and must not be this same collection. Adding to a list
        ''' while enumerating it throws InvalidOperationException on the next step.
        ''' </summary>
        Public Overridable Sub AddRange(ByVal AbstractRingPropertyTypeCollection As AbstractRingPropertyTypeCollection)
            Dim ao As AbstractRingPropertyType
            For Each ao In AbstractRingPropertyTypeCollection
                List.Add(ao)
            Next
        End Sub


        ''' <summary>
        ''' Items are matched with Equals.
        ''' </summary>
        Public Overridable Function Contains(ByVal AbstractRingPropertyType As AbstractRingPropertyType) As Boolean
            Return List.Contains(AbstractRingPropertyType)
        End Function


        ''' <summary>
        ''' This removes only the first match. An item that is not in the collection makes
        ''' CollectionBase throw ArgumentException.
        ''' </summary>
        Public Overridable Sub Remove(ByVal AbstractRingPropertyType As AbstractRingPropertyType)
            List.Remove(AbstractRingPropertyType)
        End Sub


        ''' <summary>
        ''' index may equal Count, which appends. Any larger or negative index throws
        ''' ArgumentOutOfRangeException.
        ''' </summary>
        Public Overridable Sub Insert(ByVal index As Integer, ByVal AbstractRingPropertyType As AbstractRingPropertyType)
            List.Insert(index, AbstractRingPropertyType)
        End Sub


        ''' <summary>
        ''' This returns -1 when the item is absent, and the first index when it appears more than
        ''' once.
        ''' </summary>
        Public Overridable Function IndexOf(ByVal AbstractRingPropertyType As AbstractRingPropertyType) As Integer
            Return List.IndexOf(AbstractRingPropertyType)
        End Function


        ''' <summary>
        ''' This hides the untyped GetEnumerator, so For Each over a variable of this class yields
        ''' AbstractRingPropertyType directly. Through IEnumerable, the base enumerator is used
        ''' instead.
        ''' </summary>
        Public Overridable Shadows Function GetEnumerator() As Enumerator
            Return New Enumerator(Me)
        End Function


        ''' <summary>
        ''' This serialises the collection as a whole with its runtime type. Items are written in
        ''' list order.
        ''' </summary>
        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property


        Public Shared Function FromXml(ByVal Xml As String) As AbstractRingPropertyTypeCollection
            Return CType(Serializer.FromXml(Xml, GetType(AbstractRingPropertyTypeCollection)), AbstractRingPropertyTypeCollection)
        End Function

    End Class
    '''<summary>
    '''A strongly typed collection of DirectPositionType objects.
    '''</summary>
    Public Class DirectPositionTypeCollection
        Inherits CollectionBase

        '''<summary>
        '''A strongly typed enumerator of DirectPositionType objects.
        '''</summary>
        Public Class Enumerator
            Implements IEnumerator

            Private _enumerator As IEnumerator

            Public Sub New(ByVal Collection As DirectPositionTypeCollection)
                MyBase.New()
                _enumerator = CType(Collection, CollectionBase).GetEnumerator()
            End Sub

            Public Overridable ReadOnly Property Current() As DirectPositionType
                Get
                    Return CType(_enumerator.Current, DirectPositionType)
                End Get
            End Property

            Private ReadOnly Property IEnumerator_Current() As Object Implements IEnumerator.Current
                Get
                    Return Current
                End Get
            End Property

#Region "IEnumerator"
            Public Overridable Sub Reset() Implements IEnumerator.Reset
                _enumerator.Reset()
            End Sub

            Public Overridable Function MoveNext() As Boolean Implements IEnumerator.MoveNext
                Return _enumerator.MoveNext
            End Function
#End Region

        End Class


        Default Public Overridable Property Item(ByVal index As Integer) As DirectPositionType
            Get
                Return CType(List.Item(index), DirectPositionType)
            End Get
            Set(ByVal value As DirectPositionType)
                List.Item(index) = value
            End Set
        End Property


        '''<summary>
        '''Convert a DirectPositionTypeCollection to an array of DirectPositionType objects
        '''</summary>
        Public Shared Function ToArray(ByVal DirectPositionTypeCollection As DirectPositionTypeCollection) As DirectPositionType()
            If DirectPositionTypeCollection Is Nothing Then
                Return Nothing
            End If
            ' Order is preserved, so for an envelope the lower corner stays ahead of the upper
            ' one.
            Return CType(DirectPositionTypeCollection.InnerList.ToArray(GetType(DirectPositionType)), DirectPositionType())
        End Function


        '''<summary>
        '''Convert an array of DirectPositionType objects into a DirectPositionTypeCollection
        '''</summary>
        Public Shared Function FromArray(ByVal Array() As DirectPositionType) As DirectPositionTypeCollection
            Dim c As New DirectPositionTypeCollection
            If Array Is Nothing Then
                Return c
            End If
            ' A Nothing position throws ArgumentNullException here, just as in Add.
            For Each o As DirectPositionType In Array
                c.Add(o)
            Next
            Return c
        End Function


        Public Overridable Function Add(ByVal DirectPositionType As DirectPositionType) As Integer
            Return List.Add(DirectPositionType)
        End Function


        Public Overridable Sub AddRange(ByVal DirectPositionTypeCollection As DirectPositionTypeCollection)
            Dim ao As DirectPositionType
            ' Passing this same collection throws InvalidOperationException once the first item is
            ' added.
            For Each ao In DirectPositionTypeCollection
                List.Add(ao)
            Next
        End Sub


        Public Overridable Function Contains(ByVal DirectPositionType As DirectPositionType) As Boolean
            Return List.Contains(DirectPositionType)
        End Function


        Public Overridable Sub Remove(ByVal DirectPositionType As DirectPositionType)
            List.Remove(DirectPositionType)
        End Sub


        Public Overridable Sub Insert(ByVal index As Integer, ByVal DirectPositionType As DirectPositionType)
            List.Insert(index, DirectPositionType)
        End Sub


        Public Overridable Function IndexOf(ByVal DirectPositionType As DirectPositionType) As Integer
            Return List.IndexOf(DirectPositionType)
        End Function


        Public Overridable Shadows Function GetEnumerator() As Enumerator
            Return New Enumerator(Me)
        End Function


        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property


        Public Shared Function FromXml(ByVal Xml As String) As DirectPositionTypeCollection
            Return CType(Serializer.FromXml(Xml, GetType(DirectPositionTypeCollection)), DirectPositionTypeCollection)
        End Function

    End Class
    '''<summary>
    '''A strongly typed collection of String objects.
    '''</summary>
    Public Class StringCollection
        Inherits CollectionBase

        '''<summary>
        '''A strongly typed enumerator of String objects.
        '''</summary>
        Public Class Enumerator
            Implements IEnumerator

            Private _enumerator As IEnumerator

            Public Sub New(ByVal Collection As StringCollection)
                MyBase.New()
                _enumerator = CType(Collection, CollectionBase).GetEnumerator()
            End Sub

            Public Overridable ReadOnly Property Current() As String
                Get
                    Return CType(_enumerator.Current, String)
                End Get
            End Property

            Private ReadOnly Property IEnumerator_Current() As Object Implements IEnumerator.Current
                Get
                    Return Current
                End Get
            End Property

#Region "IEnumerator"
            Public Overridable Sub Reset() Implements IEnumerator.Reset
                _enumerator.Reset()
            End Sub

            Public Overridable Function MoveNext() As Boolean Implements IEnumerator.MoveNext
                Return _enumerator.MoveNext
            End Function
#End Region

        End Class


        ''' <summary>
        ''' Nothing cannot be stored: CollectionBase rejects it on Add, Insert and set.
        ''' </summary>
        Default Public Overridable Property Item(ByVal index As Integer) As String
            Get
                Return CType(List.Item(index), String)
            End Get
            Set(ByVal value As String)
                List.Item(index) = value
            End Set
        End Property


        '''<summary>
        '''Convert a StringCollection to an array of String objects
        '''</summary>
        Public Shared Function ToArray(ByVal StringCollection As StringCollection) As String()
            If StringCollection Is Nothing Then
                Return Nothing
            End If
            ' The copy is a new String array, in list order.
            Return CType(StringCollection.InnerList.ToArray(GetType(String)), String())
        End Function


        '''<summary>
        '''Convert an array of String objects into a StringCollection
        '''</summary>
        Public Shared Function FromArray(ByVal Array() As String) As StringCollection
            Dim c As New StringCollection
            If Array Is Nothing Then
                Return c
            End If
            For Each o As String In Array
                c.Add(o)
            Next
            Return c
        End Function


        Public Overridable Function Add(ByVal [string] As String) As Integer
            Return List.Add([string])
        End Function


        Public Overridable Sub AddRange(ByVal StringCollection As StringCollection)
            Dim ao As String
            For Each ao In StringCollection
                List.Add(ao)
            Next
        End Sub


        ''' <summary>
        ''' String.Equals is used, so matching is by value and case-sensitive.
        ''' </summary>
        Public Overridable Function Contains(ByVal [string] As String) As Boolean
            Return List.Contains([string])
        End Function


        Public Overridable Sub Remove(ByVal [string] As String)
            List.Remove([string])
        End Sub


        Public Overridable Sub Insert(ByVal index As Integer, ByVal [string] As String)
            List.Insert(index, [string])
        End Sub


        Public Overridable Function IndexOf(ByVal [string] As String) As Integer
            Return List.IndexOf([string])
        End Function


        Public Overridable Shadows Function GetEnumerator() As Enumerator
            Return New Enumerator(Me)
        End Function


        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property


        Public Shared Function FromXml(ByVal Xml As String) As StringCollection
            Return CType(Serializer.FromXml(Xml, GetType(StringCollection)), StringCollection)
        End Function

    End Class
    '''<summary>
    '''A strongly typed collection of PolygonPropertyType objects.
    '''</summary>
    Public Class PolygonPropertyTypeCollection
        Inherits CollectionBase

        '''<summary>
        '''A strongly typed enumerator of PolygonPropertyType objects.
        '''</summary>
        Public Class Enumerator
            Implements IEnumerator

            Private _enumerator As IEnumerator

            Public Sub New(ByVal Collection As PolygonPropertyTypeCollection)
                MyBase.New()
                _enumerator = CType(Collection, CollectionBase).GetEnumerator()
            End Sub

            Public Overridable ReadOnly Property Current() As PolygonPropertyType
                Get
                    Return CType(_enumerator.Current, PolygonPropertyType)
                End Get
            End Property

            Private ReadOnly Property IEnumerator_Current() As Object Implements IEnumerator.Current
                Get
                    Return Current
                End Get
            End Property

#Region "IEnumerator"
            Public Overridable Sub Reset() Implements IEnumerator.Reset
                _enumerator.Reset()
            End Sub

            Public Overridable Function MoveNext() As Boolean Implements IEnumerator.MoveNext
                Return _enumerator.MoveNext
            End Function
#End Region

        End Class


        Default Public Overridable Property Item(ByVal index As Integer) As PolygonPropertyType
            Get
                Return CType(List.Item(index), PolygonPropertyType)
            End Get
            Set(ByVal value As PolygonPropertyType)
                List.Item(index) = value
            End Set
        End Property


        '''<summary>
        '''Convert a PolygonPropertyTypeCollection to an array of PolygonPropertyType objects
        '''</summary>
        Public Shared Function ToArray(ByVal PolygonPropertyTypeCollection As PolygonPropertyTypeCollection) As PolygonPropertyType()
            If PolygonPropertyTypeCollection Is Nothing Then
                Return Nothing
            End If
            ' Nothing in maps to Nothing out, which keeps polygonMember absent from a MultiPolygon
            ' that was never touched.
            Return CType(PolygonPropertyTypeCollection.InnerList.ToArray(GetType(PolygonPropertyType)), PolygonPropertyType())
        End Function


        '''<summary>
        '''Convert an array of PolygonPropertyType objects into a PolygonPropertyTypeCollection
        '''</summary>
        Public Shared Function FromArray(ByVal Array() As PolygonPropertyType) As PolygonPropertyTypeCollection
            Dim c As New PolygonPropertyTypeCollection
            If Array Is Nothing Then
                Return c
            End If
            For Each o As PolygonPropertyType In Array
                c.Add(o)
            Next
            Return c
        End Function


        Public Overridable Function Add(ByVal PolygonPropertyType As PolygonPropertyType) As Integer
            Return List.Add(PolygonPropertyType)
        End Function


        Public Overridable Sub AddRange(ByVal PolygonPropertyTypeCollection As PolygonPropertyTypeCollection)
            Dim ao As PolygonPropertyType
            For Each ao In PolygonPropertyTypeCollection
                List.Add(ao)
            Next
        End Sub


        Public Overridable Function Contains(ByVal PolygonPropertyType As PolygonPropertyType) As Boolean
            Return List.Contains(PolygonPropertyType)
        End Function


        Public Overridable Sub Remove(ByVal PolygonPropertyType As PolygonPropertyType)
            List.Remove(PolygonPropertyType)
        End Sub


        Public Overridable Sub Insert(ByVal index As Integer, ByVal PolygonPropertyType As PolygonPropertyType)
            List.Insert(index, PolygonPropertyType)
        End Sub


        Public Overridable Function IndexOf(ByVal PolygonPropertyType As PolygonPropertyType) As Integer
            Return List.IndexOf(PolygonPropertyType)
        End Function


        Public Overridable Shadows Function GetEnumerator() As Enumerator
            Return New Enumerator(Me)
        End Function


        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType)
            End Get
        End Property


        Public Shared Function FromXml(ByVal Xml As String) As PolygonPropertyTypeCollection
            Return CType(Serializer.FromXml(Xml, GetType(PolygonPropertyTypeCollection)), PolygonPropertyTypeCollection)
        End Function

    End Class
	
	'''<summary>
	'''The GeocodeRequest element represents the specific parameters of the GeocodeRequest. 
	'''It contains a list of one or more addresses to be geocoded and the type of geocoding 
	'''requested (path or spatial).
	'''</summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0")>  _
	<XmlTypeAttribute(Namespace:="http://www.opengis.net/xls")>  _
	<System.Diagnostics.DebuggerStepThrough()> _
    <System.ComponentModel.DesignerCategoryAttribute("code")> _
    <XmlRootAttribute("GeocodeRequest", Namespace:="http://www.opengis.net/xls", IsNullable:=false)> _
    <Serializable()> _
    Public Class GeocodeRequestType
        Inherits AbstractRequestParametersType
		
		''' <summary>
		''' Each AddressType becomes its own Address element directly under GeocodeRequest, in
		''' collection order, with no wrapper element. A request whose list was never read writes no
		''' Address at all.
		''' </summary>
		Private __Address As AddressTypeCollection
		
		<XmlIgnore()>  _
		Public Property Address() As AddressTypeCollection
			Get
				If __Address Is Nothing Then
					__Address = New AddressTypeCollection
				End If
				Return __Address
			End Get
			Set
				__Address = Value
			End Set
		End Property
		
		<XmlElement("Address", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
		Public Property _Address() As AddressType()
			Get
				Return AddressTypeCollection.ToArray(__Address)
			End Get
			Set
				__Address = AddressTypeCollection.FromArray(value)
			End Set
		End Property
		
		Public Overrides ReadOnly Property Xml() As String
			Get
				Return Serializer.ToXml(Me, Me.GetType)
			End Get
		End Property
		
		Public Shared Shadows Function FromXml(ByVal Xml As String) As GeocodeRequestType
			Return CType(Serializer.FromXml(Xml, GetType(GeocodeRequestType)),GeocodeRequestType)
		End Function
		
        ''' <summary>
        ''' The getter is constant and the setter discards its input. Every serialised request
        ''' therefore carries this xsi:schemaLocation, and reading XML never changes it. Shadows
        ''' hides any member of the same name in the base type.
        ''' </summary>
        <XmlAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")> _
        Public Overridable Shadows Property schemaLocation() As String
            Get
                Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/LocationUtilityService.xsd"
            End Get
            Set(ByVal value As String)
            End Set
        End Property
	End Class
	
    '''<summary>
    '''A geocoded address is defined by component Point, Address and GeocodeMatchCode elements. 
    '''The geocoded Point represents the geocoded location of the Address.
    '''</summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0")>  _
	<XmlTypeAttribute(Namespace:="http://www.opengis.net/xls")>  _
	<System.Diagnostics.DebuggerStepThrough()> _
    <System.ComponentModel.DesignerCategoryAttribute("code")> _
    <Serializable()> _
    Public Class GeocodedAddressType
		
		''' <summary>
		''' Point, Address and GeocodeMatchCode follow the lazy and raw property pair. Reading a
		''' lazy getter, even just to inspect it, creates an empty child that will then be written
		''' out.
		''' </summary>
		Private __Point As PointType
		
		Private __Address As AddressType
		
		Private __GeocodeMatchCode As GeocodingQOSType
		
		<XmlIgnore()>  _
		Public Property Point() As PointType
			Get
				If __Point Is Nothing Then
					__Point = New PointType
				End If
				Return __Point
			End Get
			Set
				__Point = Value
			End Set
		End Property
		
		''' <summary>
		''' The Namespace here keeps the element qualified as gml:Point, even though this type
		''' belongs to xls.
		''' </summary>
		<XmlElement("Point", Namespace:="http://www.opengis.net/gml", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
		Public Property _Point() As PointType
			Get
				Return __Point
			End Get
			Set
				__Point = Value
			End Set
		End Property
		
		<XmlIgnore()>  _
		Public Property Address() As AddressType
			Get
				If __Address Is Nothing Then
					__Address = New AddressType
				End If
				Return __Address
			End Get
			Set
				__Address = Value
			End Set
		End Property
		
		<XmlElement("Address", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
		Public Property _Address() As AddressType
			Get
				Return __Address
			End Get
			Set
				__Address = Value
			End Set
		End Property
		
		<XmlIgnore()>  _
		Public Property GeocodeMatchCode() As GeocodingQOSType
			Get
				If __GeocodeMatchCode Is Nothing Then
					__GeocodeMatchCode = New GeocodingQOSType
				End If
				Return __GeocodeMatchCode
			End Get
			Set
				__GeocodeMatchCode = Value
			End Set
		End Property
		
		''' <summary>
		''' This returns the raw field, so a result parsed without a GeocodeMatchCode element leaves
		''' it Nothing until the lazy getter is read.
		''' </summary>
		<XmlElement("GeocodeMatchCode", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
		Public Property _GeocodeMatchCode() As GeocodingQOSType
			Get
				Return __GeocodeMatchCode
			End Get
			Set
				__GeocodeMatchCode = Value
			End Set
		End Property
		
		Public Overridable ReadOnly Property Xml() As String
			Get
				Return Serializer.ToXml(Me, Me.GetType)
			End Get
		End Property
		
		Public Shared Function FromXml(ByVal Xml As String) As GeocodedAddressType
			Return CType(Serializer.FromXml(Xml, GetType(GeocodedAddressType)),GeocodedAddressType)
		End Function
	End Class
End Namespace
