Imports System.Web.Services.Protocols
Imports System.Text
Imports System.Xml.Serialization
Imports System.Net
Imports System.IO
Imports System.ComponentModel
Imports System.Xml
Imports ZenvoRo.DataTypes
Imports ZenvoRo.Utilities

Public Class RouteWorker

    ''' <summary>
    ''' Servers are tried in this order, and url_counter indexes into this array. Entry 0 gets a GET
    ''' with a query string, entries 1 and 2 get a form-encoded POST, and the last entry gets an XLS
    ''' XML POST. The index checks against 2 and 3 elsewhere are fixed numbers, so they depend on
    ''' this exact order and on the array having four entries.
    ''' </summary>
    Private RS_URL As String() = New String() {"http://www.yournavigation.org/api/1.0/gosmore.php", _
                                               "http://129.206.229.146/openrouteservice/php/OpenLSRS_DetermineRoute.php", _
                                               "http://szipf03.geog.uni-heidelberg.de/openrouteservice/php/OpenLSRS_DetermineRoute.php", _
                                               "http://openls.giub.uni-bonn.de/openls-osm/determineroute"}

    ''' <summary>
    ''' Index into RS_URL of the server now being tried. getRoute resets it to 0, and every failure
    ''' path advances it; when it equals RS_URL.Length, ErrorRouting is raised and no further
    ''' attempt is made.
    ''' </summary>
    Private url_counter As Integer = 0
    ''' <summary>
    ''' Counts consecutive "Server is busy" replies on the current server. The first such reply
    ''' retries the same server; the second resets this to 0 and moves to the next server. Any other
    ''' reply also resets it.
    ''' </summary>
    Private busy As Integer = 0
    ''' <summary>
    ''' Aborts the current request once its time runs out, so the lookup moves to the next server.
    ''' </summary>
    Private routeTimer As System.Threading.Timer
    Private Sub armTimeout(ByVal request As HttpWebRequest)
        If Not routeTimer Is Nothing Then routeTimer.Dispose()
        routeTimer = New System.Threading.Timer(AddressOf AbortRequest, request, request.Timeout, System.Threading.Timeout.Infinite)
    End Sub
    Private Sub AbortRequest(ByVal state As Object)
        CType(state, HttpWebRequest).Abort()
    End Sub

    Private ReadOnly Property YOURS() As Boolean
        Get
            ' True only while the first server is selected, which sends startRequest down the GET
            ' branch.
            Return url_counter = 0
        End Get
    End Property
    ''' <summary>
    ''' Query string for the first server, built by getRoute and appended to that server's base
    ''' address.
    ''' </summary>
    Private YOURS_data As String = ""

    Public Event GotRoute(ByVal xml As String)
    Public Event CalculatingRoute()
    Public Event EmptyAddress()
    Public Event ErrorRouting()


    ''' <summary>
    ''' Request body for the POST servers. It holds the form-encoded text from getRoute for entries
    ''' 1 and 2, and setXLSRequest replaces it with XML once url_counter passes 2; startRequest also
    ''' uses its length as ContentLength.
    ''' </summary>
    Dim data() As Byte
    ''' <summary>
    ''' Running totals for the life of the instance; getRoute never resets them, so they accumulate
    ''' across routes and retries.
    ''' </summary>
    Dim dataSentCounter As Int64 = 0
    Dim dataReceivedCounter As Int64 = 0
    ''' <summary>
    ''' Returns the current Int64 total boxed as Object.
    ''' </summary>
    Public ReadOnly Property dataSent() As Object
        Get
            Return CType(dataSentCounter, Object)
        End Get
    End Property
    Public ReadOnly Property dataReceived() As Object
        Get
            Return CType(dataReceivedCounter, Object)
        End Get
    End Property

    'start and end addresses 
    Dim rta As GeocodedAddress
    Dim rtb As GeocodedAddress

    Dim pdd As ORS.RS.RoutePreferenceType = ORS.RS.RoutePreferenceType.Fastest

    ''' <summary>
    ''' Stores both addresses and the travel mode, builds both request payloads, then starts the
    ''' first attempt. pd True means walking. Results arrive only through events, which may be
    ''' raised from a network callback thread rather than the caller's thread.
    ''' </summary>
    Public Sub getRoute(ByVal rta As GeocodedAddress, ByVal rtb As GeocodedAddress, ByVal pd As Boolean)

        Me.rta = rta
        Me.rtb = rtb
        If pd Then
            pdd = ORS.RS.RoutePreferenceType.Pedestrian
        Else
            pdd = ORS.RS.RoutePreferenceType.Fastest
        End If
        ' A missing address stops here with EmptyAddress and no request, but the stored addresses
        ' and pdd have already been overwritten.
        If rta Is Nothing OrElse rtb Is Nothing Then
            RaiseEvent EmptyAddress()
            Exit Sub
        End If
        ' Every new route starts again at the first server.
        url_counter = 0

        ' The Coords text must hold two values separated by "|". Commas become dots so that a
        ' decimal comma from the device culture still forms a valid number; for example
        ' "49,5|9,25" gives ("49.5", "9.25"). Text with fewer than two parts throws
        ' IndexOutOfRangeException out of getRoute, since nothing here catches it.
        Dim EINS_STRING = rta.Coords.ToString().Replace(",", ".").Split("|")
        Dim ZWEI_STRING = rtb.Coords.ToString().Replace(",", ".").Split("|")

        Dim _pref As String = "Fastest"
        If pd Then _pref = "Pedestrian"

        ' Form body for servers 1 and 2. Start and end are each written as "first,second", in the
        ' order the Coords text gives them.
        data = System.Text.Encoding.UTF8.GetBytes( _
            "Start=" & EINS_STRING(0) & "," & EINS_STRING(1) & _
                "&End=" & ZWEI_STRING(0) & "," & ZWEI_STRING(1) & _
                "&Via=&lang=de&distunit=KM&routepref=" & _
                    _pref & "&avoidAreas=&useTMC=" & _
        "&noMotorways=false&noTollways=false&instructions=true")


        'http://wiki.openstreetmap.org/wiki/YOURS
        'http://www.yournavigation.org/api/dev/route.php?flat=49&flon=9&tlat=49.5&tlon=9.5&v=motorcar&fast=1&instructions=1
        'http://www.yournavigation.org/api/dev/route.php?flat=48.24237&flon=9.98152&tlat=53.5563&tlon=9.9668&v=motorcar&fast=1&format=kml&layer=mapnik
        YOURS_data = "?layer=mapnik&format=kml&" & _
                    "flat=" & rta.Coords.Latitude.ToString().Replace(",", ".") & "&flon=" & rta.Coords.Longitude.ToString().Replace(",", ".") & _
                    "&tlat=" & rtb.Coords.Latitude.ToString().Replace(",", ".") & "&tlon=" & rtb.Coords.Longitude.ToString().Replace(",", ".")
        ' Walking asks the first server for foot with fast=0; driving asks for motorcar with
        ' fast=1.
        If pd Then
            YOURS_data = YOURS_data & "&v=foot&fast=0"
        Else
            YOURS_data = YOURS_data & "&v=motorcar&fast=1"
        End If
        ' data still holds the form body at this point; only the failover paths replace it with
        ' XML, once they move past index 2.
        startRequest()
    End Sub
    ''' <summary>
    ''' Builds the XLS DetermineRoute document for the last server and serializes it into data,
    ''' replacing the form body. Each point is written as a single "first second" text with a space
    ''' separator. Any exception raises ErrorRouting and leaves data unchanged, and the calling
    ''' failover code still goes on to its own next step.
    ''' </summary>
    Private Sub setXLSRequest()
        Dim dtr As ORS.RS.DetermineRouteRequestType
        Dim _rta As ORS.RS.PositionType
        Dim _rtb As ORS.RS.PositionType
        Dim _request As ORS.RS.RequestType

        Dim xls As ORS.RS.XLSType
        Dim rpt As ORS.RS.RoutePlanType
        Dim wplt As ORS.RS.WayPointListType

        Try
            _rta = New ORS.RS.PositionType
            ' Reading Point creates an empty PointType on first access, so its fields can be set
            ' without assigning one first.
            _rta.Point.srsName = "EPSG:4326"
            _rta.Point.pos.Text = New String() {rta.Coords.ToString().Replace(",", ".").Replace("|", " ")}

            _rtb = New ORS.RS.PositionType
            _rtb.Point.srsName = "EPSG:4326"
            _rtb.Point.pos.Text = New String() {rtb.Coords.ToString().Replace(",", ".").Replace("|", " ")}


            wplt = New ORS.RS.WayPointListType
            wplt.StartPoint.Item = _rta
            wplt.EndPoint.Item = _rtb

            rpt = New ORS.RS.RoutePlanType
            rpt.WayPointList = wplt
            rpt.RoutePreference = pdd

            dtr = New ORS.RS.DetermineRouteRequestType
            dtr.distanceUnit = ORS.RS.DistanceUnitType.KM
            dtr.Item = rpt

            dtr.RouteGeometryRequest = New ORS.RS.RouteGeometryRequestType()

            _request = New ORS.RS.RequestType
            _request.methodName = "RouteRequest"
            _request.requestID = "ZenvoRo"
            _request.version = "1.1"

            _request.Item = dtr

            xls = New ORS.RS.XLSType
            xls.Item = New ORS.RS.RequestHeaderType
            xls.version = Convert.ToDecimal(1.1)
            xls.Items.Add(_request)

            ' Xml serializes with the runtime type, so the XLS root and all nested request types
            ' are written.
            data = System.Text.Encoding.UTF8.GetBytes(xls.Xml)
        Catch ex As Exception
            RaiseEvent ErrorRouting()
        End Try

    End Sub
    ''' <summary>
    ''' Sends one attempt to RS_URL(url_counter). If creating or configuring the request throws, the
    ''' method advances and calls itself again, so at most RS_URL.Length nested calls happen before
    ''' ErrorRouting.
    ''' </summary>
    Private Sub startRequest()
        'start new request and rotate the server URLs
        Dim Request As HttpWebRequest
        Try
            If YOURS Then
                ' For GET it waits directly for the response; for POST the body is first written
                ' in GetRequestStreamCallback.
                Request = WebRequest.Create(RS_URL(url_counter) & YOURS_data)
                Request.Timeout = 15000
                Request.Method = "GET"
                Request.Headers("X-Yours-client") = "ZenvoRo"
                ' Adds only the character count of the query string, leaving out the base address
                ' and the headers.
                dataSentCounter += YOURS_data.Length
                armTimeout(Request)
                Request.BeginGetResponse(AddressOf EndRequestLocation, Request)
                ' CalculatingRoute fires here for GET and in GetRequestStreamCallback for POST, so
                ' each attempt raises it once, after the request is under way.
                RaiseEvent CalculatingRoute()
            Else
                Request = WebRequest.Create(RS_URL(url_counter))
                Request.Timeout = 15000
                Request.Method = "POST"
                ' Indices 1 and 2 send the form-encoded body with these headers; index 3 sends the
                ' XML body.
                If url_counter < 3 Then
                    Request.ContentType = "application/x-www-form-urlencoded"
                    Request.Headers("X-Requested-With") = "XMLHttpRequest"
                    Request.Headers("X-Prototype-Version") = "OpenLayers"
                Else
                    Request.ContentType = "text/xml"
                End If
                ' ContentLength must equal the number of bytes written later, so data must already
                ' hold the XML when url_counter is 3.
                Request.ContentLength = data.Length
                armTimeout(Request)
                Request.BeginGetRequestStream(AddressOf GetRequestStreamCallback, Request)
            End If
        Catch ex As Exception
            ' Same failover as in the callbacks: advance, switch the body to XML once past index
            ' 2, then give up or try the next server.
            url_counter = url_counter + 1
            If url_counter > 2 Then setXLSRequest()
            If url_counter = RS_URL.Length Then
                RaiseEvent ErrorRouting()
            Else
                startRequest()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Runs when the request stream is ready. It writes the whole of data, counts it, then waits
    ''' for the response; any failure here fails over just as startRequest does.
    ''' </summary>
    Private Sub GetRequestStreamCallback(ByVal result As IAsyncResult)

        Try
            Helper.IdleTimerReset()
            Dim request As HttpWebRequest = CType(result.AsyncState, HttpWebRequest)
            Using postStream As Stream = request.EndGetRequestStream(result)
                postStream.Write(data, 0, data.Length)
            End Using
            ' Adds UTF-8 byte counts here, whereas the GET path adds characters.
            dataSentCounter += data.Length

            request.BeginGetResponse(AddressOf EndRequestLocation, request)

            RaiseEvent CalculatingRoute()

        Catch ex As Exception
            url_counter = url_counter + 1
            If url_counter > 2 Then setXLSRequest()
            If url_counter = RS_URL.Length Then
                RaiseEvent ErrorRouting()
            Else
                startRequest()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Reads the whole reply as text. A reply containing "Server is busy" is retried once on the
    ''' same server and then moves on; any other reply is passed to GotRoute unparsed. Exceptions,
    ''' including the WebException that EndGetResponse throws for HTTP error statuses, fail over to
    ''' the next server.
    ''' </summary>
    Private Sub EndRequestLocation(ByVal result As IAsyncResult)
        Dim request As HttpWebRequest = Nothing
        Dim response As HttpWebResponse = Nothing
        Dim ReceiveStream As Stream = Nothing
        Dim sr As StreamReader = Nothing
        Try

            Helper.IdleTimerReset()
            request = result.AsyncState
            response = CType(request.EndGetResponse(result), HttpWebResponse)
            ReceiveStream = response.GetResponseStream()
            sr = New StreamReader(ReceiveStream)
            Dim html_RouteResponse As String = sr.ReadToEnd()
            routeTimer.Change(System.Threading.Timeout.Infinite, System.Threading.Timeout.Infinite)
            ' Adds decoded characters, not bytes received.
            dataReceivedCounter += html_RouteResponse.Length
            Helper.IdleTimerReset()
            If html_RouteResponse.IndexOf("Server is busy") >= 0 Then
                'try again on same URL 
                If busy < 1 Then
                    busy += 1
                    startRequest()
                Else
                    busy = 0
                    url_counter += 1
                    If url_counter > 2 Then
                        'switch into the XLS request
                        setXLSRequest()
                    End If
                    If url_counter = RS_URL.Length Then
                        RaiseEvent ErrorRouting()
                    Else
                        startRequest()
                    End If
                End If
                ' Finally still runs after Exit Sub, so this response is closed even when a new
                ' attempt has been started.
                Exit Sub
            Else
                busy = 0
                RaiseEvent GotRoute(html_RouteResponse)
            End If

        Catch ex As Exception
            If TypeOf ex Is WebException AndAlso CType(ex, WebException).Response IsNot Nothing Then CType(ex, WebException).Response.Close()
            url_counter += 1
            If url_counter > 2 Then
                'switch into the XLS request
                setXLSRequest()
            End If
            If url_counter = RS_URL.Length Then
                RaiseEvent ErrorRouting()
            Else
                startRequest()
            End If
        Finally
            ' Runs on every outcome; each object is closed only if it was created before a
            ' failure.
            If Not response Is Nothing Then response.Close()
            If Not ReceiveStream Is Nothing Then ReceiveStream.Close()
            If Not sr Is Nothing Then sr.Close()
        End Try
    End Sub
End Class
