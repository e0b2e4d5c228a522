Option Strict Off

Imports System
Imports ZenvoRo.ORS.LUS
Imports System.Collections.Generic
Imports System.Diagnostics
Imports System.Xml.Serialization
Imports MSS=ZenvoRo.ORS.LUS

Namespace ORS.LUS

''' <summary>
''' Typed list of WayPointType built on CollectionBase. Every member works through the base class's
''' List view, so all additions, removals and replacements run through CollectionBase's hooks and
''' land in one shared InnerList. The shared ToArray and FromArray pair converts to and from plain
''' arrays, which is the shape XmlSerializer handles for repeated elements.
''' </summary>
Public Class WayPointTypeCollection
     Inherits CollectionBase
    
     ''' <summary>
     ''' Default property, so callers can write coll(i). The getter casts whatever object sits at
     ''' that slot back to WayPointType. An index outside 0 to Count-1 is rejected by the underlying
     ''' list with an out-of-range exception.
     ''' </summary>
     Default Overloads Overridable Property Item(ByVal index As Integer) As WayPointType
    Get
              ' The CType fails at run time if a non-WayPointType object was placed in the list
              ' through the untyped IList interface that CollectionBase also exposes.
              Return CType(Me.List(index), WayPointType) 
         End Get
    Set (ByVal Value As WayPointType)
             Me.List(index) = Value
         End Set 
     End Property
    
    ''' <summary>
    ''' A Nothing collection gives Nothing, not an empty array, so callers can still tell "no
    ''' collection" apart from "empty collection". Otherwise a collection of 3 items gives an array
    ''' of length 3 in the same order.
    ''' </summary>
    Public Shared Function ToArray(ByVal WayPointTypeCollection As WayPointTypeCollection) As WayPointType()
        If (WayPointTypeCollection Is Nothing) Then
            Return Nothing
        End If
        ' InnerList.ToArray(Type) builds a new typed array rather than a view. Replacing entries
        ' in the returned array leaves the collection unchanged, although both still refer to the
        ' same WayPointType objects.
        Return CType(WayPointTypeCollection.InnerList.ToArray(GetType(WayPointType)), WayPointType())
    End Function
    
    ''' <summary>
    ''' Unlike ToArray, a Nothing array yields an empty collection rather than Nothing. A round trip
    ''' of Nothing through FromArray and then ToArray therefore ends as an empty array, not Nothing.
    ''' </summary>
    Public Shared Function FromArray(ByVal Array() As WayPointType) As WayPointTypeCollection
        Dim WayPointTypeCollection As WayPointTypeCollection = New WayPointTypeCollection()
        If (Array Is Nothing) Then
            Return WayPointTypeCollection
        End If
        Dim intU As Integer = 0
        ' Walks the first dimension in order, so element k of the array becomes item k. For
        ' example, a 3-element array gives Count = 3 with indexes 0, 1 and 2 matching. Each item
        ' goes through Add, so the same validation applies as for single additions.
        Do While (intU < Array.GetLength(0))
            WayPointTypeCollection.Add(Array(intU))
            intU = (intU + 1)
        Loop
        Return WayPointTypeCollection
    End Function
    
    ''' <summary>
    ''' Goes through List rather than InnerList, so CollectionBase's validation and insert hooks
    ''' run; its default validation rejects Nothing. Returns the index the item was stored at, which
    ''' equals the previous Count because List.Add appends. For example, adding to a 2-item
    ''' collection returns 2.
    ''' </summary>
    Overridable Overloads Function Add(ByVal WayPointType As WayPointType) As Integer
        Return Me.List.Add(WayPointType)
    End Function
    
    ''' <summary>
    ''' The argument must be an existing collection. Its items are appended after the current ones
    ''' in enumeration order, each through List.Add, so the per-item hooks run for every element.
    ''' </summary>
    Overridable Overloads Sub AddRange(ByVal WayPointTypeCollection As WayPointTypeCollection)
         Dim enumerator As System.Collections.IEnumerator = WayPointTypeCollection.GetEnumerator
        Dim _wayPointType As WayPointType
         Do While (enumerator.MoveNext)
             _wayPointType = CType(enumerator.Current, WayPointType)
            Me.List.Add(_wayPointType)
        Loop
        
    End Sub
    
    ''' <summary>
    ''' Contains, Remove and IndexOf find items with Object.Equals. They therefore match by
    ''' reference unless WayPointType defines its own equality.
    ''' </summary>
    Overridable Overloads Function Contains(ByVal WayPointType As WayPointType) As Boolean
        Return Me.List.Contains(WayPointType)
    End Function
    
    Overridable Overloads Sub Remove(ByVal WayPointType As WayPointType)
        ' Only the first matching occurrence is removed when the same item was added more than
        ' than once.
        Me.List.Remove(WayPointType)
    End Sub
    
    ''' <summary>
    ''' index may range from 0 to Count. Passing Count appends at the end; otherwise the item at
    ''' index and all later items shift up by one.
    ''' </summary>
    Overridable Overloads Sub Insert(ByVal index As Integer, ByVal WayPointType As WayPointType)
        Me.List.Insert(index, WayPointType)
    End Sub
    
    ''' <summary>
    ''' Returns -1 when the item is absent; when duplicates exist, the lowest matching index is
    ''' returned.
    ''' </summary>
    Overridable Overloads Function IndexOf(ByVal WayPointType As WayPointType) As Integer
        Return Me.List.IndexOf(WayPointType)
    End Function
    
    ''' <summary>
    ''' Returns the typed Enumerator, so callers get WayPointType from Current without a cast of
    ''' their own.
    ''' </summary>
    Overridable Overloads Function GetEnumerator() As Enumerator
        Return New Enumerator(Me)
    End Function
    
    ''' <summary>
    ''' Serializes the whole collection through Serializer.ToXml using the runtime type. A subclass
    ''' instance is therefore written with its own members, not just those of this class.
    ''' </summary>
    Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    
    ''' <summary>
    ''' Inverse of Xml: parses the text as a WayPointTypeCollection. The final cast fails if
    ''' Serializer returns any other type.
    ''' </summary>
    Shared Function FromXml(ByVal Xml As String) As WayPointTypeCollection
        Return CType(Serializer.FromXml(Xml, GetType(WayPointTypeCollection)),WayPointTypeCollection)
    End Function
    
    ''' <summary>
    ''' Typed wrapper over the base list enumerator. It inherits that enumerator's rules: MoveNext
    ''' must be called before Current is read, and changing the collection during enumeration
    ''' invalidates it.
    ''' </summary>
    Class Enumerator
     Implements System.Collections.IEnumerator
        
        Private _enumerator As System.Collections.IEnumerator
        
         Public Sub New(ByVal Collection As WayPointTypeCollection)
             MyBase.New
            ' The cast to CollectionBase selects the base class's untyped GetEnumerator rather
            ' than this class's typed one. Calling Collection.GetEnumerator directly would
            ' construct another Enumerator, which would call it again, without end.
            Me._enumerator = CType(Collection, System.Collections.CollectionBase).GetEnumerator
        End Sub
        
        ''' <summary>
        ''' Typed view of the current element. The cast fails if the list holds an object that is
        ''' not a WayPointType.
        ''' </summary>
        Overridable ReadOnly Property Current() As WayPointType
            Get
                Return CType(Me._enumerator.Current,WayPointType)
            End Get
        End Property
        
        ''' <summary>
        ''' Explicit IEnumerator.Current for untyped consumers. It routes through the typed Current,
        ''' so both report the same element.
        ''' </summary>
        Private ReadOnly Property System_Collections_IEnumerator_Current() As Object Implements System.Collections.IEnumerator.Current
             Get
                Return Me.Current
             End Get
        End Property
        
        ''' <summary>
        ''' Rewinds to the position before the first element, so MoveNext must be called again
        ''' before Current is valid.
        ''' </summary>
        Overridable Sub Reset() Implements System.Collections.IEnumerator.Reset
            Me._enumerator.Reset
        End Sub
        
        ''' <summary>
        ''' Returns False once the last element has been passed. For example, on a 2-item
        ''' collection, successive calls return True, True, then False.
        ''' </summary>
        Overridable Function MoveNext() As Boolean Implements System.Collections.IEnumerator.MoveNext
            Return Me._enumerator.MoveNext
        End Function
    End Class
    
End Class

''' <summary>
''' An ellipse given by a centre position, two axis lengths and a rotation, written as the Ellipse
''' root element. Each child has two properties over one backing field. The underscore-prefixed
''' property is the one XmlSerializer reads and writes; it returns Nothing when unset, so an unset
''' child is left out of the XML. The plain property is ignored by the serializer and creates a
''' default instance on first read, so callers can set nested values without checking for Nothing.
''' </summary>
<System.Serializable, _
 DebuggerStepThrough, _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 XmlRootAttribute("Ellipse",Namespace:="http://www.opengis.net/xls",IsNullable:=false)> _
Public Class EllipseType
    Inherits MSS.AbstractGeometricPrimitiveType
         
    ''' <summary>
    ''' Backing field shared by _pos and pos. It stays Nothing until something assigns it or it is
    ''' first read through pos.
    ''' </summary>
    Private __pos As MSS.DirectPositionType
    
    Private __majorAxis As MSS.LengthType
    
    Private __minorAxis As MSS.LengthType
    
    Private __rotation As MSS.AngleType
        
    <System.Xml.Serialization.XmlElementAttribute("pos", Namespace:="http://www.opengis.net/gml", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _pos As MSS.DirectPositionType
         Get
            Return Me.__pos
        End Get
         Set
            Me.__pos = value
        End Set
      End Property
        
    ''' <summary>
    ''' Reading pos has a side effect: it stores a new empty DirectPositionType. After that, Xml
    ''' emits a pos element even if nothing was ever assigned to it.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
           Public Property pos As MSS.DirectPositionType
    Get
            If (Me.__pos Is Nothing) Then
                Me.__pos = New DirectPositionType
            End If
            Return Me.__pos
        End Get
    Set
            Me.__pos = value
        End Set
      End Property
        
    ''' <summary>
    ''' Unlike pos, this element names no namespace of its own, so it is not placed in the GML
    ''' namespace that pos uses.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("majorAxis", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _majorAxis As MSS.LengthType
         Get
            Return Me.__majorAxis
        End Get
         Set
            Me.__majorAxis = value
        End Set
      End Property
        
    ''' <summary>
    ''' Same lazy pattern as pos. Merely reading majorAxis is enough to make an empty majorAxis
    ''' element appear in the next output.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
           Public Property majorAxis As MSS.LengthType
    Get
            If (Me.__majorAxis Is Nothing) Then
                Me.__majorAxis = New LengthType
            End If
            Return Me.__majorAxis
        End Get
    Set
            Me.__majorAxis = value
        End Set
      End Property
        
    <System.Xml.Serialization.XmlElementAttribute("minorAxis", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _minorAxis As MSS.LengthType
         Get
            Return Me.__minorAxis
        End Get
         Set
            Me.__minorAxis = value
        End Set
      End Property
        
    ''' <summary>
    ''' Same lazy pattern as majorAxis. Nothing in this class requires the minor axis to be shorter
    ''' than the major axis.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
           Public Property minorAxis As MSS.LengthType
    Get
            If (Me.__minorAxis Is Nothing) Then
                Me.__minorAxis = New LengthType
            End If
            Return Me.__minorAxis
        End Get
    Set
            Me.__minorAxis = value
        End Set
      End Property
        
    <System.Xml.Serialization.XmlElementAttribute("rotation", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _rotation As MSS.AngleType
         Get
            Return Me.__rotation
        End Get
         Set
            Me.__rotation = value
        End Set
      End Property
        
    ''' <summary>
    ''' Same lazy pattern as the axes. This class places no range or unit rule on the rotation
    ''' value.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
           Public Property rotation As MSS.AngleType
    Get
            If (Me.__rotation Is Nothing) Then
                Me.__rotation = New AngleType
            End If
            Return Me.__rotation
        End Get
    Set
            Me.__rotation = value
        End Set
      End Property
        
    ''' <summary>
    ''' Serializes with the runtime type, so a subclass instance held in an EllipseType variable is
    ''' written with its own members.
    ''' </summary>
    Public Overrides ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    
    ''' <summary>
    ''' Shadows the inherited shared FromXml, so EllipseType.FromXml returns an EllipseType
    ''' directly. Calling a base class's version instead gives a base-typed result that needs a
    ''' cast.
    ''' </summary>
    Public Shared Shadows Function FromXml(ByVal Xml As String) As EllipseType
        Return CType(Serializer.FromXml(Xml, GetType(EllipseType)),EllipseType)
    End Function
        
    ''' <summary>
    ''' The getter always returns the same fixed schema location, so every serialized ellipse
    ''' carries this attribute. The empty setter exists because XmlSerializer only writes public
    ''' properties it can both read and write. Any value assigned, including one read from incoming
    ''' XML, is discarded.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(NameSpace:="http://www.w3.org/2001/XMLSchema-instance")> _
    Public Overridable Property schemaLocation() As String
        Get
            Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/LocationUtilityService.xsd"
        End Get
        Set
        End Set
    End Property
End Class

''' <summary>
''' An arc or ring sector around a centre position, bounded by inner and outer radii and by start
''' and end angles, written as the CircularArc root element. The element children follow
''' EllipseType's pattern: a serializer-facing property paired with a lazily creating one.
''' interpolation and numArc are plain attributes given defaults in the constructor.
''' </summary>
<System.Serializable, System.ComponentModel.DesignerCategoryAttribute("code"), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls"), _
DebuggerStepThrough(), _
System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
XmlRootAttribute("CircularArc", [Namespace]:="http://www.opengis.net/xls", IsNullable:=False)> Public Class CircularArcType
    Inherits MSS.AbstractGeometricPrimitiveType
        
    Private __pos As MSS.DirectPositionType
    
    Private __innerRadius As MSS.LengthType
    
    Private __outerRadius As MSS.LengthType
    
    Private __startAngle As MSS.AngleType
    
    Private __endAngle As MSS.AngleType
    
    ''' <summary>
    ''' The curve interpolation the arc declares. The constructor gives it its default value.
    ''' </summary>
    Private __interpolation As CurveInterpolationType
    
    ''' <summary>
    ''' Backing flag for interpolationSpecified. By XmlSerializer's naming convention, a Boolean
    ''' called &lt;member&gt;Specified decides whether that member is written.
    ''' </summary>
    Private __interpolationSpecified As Boolean
    
    ''' <summary>
    ''' Held as text even though its XML data type is integer. Nothing here checks that the text is
    ''' numeric.
    ''' </summary>
    Private __numArc As String
    
    ''' <summary>
    ''' Assigns through the properties rather than the fields, so the interpolation setter also sets
    ''' interpolationSpecified to True. A fresh arc therefore writes both attributes. XmlSerializer
    ''' runs this constructor before reading XML, so these defaults remain whenever the incoming XML
    ''' omits the attributes.
    ''' </summary>
    Public Sub New()
        MyBase.New
        Me.interpolation = CurveInterpolationType.circularArcCenterPointWithRadius
        Me.numArc = "1"
    End Sub        
      
    ''' <summary>
    ''' As in EllipseType, pos names the GML namespace explicitly, while the radius and angle
    ''' elements below do not.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("pos", Namespace:="http://www.opengis.net/gml", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _pos As MSS.DirectPositionType
         Get
            Return Me.__pos
        End Get
         Set
            Me.__pos = value
        End Set
      End Property
        
    ''' <summary>
    ''' Reading pos creates and keeps an empty position, which then appears in the next serialized
    ''' output.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
           Public Property pos As MSS.DirectPositionType
    Get
            If (Me.__pos Is Nothing) Then
                Me.__pos = New DirectPositionType
            End If
            Return Me.__pos
        End Get
    Set
            Me.__pos = value
        End Set
      End Property
        
    ''' <summary>
    ''' No rule here requires innerRadius to be smaller than outerRadius, or either of them to be
    ''' positive.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("innerRadius", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _innerRadius As MSS.LengthType
         Get
            Return Me.__innerRadius
        End Get
         Set
            Me.__innerRadius = value
        End Set
      End Property
        
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
           Public Property innerRadius As MSS.LengthType
    Get
            If (Me.__innerRadius Is Nothing) Then
                Me.__innerRadius = New LengthType
            End If
            Return Me.__innerRadius
        End Get
    Set
            Me.__innerRadius = value
        End Set
      End Property
        
    <System.Xml.Serialization.XmlElementAttribute("outerRadius", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _outerRadius As MSS.LengthType
         Get
            Return Me.__outerRadius
        End Get
         Set
            Me.__outerRadius = value
        End Set
      End Property
        
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
           Public Property outerRadius As MSS.LengthType
    Get
            If (Me.__outerRadius Is Nothing) Then
                Me.__outerRadius = New LengthType
            End If
            Return Me.__outerRadius
        End Get
    Set
            Me.__outerRadius = value
        End Set
      End Property
        
    <System.Xml.Serialization.XmlElementAttribute("startAngle", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _startAngle As MSS.AngleType
         Get
            Return Me.__startAngle
        End Get
         Set
            Me.__startAngle = value
        End Set
      End Property
        
    ''' <summary>
    ''' startAngle and endAngle are stored independently. No ordering or wrap-around rule is applied
    ''' between them.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
           Public Property startAngle As MSS.AngleType
    Get
            If (Me.__startAngle Is Nothing) Then
                Me.__startAngle = New AngleType
            End If
            Return Me.__startAngle
        End Get
    Set
            Me.__startAngle = value
        End Set
      End Property
        
    <System.Xml.Serialization.XmlElementAttribute("endAngle", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _endAngle As MSS.AngleType
         Get
            Return Me.__endAngle
        End Get
         Set
            Me.__endAngle = value
        End Set
      End Property
        
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
           Public Property endAngle As MSS.AngleType
    Get
            If (Me.__endAngle Is Nothing) Then
                Me.__endAngle = New AngleType
            End If
            Return Me.__endAngle
        End Get
    Set
            Me.__endAngle = value
        End Set
      End Property
        
    ''' <summary>
    ''' Any assignment, even of the default value, marks the attribute as specified. To omit the
    ''' attribute, set interpolationSpecified to False after the last assignment to interpolation,
    ''' because a later assignment turns it back on.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
       Public Property interpolation As CurveInterpolationType
    Get
            Return Me.__interpolation
        End Get
    Set
            Me.__interpolation = value
            Me.interpolationSpecified = true
        End Set
      End Property
        
    ''' <summary>
    ''' XmlIgnore keeps the flag itself out of the XML. XmlSerializer looks it up by name when
    ''' writing interpolation, and sets it when it reads that attribute.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
           Public Property interpolationSpecified As Boolean
    Get
            Return Me.__interpolationSpecified
        End Get
    Set
            Me.__interpolationSpecified = value
        End Set
      End Property
        
    ''' <summary>
    ''' Written as an integer-typed attribute. A fresh arc has "1" from the constructor, and any
    ''' caller text is kept as given.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="integer")> _
       Public Property numArc As String
    Get
            Return Me.__numArc
        End Get
    Set
            Me.__numArc = value
        End Set
      End Property
        
    ''' <summary>
    ''' Uses the runtime type, matching the Xml property on every other class here.
    ''' </summary>
    Public Overrides ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    
    ''' <summary>
    ''' Shadows the base FromXml, so the result is already a CircularArcType; the cast fails if the
    ''' text describes something else.
    ''' </summary>
    Public Shared Shadows Function FromXml(ByVal Xml As String) As CircularArcType
        Return CType(Serializer.FromXml(Xml, GetType(CircularArcType)),CircularArcType)
    End Function
        
    ''' <summary>
    ''' Same fixed-value attribute as EllipseType: it is always written, and any value assigned to
    ''' it is dropped.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(NameSpace:="http://www.w3.org/2001/XMLSchema-instance")> _
    Public Overridable Property schemaLocation() As String
        Get
            Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/LocationUtilityService.xsd"
        End Get
        Set
        End Set
    End Property
End Class

''' <summary>
''' Abstract root of the geometry hierarchy, carrying only the id attribute. The XmlInclude list
''' names the derived geometry types, so XmlSerializer can write and read a derived instance through
''' a member or root typed as this class, marking it with xsi:type. XmlSerializer rejects a derived
''' type missing from these lists, so a new geometry type must be added here and to its intermediate
''' bases.
''' </summary>
<System.Serializable, _
XmlIncludeAttribute(GetType(LinearRingType)), _
XmlIncludeAttribute(GetType(MSS.AbstractCurveType)), _
XmlIncludeAttribute(GetType(MSS.PointType)), _
XmlIncludeAttribute(GetType(PolygonType)), _
XmlIncludeAttribute(GetType(MSS.AbstractSurfaceType)), _
XmlIncludeAttribute(GetType(MSS.AbstractGeometricPrimitiveType)), _
DebuggerStepThrough(), _
XmlIncludeAttribute(GetType(MSS.AbstractRingType)), _
XmlIncludeAttribute(GetType(MultiPolygonType)), _
XmlIncludeAttribute(GetType(MSS.AbstractGeometricAggregateType)), _
XmlIncludeAttribute(GetType(EnvelopeType)), _
XmlIncludeAttribute(GetType(AbstractGeometryType)), _
System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/gml"), _
System.ComponentModel.DesignerCategoryAttribute("code"), _
System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
XmlIncludeAttribute(GetType(MSS.EllipseType)), _
XmlIncludeAttribute(GetType(MSS.CircularArcType)), _
XmlIncludeAttribute(GetType(MSS.LineStringType))> Public MustInherit Class AbstractGMLType
        
    Private __id As String
    
    ''' <summary>
    ''' Written as a namespace-qualified attribute with the ID data type. Nothing here enforces that
    ''' ids are unique within a document.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="ID")> _
    Public Property id As String
        Get
            Return Me.__id
        End Get
        Set
            Me.__id = value
        End Set
        End Property
    
    ''' <summary>
    ''' Overridable so each subclass can override it. Every override in this hierarchy has the same
    ''' body, and because each uses Me.GetType, any of them writes the full runtime type.
    ''' </summary>
    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    
    ''' <summary>
    ''' Deserializes against the abstract root. The result can only be an instance of one of the
    ''' included concrete types, and callers must cast it to the specific geometry they expect.
    ''' </summary>
    Shared Function FromXml(ByVal Xml As String) As AbstractGMLType
        Return CType(Serializer.FromXml(Xml, GetType(AbstractGMLType)),AbstractGMLType)
    End Function
End Class

''' <summary>
''' Abstract base for curves that adds no data. LineStringType is the only subtype it includes, so a
''' curve-typed reference can carry line strings.
''' </summary>
<System.Serializable(),  _
System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
DebuggerStepThrough(),  _
XmlIncludeAttribute(GetType(MSS.LineStringType)),  _
System.ComponentModel.DesignerCategoryAttribute("code"),  _
System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/gml")>  _
Public MustInherit Class AbstractCurveType
    Inherits MSS.AbstractGeometricPrimitiveType
    
    Public Overrides ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    
    ''' <summary>
    ''' Shadows the base FromXml to return a curve-typed result.
    ''' </summary>
    Public Shared Shadows Function FromXml(ByVal Xml As String) As AbstractCurveType
        Return CType(Serializer.FromXml(Xml, GetType(AbstractCurveType)),AbstractCurveType)
    End Function
End Class

''' <summary>
''' Abstract base for single geometries: points, curves, surfaces, ellipses and arcs. It adds no
''' data; its include list lets a reference typed as a primitive hold any of those types.
''' </summary>
<System.Serializable(),  _
DebuggerStepThrough(),  _
XmlIncludeAttribute(GetType(MSS.PointType)),  _
XmlIncludeAttribute(GetType(MSS.PolygonType)),  _
XmlIncludeAttribute(GetType(MSS.AbstractSurfaceType)),  _
System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
System.ComponentModel.DesignerCategoryAttribute("code"),  _
XmlIncludeAttribute(GetType(MSS.CircularArcType)),  _
XmlIncludeAttribute(GetType(MSS.LineStringType)),  _
XmlIncludeAttribute(GetType(MSS.EllipseType)),  _
XmlIncludeAttribute(GetType(MSS.AbstractCurveType)),  _
System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/gml")>  _
Public MustInherit Class AbstractGeometricPrimitiveType
    Inherits MSS.AbstractGeometryType
    
    Public Overrides ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    
    Public Shared Shadows Function FromXml(ByVal Xml As String) As AbstractGeometricPrimitiveType
        Return CType(Serializer.FromXml(Xml, GetType(AbstractGeometricPrimitiveType)),AbstractGeometricPrimitiveType)
    End Function
End Class

''' <summary>
''' Adds the gid and srsName attributes, which every geometry type below inherits, on top of the id
''' from AbstractGMLType. Its include list repeats the root's, so base-typed members at this level
''' can hold any geometry.
''' </summary>
<System.Serializable(),  _
XmlIncludeAttribute(GetType(AbstractRingType)),  _
XmlIncludeAttribute(GetType(MSS.CircularArcType)),  _
XmlIncludeAttribute(GetType(MSS.AbstractSurfaceType)),  _
XmlIncludeAttribute(GetType(MSS.AbstractGeometricPrimitiveType)),  _
XmlIncludeAttribute(GetType(LinearRingType)),  _
System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/gml"),  _
XmlIncludeAttribute(GetType(MSS.MultiPolygonType)),  _
XmlIncludeAttribute(GetType(MSS.AbstractGeometricAggregateType)),  _
XmlIncludeAttribute(GetType(MSS.EnvelopeType)),  _
XmlIncludeAttribute(GetType(MSS.LineStringType)),  _
XmlIncludeAttribute(GetType(MSS.AbstractCurveType)),  _
XmlIncludeAttribute(GetType(MSS.PointType)),  _
XmlIncludeAttribute(GetType(MSS.PolygonType)),  _
System.ComponentModel.DesignerCategoryAttribute("code"),  _
DebuggerStepThrough(),  _
System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
XmlIncludeAttribute(GetType(EllipseType))>  _
Public MustInherit Class AbstractGeometryType
    Inherits MSS.AbstractGMLType
    
    Private __gid As String
    
    Private __srsName As String
    
    ''' <summary>
    ''' A plain attribute without namespace qualification, unlike the qualified id inherited from
    ''' AbstractGMLType. The two are stored separately and may differ.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property gid() As String
        Get
            Return Me.__gid
        End Get
        Set
            Me.__gid = value
        End Set
    End Property
        
    ''' <summary>
    ''' Names the spatial reference system as a URI and is stored exactly as given.
    ''' DirectPositionType has its own srsName, and nothing ties the two together.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="anyURI")>  _
    Public Property srsName() As String
        Get
            Return Me.__srsName
        End Get
        Set
            Me.__srsName = value
        End Set
    End Property
        
    Public Overrides ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    
    Shared Shadows Function FromXml(ByVal Xml As String) As AbstractGeometryType
        Return CType(Serializer.FromXml(Xml, GetType(AbstractGeometryType)),AbstractGeometryType)
    End Function
End Class

''' <summary>
''' A curve through an ordered list of positions, each written as a pos element in sequence. It
''' pairs an array property for the serializer with a live collection for callers.
''' </summary>
<System.Serializable(),  _
DebuggerStepThrough(),  _
System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/gml"),  _
System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class LineStringType
    Inherits MSS.AbstractCurveType
    
    Private __pos As MSS.DirectPositionTypeCollection
    
    ''' <summary>
    ''' Array adapter for XmlSerializer, converting through DirectPositionTypeCollection on every
    ''' access. The setter replaces the backing collection outright, so callers should work through
    ''' pos rather than by editing arrays obtained here.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("pos", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property _pos() As MSS.DirectPositionType()
        Get
            Return MSS.DirectPositionTypeCollection.ToArray(Me.__pos)
        End Get
        Set(value As MSS.DirectPositionType())
            Me.__pos = MSS.DirectPositionTypeCollection.FromArray(value)
        End Set
    End Property
        
    ''' <summary>
    ''' Returns the live collection, creating an empty one on first read. Positions added through it
    ''' appear, in insertion order, in the next Xml output.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property pos() As MSS.DirectPositionTypeCollection
        Get
            If (Me.__pos Is Nothing) Then
                Me.__pos = New MSS.DirectPositionTypeCollection()
            End If
            Return Me.__pos
        End Get
        Set(value As MSS.DirectPositionTypeCollection)
            Me.__pos = value
        End Set
    End Property
        
    Public Overrides ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    
    Public Shared Shadows Function FromXml(ByVal Xml As String) As LineStringType
        Return CType(Serializer.FromXml(Xml, GetType(LineStringType)),LineStringType)
    End Function
End Class


''' <summary>
''' A single coordinate tuple: the coordinates are the element's text content, with optional srsName
''' and dimension attributes. It sits outside the geometry hierarchy and is used by points, curves,
''' rings, ellipses and arcs.
''' </summary>
<System.Serializable()>  _
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/gml")> _
<System.ComponentModel.DesignerCategoryAttribute("code")> _
<DebuggerStepThrough()> _
<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0")> _
Public Class DirectPositionType
     
     Private __srsName As String
     
    Private __dimension As String
    
    Private __Text() As String
    
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="anyURI")> _
    Public Property srsName As String
        Get
            Return Me.__srsName
        End Get
        Set
            Me.__srsName = value
        End Set
      End Property
     
     ''' <summary>
     ''' Kept as text with the positiveInteger data type. Nothing here checks that it matches the
     ''' number of coordinate values in Text.
     ''' </summary>
     <System.Xml.Serialization.XmlAttributeAttribute(DataType:="positiveInteger")> _
     Public Property dimension As String
        Get
            Return Me.__dimension
        End Get
        Set
            Me.__dimension = value
        End Set
      End Property
     
     ''' <summary>
     ''' XmlText maps the element's character content to this array instead of to a child element.
     ''' This class applies no rule to how coordinate values are separated or how many there are.
     ''' </summary>
     <System.Xml.Serialization.XmlTextAttribute()> _
     Public Property Text As String()
        Get
            Return Me.__Text
        End Get
        Set
            Me.__Text = value
        End Set
      End Property
     
     ''' <summary>
     ''' Overridable here because this class has no base in the hierarchy. Serialization uses the
     ''' runtime type, as elsewhere.
     ''' </summary>
     Public Overridable ReadOnly Property Xml As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    
    ''' <summary>
    ''' Parses a standalone position; the cast fails if the text describes some other type.
    ''' </summary>
    Public Shared Function FromXml(ByVal Xml As String) As DirectPositionType
        Return CType(Serializer.FromXml(Xml, GetType(DirectPositionType)),DirectPositionType)
    End Function
End Class

''' <summary>
''' A single position. Its pos element names no explicit namespace, unlike EllipseType's, and this
''' type itself is declared in the GML namespace.
''' </summary>
<System.Serializable(),  _
System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/gml"),  _
DebuggerStepThrough(),  _
System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class PointType
    Inherits MSS.AbstractGeometricPrimitiveType
    
     Private __pos As MSS.DirectPositionType
      
     <System.Xml.Serialization.XmlElementAttribute("pos", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
     Public Property _pos As MSS.DirectPositionType
        Get
            Return Me.__pos
        End Get
        Set
            Me.__pos = value
        End Set
      End Property
      
      ''' <summary>
      ''' Reading pos on a new point creates an empty position, which is then written by Xml.
      ''' </summary>
      <System.Xml.Serialization.XmlIgnoreAttribute()>  _
      Public Property pos As MSS.DirectPositionType
        Get
            If (Me.__pos Is Nothing) Then
                Me.__pos = New DirectPositionType
            End If
            Return Me.__pos
        End Get
        Set
            Me.__pos = value
        End Set
      End Property
      
      Public Overrides ReadOnly Property Xml As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    
    Public Shared Shadows Function FromXml(ByVal Xml As String) As PointType
        Return CType(Serializer.FromXml(Xml, GetType(PointType)),PointType)
    End Function
End Class

''' <summary>
''' A ring given by an ordered list of positions, used for polygon boundaries through
''' AbstractRingPropertyType. Nothing here checks that the ring is closed (first position equal to
''' last) or that it has a minimum number of points.
''' </summary>
<System.Serializable(),  _
DebuggerStepThrough(),  _
System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
System.ComponentModel.DesignerCategoryAttribute("code"),  _
System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/gml")>  _
Public Class LinearRingType
    Inherits AbstractRingType
   
      Private __pos As MSS.DirectPositionTypeCollection
    
    ''' <summary>
    ''' Same array adapter as LineStringType: the setter swaps in a new collection built from the
    ''' array.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("pos", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property _pos() As MSS.DirectPositionType()
        Get
            Return MSS.DirectPositionTypeCollection.ToArray(Me.__pos)
        End Get
        Set(value As MSS.DirectPositionType())
            Me.__pos = MSS.DirectPositionTypeCollection.FromArray(value)
        End Set
    End Property
        
    ''' <summary>
    ''' Live, lazily created collection. Positions added here keep their order in the output.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property pos() As MSS.DirectPositionTypeCollection
        Get
            If (Me.__pos Is Nothing) Then
                Me.__pos = New MSS.DirectPositionTypeCollection()
            End If
            Return Me.__pos
        End Get
        Set(value As MSS.DirectPositionTypeCollection)
            Me.__pos = value
        End Set
    End Property
    
    Public Overrides ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    
    Public Shared Shadows Function FromXml(ByVal Xml As String) As LinearRingType
        Return CType(Serializer.FromXml(Xml, GetType(LinearRingType)),LinearRingType)
    End Function
End Class

''' <summary>
''' Abstract base for rings. LinearRingType is its only included subtype, so any ring-typed
''' reference holds a linear ring.
''' </summary>
<System.Serializable(), _
System.ComponentModel.DesignerCategoryAttribute("code"), _
System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/gml"), _
DebuggerStepThrough(), _
System.Xml.Serialization.XmlIncludeAttribute(GetType(LinearRingType)), _
System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0")> _
Public MustInherit Class AbstractRingType
    Inherits AbstractGeometryType
    
    Public Overrides ReadOnly Property Xml() As String
        Get
             Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    
    ''' <summary>
    ''' Returns a ring-typed result. The XML can only produce the included LinearRingType.
    ''' </summary>
    Shared Overloads Function FromXml(ByVal Xml As String) As AbstractRingType
        Return CType(Serializer.FromXml(Xml, GetType(AbstractRingType)),AbstractRingType)
    End Function
End Class

''' <summary>
''' Wrapper holding one ring as a LinearRing child element. PolygonType uses it for its exterior and
''' for each interior boundary. It is not a geometry and inherits from no type here.
''' </summary>
<System.Serializable(),  _
System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/gml"),  _
System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
System.ComponentModel.DesignerCategoryAttribute("code"),  _
DebuggerStepThrough()>  _
Public Class AbstractRingPropertyType
    Private __Item As LinearRingType
    
    ''' <summary>
    ''' The member is typed LinearRingType rather than AbstractRingType, so only linear rings can be
    ''' held and the element name is always LinearRing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("LinearRing", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property _Item() As LinearRingType
        Get
            Return Me.__Item
        End Get
        Set
            Me.__Item = value
        End Set
    End Property
        
    ''' <summary>
    ''' Lazily creates an empty ring, so callers can add positions through Item.pos without a
    ''' separate assignment.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Item() As LinearRingType
        Get
            If (Me.__Item Is Nothing) Then
                Me.__Item = New LinearRingType
            End If
            Return Me.__Item
        End Get
        Set
            Me.__Item = value
        End Set
    End Property
    
    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    
    Shared Function FromXml(ByVal Xml As String) As AbstractRingPropertyType
        Return CType(Serializer.FromXml(Xml, GetType(AbstractRingPropertyType)),AbstractRingPropertyType)
    End Function
End Class

''' <summary>
''' A surface bounded by one exterior ring and zero or more interior rings (holes), each wrapped in
''' AbstractRingPropertyType. exterior follows the lazy pair pattern. interior pairs an array
''' adapter for the serializer with a live collection for callers.
''' </summary>
<System.Serializable(), _
System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/gml"), _
DebuggerStepThrough(), _
System.ComponentModel.DesignerCategoryAttribute("code")> _
Public Class PolygonType
    Inherits MSS.AbstractSurfaceType
    
    Private __exterior As AbstractRingPropertyType
    
    Private __interior As AbstractRingPropertyTypeCollection
    
    <System.Xml.Serialization.XmlElementAttribute("exterior", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _exterior As AbstractRingPropertyType
         Get
            Return Me.__exterior
        End Get
         Set
            Me.__exterior = value
        End Set
      End Property
    
    ''' <summary>
    ''' On a fresh polygon, exterior.Item.pos.Add(...) works directly: reading exterior creates the
    ''' wrapper, reading Item creates the ring, and reading pos creates its collection.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
           Public Property exterior As AbstractRingPropertyType
    Get
            If (Me.__exterior Is Nothing) Then
                Me.__exterior = New AbstractRingPropertyType
            End If
            Return Me.__exterior
        End Get
    Set
            Me.__exterior = value
        End Set
      End Property
    
    ''' <summary>
    ''' Each array element becomes one interior element, in order. The setter replaces the whole
    ''' interior collection.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("interior", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
    Public Property _interior() As AbstractRingPropertyType()
        Get
            Return AbstractRingPropertyTypeCollection.ToArray(Me.__interior)
        End Get
        Set(value As AbstractRingPropertyType())
            Me.__interior = AbstractRingPropertyTypeCollection.FromArray(value)
        End Set
    End Property
        
    ''' <summary>
    ''' Live collection of holes, empty on first read. An empty collection means a polygon without
    ''' interior rings.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property interior() As AbstractRingPropertyTypeCollection
        Get
            If (Me.__interior Is Nothing) Then
                Me.__interior = New AbstractRingPropertyTypeCollection
            End If
            Return Me.__interior
        End Get
        Set(value As AbstractRingPropertyTypeCollection)
            Me.__interior = value
        End Set
    End Property
    
    Public Overrides ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    
    Public Shared Shadows Function FromXml(ByVal Xml As String) As PolygonType
        Return CType(Serializer.FromXml(Xml, GetType(PolygonType)),PolygonType)
    End Function
End Class

''' <summary>
''' Base for surfaces. Unlike its abstract siblings it is not MustInherit, so a bare instance can be
''' created and serialized, carrying only the inherited attributes.
''' </summary>
<System.Serializable,  _
DebuggerStepThrough(),  _
XmlIncludeAttribute(GetType(PolygonType)),  _
System.ComponentModel.DesignerCategoryAttribute("code"),  _
System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/gml")>  _
Public Class AbstractSurfaceType
    Inherits MSS.AbstractGeometricPrimitiveType
    
    Public Overrides ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    
    Public Shared Shadows Function FromXml(ByVal Xml As String) As AbstractSurfaceType
        Return CType(Serializer.FromXml(Xml, GetType(AbstractSurfaceType)),AbstractSurfaceType)
    End Function
End Class

''' <summary>
''' Abstract base for geometries made of several members. MultiPolygonType is its only included
''' subtype.
''' </summary>
<System.Serializable(),  _
XmlIncludeAttribute(GetType(MultiPolygonType)),  _
DebuggerStepThrough(),  _
System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/gml"),  _
System.ComponentModel.DesignerCategoryAttribute("code"),  _
System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0")>  _
Public MustInherit Class AbstractGeometricAggregateType
    Inherits AbstractGeometryType
    
    Public Overrides ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    
    Public Shared Shadows Function FromXml(ByVal Xml As String) As AbstractGeometricAggregateType
        Return CType(Serializer.FromXml(Xml, GetType(AbstractGeometricAggregateType)),AbstractGeometricAggregateType)
    End Function
End Class

''' <summary>
''' A group of polygons, each written as a polygonMember element through PolygonPropertyType. It
''' uses the same adapter-plus-live-collection pairing as the other list-valued types.
''' </summary>
<System.Serializable(),  _
System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/gml"),  _
System.ComponentModel.DesignerCategoryAttribute("code"),  _
DebuggerStepThrough()>  _
Public Class MultiPolygonType
    Inherits AbstractGeometricAggregateType
     
     Private __polygonMember As MSS.PolygonPropertyTypeCollection
     
     ''' <summary>
     ''' Converts between the serializer's array and the backing collection. Assigning an array
     ''' replaces every existing member.
     ''' </summary>
     <System.Xml.Serialization.XmlElementAttribute("polygonMember", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
     Public Property _polygonMember() As MSS.PolygonPropertyType()
        Get
            Return MSS.PolygonPropertyTypeCollection.ToArray(Me.__polygonMember)
        End Get
        Set(value As MSS.PolygonPropertyType())
            Me.__polygonMember = MSS.PolygonPropertyTypeCollection.FromArray(value)
        End Set
    End Property
        
    ''' <summary>
    ''' Live collection of members, created empty on first read. Members keep insertion order in the
    ''' output.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property polygonMember() As MSS.PolygonPropertyTypeCollection
        Get
            If (Me.__polygonMember Is Nothing) Then
                Me.__polygonMember = New MSS.PolygonPropertyTypeCollection()
            End If
            Return Me.__polygonMember
        End Get
        Set(value As MSS.PolygonPropertyTypeCollection)
            Me.__polygonMember = value
        End Set
    End Property
     
     Public Overrides ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    
    ''' <summary>
    ''' Shadows the base FromXml so the result is already a MultiPolygonType.
    ''' </summary>
    Public Shared Shadows Function FromXml(ByVal Xml As String) As MultiPolygonType
        Return CType(Serializer.FromXml(Xml, GetType(MultiPolygonType)),MultiPolygonType)
    End Function
End Class

End Namespace
