Imports System
Imports System.ComponentModel
Imports System.Xml
Imports System.Xml.Serialization
Imports System.CodeDom.Compiler


Namespace ORS.RS

<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"),  _
 System.Xml.Serialization.XmlRootAttribute("XLS", Namespace:="http://www.opengis.net/xls", IsNullable:=false)>  _
Public Class XLSType
    Private __Item As AbstractHeaderType
    Private __Items As AbstractBodyTypeCollection
    Private __version As Decimal
    Private __lang As String

    <System.Xml.Serialization.XmlElementAttribute(GetType(RequestHeaderType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, ElementName:="RequestHeader"),  _
     System.Xml.Serialization.XmlElementAttribute(GetType(ResponseHeaderType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, ElementName:="ResponseHeader")>  _
    Public Property Item() As AbstractHeaderType
        Get
            Return Me.__Item
        End Get
        Set(ByVal Value As AbstractHeaderType)
            Me.__Item = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(GetType(RequestType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, ElementName:="Request"),  _
     System.Xml.Serialization.XmlElementAttribute(GetType(ResponseType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, ElementName:="Response")>  _
    Public Property _Items() As AbstractBodyType()
        Get
            Return AbstractBodyTypeCollection.ToArray(Me.__Items)
        End Get
        Set(ByVal Value As AbstractBodyType())
            Me.__Items = AbstractBodyTypeCollection.FromArray(Value)
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property Items() As AbstractBodyTypeCollection
        Get
            If Equals(Me.__Items, Nothing) Then
                Me.__Items = New AbstractBodyTypeCollection
            End If
            Return Me.__Items
        End Get
        Set(ByVal Value As AbstractBodyTypeCollection)
            Me.__Items = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property version() As Decimal
        Get
            Return Me.__version
        End Get
        Set(ByVal Value As Decimal)
            Me.__version = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="language")>  _
    Public Property lang() As String
        Get
            Return Me.__lang
        End Get
        Set(ByVal Value As String)
            Me.__lang = Value
        End Set
    End Property

    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property

    Public Shared Function FromXml(ByVal Xml As String) As XLSType
        Return CType(Serializer.FromXml(Xml, GetType(XLSType)), XLSType)
    End Function

    <System.Xml.Serialization.XmlAttributeAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")> _
    Public Overridable Property schemaLocation() As String
        Get
            Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/RouteService.xsd"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"),  _
 System.Xml.Serialization.XmlRootAttribute("_Header", Namespace:="http://www.opengis.net/xls", IsNullable:=false),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ResponseHeaderType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(RequestHeaderType))>  _
Public MustInherit Class AbstractHeaderType
    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property

    Public Shared Function FromXml(ByVal Xml As String) As AbstractHeaderType
        Return CType(Serializer.FromXml(Xml, GetType(AbstractHeaderType)), AbstractHeaderType)
    End Function
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"),  _
 System.Xml.Serialization.XmlRootAttribute("_Body", Namespace:="http://www.opengis.net/xls", IsNullable:=false),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(RequestType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ResponseType))>  _
Public MustInherit Class AbstractBodyType
    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property

    Public Shared Function FromXml(ByVal Xml As String) As AbstractBodyType
        Return CType(Serializer.FromXml(Xml, GetType(AbstractBodyType)), AbstractBodyType)
    End Function
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"),  _
 System.Xml.Serialization.XmlRootAttribute("RequestHeader", Namespace:="http://www.opengis.net/xls", IsNullable:=false)>  _
Public Class RequestHeaderType
    Inherits AbstractHeaderType

    Private __clientName As String

    Private __clientPassword As String

    Private __sessionID As String

    Private __srsName As String

    Private __MSID As String

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property clientName() As String
        Get
            Return Me.__clientName
        End Get
        Set(ByVal Value As String)
            Me.__clientName = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property clientPassword() As String
        Get
            Return Me.__clientPassword
        End Get
        Set(ByVal Value As String)
            Me.__clientPassword = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property sessionID() As String
        Get
            Return Me.__sessionID
        End Get
        Set(ByVal Value As String)
            Me.__sessionID = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="anyURI")>  _
    Public Property srsName() As String
        Get
            Return Me.__srsName
        End Get
        Set(ByVal Value As String)
            Me.__srsName = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property MSID() As String
        Get
            Return Me.__MSID
        End Get
        Set(ByVal Value As String)
            Me.__MSID = Value
        End Set
    End Property

    Public Overrides ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property

    Public Shared Shadows Function FromXml(ByVal Xml As String) As RequestHeaderType
        Return CType(Serializer.FromXml(Xml, GetType(RequestHeaderType)), RequestHeaderType)
    End Function

    <System.Xml.Serialization.XmlAttributeAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")> _
    Public Overridable Property schemaLocation() As String
        Get
            Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/RouteService.xsd"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"),  _
 System.Xml.Serialization.XmlRootAttribute("Request", Namespace:="http://www.opengis.net/xls", IsNullable:=false)>  _
Public Class RequestType
    Inherits AbstractBodyType

    Private __Item As DetermineRouteRequestType

    Private __methodName As String

    Private __version As String

    Private __requestID As String

    Private __maximumResponses As String

    <System.Xml.Serialization.XmlElementAttribute("DetermineRouteRequest", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property _Item() As DetermineRouteRequestType
        Get
            Return Me.__Item
        End Get
        Set(ByVal Value As DetermineRouteRequestType)
            Me.__Item = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property Item() As DetermineRouteRequestType
        Get
            If Equals(Me.__Item, Nothing) Then
                Me.__Item = New DetermineRouteRequestType
            End If
            Return Me.__Item
        End Get
        Set(ByVal Value As DetermineRouteRequestType)
            Me.__Item = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="NMTOKEN")>  _
    Public Property methodName() As String
        Get
            Return Me.__methodName
        End Get
        Set(ByVal Value As String)
            Me.__methodName = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property version() As String
        Get
            Return Me.__version
        End Get
        Set(ByVal Value As String)
            Me.__version = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property requestID() As String
        Get
            Return Me.__requestID
        End Get
        Set(ByVal Value As String)
            Me.__requestID = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="nonNegativeInteger")>  _
    Public Property maximumResponses() As String
        Get
            Return Me.__maximumResponses
        End Get
        Set(ByVal Value As String)
            Me.__maximumResponses = Value
        End Set
    End Property

    Public Overrides ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property

    Public Shared Shadows Function FromXml(ByVal Xml As String) As RequestType
        Return CType(Serializer.FromXml(Xml, GetType(RequestType)), RequestType)
    End Function

    <System.Xml.Serialization.XmlAttributeAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")> _
    Public Overridable Property schemaLocation() As String
        Get
            Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/RouteService.xsd"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"),  _
 System.Xml.Serialization.XmlRootAttribute("_RequestParameters", Namespace:="http://www.opengis.net/xls", IsNullable:=false),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(DetermineRouteRequestType))>  _
Public MustInherit Class AbstractRequestParametersType
    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property

    Public Shared Function FromXml(ByVal Xml As String) As AbstractRequestParametersType
        Return CType(Serializer.FromXml(Xml, GetType(AbstractRequestParametersType)), AbstractRequestParametersType)
    End Function

    <System.Xml.Serialization.XmlAttributeAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")> _
    Public Overridable Property schemaLocation() As String
        Get
            Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/RouteService.xsd"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"),  _
 System.Xml.Serialization.XmlRootAttribute("ResponseHeader", Namespace:="http://www.opengis.net/xls", IsNullable:=false)>  _
Public Class ResponseHeaderType
    Inherits AbstractHeaderType

    Private __ErrorList As ErrorListType

    Private __sessionID As String

    <System.Xml.Serialization.XmlElementAttribute("ErrorList", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property _ErrorList() As ErrorListType
        Get
            Return Me.__ErrorList
        End Get
        Set(ByVal Value As ErrorListType)
            Me.__ErrorList = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property ErrorList() As ErrorListType
        Get
            If Equals(Me.__ErrorList, Nothing) Then
                Me.__ErrorList = New ErrorListType
            End If
            Return Me.__ErrorList
        End Get
        Set(ByVal Value As ErrorListType)
            Me.__ErrorList = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property sessionID() As String
        Get
            Return Me.__sessionID
        End Get
        Set(ByVal Value As String)
            Me.__sessionID = Value
        End Set
    End Property

    Public Overrides ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property

    Public Shared Shadows Function FromXml(ByVal Xml As String) As ResponseHeaderType
        Return CType(Serializer.FromXml(Xml, GetType(ResponseHeaderType)), ResponseHeaderType)
    End Function

    <System.Xml.Serialization.XmlAttributeAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")> _
    Public Overridable Property schemaLocation() As String
        Get
            Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/RouteService.xsd"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"),  _
 System.Xml.Serialization.XmlRootAttribute("Response", Namespace:="http://www.opengis.net/xls", IsNullable:=false)>  _
Public Class ResponseType
    Inherits AbstractBodyType

    Private __ErrorList As ErrorListType

    Private __Item As DetermineRouteResponseType

    Private __version As String

    Private __requestID As String

    Private __numberOfResponses As String

    <System.Xml.Serialization.XmlElementAttribute("ErrorList", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property _ErrorList() As ErrorListType
        Get
            Return Me.__ErrorList
        End Get
        Set(ByVal Value As ErrorListType)
            Me.__ErrorList = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property ErrorList() As ErrorListType
        Get
            If Equals(Me.__ErrorList, Nothing) Then
                Me.__ErrorList = New ErrorListType
            End If
            Return Me.__ErrorList
        End Get
        Set(ByVal Value As ErrorListType)
            Me.__ErrorList = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("DetermineRouteResponse", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property _Item() As DetermineRouteResponseType
        Get
            Return Me.__Item
        End Get
        Set(ByVal Value As DetermineRouteResponseType)
            Me.__Item = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property Item() As DetermineRouteResponseType
        Get
            If Equals(Me.__Item, Nothing) Then
                Me.__Item = New DetermineRouteResponseType
            End If
            Return Me.__Item
        End Get
        Set(ByVal Value As DetermineRouteResponseType)
            Me.__Item = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property version() As String
        Get
            Return Me.__version
        End Get
        Set(ByVal Value As String)
            Me.__version = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property requestID() As String
        Get
            Return Me.__requestID
        End Get
        Set(ByVal Value As String)
            Me.__requestID = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="nonNegativeInteger")>  _
    Public Property numberOfResponses() As String
        Get
            Return Me.__numberOfResponses
        End Get
        Set(ByVal Value As String)
            Me.__numberOfResponses = Value
        End Set
    End Property

    Public Overrides ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property

    Public Shared Shadows Function FromXml(ByVal Xml As String) As ResponseType
        Return CType(Serializer.FromXml(Xml, GetType(ResponseType)), ResponseType)
    End Function

    <System.Xml.Serialization.XmlAttributeAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")> _
    Public Overridable Property schemaLocation() As String
        Get
            Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/RouteService.xsd"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"),  _
 System.Xml.Serialization.XmlRootAttribute("_ResponseParameters", Namespace:="http://www.opengis.net/xls", IsNullable:=false),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(DetermineRouteResponseType))>  _
Public MustInherit Class AbstractResponseParametersType
    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property

    Public Shared Function FromXml(ByVal Xml As String) As AbstractResponseParametersType
        Return CType(Serializer.FromXml(Xml, GetType(AbstractResponseParametersType)), AbstractResponseParametersType)
    End Function

    <System.Xml.Serialization.XmlAttributeAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")> _
    Public Overridable Property schemaLocation() As String
        Get
            Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/RouteService.xsd"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"),  _
 System.Xml.Serialization.XmlRootAttribute("ErrorList", Namespace:="http://www.opengis.net/xls", IsNullable:=false)>  _
Public Class ErrorListType
    Private __Error As ErrorTypeCollection
    Private __highestSeverity As SeverityType

    <System.Xml.Serialization.XmlElementAttribute("Error", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property _Error() As ErrorType()
        Get
            Return ErrorTypeCollection.ToArray(Me.__Error)
        End Get
        Set(ByVal Value As ErrorType())
            Me.__Error = ErrorTypeCollection.FromArray(Value)
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property [Error]() As ErrorTypeCollection
        Get
            If Equals(Me.__Error, Nothing) Then
                Me.__Error = New ErrorTypeCollection
            End If
            Return Me.__Error
        End Get
        Set(ByVal Value As ErrorTypeCollection)
            Me.__Error = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property highestSeverity() As SeverityType
        Get
            Return Me.__highestSeverity
        End Get
        Set(ByVal Value As SeverityType)
            Me.__highestSeverity = Value
        End Set
    End Property

    Public Sub New()
        MyBase.New()
        Me.[highestSeverity] = SeverityType.Warning
    End Sub

    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property

    Public Shared Function FromXml(ByVal Xml As String) As ErrorListType
        Return CType(Serializer.FromXml(Xml, GetType(ErrorListType)), ErrorListType)
    End Function
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"),  _
 System.Xml.Serialization.XmlRootAttribute("Error", Namespace:="http://www.opengis.net/xls", IsNullable:=false)>  _
Public Class ErrorType

    Private __errorCode As ErrorCodeType

    Private __severity As SeverityType

    Private __locationID As String

    Private __locationPath As String

    Private __message As String

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property errorCode() As ErrorCodeType
        Get
            Return Me.__errorCode
        End Get
        Set(ByVal Value As ErrorCodeType)
            Me.__errorCode = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property severity() As SeverityType
        Get
            Return Me.__severity
        End Get
        Set(ByVal Value As SeverityType)
            Me.__severity = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="IDREF")>  _
    Public Property locationID() As String
        Get
            Return Me.__locationID
        End Get
        Set(ByVal Value As String)
            Me.__locationID = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property locationPath() As String
        Get
            Return Me.__locationPath
        End Get
        Set(ByVal Value As String)
            Me.__locationPath = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property message() As String
        Get
            Return Me.__message
        End Get
        Set(ByVal Value As String)
            Me.__message = Value
        End Set
    End Property

    Public Sub New()
        MyBase.New()
        Me.[severity] = SeverityType.Warning
    End Sub

    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property

    Public Shared Function FromXml(ByVal Xml As String) As ErrorType
        Return CType(Serializer.FromXml(Xml, GetType(ErrorType)), ErrorType)
    End Function
End Class

Public Class AbstractBodyTypeCollection
    Inherits CollectionBase
    Default Public Overridable Property Item(ByVal index As Integer) As AbstractBodyType
        Get
            Return CType(List.Item(index), AbstractBodyType)
        End Get
        Set(ByVal Value As AbstractBodyType)
            List.Item(index) = Value
        End Set
    End Property

    Public Shared Function ToArray(ByVal AbstractBodyTypeCollection As AbstractBodyTypeCollection) As AbstractBodyType()
        If Equals(AbstractBodyTypeCollection, Nothing) Then
            Return Nothing
        Else
            Return CType(AbstractBodyTypeCollection.InnerList.ToArray(GetType(AbstractBodyType)), AbstractBodyType())
        End If
    End Function

    Public Shared Function FromArray(ByVal Array As AbstractBodyType()) As AbstractBodyTypeCollection
        Dim Collection As New AbstractBodyTypeCollection
        If Equals(Array, Nothing) Then
            Return Collection
        End If
        Dim Counter As Integer
        For Counter = 0 To CType(Array.GetLength(0) - 1, Integer)
            Collection.Add(Array(Counter))
        Next Counter
        Return Collection
    End Function

    Public Overridable Function Add(ByVal AbstractBodyType As AbstractBodyType) As Integer
        Return List.Add(AbstractBodyType)
    End Function

    Public Overridable Sub AddRange(ByVal AbstractBodyTypeCollection As AbstractBodyTypeCollection)
        Dim AbstractBodyType As AbstractBodyType
        For Each AbstractBodyType In AbstractBodyTypeCollection
            List.Add(AbstractBodyType)
        Next
    End Sub

    Public Overridable Function Contains(ByVal AbstractBodyType As AbstractBodyType) As Boolean
        Return List.Contains(AbstractBodyType)
    End Function

    Public Overridable Sub Remove(ByVal AbstractBodyType As AbstractBodyType)
        List.Remove(AbstractBodyType)
    End Sub

    Public Overridable Sub Insert(ByVal index As Integer, ByVal AbstractBodyType As AbstractBodyType)
        List.Insert(index, AbstractBodyType)
    End Sub

    Public Overridable Function IndexOf(ByVal AbstractBodyType As AbstractBodyType) As Integer
        Return List.IndexOf(AbstractBodyType)
    End Function

    Public Overridable Shadows Function GetEnumerator() As Enumerator
        Return New Enumerator(Me)
    End Function

    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property

    Public Shared Function FromXml(ByVal Xml As String) As AbstractBodyTypeCollection
        Return CType(Serializer.FromXml(Xml, GetType(AbstractBodyTypeCollection)), AbstractBodyTypeCollection)
    End Function

    Public Class Enumerator
        Implements System.Collections.IEnumerator
        Private _enumerator As System.Collections.IEnumerator
        Public Sub New(ByVal Collection As AbstractBodyTypeCollection)
            _enumerator = CType(Collection, CollectionBase).GetEnumerator
        End Sub

        Public Overridable ReadOnly Property Current() As AbstractBodyType
            Get
                Return CType(_enumerator.Current, AbstractBodyType)
            End Get
        End Property

        Private ReadOnly Property IEnumerator_Current() As Object Implements System.Collections.IEnumerator.Current
            Get
                Return Me.Current
            End Get
        End Property

        Public Overridable Sub Reset() Implements System.Collections.IEnumerator.Reset
            _enumerator.Reset()
        End Sub

        Public Overridable Function MoveNext() As Boolean Implements System.Collections.IEnumerator.MoveNext
            Return _enumerator.MoveNext
        End Function
    End Class
End Class

Public Class ErrorTypeCollection
    Inherits CollectionBase
    Default Public Overridable Property Item(ByVal index As Integer) As ErrorType
        Get
            Return CType(List.Item(index), ErrorType)
        End Get
        Set(ByVal Value As ErrorType)
            List.Item(index) = Value
        End Set
    End Property

    Public Shared Function ToArray(ByVal ErrorTypeCollection As ErrorTypeCollection) As ErrorType()
        If Equals(ErrorTypeCollection, Nothing) Then
            Return Nothing
        Else
            Return CType(ErrorTypeCollection.InnerList.ToArray(GetType(ErrorType)), ErrorType())
        End If
    End Function

    Public Shared Function FromArray(ByVal Array As ErrorType()) As ErrorTypeCollection
        Dim Collection As New ErrorTypeCollection
        If Equals(Array, Nothing) Then
            Return Collection
        End If
        Dim Counter As Integer
        For Counter = 0 To CType(Array.GetLength(0) - 1, Integer)
            Collection.Add(Array(Counter))
        Next Counter
        Return Collection
    End Function

    Public Overridable Function Add(ByVal ErrorType As ErrorType) As Integer
        Return List.Add(ErrorType)
    End Function

    Public Overridable Sub AddRange(ByVal ErrorTypeCollection As ErrorTypeCollection)
        Dim ErrorType As ErrorType
        For Each ErrorType In ErrorTypeCollection
            List.Add(ErrorType)
        Next
    End Sub

    Public Overridable Function Contains(ByVal ErrorType As ErrorType) As Boolean
        Return List.Contains(ErrorType)
    End Function

    Public Overridable Sub Remove(ByVal ErrorType As ErrorType)
        List.Remove(ErrorType)
    End Sub

    Public Overridable Sub Insert(ByVal index As Integer, ByVal ErrorType As ErrorType)
        List.Insert(index, ErrorType)
    End Sub

    Public Overridable Function IndexOf(ByVal ErrorType As ErrorType) As Integer
        Return List.IndexOf(ErrorType)
    End Function

    Public Overridable Shadows Function GetEnumerator() As Enumerator
        Return New Enumerator(Me)
    End Function

    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property

    Public Shared Function FromXml(ByVal Xml As String) As ErrorTypeCollection
        Return CType(Serializer.FromXml(Xml, GetType(ErrorTypeCollection)), ErrorTypeCollection)
    End Function

    Public Class Enumerator
        Implements System.Collections.IEnumerator
        Private _enumerator As System.Collections.IEnumerator
        Public Sub New(ByVal Collection As ErrorTypeCollection)
            _enumerator = CType(Collection, CollectionBase).GetEnumerator
        End Sub

        Public Overridable ReadOnly Property Current() As ErrorType
            Get
                Return CType(_enumerator.Current, ErrorType)
            End Get
        End Property

        Private ReadOnly Property IEnumerator_Current() As Object Implements System.Collections.IEnumerator.Current
            Get
                Return Me.Current
            End Get
        End Property

        Public Overridable Sub Reset() Implements System.Collections.IEnumerator.Reset
            _enumerator.Reset()
        End Sub

        Public Overridable Function MoveNext() As Boolean Implements System.Collections.IEnumerator.MoveNext
            Return _enumerator.MoveNext
        End Function
    End Class
End Class

End Namespace
