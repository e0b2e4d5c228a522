#If Not full_framework Then
Imports System
Imports System.Xml
Imports System.Xml.Serialization
Imports ZenvoRo.RoadMap.XSD.Framework

Namespace ORS.RS

	''' <summary>
	''' Typed list of StreetNameType built on CollectionBase. Every add path in this class takes a
	''' StreetNameType, which is why Item and the enumerator can cast without checking.
	''' </summary>
	Public Class StreetNameTypeCollection
	  Inherits System.Collections.CollectionBase
	
	    Default Public Overridable Property Item(ByVal index As Integer) As StreetNameType
	        Get
	            ' An index outside 0 to Count - 1 throws ArgumentOutOfRangeException from the
	            ' underlying list.
	            Return CType(List.Item(index), StreetNameType)
	        End Get
	        Set(ByVal Value As StreetNameType)
	            List.Item(index) = value
	        End Set
	    End Property

	  ' Conversion-Functions to and from standard array

	    Public Shared Function ToArray(ByVal StreetNameTypeCollection As StreetNameTypeCollection) As StreetNameType()
	    	' A missing collection becomes a missing array, so a serialized property built on this
	    	' leaves the elements out rather than writing empty ones.
	    	If StreetNameTypeCollection Is Nothing Then
        		Return Nothing
        	Else
			' ToArray(Type) builds a new typed array, so editing the returned array does not
			' change the collection.
			Return CType(StreetNameTypeCollection.InnerList.ToArray(GetType(StreetNameType)), StreetNameType())
		End If
	    End Function

	    ''' <summary>
	    ''' Nothing gives an empty collection, not Nothing. A round trip of Nothing through
	    ''' FromArray and then ToArray therefore yields an empty array.
	    ''' </summary>
	    Public Shared Function FromArray(ByVal Array() As StreetNameType) As StreetNameTypeCollection
	        Dim c As New StreetNameTypeCollection()
	        If Array Is Nothing Then
        		Return c
		Else
			Dim i As Integer
			' Entries keep array order. A Nothing entry makes Add throw ArgumentNullException,
			' because CollectionBase rejects null items.
			For i = 0 To Array.GetLength(0) - 1
				c.Add(Array(i))
			Next i
			Return c
		End If
	    End Function
	    
        Public Overridable Function Add(ByVal StreetNameType As StreetNameType) As Integer
            Return List.Add(StreetNameType)
        End Function
 
        ''' <summary>
        ''' Passing Nothing throws NullReferenceException. Passing this same collection throws
        ''' InvalidOperationException, because the list grows while its own enumerator is running.
        ''' </summary>
        Public Overridable Sub AddRange(ByVal StreetNameTypeCollection As StreetNameTypeCollection)
            Dim i As IEnumerator = StreetNameTypeCollection.GetEnumerator()
            Dim currentStreetNameType As StreetNameType
            While i.MoveNext()
                currentStreetNameType = CType(i.Current, StreetNameType)
                List.Add(currentStreetNameType)
            End While
	    End Sub

        Public Overridable Function Contains(ByVal StreetNameType As StreetNameType) As Boolean
            Return List.Contains(StreetNameType)
        End Function

        Public Overridable Sub Remove(ByVal StreetNameType As StreetNameType)
            List.Remove(StreetNameType)
        End Sub

        Public Overridable Sub Insert(ByVal index As Integer, ByVal StreetNameType As StreetNameType)
            List.Insert(index, StreetNameType)
        End Sub

        Public Overridable Function IndexOf(ByVal StreetNameType As StreetNameType) As Integer
            Return List.IndexOf(StreetNameType)
        End Function

        ''' <summary>
        ''' This hides CollectionBase.GetEnumerator, so For Each on this class yields typed items.
        ''' Code going through IEnumerable still gets the base enumerator.
        ''' </summary>
        Public Overridable Function GetEnumerator() As Enumerator
            Return New Enumerator(Me)
        End Function

        ' Read/Write XML prorperty

        Public Overridable ReadOnly Property Xml() As String
            Get
                ' Me.GetType() keeps the runtime type, so a subclass is written with its own
                ' members.
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property

        Public Shared Function FromXml(ByVal Xml As String) As StreetNameTypeCollection
            Return CType(Serializer.FromXml(Xml, GetType(StreetNameTypeCollection)), StreetNameTypeCollection)
        End Function
	
        ''' <summary>
        ''' Typed wrapper over the list's enumerator. It throws InvalidOperationException if the
        ''' collection changes during the walk.
        ''' </summary>
        Public Class Enumerator
		Implements System.Collections.IEnumerator
	
            Private _enumerator As IEnumerator
	
            Public Sub New(ByVal Collection As StreetNameTypeCollection)
                _enumerator = CType(Collection, System.Collections.CollectionBase).GetEnumerator()
            End Sub
	
            Public Overridable ReadOnly Property Current() As StreetNameType
                Get
                    Return CType(_enumerator.Current, StreetNameType)
                End Get
            End Property
	
            ''' <summary>
            ''' Private, so the untyped interface member does not clash with the typed public
            ''' Current.
            ''' </summary>
            Private ReadOnly Property IEnumerator_Current() As Object Implements IEnumerator.Current
                Get
                    Return Me.Current
                End Get
            End Property

            Public Overridable Sub Reset() Implements IEnumerator.Reset
                _enumerator.Reset()
            End Sub
	
            Public Overridable Function MoveNext() As Boolean Implements IEnumerator.MoveNext
                Return _enumerator.MoveNext()
            End Function
	  End Class
	End Class

	''' <summary>
	''' Same rules as StreetNameTypeCollection, for WayPointType. A Nothing array gives an empty
	''' collection, a Nothing collection gives a Nothing array, and Nothing entries are rejected.
	''' </summary>
	Public Class WayPointTypeCollection
	  Inherits System.Collections.CollectionBase
	
	    Default Public Overridable Property Item(ByVal index As Integer) As WayPointType
	        Get
	            Return CType(List.Item(index), WayPointType)
	        End Get
	        Set(ByVal Value As WayPointType)
	            List.Item(index) = value
	        End Set
	    End Property

	  ' Conversion-Functions to and from standard array

	    Public Shared Function ToArray(ByVal WayPointTypeCollection As WayPointTypeCollection) As WayPointType()
	    	If WayPointTypeCollection Is Nothing Then
        		Return Nothing
        	Else
			Return CType(WayPointTypeCollection.InnerList.ToArray(GetType(WayPointType)), WayPointType())
		End If
	    End Function

	    Public Shared Function FromArray(ByVal Array() As WayPointType) As WayPointTypeCollection
	        Dim c As New WayPointTypeCollection()
	        If Array Is Nothing Then
        		Return c
		Else
			Dim i As Integer
			For i = 0 To Array.GetLength(0) - 1
				c.Add(Array(i))
			Next i
			Return c
		End If
	    End Function
	    
        Public Overridable Function Add(ByVal WayPointType As WayPointType) As Integer
            Return List.Add(WayPointType)
        End Function
 
        ''' <summary>
        ''' Passing Nothing or this same collection throws, as in StreetNameTypeCollection.AddRange.
        ''' </summary>
        Public Overridable Sub AddRange(ByVal WayPointTypeCollection As WayPointTypeCollection)
            Dim i As IEnumerator = WayPointTypeCollection.GetEnumerator()
            Dim currentWayPointType As WayPointType
            While i.MoveNext()
                currentWayPointType = CType(i.Current, WayPointType)
                List.Add(currentWayPointType)
            End While
	    End Sub

        Public Overridable Function Contains(ByVal WayPointType As WayPointType) As Boolean
            Return List.Contains(WayPointType)
        End Function

        Public Overridable Sub Remove(ByVal WayPointType As WayPointType)
            List.Remove(WayPointType)
        End Sub

        Public Overridable Sub Insert(ByVal index As Integer, ByVal WayPointType As WayPointType)
            List.Insert(index, WayPointType)
        End Sub

        Public Overridable Function IndexOf(ByVal WayPointType As WayPointType) As Integer
            Return List.IndexOf(WayPointType)
        End Function

        Public Overridable Function GetEnumerator() As Enumerator
            Return New Enumerator(Me)
        End Function

        ' Read/Write XML prorperty

        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property

        Public Shared Function FromXml(ByVal Xml As String) As WayPointTypeCollection
            Return CType(Serializer.FromXml(Xml, GetType(WayPointTypeCollection)), WayPointTypeCollection)
        End Function
	
        Public Class Enumerator
		Implements System.Collections.IEnumerator
	
            Private _enumerator As IEnumerator
	
            Public Sub New(ByVal Collection As WayPointTypeCollection)
                _enumerator = CType(Collection, System.Collections.CollectionBase).GetEnumerator()
            End Sub
	
            Public Overridable ReadOnly Property Current() As WayPointType
                Get
                    Return CType(_enumerator.Current, WayPointType)
                End Get
            End Property
	
            Private ReadOnly Property IEnumerator_Current() As Object Implements IEnumerator.Current
                Get
                    Return Me.Current
                End Get
            End Property

            Public Overridable Sub Reset() Implements IEnumerator.Reset
                _enumerator.Reset()
            End Sub
	
            Public Overridable Function MoveNext() As Boolean Implements IEnumerator.MoveNext
                Return _enumerator.MoveNext()
            End Function
	  End Class
	End Class


    ''' <summary>
    ''' Ellipse in the xls namespace, given by a centre pos, two axis lengths and a rotation. Each
    ''' child has two properties: a raw one the serializer uses, and an XmlIgnore twin meant for
    ''' code.
    ''' </summary>
    <Serializable(), _
    XmlType(Namespace:="http://www.opengis.net/xls"), _
    System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
    System.ComponentModel.DesignerCategory("code"), _
    System.Diagnostics.DebuggerStepThrough(), _
    XmlRoot("Ellipse", Namespace:="http://www.opengis.net/xls", IsNullable:=False)> _
	Public Class EllipseType
		Inherits AbstractGeometricPrimitiveType
	    	
    	Private __pos As DirectPositionType    	
    	''' <summary>
    	''' The serializer reads the raw field, so an unset centre is left out of the output. This
    	''' element is in the gml namespace, while the other children take the type's xls namespace.
    	''' </summary>
    	<XmlElement("pos", Namespace:="http://www.opengis.net/gml", Form:=Schema.XmlSchemaForm.Qualified)> _
    	Public Property _pos() As DirectPositionType
        	Get
       	    	Return Me.__pos
        	End Get
        	Set(ByVal Value As DirectPositionType)
            		Me.__pos = value
        	End Set
    	End Property
    	''' <summary>
    	''' Reading this creates an empty DirectPositionType when none is set, and that empty object
    	''' is then written as a pos element. Test _pos for Nothing to check without that side
    	''' effect.
    	''' </summary>
    	<XmlIgnore()> _
    	Public Property pos() As DirectPositionType
        	Get
       	    	If (__pos Is Nothing) Then __pos = New DirectPositionType()
       	    	Return Me.__pos
        	End Get
        	Set(ByVal Value As DirectPositionType)
            		Me.__pos = value
        	End Set
    	End Property
    	
    	Private __majorAxis As LengthType    	
    	''' <summary>
    	''' No namespace is given, so majorAxis is written in the xls namespace of the type.
    	''' </summary>
    	<XmlElement("majorAxis", Form:=Schema.XmlSchemaForm.Qualified)> _
    	Public Property _majorAxis() As LengthType
        	Get
       	    	Return Me.__majorAxis
        	End Get
        	Set(ByVal Value As LengthType)
            		Me.__majorAxis = value
        	End Set
    	End Property
    	<XmlIgnore()> _
    	Public Property majorAxis() As LengthType
        	Get
       	    	' Same lazy rule as pos: just reading majorAxis adds an empty element to the
       	    	' output.
       	    	If (__majorAxis Is Nothing) Then __majorAxis = New LengthType()
       	    	Return Me.__majorAxis
        	End Get
        	Set(ByVal Value As LengthType)
            		Me.__majorAxis = value
        	End Set
    	End Property
    	
    	Private __minorAxis As LengthType    	
    	<XmlElement("minorAxis", Form:=Schema.XmlSchemaForm.Qualified)> _
    	Public Property _minorAxis() As LengthType
        	Get
       	    	Return Me.__minorAxis
        	End Get
        	Set(ByVal Value As LengthType)
            		Me.__minorAxis = value
        	End Set
    	End Property
    	<XmlIgnore()> _
    	Public Property minorAxis() As LengthType
        	Get
       	    	' Lazy creation here too, so reading minorAxis puts an empty minorAxis into the
       	    	' output.
       	    	If (__minorAxis Is Nothing) Then __minorAxis = New LengthType()
       	    	Return Me.__minorAxis
        	End Get
        	Set(ByVal Value As LengthType)
            		Me.__minorAxis = value
        	End Set
    	End Property
    	
    	Private __rotation As AngleType    	
    	<XmlElement("rotation", Form:=Schema.XmlSchemaForm.Qualified)> _
    	Public Property _rotation() As AngleType
        	Get
       	    	Return Me.__rotation
        	End Get
        	Set(ByVal Value As AngleType)
            		Me.__rotation = value
        	End Set
    	End Property
    	<XmlIgnore()> _
    	Public Property rotation() As AngleType
        	Get
       	    	' Reading rotation when unset writes an empty rotation element from then on.
       	    	If (__rotation Is Nothing) Then __rotation = New AngleType()
       	    	Return Me.__rotation
        	End Get
        	Set(ByVal Value As AngleType)
            		Me.__rotation = value
        	End Set
    	End Property
    			


    Public Overrides ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType())
        End Get
    End Property

    ''' <summary>
    ''' Shared members cannot be overridden, so each class shadows FromXml with its own return type.
    ''' </summary>
    Public Shared Shadows Function FromXml(ByVal Xml As String) As EllipseType
        Return CType(Serializer.FromXml(Xml, GetType(EllipseType)), EllipseType)
    End Function
    
		''' <summary>
		''' The getter always returns the same pair, so every output carries this
		''' xsi:schemaLocation. The setter exists only so the serializer treats the property as
		''' read/write, and incoming values are dropped.
		''' </summary>
		<XmlAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")> _
		Public Overridable Property schemaLocation() As String
			Get
				Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/LocationUtilityService.xsd"
			End Get
			Set(ByVal Value As String)
				' Ignore silently
			End Set
		End Property
		
	End Class

		
		
    ''' <summary>
    ''' Arc around a centre pos, bounded by inner and outer radius and by start and end angle.
    ''' Children follow the same raw/lazy property pairing as EllipseType.
    ''' </summary>
    <Serializable(), _
    XmlType(Namespace:="http://www.opengis.net/xls"), _
    System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
    System.ComponentModel.DesignerCategory("code"), _
    System.Diagnostics.DebuggerStepThrough(), _
    XmlRoot("CircularArc", Namespace:="http://www.opengis.net/xls", IsNullable:=False)> _
	Public Class CircularArcType
		Inherits AbstractGeometricPrimitiveType
	    	
    	Private __pos As DirectPositionType    	
    	<XmlElement("pos", Namespace:="http://www.opengis.net/gml", Form:=Schema.XmlSchemaForm.Qualified)> _
    	Public Property _pos() As DirectPositionType
        	Get
       	    	Return Me.__pos
        	End Get
        	Set(ByVal Value As DirectPositionType)
            		Me.__pos = value
        	End Set
    	End Property
    	<XmlIgnore()> _
    	Public Property pos() As DirectPositionType
        	Get
       	    	' Reading pos when unset creates an empty position that is then serialized.
       	    	If (__pos Is Nothing) Then __pos = New DirectPositionType()
       	    	Return Me.__pos
        	End Get
        	Set(ByVal Value As DirectPositionType)
            		Me.__pos = value
        	End Set
    	End Property
    	
    	Private __innerRadius As LengthType    	
    	<XmlElement("innerRadius", Form:=Schema.XmlSchemaForm.Qualified)> _
    	Public Property _innerRadius() As LengthType
        	Get
       	    	Return Me.__innerRadius
        	End Get
        	Set(ByVal Value As LengthType)
            		Me.__innerRadius = value
        	End Set
    	End Property
    	<XmlIgnore()> _
    	Public Property innerRadius() As LengthType
        	Get
       	    	If (__innerRadius Is Nothing) Then __innerRadius = New LengthType()
       	    	Return Me.__innerRadius
        	End Get
        	Set(ByVal Value As LengthType)
            		Me.__innerRadius = value
        	End Set
    	End Property
    	
    	Private __outerRadius As LengthType    	
    	<XmlElement("outerRadius", Form:=Schema.XmlSchemaForm.Qualified)> _
    	Public Property _outerRadius() As LengthType
        	Get
       	    	Return Me.__outerRadius
        	End Get
        	Set(ByVal Value As LengthType)
            		Me.__outerRadius = value
        	End Set
    	End Property
    	<XmlIgnore()> _
    	Public Property outerRadius() As LengthType
        	Get
       	    	If (__outerRadius Is Nothing) Then __outerRadius = New LengthType()
       	    	Return Me.__outerRadius
        	End Get
        	Set(ByVal Value As LengthType)
            		Me.__outerRadius = value
        	End Set
    	End Property
    	
    	Private __startAngle As AngleType    	
    	<XmlElement("startAngle", Form:=Schema.XmlSchemaForm.Qualified)> _
    	Public Property _startAngle() As AngleType
        	Get
       	    	Return Me.__startAngle
        	End Get
        	Set(ByVal Value As AngleType)
            		Me.__startAngle = value
        	End Set
    	End Property
    	<XmlIgnore()> _
    	Public Property startAngle() As AngleType
        	Get
       	    	If (__startAngle Is Nothing) Then __startAngle = New AngleType()
       	    	Return Me.__startAngle
        	End Get
        	Set(ByVal Value As AngleType)
            		Me.__startAngle = value
        	End Set
    	End Property
    	
    	Private __endAngle As AngleType    	
    	<XmlElement("endAngle", Form:=Schema.XmlSchemaForm.Qualified)> _
    	Public Property _endAngle() As AngleType
        	Get
       	    	Return Me.__endAngle
        	End Get
        	Set(ByVal Value As AngleType)
            		Me.__endAngle = value
        	End Set
    	End Property
    	<XmlIgnore()> _
    	Public Property endAngle() As AngleType
        	Get
       	    	If (__endAngle Is Nothing) Then __endAngle = New AngleType()
       	    	Return Me.__endAngle
        	End Get
        	Set(ByVal Value As AngleType)
            		Me.__endAngle = value
        	End Set
    	End Property
    	
    	Private __interpolation As CurveInterpolationType    	
    	''' <summary>
    	''' Assigning a value also marks it as specified. The serializer writes this attribute only
    	''' while interpolationSpecified is True.
    	''' </summary>
    	<XmlAttribute()> _
    	Public Property interpolation() As CurveInterpolationType
        	Get
       	    	Return Me.__interpolation
        	End Get
        	Set(ByVal Value As CurveInterpolationType)
            		Me.__interpolation = Value
            		Me.interpolationSpecified = True
        	End Set
    	End Property
	''' <summary>
	''' Set this to False after assigning interpolation to leave the attribute out. Any later
	''' assignment to interpolation turns it back on.
	''' </summary>
	<XmlIgnore()> _
	Public Property interpolationSpecified() As Boolean
        	Get
       	    	Return Me.__interpolationSpecified
        	End Get
        	Set(ByVal Value As Boolean)
            		Me.__interpolationSpecified = Value
        	End Set
    	End Property
	' Private variable for XmlIgnore attribute
	Private __interpolationSpecified As Boolean  	
    	
    	Private __numArc As String    	
    	''' <summary>
    	''' Kept as a string, so nothing here checks that it holds an integer. Nothing leaves the
    	''' attribute out.
    	''' </summary>
    	<XmlAttribute(DataType:="integer")> _
    	Public Property numArc() As String
        	Get
       	    	Return Me.__numArc
        	End Get
        	Set(ByVal Value As String)
            		Me.__numArc = value
        	End Set
    	End Property
    			
    ''' <summary>
    ''' The constructor runs before deserialization fills the members, so these defaults stay when
    ''' incoming XML lacks the attributes. Because it goes through the interpolation setter, a new
    ''' arc always writes interpolation.
    ''' </summary>
    Public Sub New()
        Me.interpolation = CurveInterpolationType.circularArcCenterPointWithRadius
        Me.numArc = "1"
    End Sub

    Public Overrides ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType())
        End Get
    End Property

    Public Shared Shadows Function FromXml(ByVal Xml As String) As CircularArcType
        Return CType(Serializer.FromXml(Xml, GetType(CircularArcType)), CircularArcType)
    End Function
    
		''' <summary>
		''' Always returns the same schema location, as in EllipseType. Values set during
		''' deserialization are discarded.
		''' </summary>
		<XmlAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")> _
		Public Overridable Property schemaLocation() As String
			Get
				Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/LocationUtilityService.xsd"
			End Get
			Set(ByVal Value As String)
				' Ignore silently
			End Set
		End Property
		
	End Class
End Namespace
#End If
