Option Explicit On
Option Strict On

Namespace ORS.RS

	'''<summary>All Response types derive from this base type.</summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"),  _
	 System.Xml.Serialization.XmlRootAttribute("Response", Namespace:="http://www.opengis.net/xls", IsNullable:=false),  _
	 Serializable()>  _
	Public Class ResponseType
		Inherits AbstractBodyType
	
		''' <summary>
		''' The serialized members come in pairs: an underscore-prefixed property that XmlSerializer
		''' reads and writes, and a plain XmlIgnore property for code, which creates the value on
		''' first read. Both pairs share one backing field.
		''' </summary>
		Private __ErrorList As ErrorListType
	
		Private __Item As DetermineRouteResponseType
	
		Private __version As String
	
		Private __requestID As String
	
		Private __numberOfResponses As String
	
		Public Sub New()
			MyBase.New
		End Sub
	
		<System.Xml.Serialization.XmlElementAttribute("ErrorList", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
		Public Property _ErrorList() As ErrorListType
			Get
				' Returns Nothing when nothing was set or read, so the element is left out of the
				' XML.
				Return Me.__ErrorList
			End Get
			Set
				Me.__ErrorList = value
			End Set
		End Property
	
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property ErrorList() As ErrorListType
			Get
				' Reading this property creates an empty ErrorListType when none exists. After
				' that, _ErrorList is no longer Nothing and the serializer writes an ErrorList
				' element. Test _ErrorList when only checking whether a list is present.
				If (Me.__ErrorList Is Nothing) Then
					Me.__ErrorList = New ErrorListType
				End If
				Return Me.__ErrorList
			End Get
			Set
				Me.__ErrorList = value
			End Set
		End Property
	
		<System.Xml.Serialization.XmlElementAttribute("DetermineRouteResponse")>  _
		Public Property _Item() As DetermineRouteResponseType
			Get
				Return Me.__Item
			End Get
			Set
				Me.__Item = value
			End Set
		End Property
	
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property Item() As DetermineRouteResponseType
			Get
				' Same rule as ErrorList: reading Item makes an empty DetermineRouteResponse
				' element appear in the output.
				If (Me.__Item Is Nothing) Then
					Me.__Item = New DetermineRouteResponseType
				End If
				Return Me.__Item
			End Get
			Set
				Me.__Item = value
			End Set
		End Property
	
		<System.Xml.Serialization.XmlAttributeAttribute()>  _
		Public Property version() As String
			Get
				Return Me.__version
			End Get
			Set
				Me.__version = value
			End Set
		End Property
	
		<System.Xml.Serialization.XmlAttributeAttribute()>  _
		Public Property requestID() As String
			Get
				Return Me.__requestID
			End Get
			Set
				Me.__requestID = value
			End Set
		End Property
	
		''' <summary>
		''' Held as a string, which is how XmlSerializer maps nonNegativeInteger. This class does
		''' not check that the text is numeric or non-negative.
		''' </summary>
		<System.Xml.Serialization.XmlAttributeAttribute(DataType:="nonNegativeInteger")>  _
		Public Property numberOfResponses() As String
			Get
				Return Me.__numberOfResponses
			End Get
			Set
				Me.__numberOfResponses = value
			End Set
		End Property
	
		Public Overrides ReadOnly Property Xml() As String
			Get
				' Uses the runtime type, so a derived class serializes with its own members.
				Return Serializer.ToXml(Me, Me.GetType)
			End Get
		End Property
	
		Public Shared Function FromXml(ByVal Xml As String) As ResponseType
			Return CType(Serializer.FromXml(Xml, GetType(ResponseType)),ResponseType)
		End Function
	
		<System.Xml.Serialization.XmlAttributeAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")>  _
		Public Overridable Property schemaLocation() As String
			Get
				' The value is fixed and the setter discards anything assigned, including an
				' xsi:schemaLocation read from incoming XML. Output therefore always names the
				' route service schema.
				Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/RouteService.xsd"
			End Get
			Set
			End Set
		End Property
	End Class

	'''<summary>Abstract Responseparameter. Accecpts any namespaced element (which is derived from this base
	'''type), including any previews webservice implementation (from within the same 
	'''namespace)</summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"),  _
	 System.Xml.Serialization.XmlRootAttribute("_ResponseParameters", Namespace:="http://www.opengis.net/xls", IsNullable:=false),  _
	 System.Xml.Serialization.XmlIncludeAttribute(GetType(DetermineRouteResponseType)),  _
	 Serializable()>  _
	Public MustInherit Class AbstractResponseParametersType

		''' <summary>
		''' The XmlInclude on this type lets the serializer accept DetermineRouteResponseType
		''' wherever this abstract type is declared.
		''' </summary>
		Public Sub New()
			MyBase.New
		End Sub

		Public Overridable ReadOnly Property Xml() As String
			Get
				Return Serializer.ToXml(Me, Me.GetType)
			End Get
		End Property

		Public Shared Function FromXml(ByVal Xml As String) As AbstractResponseParametersType
			Return CType(Serializer.FromXml(Xml, GetType(AbstractResponseParametersType)),AbstractResponseParametersType)
		End Function

		<System.Xml.Serialization.XmlAttributeAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")>  _
		Public Overridable Property schemaLocation() As String
			Get
				Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/RouteService.xsd"
			End Get
			Set
			End Set
		End Property
	End Class

	'''<summary>The Error list element contains a collection of errors reported during the 
	'''processing of a request. This element can be expanded in the future to allow 
	'''different error types to be reported.</summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"),  _
	 System.Xml.Serialization.XmlRootAttribute("ErrorList", Namespace:="http://www.opengis.net/xls", IsNullable:=false),  _
	 Serializable()>  _
	Public Class ErrorListType

		Private __Error As ErrorTypeCollection

		Private __highestSeverity As SeverityType

		Public Sub New()
			MyBase.New
			' Set in the constructor, which XmlSerializer also calls, so a list read without a
			' highestSeverity attribute holds Warning rather than the enum's zero value.
			Me.highestSeverity = SeverityType.Warning
		End Sub

		<System.Xml.Serialization.XmlElementAttribute("Error", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
		Public Property _Error() As ErrorType()
			Get
				' Gives Nothing when no collection exists, so no Error elements are written.
				Return ErrorTypeCollection.ToArray(Me.__Error)
			End Get
			Set
				' FromArray turns Nothing into an empty collection, so assigning Nothing here
				' still leaves a collection in the field.
				Me.__Error = ErrorTypeCollection.FromArray(value)
			End Set
		End Property

		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property [Error]() As ErrorTypeCollection
			Get
				If (me.__Error Is Nothing) Then
					Me.__Error = New ErrorTypeCollection
				End If
				Return Me.__Error
			End Get
			Set
				Me.__Error = value
			End Set
		End Property

		<System.Xml.Serialization.XmlAttributeAttribute()>  _
		Public Property highestSeverity() As SeverityType
			Get
				Return Me.__highestSeverity
			End Get
			Set
				Me.__highestSeverity = value
			End Set
		End Property

		Public Overridable ReadOnly Property Xml() As String
			Get
				Return Serializer.ToXml(Me, Me.GetType)
			End Get
		End Property

		Public Shared Function FromXml(ByVal Xml As String) As ErrorListType
			Return CType(Serializer.FromXml(Xml, GetType(ErrorListType)),ErrorListType)
		End Function
	End Class

	<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"),  _
	 System.Xml.Serialization.XmlRootAttribute("Error", Namespace:="http://www.opengis.net/xls", IsNullable:=false),  _
	 Serializable()>  _
	Public Class ErrorType

		Private __errorCode As ErrorCodeType

		Private __severity As SeverityType

		Private __locationID As String

		Private __locationPath As String

		Private __message As String

		Public Sub New()
			MyBase.New
			' As in ErrorListType, an error read without a severity attribute keeps Warning.
			Me.severity = SeverityType.Warning
		End Sub

		<System.Xml.Serialization.XmlAttributeAttribute()>  _
		Public Property errorCode() As ErrorCodeType
			Get
				Return Me.__errorCode
			End Get
			Set
				Me.__errorCode = value
			End Set
		End Property

		<System.Xml.Serialization.XmlAttributeAttribute()>  _
		Public Property severity() As SeverityType
			Get
				Return Me.__severity
			End Get
			Set
				Me.__severity = value
			End Set
		End Property

		''' <summary>
		''' Typed as IDREF in the schema but held as a plain string, with no lookup of the
		''' referenced element.
		''' </summary>
		<System.Xml.Serialization.XmlAttributeAttribute(DataType:="IDREF")>  _
		Public Property locationID() As String
			Get
				Return Me.__locationID
			End Get
			Set
				Me.__locationID = value
			End Set
		End Property

		<System.Xml.Serialization.XmlAttributeAttribute()>  _
		Public Property locationPath() As String
			Get
				Return Me.__locationPath
			End Get
			Set
				Me.__locationPath = value
			End Set
		End Property

		<System.Xml.Serialization.XmlAttributeAttribute()>  _
		Public Property message() As String
			Get
				Return Me.__message
			End Get
			Set
				Me.__message = value
			End Set
		End Property

		Public Overridable ReadOnly Property Xml() As String
			Get
				Return Serializer.ToXml(Me, Me.GetType)
			End Get
		End Property

		Public Shared Function FromXml(ByVal Xml As String) As ErrorType
			Return CType(Serializer.FromXml(Xml, GetType(ErrorType)),ErrorType)
		End Function
	End Class

	''' <summary>
	''' Typed wrapper over CollectionBase, which throws ArgumentNullException when Nothing is added,
	''' inserted or assigned. Duplicates are allowed and order is kept.
	''' </summary>
	Public Class AbstractBodyTypeCollection
		Inherits System.Collections.CollectionBase

		Public Sub New()
			MyBase.New
		End Sub

		Default Overridable Property Item(ByVal index As Integer) As AbstractBodyType
			Get
				Return CType(list.Item(index),AbstractBodyType)
			End Get
			Set
				list.Item(index) = value
			End Set
		End Property

		Public Shared Function [ToArray](ByVal AbstractBodyTypeCollection As AbstractBodyTypeCollection) As AbstractBodyType()
			' Nothing in gives Nothing out, so a missing collection serializes as no elements.
			If (AbstractBodyTypeCollection Is Nothing) Then
				Return Nothing
			End If
			Return CType( AbstractBodyTypeCollection.InnerList.ToArray(GetType(AbstractBodyType)),AbstractBodyType())
		End Function

		Public Shared Function FromArray(ByVal Array() As AbstractBodyType) As AbstractBodyTypeCollection
			Dim c As AbstractBodyTypeCollection = New AbstractBodyTypeCollection
			' A Nothing array gives an empty collection, never Nothing. A Nothing element inside
			' the array throws when it is added.
			If (Array Is Nothing) Then
				Return c
			End If
			Dim i As Integer
			Do While (i < Array.GetLength(0))
				c.Add(Array(i))
				i = (i + 1)
			Loop
			Return c
		End Function

		Public Overridable Function Add(ByVal AbstractBodyType As AbstractBodyType) As Integer
			Return list.Add(AbstractBodyType)
		End Function

		Public Overridable Sub AddRange(ByVal AbstractBodyTypeCollection As AbstractBodyTypeCollection)
			' The argument must not be Nothing. Items are appended in enumeration order.
			Dim e As System.Collections.IEnumerator = AbstractBodyTypeCollection.GetEnumerator
			dim o As AbstractBodyType
			Do While e.MoveNext
				o = CType(e.Current,AbstractBodyType)
				list.Add(o)
			Loop
		End Sub

		Public Overridable Function Contains(ByVal AbstractBodyType As AbstractBodyType) As Boolean
			Return list.Contains(AbstractBodyType)
		End Function

		Public Overridable Sub Remove(ByVal AbstractBodyType As AbstractBodyType)
			' Removes only the first matching item and does nothing when the item is absent.
			list.Remove(AbstractBodyType)
		End Sub

		Public Overridable Sub Insert(ByVal index As Integer, ByVal AbstractBodyType As AbstractBodyType)
			list.Insert(index, AbstractBodyType)
		End Sub

		''' <summary>
		''' Returns -1 when the item is absent.
		''' </summary>
		Public Overridable Function IndexOf(ByVal AbstractBodyType As AbstractBodyType) As Integer
			Return list.IndexOf(AbstractBodyType)
		End Function

		Public Overridable Function GetEnumerator() As AbstractBodyTypeCollection.Enumerator
			Return New AbstractBodyTypeCollection.Enumerator(Me)
		End Function

		Public Overridable ReadOnly Property Xml() As String
			Get
				Return Serializer.ToXml(Me, Me.GetType)
			End Get
		End Property

		Public Shared Function FromXml(ByVal Xml As String) As AbstractBodyTypeCollection
			Return CType(Serializer.FromXml(Xml, GetType(AbstractBodyTypeCollection)),AbstractBodyTypeCollection)
		End Function

		Public Class Enumerator
			Implements System.Collections.IEnumerator

			Dim _enumerator As System.Collections.IEnumerator

			Public Sub New(ByVal Collection As AbstractBodyTypeCollection)
				MyBase.New
				' Wraps the base list enumerator, so changing the collection during enumeration
				' makes MoveNext throw.
				_enumerator = CType(Collection, System.Collections.CollectionBase).GetEnumerator
			End Sub

			Public Overridable ReadOnly Property Current() As AbstractBodyType
				Get
					Return CType(_enumerator.Current,AbstractBodyType)
				End Get
			End Property

			''' <summary>
			''' Implements the untyped IEnumerator.Current by forwarding to the typed Current.
			''' </summary>
			ReadOnly Property  Current1() As Object Implements System.Collections.IEnumerator.Current
				Get
					Return Current
				End Get
			End Property

			Public Overridable Sub Reset() Implements System.Collections.IEnumerator.Reset
				_enumerator.Reset
			End Sub

			Public Overridable Function MoveNext() As Boolean Implements System.Collections.IEnumerator.MoveNext
				Return _enumerator.MoveNext
			End Function
		End Class
	End Class

	''' <summary>
	''' Same contract as AbstractBodyTypeCollection, specialised for ErrorType. ErrorListType._Error
	''' relies on ToArray and FromArray below.
	''' </summary>
	Public Class ErrorTypeCollection
		Inherits System.Collections.CollectionBase

		Public Sub New()
			MyBase.New
		End Sub

		Default Overridable Property Item(ByVal index As Integer) As ErrorType
			Get
				Return CType(list.Item(index),ErrorType)
			End Get
			Set
				list.Item(index) = value
			End Set
		End Property

		''' <summary>
		''' Nothing in gives Nothing out, which lets ErrorListType omit Error elements.
		''' </summary>
		Public Shared Function [ToArray](ByVal ErrorTypeCollection As ErrorTypeCollection) As ErrorType()
			If (ErrorTypeCollection Is Nothing) Then
				Return Nothing
			End If
			Return CType( ErrorTypeCollection.InnerList.ToArray(GetType(ErrorType)),ErrorType())
		End Function

		''' <summary>
		''' Never returns Nothing. A Nothing element throws on Add.
		''' </summary>
		Public Shared Function FromArray(ByVal Array() As ErrorType) As ErrorTypeCollection
			Dim c As ErrorTypeCollection = New ErrorTypeCollection
			If (Array Is Nothing) Then
				Return c
			End If
			Dim i As Integer
			Do While (i < Array.GetLength(0))
				c.Add(Array(i))
				i = (i + 1)
			Loop
			Return c
		End Function

		Public Overridable Function Add(ByVal ErrorType As ErrorType) As Integer
			Return list.Add(ErrorType)
		End Function

		Public Overridable Sub AddRange(ByVal ErrorTypeCollection As ErrorTypeCollection)
			Dim e As System.Collections.IEnumerator = ErrorTypeCollection.GetEnumerator
			dim o As ErrorType
			Do While e.MoveNext
				o = CType(e.Current,ErrorType)
				list.Add(o)
			Loop
		End Sub

		Public Overridable Function Contains(ByVal ErrorType As ErrorType) As Boolean
			Return list.Contains(ErrorType)
		End Function

		Public Overridable Sub Remove(ByVal ErrorType As ErrorType)
			list.Remove(ErrorType)
		End Sub

		Public Overridable Sub Insert(ByVal index As Integer, ByVal ErrorType As ErrorType)
			list.Insert(index, ErrorType)
		End Sub

		Public Overridable Function IndexOf(ByVal ErrorType As ErrorType) As Integer
			Return list.IndexOf(ErrorType)
		End Function

		Public Overridable Function GetEnumerator() As ErrorTypeCollection.Enumerator
			Return New ErrorTypeCollection.Enumerator(Me)
		End Function

		Public Overridable ReadOnly Property Xml() As String
			Get
				Return Serializer.ToXml(Me, Me.GetType)
			End Get
		End Property

		Public Shared Function FromXml(ByVal Xml As String) As ErrorTypeCollection
			Return CType(Serializer.FromXml(Xml, GetType(ErrorTypeCollection)),ErrorTypeCollection)
		End Function

		Public Class Enumerator
			Implements System.Collections.IEnumerator

			Dim _enumerator As System.Collections.IEnumerator

			Public Sub New(ByVal Collection As ErrorTypeCollection)
				MyBase.New
				_enumerator = CType(Collection, System.Collections.CollectionBase).GetEnumerator
			End Sub

			Public Overridable ReadOnly Property Current() As ErrorType
				Get
					Return CType(_enumerator.Current,ErrorType)
				End Get
			End Property

			ReadOnly Property  Current1() As Object Implements System.Collections.IEnumerator.Current
				Get
					Return Current
				End Get
			End Property

			Public Overridable Sub Reset() Implements System.Collections.IEnumerator.Reset
				_enumerator.Reset
			End Sub

			Public Overridable Function MoveNext() As Boolean Implements System.Collections.IEnumerator.MoveNext
				Return _enumerator.MoveNext
			End Function
		End Class
	End Class
End Namespace
