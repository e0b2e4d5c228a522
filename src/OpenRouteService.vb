''' <summary>
''' Resolves a free-form address to a list of addresses, first through a NominatimWorker and, if
''' that reports an error, by posting to a list of OpenLS geocoding endpoints one after another. The
''' outcome comes back as events: gotLocations with the list, emptyAddress for empty input, and
''' errorAddress when the fallback fails too. The fallback is a chain of async callbacks that share
''' url_counter, data and ffa. startRequest opens a POST, GetRequestStreamCallback writes the body,
''' and EndRequestLocation parses the XLS reply. A failure while opening or sending advances to the
''' next endpoint. After a successful fallback, use_nominatim stays False, so later lookups go
''' straight to the endpoints until one of them fails.
''' </summary>
Public Class OpenRouteService

    ''' <summary>
    ''' The first two endpoints receive a form-encoded body; from index 2 on, the body is the XLS
    ''' document built by setXLSRequest.
    ''' </summary>
    Dim LUS_URL() As String = {"http://129.206.229.146/openrouteservice/php/OpenLSLUS_Geocode.php", "http://szipf03.geog.uni-heidelberg.de/openrouteservice/php/OpenLSLUS_Geocode.php", "http://openls.giub.uni-bonn.de/openls-osm/geocode"}
    ''' <summary>
    ''' Index into LUS_URL of the endpoint currently being tried; it is reset to 0 at the start of
    ''' each fallback lookup.
    ''' </summary>
    Dim url_counter As Integer = 0

    Private WithEvents NomiWorker As New NominatimWorker()
    Dim use_nominatim As Boolean = True

    Public Event gotLocations(ByVal al As AddressList)
    Public Event emptyAddress()
    Public Event errorAddress()
    ''' <summary>
    ''' Request body shared between startRequest and GetRequestStreamCallback; it is replaced with
    ''' XML once url_counter reaches 2.
    ''' </summary>
    Private data() As Byte
    Private dataSentCounter As Long = 0
    ''' <summary>
    ''' Counts characters of the response text, not bytes.
    ''' </summary>
    Private dataReceivedCounter As Long = 0

    ''' <summary>
    ''' Kept so that the Nominatim error handler and the XLS builder reuse the same address.
    ''' </summary>
    Private ffa As String = ""

    Public ReadOnly Property dataSent
        Get
            Return dataSentCounter
        End Get
    End Property
    Public ReadOnly Property dataReceived
        Get
            Return dataReceivedCounter
        End Get
    End Property

    Public Sub getLocation(ByVal freeFormAddress As String)
        ffa = freeFormAddress

        ' An empty address raises emptyAddress at once, without any request.
        If (freeFormAddress = "") Then
            RaiseEvent emptyAddress()
        Else
            If (use_nominatim) Then
                NomiWorker.getLocation(freeFormAddress)
            Else
                url_counter = 0
                ' Example: "Main St" becomes "FreeFormAdress=Main%20St&MaxResponse=25&_=", because
                ' EscapeDataString encodes the space as %20.
                data = System.Text.Encoding.UTF8.GetBytes("FreeFormAdress=" & Uri.EscapeDataString(ffa) & "&MaxResponse=25&_=")
                startRequest()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Replaces data with an XLS GeocodeRequest for country code DE. If building it throws,
    ''' use_nominatim is restored and errorAddress is raised.
    ''' </summary>
    Private Sub setXLSRequest()
        Try
            Dim a As New ORS.LUS.AddressType
            a.countryCode = "DE"
            a.ItemsElementName.Add(ORS.LUS.ItemsChoiceType.freeFormAddress)
            a.Items.Add(ffa)

            Dim g As New ORS.LUS.GeocodeRequestType
            g.Address.Add(a)

            Dim r As New ORS.LUS.RequestType
            r.methodName = "GeocodeRequest"
            r.requestID = "ZenvoRo"
            r.version = "1.1"
            r.Item = g

            Dim x As New ORS.LUS.XLSType
            x.Item = New ORS.LUS.RequestHeaderType
            x.version = 1.1D
            x.Items.Add(r)

            data = System.Text.Encoding.UTF8.GetBytes(x.Xml)
        Catch ex As Exception
            use_nominatim = True
            RaiseEvent errorAddress()
        End Try
    End Sub

    Private Sub startRequest()
        Try
            Dim w As System.Net.HttpWebRequest = DirectCast(System.Net.WebRequest.Create(LUS_URL(url_counter)), System.Net.HttpWebRequest)
            w.Timeout = 30000
            w.Method = "POST"

            If (url_counter < 2) Then
                w.ContentType = "application/x-www-form-urlencoded"
                w.Headers("X-Requested-With") = "XMLHttpRequest"
                w.Headers("X-Prototype-Version") = "OpenLayers"
            Else
                w.ContentType = "text/xml"
            End If

            ' ContentLength must be set before the request stream is requested.
            w.ContentLength = data.Length

            w.BeginGetRequestStream(AddressOf GetRequestStreamCallback, w)
        Catch ex As Exception
            ' Trace: a failure at index 0 retries index 1 with the form body. A failure at index 1
            ' moves to 2, switches data to XML and retries. A failure at index 2 makes url_counter
            ' 3, equal to the list length, so errorAddress is raised.
            url_counter += 1
            If (url_counter >= 2) Then
                setXLSRequest()
            End If
            If (url_counter = LUS_URL.Length) Then
                use_nominatim = True
                RaiseEvent errorAddress()
            Else
                startRequest()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Runs as the BeginGetRequestStream callback, so events that follow from it are raised on that
    ''' callback's thread, not the caller's.
    ''' </summary>
    Private Sub GetRequestStreamCallback(ByVal result As IAsyncResult)
        Try
            Helper.IdleTimerReset()

            Dim w As System.Net.HttpWebRequest = DirectCast(result.AsyncState, System.Net.HttpWebRequest)
            Dim stream As System.IO.Stream = w.EndGetRequestStream(result)

            Try
                stream.Write(data, 0, data.Length)
            Finally
                stream.Close()
            End Try

            ' Counts only the body bytes; headers are not included.
            dataSentCounter += data.Length

            w.BeginGetResponse(AddressOf EndRequestLocation, w)
        Catch ex As Exception
            ' Same advance-and-retry logic as in startRequest.
            url_counter += 1
            If (url_counter >= 2) Then
                setXLSRequest()
            End If
            If (url_counter = LUS_URL.Length) Then
                use_nominatim = True
                RaiseEvent errorAddress()
            Else
                startRequest()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' A failure here is not retried on the next endpoint: any exception restores use_nominatim and
    ''' raises errorAddress.
    ''' </summary>
    Private Sub EndRequestLocation(ByVal result As IAsyncResult)
        Dim w As System.Net.HttpWebRequest = Nothing
        Dim response As System.Net.HttpWebResponse = Nothing
        Dim stream As System.IO.Stream = Nothing
        Dim sr As System.IO.StreamReader = Nothing
        Try
            Helper.IdleTimerReset()
            w = DirectCast(result.AsyncState, System.Net.HttpWebRequest)

            response = CType(w.EndGetResponse(result), System.Net.HttpWebResponse)
            stream = response.GetResponseStream()
            sr = New System.IO.StreamReader(stream)

            Dim xmlstring As String = sr.ReadToEnd()
            dataReceivedCounter += xmlstring.Length
            Dim x As ORS.LUS.XLSType = ORS.LUS.XLSType.FromXml(xmlstring)

            Dim rht As ORS.LUS.ResponseHeaderType = TryCast(x.Item, ORS.LUS.ResponseHeaderType)
            If (rht IsNot Nothing) Then
                ' The service signals failure through a sessionID of "Error" in the response
                ' header.
                If (rht.sessionID = "Error") Then
                    Throw New Exception("WebService Response: Error")
                End If
            End If

            Dim al As New AddressList()

            ' Flattens every geocoded address from every response into one list in document order.
            ' A reply with no matches still raises gotLocations, with an empty list.
            For i As Integer = 0 To x.Items.Count - 1
                Dim rt As ORS.LUS.ResponseType = TryCast(x.Items(i), ORS.LUS.ResponseType)
                If (rt IsNot Nothing) Then
                    Dim gert As ORS.LUS.GeocodeResponseType = TryCast(rt.Item, ORS.LUS.GeocodeResponseType)
                    If (gert IsNot Nothing) Then
                        For j As Integer = 0 To gert.GeocodeResponseList.Count - 1
                            For k As Integer = 0 To gert.GeocodeResponseList(j).GeocodedAddress.Count - 1
                                al.Addresses.Add(GeocodedAddress.createFromGML(gert.GeocodeResponseList(j).GeocodedAddress(k)))
                            Next
                        Next
                    End If
                End If
            Next

            Helper.IdleTimerReset()
            RaiseEvent gotLocations(al)
        Catch ex As Exception
            use_nominatim = True
            RaiseEvent errorAddress()
        Finally
            ' Closes whatever was opened, whether or not parsing succeeded.
            If (response IsNot Nothing) Then
                response.Close()
            End If
            If (stream IsNot Nothing) Then
                stream.Close()
            End If
            If (sr IsNot Nothing) Then
                sr.Close()
            End If
        End Try
    End Sub


    Private Sub NomiWorker_emptyAddress() Handles NomiWorker.emptyAddress
        RaiseEvent emptyAddress()
    End Sub

    Private Sub NomiWorker_errorAddress() Handles NomiWorker.errorAddress
        ' Switches to the OpenLS endpoints and re-runs the lookup with the stored address.
        use_nominatim = False
        getLocation(ffa)
    End Sub

    Private Sub NomiWorker_gotLocations(ByVal al As AddressList) Handles NomiWorker.gotLocations
        RaiseEvent gotLocations(al)
    End Sub

End Class
