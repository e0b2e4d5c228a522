Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Namespace OMMFriends

    ''' <summary>
    ''' Client proxy for the bookmark, registration, statistics, feedback and translation
    ''' operations. Each operation comes in three forms: a blocking method built on Invoke, and a
    ''' Begin/End pair built on BeginInvoke and EndInvoke. The namespace given in the method
    ''' attributes and in the XmlType attributes below is the one the serializer writes on the wire.
    ''' </summary>
    <System.Web.Services.WebServiceBindingAttribute(name:="MainSoap", [Namespace]:="http://maps.example/services/friends"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class Main
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' The constructor only fixes the endpoint. Url can be reassigned afterwards, and each
        ''' later Invoke or BeginInvoke posts to whatever Url holds at that moment.
        ''' </summary>
        <System.Diagnostics.DebuggerStepThroughAttribute()> _
        Public Sub New()
            MyBase.New()
            Me.Url = "http://maps.example/services/friends/Main.asmx"
        End Sub


        ''' <summary>
        ''' The first argument is sent as the SOAPAction header. Literal use with Wrapped style puts
        ''' id and bid as child elements of a DeleteBookmark wrapper element, in parameter order.
        ''' SoapHttpClientProtocol finds the operation by the name string given to Invoke and reads
        ''' this attribute from the method of that name. Renaming this method therefore breaks both
        ''' the blocking call and the Begin form, which also passes that name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://maps.example/services/friends/DeleteBookmark", RequestNamespace:="http://maps.example/services/friends", ResponseNamespace:="http://maps.example/services/friends", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Function DeleteBookmark(ByVal id As String, ByVal bid As Long) As String

            ' Invoke blocks until the reply arrives and throws a SoapException if the service
            ' returns a fault. Values are matched to parameters by position, so the array must
            ' follow the parameter list exactly.
            Dim results() As Object = Me.Invoke("DeleteBookmark", New Object() {id, bid})
            ' The operation's return value is element 0 of the results array. If that element is
            ' Nothing, CType passes Nothing through instead of throwing.
            Return CType(results(0), String)
        End Function


        ''' <summary>
        ''' Starts the same request without blocking. callback runs when the reply arrives, and
        ''' asyncState comes back as the AsyncState of the returned IAsyncResult. That IAsyncResult
        ''' must later go to EndDeleteBookmark, which is where the result appears.
        ''' </summary>
        <System.Diagnostics.DebuggerStepThroughAttribute()> _
        Public Function BeginDeleteBookmark(ByVal id As String, ByVal bid As Long, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DeleteBookmark", New Object() {id, bid}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Needs the IAsyncResult returned by BeginDeleteBookmark. If the call has not finished,
        ''' EndInvoke waits for it. A fault or transport error raised during the call is thrown
        ''' here, not from the Begin method.
        ''' </summary>
        Public Function EndDeleteBookmark(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), String)
        End Function


        ''' <summary>
        ''' Sends the whole bks array in one request and returns the array the service sends back.
        ''' The returned bookmarks are new instances deserialized from the reply, so callers must
        ''' take them as the outcome of the sync.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://maps.example/services/friends/SyncBookmarks", RequestNamespace:="http://maps.example/services/friends", ResponseNamespace:="http://maps.example/services/friends", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Function SyncBookmarks(ByVal id As String, ByVal bks() As bookmark) As bookmark()

            ' id is written first and bks second. Each bookmark becomes one element carrying all
            ' twelve of its properties.
            Dim results() As Object = Me.Invoke("SyncBookmarks", New Object() {id, bks})
            ' The cast to bookmark() works because the serializer builds results(0) from the
            ' method's declared return type.
            Return CType(results(0), bookmark())
        End Function

        ''' <summary>
        ''' Non-blocking form of SyncBookmarks. The synced array is only available from
        ''' EndSyncBookmarks, once the reply has arrived.
        ''' </summary>
        <System.Diagnostics.DebuggerStepThroughAttribute()> _
        Public Function BeginSyncBookmarks(ByVal id As String, ByVal bks() As bookmark, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SyncBookmarks", New Object() {id, bks}, callback, asyncState)
        End Function

        ''' <summary>
        ''' A failed sync surfaces here as an exception rather than as an empty array.
        ''' </summary>
        Public Function EndSyncBookmarks(ByVal asyncResult As System.IAsyncResult) As bookmark()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), bookmark())
        End Function


        ''' <summary>
        ''' Sends six values in this order: email, phone, width, height, gps, version. The Integer
        ''' and Boolean values become xsd int and boolean text; for example, a width of 240 is
        ''' written as "240" and gps True as "true".
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://maps.example/services/friends/Register", RequestNamespace:="http://maps.example/services/friends", ResponseNamespace:="http://maps.example/services/friends", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Function Register(ByVal email As String, ByVal phone As String, ByVal width As Integer, ByVal height As Integer, ByVal gps As Boolean, ByVal version As String) As String

            ' The six arguments must stay in the same order as the parameter list. Otherwise
            ' values land in the wrong elements or fail to convert.
            Dim results() As Object = Me.Invoke("Register", New Object() {email, phone, width, height, gps, version})
            Return CType(results(0), String)
        End Function


        ''' <summary>
        ''' Takes the same six values as Register, followed by callback and asyncState. The array
        ''' passed to BeginInvoke must keep the order used in Register.
        ''' </summary>
        <System.Diagnostics.DebuggerStepThroughAttribute()> _
        Public Function BeginRegister(ByVal email As String, ByVal phone As String, ByVal width As Integer, ByVal height As Integer, ByVal gps As Boolean, ByVal version As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Register", New Object() {email, phone, width, height, gps, version}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Returns the same string Register would have returned, or throws the error the call
        ''' raised.
        ''' </summary>
        Public Function EndRegister(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), String)
        End Function


        ''' <summary>
        ''' UpdateStatsMP and UpdateStats take the same stat type and differ only in operation name
        ''' and SOAPAction. Choosing one or the other changes which service operation runs, not what
        ''' is sent.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://maps.example/services/friends/UpdateStatsMP", RequestNamespace:="http://maps.example/services/friends", ResponseNamespace:="http://maps.example/services/friends", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Function UpdateStatsMP(ByVal s As stat) As String

            ' The stat object is written as a single s element whose children are its properties.
            Dim results() As Object = Me.Invoke("UpdateStatsMP", New Object() {s})
            Return CType(results(0), String)
        End Function


        <System.Diagnostics.DebuggerStepThroughAttribute()> _
        Public Function BeginUpdateStatsMP(ByVal s As stat, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("UpdateStatsMP", New Object() {s}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Completes a BeginUpdateStatsMP call and returns its string reply.
        ''' </summary>
        Public Function EndUpdateStatsMP(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), String)
        End Function


        ''' <summary>
        ''' Same payload as UpdateStatsMP, sent to the UpdateStats operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://maps.example/services/friends/UpdateStats", RequestNamespace:="http://maps.example/services/friends", ResponseNamespace:="http://maps.example/services/friends", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Function UpdateStats(ByVal s As stat) As String

            Dim results() As Object = Me.Invoke("UpdateStats", New Object() {s})
            Return CType(results(0), String)
        End Function


        <System.Diagnostics.DebuggerStepThroughAttribute()> _
        Public Function BeginUpdateStats(ByVal s As stat, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("UpdateStats", New Object() {s}, callback, asyncState)
        End Function


        ''' <summary>
        ''' Completes a BeginUpdateStats call, throwing any error from that call.
        ''' </summary>
        Public Function EndUpdateStats(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), String)
        End Function


        ''' <summary>
        ''' Takes no arguments and returns the service's string reply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://maps.example/services/friends/VerifyStep", RequestNamespace:="http://maps.example/services/friends", ResponseNamespace:="http://maps.example/services/friends", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Function VerifyStep() As String

            ' New Object(-1) {} is an empty array. VB array bounds are upper bounds, so -1 gives
            ' zero elements, which matches an operation with no parameters.
            Dim results() As Object = Me.Invoke("VerifyStep", New Object(-1) {})
            Return CType(results(0), String)
        End Function


        <System.Diagnostics.DebuggerStepThroughAttribute()> _
        Public Function BeginVerifyStep(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The Begin form also passes an empty argument array.
            Return Me.BeginInvoke("VerifyStep", New Object(-1) {}, callback, asyncState)
        End Function


        Public Function EndVerifyStep(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), String)
        End Function


        ''' <summary>
        ''' Sends v and ref as two string elements in that order and returns the service's string
        ''' reply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://maps.example/services/friends/UpdateDownloads", RequestNamespace:="http://maps.example/services/friends", ResponseNamespace:="http://maps.example/services/friends", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Function UpdateDownloads(ByVal v As String, ByVal ref As String) As String

            Dim results() As Object = Me.Invoke("UpdateDownloads", New Object() {v, ref})
            Return CType(results(0), String)
        End Function


        <System.Diagnostics.DebuggerStepThroughAttribute()> _
        Public Function BeginUpdateDownloads(ByVal v As String, ByVal ref As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("UpdateDownloads", New Object() {v, ref}, callback, asyncState)
        End Function


        Public Function EndUpdateDownloads(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), String)
        End Function


        ''' <summary>
        ''' Sends text, phone and version, in that order, as three string elements.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://maps.example/services/friends/SendFeedback", RequestNamespace:="http://maps.example/services/friends", ResponseNamespace:="http://maps.example/services/friends", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Function SendFeedback(ByVal text As String, ByVal phone As String, ByVal version As String) As String
            Dim results() As Object = Me.Invoke("SendFeedback", New Object() {text, phone, version})
            Return CType(results(0), String)
        End Function


        <System.Diagnostics.DebuggerStepThroughAttribute()> _
        Public Function BeginSendFeedback(ByVal text As String, ByVal phone As String, ByVal version As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Non-blocking form of SendFeedback. The reply string comes back from EndSendFeedback.
            Return Me.BeginInvoke("SendFeedback", New Object() {text, phone, version}, callback, asyncState)
        End Function


        Public Function EndSendFeedback(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), String)
        End Function


        ''' <summary>
        ''' Declared as a Sub, so nothing is read from the results. The call still blocks until the
        ''' service answers, and still throws on a fault.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://maps.example/services/friends/setMessageSent", RequestNamespace:="http://maps.example/services/friends", ResponseNamespace:="http://maps.example/services/friends", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Sub setMessageSent(ByVal id As Long)
            ' The Long id is written as xsd long text; for example, 42 becomes "42".
            Me.Invoke("setMessageSent", New Object() {id})
        End Sub

        <System.Diagnostics.DebuggerStepThroughAttribute()> _
        Public Function BeginsetMessageSent(ByVal id As Long, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("setMessageSent", New Object() {id}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Must still be called to complete the operation and surface any error, even though it
        ''' returns nothing.
        ''' </summary>
        Public Sub EndsetMessageSent(ByVal asyncResult As System.IAsyncResult)
            Me.EndInvoke(asyncResult)
        End Sub

        ''' <summary>
        ''' Returns an array of TransList built from the reply. Each entry carries a title, a text
        ''' and a filename.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://maps.example/services/friends/GetTranslations", RequestNamespace:="http://maps.example/services/friends", ResponseNamespace:="http://maps.example/services/friends", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Function GetTranslations(ByVal id As String) As TransList()

            Dim results() As Object = Me.Invoke("GetTranslations", New Object() {id})
            Return CType(results(0), TransList())
        End Function

        <System.Diagnostics.DebuggerStepThroughAttribute()> _
        Public Function BeginGetTranslations(ByVal id As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetTranslations", New Object() {id}, callback, asyncState)
        End Function

        Public Function EndGetTranslations(ByVal asyncResult As System.IAsyncResult) As TransList()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), TransList())
        End Function


        ''' <summary>
        ''' Takes id and filename, in that order, and returns one string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://maps.example/services/friends/GetTranslation", RequestNamespace:="http://maps.example/services/friends", ResponseNamespace:="http://maps.example/services/friends", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Function GetTranslation(ByVal id As String, ByVal filename As String) As String

            Dim results() As Object = Me.Invoke("GetTranslation", New Object() {id, filename})
            Return CType(results(0), String)
        End Function


        <System.Diagnostics.DebuggerStepThroughAttribute()> _
        Public Function BeginGetTranslation(ByVal id As String, ByVal filename As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetTranslation", New Object() {id, filename}, callback, asyncState)
        End Function


        Public Function EndGetTranslation(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), String)
        End Function


        ''' <summary>
        ''' Same shape as GetTranslations but calls the GetTranslationsMP operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://maps.example/services/friends/GetTranslationsMP", RequestNamespace:="http://maps.example/services/friends", ResponseNamespace:="http://maps.example/services/friends", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Function GetTranslationsMP(ByVal id As String) As TransList()

            Dim results() As Object = Me.Invoke("GetTranslationsMP", New Object() {id})
            Return CType(results(0), TransList())
        End Function


        <System.Diagnostics.DebuggerStepThroughAttribute()> _
        Public Function BeginGetTranslationsMP(ByVal id As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetTranslationsMP", New Object() {id}, callback, asyncState)
        End Function


        Public Function EndGetTranslationsMP(ByVal asyncResult As System.IAsyncResult) As TransList()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), TransList())
        End Function


        ''' <summary>
        ''' Same shape as GetTranslation but calls the GetTranslationMP operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://maps.example/services/friends/GetTranslationMP", RequestNamespace:="http://maps.example/services/friends", ResponseNamespace:="http://maps.example/services/friends", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Function GetTranslationMP(ByVal id As String, ByVal filename As String) As String

            Dim results() As Object = Me.Invoke("GetTranslationMP", New Object() {id, filename})
            Return CType(results(0), String)
        End Function


        <System.Diagnostics.DebuggerStepThroughAttribute()> _
        Public Function BeginGetTranslationMP(ByVal id As String, ByVal filename As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetTranslationMP", New Object() {id, filename}, callback, asyncState)
        End Function


        Public Function EndGetTranslationMP(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), String)
        End Function

    End Class


    ''' <summary>
    ''' Data contract for one entry exchanged through SyncBookmarks. XmlSerializer writes each
    ''' public read/write property as an element named after the property, so renaming a property
    ''' changes the wire format.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://maps.example/services/friends")> _
    Public Class bookmark
        ''' <summary>
        ''' The value-type fields start at their defaults (id and user_id 0, coordinates 0.0) and
        ''' are sent as those values when never set.
        ''' </summary>
        Private idField As Long

        Private user_idField As Long

        ''' <summary>
        ''' Plain Double cannot be absent, so unlike stat a bookmark always sends both coordinates.
        ''' </summary>
        Private longitudeField As Double

        Private latitudeField As Double

        ''' <summary>
        ''' String fields left as Nothing are left out of the serialized element.
        ''' </summary>
        Private houseField As String

        Private streetField As String

        Private cityField As String

        Private codeField As String

        Private countryField As String

        Private titleField As String

        Private subtitleField As String

        ''' <summary>
        ''' Starts at Date.MinValue when never assigned, and is then sent as that dateTime rather
        ''' than omitted.
        ''' </summary>
        Private timestampField As Date

        ''' <summary>
        ''' No setter here validates its value; each stores it straight into the matching field.
        ''' </summary>
        Public Property id() As Long
            Get
                Return Me.idField
            End Get
            Set(value As Long)
                Me.idField = value
            End Set
        End Property

        Public Property user_id() As Long
            Get
                Return Me.user_idField
            End Get
            Set(value As Long)
                Me.user_idField = value
            End Set
        End Property

        Public Property longitude() As Double
            Get
                Return Me.longitudeField
            End Get
            Set(value As Double)
                Me.longitudeField = value
            End Set
        End Property

        Public Property latitude() As Double
            Get
                Return Me.latitudeField
            End Get
            Set(value As Double)
                Me.latitudeField = value
            End Set
        End Property

        Public Property house() As String
            Get
                Return Me.houseField
            End Get
            Set(value As String)
                Me.houseField = value
            End Set
        End Property

        Public Property street() As String
            Get
                Return Me.streetField
            End Get
            Set(value As String)
                Me.streetField = value
            End Set
        End Property

        Public Property city() As String
            Get
                Return Me.cityField
            End Get
            Set(value As String)
                Me.cityField = value
            End Set
        End Property

        Public Property code() As String
            Get
                Return Me.codeField
            End Get
            Set(value As String)
                Me.codeField = value
            End Set
        End Property

        Public Property country() As String
            Get
                Return Me.countryField
            End Get
            Set(value As String)
                Me.countryField = value
            End Set
        End Property

        Public Property title() As String
            Get
                Return Me.titleField
            End Get
            Set(value As String)
                Me.titleField = value
            End Set
        End Property

        Public Property subtitle() As String
            Get
                Return Me.subtitleField
            End Get
            Set(value As String)
                Me.subtitleField = value
            End Set
        End Property

        Public Property timestamp() As Date
            Get
                Return Me.timestampField
            End Get
            Set(value As Date)
                Me.timestampField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One translation entry as returned by GetTranslations and GetTranslationsMP. All three
    ''' properties are strings, and any left as Nothing are omitted from the XML.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://maps.example/services/friends")> _
    Public Class TransList
        Private titleField As String

        Private textField As String

        Private filenameField As String

        Public Property title() As String
            Get
                Return Me.titleField
            End Get
            Set(value As String)
                Me.titleField = value
            End Set
        End Property

        Public Property text() As String
            Get
                Return Me.textField
            End Get
            Set(value As String)
                Me.textField = value
            End Set
        End Property

        Public Property filename() As String
            Get
                Return Me.filenameField
            End Get
            Set(value As String)
                Me.filenameField = value
            End Set
        End Property

    End Class


    ''' <summary>
    ''' The statistics record sent to UpdateStats and UpdateStatsMP. Only its two coordinates may be
    ''' sent without a value.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://maps.example/services/friends")> _
    Public Class stat
        Private phone_idField As String

        Private versionField As String

        ''' <summary>
        ''' Starts at Date.MinValue if never set, and is sent as that value.
        ''' </summary>
        Private timestampField As Date

        Private ipField As String

        ''' <summary>
        ''' Nullable(Of Double) lets a report be built without a position.
        ''' </summary>
        Private longitudeField As Nullable(Of Double)

        Private latitudeField As Nullable(Of Double)

        Public Property phone_id() As String
            Get
                Return Me.phone_idField
            End Get
            Set(value As String)
                Me.phone_idField = value
            End Set
        End Property

        Public Property version() As String
            Get
                Return Me.versionField
            End Get
            Set(value As String)
                Me.versionField = value
            End Set
        End Property

        Public Property timestamp() As Date
            Get
                Return Me.timestampField
            End Get
            Set(value As Date)
                Me.timestampField = value
            End Set
        End Property

        Public Property ip() As String
            Get
                Return Me.ipField
            End Get
            Set(value As String)
                Me.ipField = value
            End Set
        End Property

        ''' <summary>
        ''' IsNullable True makes the serializer write longitude with xsi:nil="true" when it has no
        ''' value, so the element is always present.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> _
        Public Property longitude() As Nullable(Of Double)
            Get
                Return Me.longitudeField
            End Get
            Set(value As Nullable(Of Double))
                Me.longitudeField = value
            End Set
        End Property

        ''' <summary>
        ''' Same treatment as longitude: no value produces a nil element, not a missing one.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> _
        Public Property latitude() As Nullable(Of Double)
            Get
                Return Me.latitudeField
            End Get
            Set(value As Nullable(Of Double))
                Me.latitudeField = value
            End Set
        End Property


    End Class

End Namespace
