Imports System.Net
Imports System.IO
Imports ZenvoRo.Nominatim
Imports System.Web

''' <summary>
''' Looks up places for a free-text address without blocking the caller. getLocation checks for
''' empty input, builds the query into the data field and calls startRequest, which sends an
''' asynchronous GET. EndRequestLocation then reads the XML reply, parses it into searchresults
''' and turns each place into a GeocodedAddress. Results and failures are reported only through
''' the gotLocations, emptyAddress and errorAddress events, so handlers must be attached before
''' getLocation is called.
''' </summary>
Public Class NominatimWorker
    Private URL() As String = {"http://nominatim.openstreetmap.org/search"}
    Private url_counter As Integer = 0
    Public Event gotLocations(ByVal al As AddressList)
    Public Event emptyAddress()
    Public Event errorAddress()
    Private data As String
    Private dataSentCounter As Long = 0
    Private dataReceivedCounter As Long = 0
    Private ffa As String = ""


    Public ReadOnly Property dataSent()
        Get
            Return dataSentCounter
        End Get
    End Property

    Public ReadOnly Property dataReceived()
        Get
            Return dataReceivedCounter
        End Get
    End Property

    Public Sub getLocation(ByVal freeFormAddress As String)
        ffa = freeFormAddress
        ' In Visual Basic a Nothing string also equals "", so both an empty address and a
        ' missing one raise emptyAddress and send no request.
        If freeFormAddress = "" Then
            RaiseEvent emptyAddress()
            Exit Sub
        End If
        url_counter = 0
        ' format=xml is needed because the reply is parsed as searchresults XML.
        ' addressdetails=1 asks for the per-place address parts that createFromNominatim
        ' receives.
        data = "?q=" + HttpUtility.UrlEncode(freeFormAddress) + "&format=xml&addressdetails=1"

        Call startRequest()
    End Sub

    Private Sub startRequest()
        Try
            Dim request As HttpWebRequest = CType(WebRequest.Create(URL(url_counter) & data), HttpWebRequest)
            request.Timeout = 30000
            request.Method = "GET"
            request.UserAgent = "ZenvoRo/1.3 (contact omm@contact.example; http://omm.example)"

            ' The request is passed as AsyncState so that the callback can complete it with
            ' EndGetResponse.
            request.BeginGetResponse(AddressOf EndRequestLocation, request)
            dataSentCounter += (URL(url_counter) & data).Length
        Catch ex As Exception
            ' Only failures raised before BeginGetResponse returns reach this retry. URL has
            ' one entry, so the first failure makes url_counter equal URL.Length, and
            ' errorAddress is raised.
            url_counter += 1
            If url_counter = URL.Length Then
                RaiseEvent errorAddress()
            Else
                Call startRequest()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Runs as the completion callback, which may run on a thread other than the one that
    ''' called getLocation. Handlers that update form controls must therefore marshal back to
    ''' the UI thread.
    ''' </summary>
    Private Sub EndRequestLocation(ByVal result As IAsyncResult)
        Dim request As HttpWebRequest = Nothing
        Dim response As HttpWebResponse = Nothing
        Dim dataStream As Stream = Nothing
        Dim too As StreamReader = Nothing
        Try
            Call Helper.IdleTimerReset()
            request = CType(result.AsyncState, HttpWebRequest)
            response = CType(request.EndGetResponse(result), HttpWebResponse)
            dataStream = response.GetResponseStream()
            too = New StreamReader(dataStream)
            Dim responseFromServer As String = too.ReadToEnd()
            dataReceivedCounter += responseFromServer.Length
            Dim res As searchresults = searchresults.FromXml(responseFromServer)
            Dim al As New AddressList
            Dim i As Integer
            ' A reply with no place elements still raises gotLocations, with an empty
            ' AddressList; it does not raise emptyAddress.
            For i = 0 To res.place.Count - 1
                al.Addresses.Add(GeocodedAddress.createFromNominatim(res.place(i)))
            Next
            Call Helper.IdleTimerReset()
            RaiseEvent gotLocations(al)
        Catch ex As Exception
            ' Any failure in getting, reading or parsing the reply raises errorAddress. No
            ' other entry in URL is tried from here.
            RaiseEvent errorAddress()
        Finally
            If response IsNot Nothing Then
                response.Close()
            End If
            If dataStream IsNot Nothing Then
                dataStream.Close()
            End If
            If too IsNot Nothing Then
                too.Close()
            End If
        End Try
    End Sub



End Class
