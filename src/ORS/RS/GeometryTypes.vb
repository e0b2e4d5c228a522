Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Collections
Imports System.Diagnostics
Imports System.Xml.Serialization

Namespace ORS.RS

''' <summary>
''' Abstraktes Element, von dem alle Aggregate abgelite
'''             
'''       
''' </summary>
<Serializable(), _
XmlInclude(GetType(MultiPolygonType)), _
XmlType(Namespace:="http://www.opengis.net/gml"), _
DesignerCategory("code"), _
DebuggerStepThrough(), _
System.CodeDom.Compiler.GeneratedCode("Director", "0.0.57.0")> _
Public MustInherit Class AbstractGeometricAggregateType
    Inherits AbstractGeometryType
    
    ''' <summary>
    ''' Me.GetType lets the runtime type drive the output, so an instance held through a base
    ''' reference still writes its own members.
    ''' </summary>
    Public Overrides ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    
    ''' <summary>
    ''' Shared members cannot be overridden, so each class shadows FromXml. The class name used in
    ''' the call decides which type is requested.
    ''' </summary>
    Public Shared Shadows Function FromXml(ByVal Xml As String) As AbstractGeometricAggregateType
        Return CType(Serializer.FromXml(Xml, GetType(AbstractGeometricAggregateType)),AbstractGeometricAggregateType)
    End Function
End Class

<Serializable(), _
XmlType(Namespace:="http://www.opengis.net/gml"), _
DesignerCategory("code"), _
DebuggerStepThrough(), _
System.CodeDom.Compiler.GeneratedCode("Director", "0.0.57.0")> _
Public Class MultiPolygonType
    Inherits AbstractGeometricAggregateType
    
    Private __polygonMember As PolygonPropertyTypeCollection
    
    ''' <summary>
    ''' This array view and the XmlIgnore collection share one backing field. Setting either
    ''' replaces it, so a collection fetched earlier from polygonMember is detached once the
    ''' serializer sets this array on read.
    ''' </summary>
    <XmlElement("polygonMember", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _polygonMember() As PolygonPropertyType()
        Get
            ' ToArray returns a copy, so storing into the returned array does not change the
            ' collection. It returns Nothing while the field is unset, which keeps the element out
            ' of the output.
            Return PolygonPropertyTypeCollection.ToArray(Me.__polygonMember)
        End Get
        Set
            ' FromArray turns Nothing into an empty collection, so after setting Nothing the
            ' getter returns an empty array, not Nothing.
            Me.__polygonMember = PolygonPropertyTypeCollection.FromArray(Value)
        End Set
    End Property
    
    ''' <summary>
    ''' Reading this stores an empty collection. An empty array writes no polygonMember elements, so
    ''' the output is unchanged by the read.
    ''' </summary>
    <XmlIgnore()> _
    Public Property polygonMember() As PolygonPropertyTypeCollection
        Get
            If (Me.__polygonMember Is Nothing) Then
                Me.__polygonMember = New PolygonPropertyTypeCollection
            End If
            Return Me.__polygonMember
        End Get
        Set
            Me.__polygonMember = Value
        End Set
    End Property
    
    Public Overrides ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    
    Public Shared Shadows Function FromXml(ByVal Xml As String) As MultiPolygonType
        Return CType(Serializer.FromXml(Xml, GetType(MultiPolygonType)),MultiPolygonType)
    End Function
End Class

<Serializable(), _
XmlType(Namespace:="http://www.opengis.net/gml"), _
DesignerCategory("code"), _
DebuggerStepThrough(), _
System.CodeDom.Compiler.GeneratedCode("Director", "0.0.57.0")> _
Public Class PolygonPropertyType
    
    Private __Polygon As PolygonType
    
    <XmlElement("Polygon", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _Polygon() As PolygonType
        Get
            Return Me.__Polygon
        End Get
        Set
            Me.__Polygon = Value
        End Set
    End Property
    
    ''' <summary>
    ''' Reading Polygon stores a new empty PolygonType when none is set, so a mere read makes an
    ''' empty Polygon element appear in the output. Read _Polygon to test whether one is present.
    ''' </summary>
    <XmlIgnore()> _
    Public Property Polygon() As PolygonType
        Get
            If (Me.__Polygon Is Nothing) Then
                Me.__Polygon = New PolygonType
            End If
            Return Me.__Polygon
        End Get
        Set
            Me.__Polygon = Value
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

''' <summary>
''' The type lives in the GML namespace, but as a document root it is written as BoundingBox in the
''' XLS namespace.
''' </summary>
<Serializable(), _
XmlType(Namespace:="http://www.opengis.net/gml"), _
XmlRoot("BoundingBox", Namespace:="http://www.opengis.net/xls", IsNullable:=false), _
DesignerCategory("code"), _
DebuggerStepThrough(), _
System.CodeDom.Compiler.GeneratedCode("Director", "0.0.57.0")> _
Public Class EnvelopeType
    Inherits AbstractGeometryType
    
    Private __pos As DirectPositionTypeCollection
    
    <XmlElement("pos", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _pos() As DirectPositionType()
        Get
            Return DirectPositionTypeCollection.ToArray(Me.__pos)
        End Get
        Set
            Me.__pos = DirectPositionTypeCollection.FromArray(Value)
        End Set
    End Property
    
    ''' <summary>
    ''' Positions keep the order they were added in, and no count is enforced here. Reading this
    ''' property when nothing is set stores an empty collection.
    ''' </summary>
    <XmlIgnore()> _
    Public Property pos() As DirectPositionTypeCollection
        Get
            If (Me.__pos Is Nothing) Then
                Me.__pos = New DirectPositionTypeCollection
            End If
            Return Me.__pos
        End Get
        Set
            Me.__pos = Value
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

''' <summary>
''' This class adds no members. It differs from the arc only in the XML type name and inherits the
''' arc defaults.
''' </summary>
<Serializable(), _
XmlType(Namespace:="http://www.opengis.net/gml"), _
DesignerCategory("code"), _
DebuggerStepThrough(), _
System.CodeDom.Compiler.GeneratedCode("Director", "0.0.57.0")> _
Public Class CircleByCenterPointType
    Inherits ArcByCenterPointType
    
    Public Overrides ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    
    Public Shared Shadows Function FromXml(ByVal Xml As String) As CircleByCenterPointType
        Return CType(Serializer.FromXml(Xml, GetType(CircleByCenterPointType)),CircleByCenterPointType)
    End Function
End Class

<Serializable(), _
XmlInclude(GetType(CircleByCenterPointType)), _
XmlType(Namespace:="http://www.opengis.net/gml"), _
DesignerCategory("code"), _
DebuggerStepThrough(), _
System.CodeDom.Compiler.GeneratedCode("Director", "0.0.57.0")> _
Public Class ArcByCenterPointType
    Inherits AbstractCurveSegmentType
    
    Private __pos As DirectPositionType
    
    Private __radius As LengthType
    
    Private __startAngle As AngleType
    
    Private __endAngle As AngleType
    
    Private __interpolation As CurveInterpolationType
    
    Private __interpolationSpecified As Boolean
    
    ''' <summary>
    ''' numArc is kept as text. The "integer" data type only names the schema type, and nothing here
    ''' checks that the text is a number.
    ''' </summary>
    Private __numArc As String
    
    Public Sub New()
        MyBase.New
        ' This goes through the property so that interpolationSpecified becomes True as well. The
        ' attribute is then written by default, and XML without it leaves this default in place on
        ' read.
        Me.interpolation = CurveInterpolationType.circularArcCenterPointWithRadius
        ' An arc defaults to a count of one. CircleByCenterPointType inherits this default and the
        ' interpolation default.
        Me.numArc = "1"
    End Sub
    
    <XmlElement("pos", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _pos() As DirectPositionType
        Get
            Return Me.__pos
        End Get
        Set
            Me.__pos = Value
        End Set
    End Property
    
    <XmlIgnore()> _
    Public Property pos() As DirectPositionType
        Get
            ' Reading pos when unset stores an empty DirectPositionType, which is then written as
            ' an empty pos element. Use _pos to test for presence.
            If (Me.__pos Is Nothing) Then
                Me.__pos = New DirectPositionType
            End If
            Return Me.__pos
        End Get
        Set
            Me.__pos = Value
        End Set
    End Property
    
    <XmlElement("radius", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _radius() As LengthType
        Get
            Return Me.__radius
        End Get
        Set
            Me.__radius = Value
        End Set
    End Property
    
    <XmlIgnore()> _
    Public Property radius() As LengthType
        Get
            ' Reading radius when unset stores an empty LengthType, which is written with no text
            ' and no unit.
            If (Me.__radius Is Nothing) Then
                Me.__radius = New LengthType
            End If
            Return Me.__radius
        End Get
        Set
            Me.__radius = Value
        End Set
    End Property
    
    <XmlElement("startAngle", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _startAngle() As AngleType
        Get
            Return Me.__startAngle
        End Get
        Set
            Me.__startAngle = Value
        End Set
    End Property
    
    <XmlIgnore()> _
    Public Property startAngle() As AngleType
        Get
            ' Reading startAngle when unset stores an empty AngleType, which then appears in the
            ' output.
            If (Me.__startAngle Is Nothing) Then
                Me.__startAngle = New AngleType
            End If
            Return Me.__startAngle
        End Get
        Set
            Me.__startAngle = Value
        End Set
    End Property
    
    <XmlElement("endAngle", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _endAngle() As AngleType
        Get
            Return Me.__endAngle
        End Get
        Set
            Me.__endAngle = Value
        End Set
    End Property
    
    <XmlIgnore()> _
    Public Property endAngle() As AngleType
        Get
            ' Reading endAngle when unset stores an empty AngleType, which then appears in the
            ' output.
            If (Me.__endAngle Is Nothing) Then
                Me.__endAngle = New AngleType
            End If
            Return Me.__endAngle
        End Get
        Set
            Me.__endAngle = Value
        End Set
    End Property
    
    <XmlAttribute()> _
    Public Property interpolation() As CurveInterpolationType
        Get
            Return Me.__interpolation
        End Get
        Set
            Me.__interpolation = Value
            ' Any assignment marks the attribute as present. To leave it out, set
            ' interpolationSpecified to False after the value.
            Me.interpolationSpecified = true
        End Set
    End Property
    
    ''' <summary>
    ''' The serializer finds this flag by its name and writes interpolation only while it is True.
    ''' </summary>
    <XmlIgnore()> _
    Public Property interpolationSpecified() As Boolean
        Get
            Return Me.__interpolationSpecified
        End Get
        Set
            Me.__interpolationSpecified = Value
        End Set
    End Property
    
    <XmlAttribute(DataType:="integer")> _
    Public Property numArc() As String
        Get
            Return Me.__numArc
        End Get
        Set
            Me.__numArc = Value
        End Set
    End Property
    
    Public Overrides ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    
    Public Shared Shadows Function FromXml(ByVal Xml As String) As ArcByCenterPointType
        Return CType(Serializer.FromXml(Xml, GetType(ArcByCenterPointType)),ArcByCenterPointType)
    End Function
End Class

''' <summary>
''' Both segment subclasses are listed so that a member declared as the abstract segment can carry
''' either one.
''' </summary>
<Serializable(), _
XmlInclude(GetType(ArcByCenterPointType)), _
XmlInclude(GetType(CircleByCenterPointType)), _
XmlType(Namespace:="http://www.opengis.net/gml"), _
DesignerCategory("code"), _
DebuggerStepThrough(), _
System.CodeDom.Compiler.GeneratedCode("Director", "0.0.57.0")> _
Public MustInherit Class AbstractCurveSegmentType
    
    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    
    Public Shared Function FromXml(ByVal Xml As String) As AbstractCurveSegmentType
        Return CType(Serializer.FromXml(Xml, GetType(AbstractCurveSegmentType)),AbstractCurveSegmentType)
    End Function
End Class

<Serializable(), _
DebuggerStepThrough(), _
System.CodeDom.Compiler.GeneratedCode("Director", "0.0.57.0"), _
XmlType(Namespace:="http://www.opengis.net/gml"), _
DesignerCategory("code")> _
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

''' <summary>
''' The XmlInclude entries let a member declared as MeasureType hold an AngleType or LengthType,
''' written with xsi:type.
''' </summary>
<Serializable(), _
XmlType(Namespace:="http://www.opengis.net/gml"), _
DesignerCategory("code"), _
XmlInclude(GetType(AngleType)), _
DebuggerStepThrough(), _
System.CodeDom.Compiler.GeneratedCode("Director", "0.0.57.0"), _
XmlInclude(GetType(LengthType))> _
Public Class MeasureType
    
    Private __uom As String
    
    Private __Value As String
    
    ''' <summary>
    ''' uom is written as an anyURI attribute. Nothing leaves the attribute out, and no unit is
    ''' assumed here.
    ''' </summary>
    <XmlAttribute(DataType:="anyURI")> _
    Public Property uom() As String
        Get
            Return Me.__uom
        End Get
        Set
            Me.__uom = Value
        End Set
    End Property
    
    ''' <summary>
    ''' The measured number is kept as the element text, unparsed. Nothing yields an element with no
    ''' text.
    ''' </summary>
    <XmlText()> _
    Public Property Value() As String
        Get
            Return Me.__Value
        End Get
        Set
            Me.__Value = Value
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
''' The suffix only separates this class from the GML AngleType. TypeName keeps the XML type name
''' AngleType in the XLS namespace.
''' </summary>
<Serializable(), _
XmlType(Namespace:="http://www.opengis.net/xls", TypeName:="AngleType"), _
System.CodeDom.Compiler.GeneratedCode("Director", "0.0.57.0"), _
XmlRoot("Angle", Namespace:="http://www.opengis.net/xls", IsNullable:=false), _
DesignerCategory("code"), _
DebuggerStepThrough()> _
Public Class AngleType1
    Inherits AbstractMeasureType
    
    Private __uom As String
    
    Public Sub New()
        MyBase.New
        ' New angles carry DecimalDegrees unless uom is changed. Setting Nothing drops the
        ' attribute.
        Me.uom = "DecimalDegrees"
    End Sub
    
    <XmlAttribute()> _
    Public Property uom() As String
        Get
            Return Me.__uom
        End Get
        Set
            Me.__uom = Value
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

<Serializable(), _
XmlType(Namespace:="http://www.opengis.net/gml"), _
System.CodeDom.Compiler.GeneratedCode("Director", "0.0.57.0"), _
DesignerCategory("code"), _
DebuggerStepThrough()> _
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

''' <summary>
''' This is a typed wrapper over CollectionBase for XML array members. The typed Item, Add and
''' enumerator shadow or sit beside the object-typed base members.
''' </summary>
Public Class AbstractRingPropertyTypeCollection
    Inherits System.Collections.CollectionBase
    
    
    ''' <summary>
    ''' An index outside 0 to Count-1 throws. Set replaces the element in place.
    ''' </summary>
    Default Public Overridable Shadows Property Item(ByVal index As Integer) As AbstractRingPropertyType
        Get
            Return CType(List(index),AbstractRingPropertyType)
        End Get
        Set
            List(index) = value
        End Set
    End Property
    
    ''' <summary>
    ''' Nothing maps to Nothing, so "never set" stays distinct from "empty". Otherwise the result is
    ''' a new typed array holding the same element references.
    ''' </summary>
    Public Shared Function ToArray(ByVal AbstractRingPropertyTypeCollection As AbstractRingPropertyTypeCollection) As AbstractRingPropertyType()
        If (AbstractRingPropertyTypeCollection Is Nothing) Then
            Return Nothing
        End If
        Return CType(AbstractRingPropertyTypeCollection.InnerList.ToArray(GetType(AbstractRingPropertyType)),AbstractRingPropertyType())
    End Function
    
    ''' <summary>
    ''' Nothing yields an empty collection, never Nothing.
    ''' </summary>
    Public Shared Function FromArray(ByVal Array() As AbstractRingPropertyType) As AbstractRingPropertyTypeCollection
        Dim C As AbstractRingPropertyTypeCollection = New AbstractRingPropertyTypeCollection
        If (Array Is Nothing) Then
            Return C
        End If
        Dim i As Integer
        ' Elements are copied in array order. CollectionBase rejects Nothing, so an array holding
        ' a Nothing element throws here.
        For i = 0 To Array.GetLength(0)-1
            C.Add(Array(i))
        Next i
        Return C
    End Function
    
    Public Overridable Function Add(ByVal AbstractRingPropertyType As AbstractRingPropertyType) As Integer
        Return List.Add(AbstractRingPropertyType)
    End Function
    
    ''' <summary>
    ''' A Nothing argument throws. Passing the collection itself also throws once it is non-empty,
    ''' because adding changes the list under the running enumerator.
    ''' </summary>
    Public Overridable Sub AddRange(ByVal AbstractRingPropertyTypeCollection As AbstractRingPropertyTypeCollection)
        Dim e As IEnumerator = AbstractRingPropertyTypeCollection.GetEnumerator
        Dim o As AbstractRingPropertyType
        Do While e.MoveNext
            o = CType(e.Current,AbstractRingPropertyType)
            List.Add(o)
        Loop
    End Sub
    
    Public Overridable Function Contains(ByVal AbstractRingPropertyType As AbstractRingPropertyType) As Boolean
        Return List.Contains(AbstractRingPropertyType)
    End Function
    
    Public Overridable Sub Remove(ByVal AbstractRingPropertyType As AbstractRingPropertyType)
        List.Remove(AbstractRingPropertyType)
    End Sub
    
    ''' <summary>
    ''' The index may equal Count, which appends.
    ''' </summary>
    Public Overridable Sub Insert(ByVal index As Integer, ByVal AbstractRingPropertyType As AbstractRingPropertyType)
        List.Insert(index, AbstractRingPropertyType)
    End Sub
    
    Public Overridable Function IndexOf(ByVal AbstractRingPropertyType As AbstractRingPropertyType) As Integer
        Return List.IndexOf(AbstractRingPropertyType)
    End Function
    
    ''' <summary>
    ''' This shadows the base GetEnumerator so that For Each yields typed items.
    ''' </summary>
    Public Overridable Shadows Function GetEnumerator() As Enumerator
        Return New Enumerator(Me)
    End Function
    
    Public Class Enumerator
        Implements System.Collections.IEnumerator
        
        Private _enumerator As IEnumerator
        
        Public Sub New(ByVal Collection As AbstractRingPropertyTypeCollection)
            ' DirectCast to CollectionBase calls the base enumerator. Calling GetEnumerator on the
            ' typed collection would reach the shadowing method again, which builds a new
            ' Enumerator, and so on without end.
            Me._enumerator = DirectCast(Collection, System.Collections.CollectionBase).GetEnumerator
        End Sub
        
        Public Overridable ReadOnly Property Current() As AbstractRingPropertyType
            Get
                Return CType(Me._enumerator.Current,AbstractRingPropertyType)
            End Get
        End Property
        
        Private ReadOnly Property IEnumerator_Current() As Object Implements IEnumerator.Current
            Get
                Return Me.Current
            End Get
        End Property
        
        Public Overridable Sub Reset() Implements IEnumerator.Reset
            Me._enumerator.Reset
        End Sub
        
        Public Overridable Function MoveNext() As Boolean Implements IEnumerator.MoveNext
            Return Me._enumerator.MoveNext
        End Function
    End Class
    
    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    
    Public Shared Function FromXml(ByVal Xml As String) As AbstractRingPropertyTypeCollection
        Return CType(Serializer.FromXml(Xml, GetType(AbstractRingPropertyTypeCollection)),AbstractRingPropertyTypeCollection)
    End Function
End Class

Public Class DirectPositionTypeCollection
    Inherits System.Collections.CollectionBase
    
    
    Default Public Overridable Shadows Property Item(ByVal index As Integer) As DirectPositionType
        Get
            Return CType(List(index),DirectPositionType)
        End Get
        Set
            List(index) = value
        End Set
    End Property
    
    ''' <summary>
    ''' Nothing maps to Nothing. Otherwise a new typed array is returned, and edits to it do not
    ''' reach the collection.
    ''' </summary>
    Public Shared Function ToArray(ByVal DirectPositionTypeCollection As DirectPositionTypeCollection) As DirectPositionType()
        If (DirectPositionTypeCollection Is Nothing) Then
            Return Nothing
        End If
        Return CType(DirectPositionTypeCollection.InnerList.ToArray(GetType(DirectPositionType)),DirectPositionType())
    End Function
    
    ''' <summary>
    ''' Nothing yields an empty collection. A Nothing element in the array throws when it is added.
    ''' </summary>
    Public Shared Function FromArray(ByVal Array() As DirectPositionType) As DirectPositionTypeCollection
        Dim C As DirectPositionTypeCollection = New DirectPositionTypeCollection
        If (Array Is Nothing) Then
            Return C
        End If
        Dim i As Integer
        For i = 0 To Array.GetLength(0)-1
            C.Add(Array(i))
        Next i
        Return C
    End Function
    
    Public Overridable Function Add(ByVal DirectPositionType As DirectPositionType) As Integer
        Return List.Add(DirectPositionType)
    End Function
    
    ''' <summary>
    ''' A Nothing argument throws, and so does passing the collection itself when it is non-empty.
    ''' </summary>
    Public Overridable Sub AddRange(ByVal DirectPositionTypeCollection As DirectPositionTypeCollection)
        Dim e As IEnumerator = DirectPositionTypeCollection.GetEnumerator
        Dim o As DirectPositionType
        Do While e.MoveNext
            o = CType(e.Current,DirectPositionType)
            List.Add(o)
        Loop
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
    
    Public Class Enumerator
        Implements System.Collections.IEnumerator
        
        Private _enumerator As IEnumerator
        
        Public Sub New(ByVal Collection As DirectPositionTypeCollection)
            ' The cast to CollectionBase avoids the shadowing GetEnumerator, which would recurse
            ' back into this constructor.
            Me._enumerator = DirectCast(Collection, System.Collections.CollectionBase).GetEnumerator
        End Sub
        
        Public Overridable ReadOnly Property Current() As DirectPositionType
            Get
                Return CType(Me._enumerator.Current,DirectPositionType)
            End Get
        End Property
        
        Private ReadOnly Property IEnumerator_Current() As Object Implements IEnumerator.Current
            Get
                Return Me.Current
            End Get
        End Property
        
        Public Overridable Sub Reset() Implements IEnumerator.Reset
            Me._enumerator.Reset
        End Sub
        
        Public Overridable Function MoveNext() As Boolean Implements IEnumerator.MoveNext
            Return Me._enumerator.MoveNext
        End Function
    End Class
    
    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    
    Public Shared Function FromXml(ByVal Xml As String) As DirectPositionTypeCollection
        Return CType(Serializer.FromXml(Xml, GetType(DirectPositionTypeCollection)),DirectPositionTypeCollection)
    End Function
End Class

Public Class StringCollection
    Inherits System.Collections.CollectionBase
    
    
    Default Public Overridable Shadows Property Item(ByVal index As Integer) As String
        Get
            Return CType(List(index),String)
        End Get
        Set
            List(index) = value
        End Set
    End Property
    
    ''' <summary>
    ''' Nothing maps to Nothing. Otherwise a new String array is returned.
    ''' </summary>
    Public Shared Function ToArray(ByVal StringCollection As StringCollection) As String()
        If (StringCollection Is Nothing) Then
            Return Nothing
        End If
        Return CType(StringCollection.InnerList.ToArray(GetType(String)),String())
    End Function
    
    ''' <summary>
    ''' Nothing yields an empty collection. A Nothing string in the array throws when it is added.
    ''' </summary>
    Public Shared Function FromArray(ByVal Array() As String) As StringCollection
        Dim C As StringCollection = New StringCollection
        If (Array Is Nothing) Then
            Return C
        End If
        Dim i As Integer
        For i = 0 To Array.GetLength(0)-1
            C.Add(Array(i))
        Next i
        Return C
    End Function
    
    Public Overridable Function Add(ByVal [String] As String) As Integer
        Return List.Add([String])
    End Function
    
    ''' <summary>
    ''' A Nothing argument throws, and so does passing the collection itself when it is non-empty.
    ''' </summary>
    Public Overridable Sub AddRange(ByVal StringCollection As StringCollection)
        Dim e As IEnumerator = StringCollection.GetEnumerator
        Dim o As String
        Do While e.MoveNext
            o = CType(e.Current,String)
            List.Add(o)
        Loop
    End Sub
    
    Public Overridable Function Contains(ByVal [String] As String) As Boolean
        Return List.Contains([String])
    End Function
    
    Public Overridable Sub Remove(ByVal [String] As String)
        List.Remove([String])
    End Sub
    
    Public Overridable Sub Insert(ByVal index As Integer, ByVal [String] As String)
        List.Insert(index, [String])
    End Sub
    
    Public Overridable Function IndexOf(ByVal [String] As String) As Integer
        Return List.IndexOf([String])
    End Function
    
    Public Overridable Shadows Function GetEnumerator() As Enumerator
        Return New Enumerator(Me)
    End Function
    
    Public Class Enumerator
        Implements System.Collections.IEnumerator
        
        Private _enumerator As IEnumerator
        
        Public Sub New(ByVal Collection As StringCollection)
            ' The cast to CollectionBase avoids the shadowing GetEnumerator, which would recurse
            ' back into this constructor.
            Me._enumerator = DirectCast(Collection, System.Collections.CollectionBase).GetEnumerator
        End Sub
        
        Public Overridable ReadOnly Property Current() As String
            Get
                Return CType(Me._enumerator.Current,String)
            End Get
        End Property
        
        Private ReadOnly Property IEnumerator_Current() As Object Implements IEnumerator.Current
            Get
                Return Me.Current
            End Get
        End Property
        
        Public Overridable Sub Reset() Implements IEnumerator.Reset
            Me._enumerator.Reset
        End Sub
        
        Public Overridable Function MoveNext() As Boolean Implements IEnumerator.MoveNext
            Return Me._enumerator.MoveNext
        End Function
    End Class
    
    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    
    Public Shared Function FromXml(ByVal Xml As String) As StringCollection
        Return CType(Serializer.FromXml(Xml, GetType(StringCollection)),StringCollection)
    End Function
End Class

Public Class PolygonPropertyTypeCollection
    Inherits System.Collections.CollectionBase
    
    
    Default Public Overridable Shadows Property Item(ByVal index As Integer) As PolygonPropertyType
        Get
            Return CType(List(index),PolygonPropertyType)
        End Get
        Set
            List(index) = value
        End Set
    End Property
    
    ''' <summary>
    ''' Nothing maps to Nothing, which the polygonMember array relies on to omit the element.
    ''' </summary>
    Public Shared Function ToArray(ByVal PolygonPropertyTypeCollection As PolygonPropertyTypeCollection) As PolygonPropertyType()
        If (PolygonPropertyTypeCollection Is Nothing) Then
            Return Nothing
        End If
        Return CType(PolygonPropertyTypeCollection.InnerList.ToArray(GetType(PolygonPropertyType)),PolygonPropertyType())
    End Function
    
    ''' <summary>
    ''' Nothing yields an empty collection. A Nothing element in the array throws when it is added.
    ''' </summary>
    Public Shared Function FromArray(ByVal Array() As PolygonPropertyType) As PolygonPropertyTypeCollection
        Dim C As PolygonPropertyTypeCollection = New PolygonPropertyTypeCollection
        If (Array Is Nothing) Then
            Return C
        End If
        Dim i As Integer
        For i = 0 To Array.GetLength(0)-1
            C.Add(Array(i))
        Next i
        Return C
    End Function
    
    Public Overridable Function Add(ByVal PolygonPropertyType As PolygonPropertyType) As Integer
        Return List.Add(PolygonPropertyType)
    End Function
    
    ''' <summary>
    ''' A Nothing argument throws, and so does passing the collection itself when it is non-empty.
    ''' </summary>
    Public Overridable Sub AddRange(ByVal PolygonPropertyTypeCollection As PolygonPropertyTypeCollection)
        Dim e As IEnumerator = PolygonPropertyTypeCollection.GetEnumerator
        Dim o As PolygonPropertyType
        Do While e.MoveNext
            o = CType(e.Current,PolygonPropertyType)
            List.Add(o)
        Loop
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
    
    Public Class Enumerator
        Implements System.Collections.IEnumerator
        
        Private _enumerator As IEnumerator
        
        Public Sub New(ByVal Collection As PolygonPropertyTypeCollection)
            ' The cast to CollectionBase avoids the shadowing GetEnumerator, which would recurse
            ' back into this constructor.
            Me._enumerator = DirectCast(Collection, System.Collections.CollectionBase).GetEnumerator
        End Sub
        
        Public Overridable ReadOnly Property Current() As PolygonPropertyType
            Get
                Return CType(Me._enumerator.Current,PolygonPropertyType)
            End Get
        End Property
        
        Private ReadOnly Property IEnumerator_Current() As Object Implements IEnumerator.Current
            Get
                Return Me.Current
            End Get
        End Property
        
        Public Overridable Sub Reset() Implements IEnumerator.Reset
            Me._enumerator.Reset
        End Sub
        
        Public Overridable Function MoveNext() As Boolean Implements IEnumerator.MoveNext
            Return Me._enumerator.MoveNext
        End Function
    End Class
    
    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    
    Public Shared Function FromXml(ByVal Xml As String) As PolygonPropertyTypeCollection
        Return CType(Serializer.FromXml(Xml, GetType(PolygonPropertyTypeCollection)),PolygonPropertyTypeCollection)
    End Function
End Class

<Serializable(), _
XmlType(Namespace:="http://www.opengis.net/xls"), _
XmlRoot("DetermineRouteRequest", Namespace:="http://www.opengis.net/xls", IsNullable:=false), _
DesignerCategory("code"), _
DebuggerStepThrough(), _
System.CodeDom.Compiler.GeneratedCode("Director", "0.0.57.0")> _
Public Class DetermineRouteRequestType
    Inherits AbstractRequestParametersType
    
    Private __Item As Object
    
    Private __RouteInstructionsRequest As RouteInstructionsRequestType
    
    Private __RouteGeometryRequest As RouteGeometryRequestType
    
    Private __RouteMapRequest As RouteMapOutputTypeCollection
    
    Private __provideRouteHandle As Boolean
    
    Private __distanceUnit As DistanceUnitType
    
    Public Sub New()
        MyBase.New
        ' No DefaultValue attributes are declared, so both attributes are written even at these
        ' defaults, false and M.
        Me.provideRouteHandle = false
        Me.distanceUnit = DistanceUnitType.M
    End Sub
    
    ''' <summary>
    ''' Item holds either a RouteHandleType or a RoutePlanType, and the element name written follows
    ''' its runtime type. Any other type makes serialization fail. Nothing writes neither element.
    ''' </summary>
    <XmlElement("RouteHandle", GetType(RouteHandleType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
     XmlElement("RoutePlan", GetType(RoutePlanType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property Item() As Object
        Get
            Return Me.__Item
        End Get
        Set
            Me.__Item = Value
        End Set
    End Property
    
    <XmlElement("RouteInstructionsRequest", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _RouteInstructionsRequest() As RouteInstructionsRequestType
        Get
            Return Me.__RouteInstructionsRequest
        End Get
        Set
            Me.__RouteInstructionsRequest = Value
        End Set
    End Property
    
    <XmlIgnore()> _
    Public Property RouteInstructionsRequest() As RouteInstructionsRequestType
        Get
            ' Reading RouteInstructionsRequest when unset stores a new one, so the element appears
            ' in the request from then on.
            If (Me.__RouteInstructionsRequest Is Nothing) Then
                Me.__RouteInstructionsRequest = New RouteInstructionsRequestType
            End If
            Return Me.__RouteInstructionsRequest
        End Get
        Set
            Me.__RouteInstructionsRequest = Value
        End Set
    End Property
    
    <XmlElement("RouteGeometryRequest", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _RouteGeometryRequest() As RouteGeometryRequestType
        Get
            Return Me.__RouteGeometryRequest
        End Get
        Set
            Me.__RouteGeometryRequest = Value
        End Set
    End Property
    
    <XmlIgnore()> _
    Public Property RouteGeometryRequest() As RouteGeometryRequestType
        Get
            ' Reading RouteGeometryRequest when unset stores a new one, so the element appears in
            ' the request from then on.
            If (Me.__RouteGeometryRequest Is Nothing) Then
                Me.__RouteGeometryRequest = New RouteGeometryRequestType
            End If
            Return Me.__RouteGeometryRequest
        End Get
        Set
            Me.__RouteGeometryRequest = Value
        End Set
    End Property
    
    ''' <summary>
    ''' A Nothing array leaves the wrapper out entirely. An empty array writes the wrapper with no
    ''' Output items.
    ''' </summary>
    <XmlArray("RouteMapRequest"), _
     XmlArrayItem("Output", IsNullable:=false)> _
    Public Property _RouteMapRequest() As RouteMapOutputType()
        Get
            Return RouteMapOutputTypeCollection.ToArray(Me.__RouteMapRequest)
        End Get
        Set
            Me.__RouteMapRequest = RouteMapOutputTypeCollection.FromArray(Value)
        End Set
    End Property
    
    ''' <summary>
    ''' Reading RouteMapRequest stores an empty collection. A request that had no RouteMapRequest
    ''' then writes an empty RouteMapRequest wrapper element.
    ''' </summary>
    <XmlIgnore()> _
    Public Property RouteMapRequest() As RouteMapOutputTypeCollection
        Get
            If (Me.__RouteMapRequest Is Nothing) Then
                Me.__RouteMapRequest = New RouteMapOutputTypeCollection
            End If
            Return Me.__RouteMapRequest
        End Get
        Set
            Me.__RouteMapRequest = Value
        End Set
    End Property
    
    <XmlAttribute()> _
    Public Property provideRouteHandle() As Boolean
        Get
            Return Me.__provideRouteHandle
        End Get
        Set
            Me.__provideRouteHandle = Value
        End Set
    End Property
    
    <XmlAttribute()> _
    Public Property distanceUnit() As DistanceUnitType
        Get
            Return Me.__distanceUnit
        End Get
        Set
            Me.__distanceUnit = Value
        End Set
    End Property
    
    Public Overrides ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    
    Public Shared Shadows Function FromXml(ByVal Xml As String) As DetermineRouteRequestType
        Return CType(Serializer.FromXml(Xml, GetType(DetermineRouteRequestType)),DetermineRouteRequestType)
    End Function
End Class

End Namespace
