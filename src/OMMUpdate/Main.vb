Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace OMMUpdate

    ''' <summary>
    ''' Client proxy for a single version lookup. Its namespace ends in a slash, and that exact text
    ''' is used in the method attribute and in the VersionInfo XmlType.
    ''' </summary>
    <System.Web.Services.WebServiceBindingAttribute(name:="versionSoap", [Namespace]:="http://maps.example/"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class version
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol


        <System.Diagnostics.DebuggerStepThroughAttribute()> _
        Public Sub New()
            MyBase.New()
            ' The endpoint is fixed here and can be reassigned before calls.
            Me.Url = "http://maps.example/version.asmx"
        End Sub


        ''' <summary>
        ''' Sends phone and returns one VersionInfo. The name string passed to Invoke and
        ''' BeginInvoke must equal this method's name, because that is how the operation is found.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://maps.example/getVersion", RequestNamespace:="http://maps.example/", ResponseNamespace:="http://maps.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Function getVersion(ByVal phone As String) As VersionInfo

            Dim results() As Object = Me.Invoke("getVersion", New Object() {phone})
            Return CType(results(0), VersionInfo)
        End Function


        <System.Diagnostics.DebuggerStepThroughAttribute()> _
        Public Function BegingetVersion(ByVal phone As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("getVersion", New Object() {phone}, callback, asyncState)
        End Function


        ''' <summary>
        ''' Needs the IAsyncResult from BegingetVersion. Errors from the call are thrown here.
        ''' </summary>
        Public Function EndgetVersion(ByVal asyncResult As System.IAsyncResult) As VersionInfo
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), VersionInfo)
        End Function


    End Class


    ''' <summary>
    ''' Reply record for getVersion. If size is missing from the reply, it stays at its default of
    ''' 0.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://maps.example/")> _
    Public Class VersionInfo

        Private versionField As String

        Private sizeField As Long

        Private ticketField As String

        Public Property version() As String
            Get
                Return Me.versionField
            End Get
            Set(value As String)
                Me.versionField = value
            End Set
        End Property

        Public Property size() As Long
            Get
                Return Me.sizeField
            End Get
            Set(value As Long)
                Me.sizeField = value
            End Set
        End Property

        Public Property ticket() As String
            Get
                Return Me.ticketField
            End Get
            Set(value As String)
                Me.ticketField = value
            End Set
        End Property
    End Class

End Namespace
