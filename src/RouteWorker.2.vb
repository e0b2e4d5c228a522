Imports System.Net
Imports System.IO
Imports System.Text
Imports System.Xml
Imports ZenvoRo.Utilities
Imports ZenvoRo.ORS
Imports System.Drawing

''' <summary>
''' Asks the services in RS_URL in order until one answers, raising GotRoute with the raw answer
''' text or ErrorRouting once every service has failed.
''' </summary>
Public Class RouteWorker
    ''' <summary>
    ''' The index decides the request format: 0 is queried by GET with a query string and answers
    ''' KML, 1 and 2 take the form-encoded body built in getRoute, and 3 takes the OpenLS XML body
    ''' built by setXLSRequest.
    ''' </summary>
    Private RS_URL As String() = {"http://www.yournavigation.org/api/1.0/gosmore.php", _
                                  "http://129.206.229.146/openrouteservice/php/OpenLSRS_DetermineRoute.php", _
                                  "http://szipf03.geog.uni-heidelberg.de/openrouteservice/php/OpenLSRS_DetermineRoute.php", _
                                  "http://openls.giub.uni-bonn.de/openls-osm/determineroute"}
    ''' <summary>
    ''' Index of the service being tried. Reaching RS_URL.Length means every service failed.
    ''' </summary>
    Private url_counter As Integer = 0
    ''' <summary>
    ''' Counts "Server is busy" answers, so each service is retried once before the next is tried.
    ''' </summary>
    Private busy As Integer = 0
    ''' <summary>
    ''' Aborts the current request once its time runs out, so the lookup moves to the next service.
    ''' </summary>
    Private routeTimer As System.Threading.Timer
    Private Sub armTimeout(ByVal request As HttpWebRequest)
        If Not routeTimer Is Nothing Then routeTimer.Dispose()
        routeTimer = New System.Threading.Timer(AddressOf AbortRequest, request, 15000, System.Threading.Timeout.Infinite)
    End Sub
    Private Sub AbortRequest(ByVal state As Object)
        CType(state, HttpWebRequest).Abort()
    End Sub
    Private ReadOnly Property YOURS() As Boolean
        Get
            Return url_counter = 0
        End Get
    End Property
    Private YOURS_data As String = ""
    Public Event GotRoute(ByVal xml As String)
    Public Event CalculatingRoute()
    Public Event EmptyAddress()
    Public Event ErrorRouting()
    ''' <summary>
    ''' Body for the POST services. It is overwritten with the XML request once url_counter passes
    ''' 2.
    ''' </summary>
    Private data() As Byte
    Private dataSentCounter As Long = 0
    Private dataReceivedCounter As Long = 0
    ''' <summary>
    ''' Size of the request payload: body bytes for POST, query-string characters for GET. Headers
    ''' are never counted.
    ''' </summary>
    Public ReadOnly Property dataSent()
        Get
            Return dataSentCounter
        End Get
    End Property
    ''' <summary>
    ''' Counts characters of the decoded answer, which is fewer than the bytes received when the
    ''' text holds multibyte UTF-8.
    ''' </summary>
    Public ReadOnly Property dataReceived()
        Get
            Return dataReceivedCounter
        End Get
    End Property
    Private rta As GeocodedAddress
    Private rtb As GeocodedAddress
    Private pdd As ORS.RS.RoutePreferenceType = ORS.RS.RoutePreferenceType.Fastest
    ''' <summary>
    ''' Starts a new lookup at the first service. The addresses are kept in fields because
    ''' setXLSRequest reads them later, possibly from a callback thread.
    ''' </summary>
    Public Sub getRoute(ByVal rta As GeocodedAddress, ByVal rtb As GeocodedAddress, ByVal pd As Boolean)
        Me.rta = rta
        Me.rtb = rtb
        If pd Then
            pdd = ORS.RS.RoutePreferenceType.Pedestrian
        Else
            pdd = ORS.RS.RoutePreferenceType.Fastest
        End If
        If rta Is Nothing Or rtb Is Nothing Then
            RaiseEvent EmptyAddress()
            Exit Sub
        End If

        ' Reset so a new lookup never resumes where an earlier failed one stopped.
        url_counter = 0

        ' A decimal comma from the device culture becomes the point the services expect. The "|"
        ' separator splits the two coordinate parts.
        Dim startLoc() As String = rta.Coords.ToString.Replace(",", ".").Split("|")
        Dim endLoc() As String = rtb.Coords.ToString.Replace(",", ".").Split("|")
        Dim pref As String = "Fastest"
        If pd Then pref = "Pedestrian"
        data = System.Text.Encoding.UTF8.GetBytes("Start=" & startLoc(0) & "," & startLoc(1) & _
                                                  "&End=" & endLoc(0) & "," & endLoc(1) & _
                                                  "&Via=&lang=de&distunit=KM&routepref=" & pref & _
                                                  "&avoidAreas=&useTMC=&noMotorways=false&noTollways=false&instructions=true")

        YOURS_data = "?layer=mapnik&format=kml&"
        YOURS_data &= "flat=" & rta.Coords.Latitude.ToString.Replace(",", ".") & _
                      "&flon=" & rta.Coords.Longitude.ToString.Replace(",", ".") & _
                      "&tlat=" & rtb.Coords.Latitude.ToString.Replace(",", ".") & _
                      "&tlon=" & rtb.Coords.Longitude.ToString.Replace(",", ".")
        If pd Then
            YOURS_data &= "&v=foot&fast=0"
        Else
            YOURS_data &= "&v=motorcar&fast=1"
        End If
        startRequest()
    End Sub
    ''' <summary>
    ''' Builds data as an OpenLS DetermineRouteRequest, with each position as one space-separated
    ''' GML pos string in EPSG:4326. This must run before the request to index 3, since it replaces
    ''' the form body.
    ''' </summary>
    Private Sub setXLSRequest()
        Try
            Dim pos1 As New RS.PositionType
            pos1.Point.srsName = "EPSG:4326"
            pos1.Point.pos.Text = New String() {rta.Coords.ToString().Replace(",", ".").Replace("|", " ")}
            Dim pos2 As New RS.PositionType
            pos2.Point.srsName = "EPSG:4326"
            pos2.Point.pos.Text = New String() {rtb.Coords.ToString().Replace(",", ".").Replace("|", " ")}

            Dim waypoint As New RS.WayPointListType
            waypoint.StartPoint.Item = pos1
            waypoint.EndPoint.Item = pos2
            Dim rp As New RS.RoutePlanType
            rp.WayPointList = waypoint
            rp.RoutePreference = pdd
            Dim rq As New RS.DetermineRouteRequestType
            rq.distanceUnit = RS.DistanceUnitType.KM
            rq.Item = rp
            ' An empty geometry request asks for the route line that Route.getFromXML reads.
            rq.RouteGeometryRequest = New RS.RouteGeometryRequestType
            Dim req As New RS.RequestType
            req.methodName = "RouteRequest"
            req.requestID = "ZenvoRo"
            req.version = "1.1"
            req.Item = rq
            Dim xls As New RS.XLSType
            xls.Item = New RS.RequestHeaderType
            xls.version = 1.1D
            xls.Items.Add(req)
            data = System.Text.Encoding.UTF8.GetBytes(xls.Xml())
        Catch ex As Exception
            RaiseEvent ErrorRouting()
        End Try
    End Sub

    ''' <summary>
    ''' Sends to RS_URL(url_counter). Any exception moves to the next service, the same pattern used
    ''' in both callbacks.
    ''' </summary>
    Private Sub startRequest()
        Try
            If YOURS Then
                Dim request As HttpWebRequest = WebRequest.Create(RS_URL(url_counter) & YOURS_data)
                request.Timeout = 15000
                request.Method = "GET"
                request.Headers("X-Yours-client") = "ZenvoRo"
                dataSentCounter += YOURS_data.Length
                armTimeout(request)
                request.BeginGetResponse(AddressOf EndRequestLocation, request)
                RaiseEvent CalculatingRoute()
            Else
                Dim request As HttpWebRequest = WebRequest.Create(RS_URL(url_counter))
                request.Timeout = 15000
                request.Method = "POST"
                If url_counter < 3 Then
                    request.ContentType = "application/x-www-form-urlencoded"
                    request.Headers("X-Requested-With") = "XMLHttpRequest"
                    request.Headers("X-Prototype-Version") = "OpenLayers"
                Else
                    request.ContentType = "text/xml"
                End If
                ' Must match the bytes written in GetRequestStreamCallback, so data may not change
                ' in between.
                request.ContentLength = data.Length
                armTimeout(request)
                request.BeginGetRequestStream(AddressOf GetRequestStreamCallback, request)
            End If
        Catch ex As Exception
            url_counter += 1
            ' Index 3 and later need the XML body, so it is built before the retry.
            If url_counter > 2 Then Call setXLSRequest()
            If url_counter = RS_URL.Length Then
                RaiseEvent ErrorRouting()
            Else
                startRequest()
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Writes the body and closes the stream before asking for the response.
    ''' </summary>
    Private Sub GetRequestStreamCallback(ByVal result As IAsyncResult)
        Try
            Helper.IdleTimerReset()
            Dim request As HttpWebRequest = result.AsyncState
            Dim postStream As Stream = request.EndGetRequestStream(result)
            Try
                postStream.Write(data, 0, data.Length)
            Finally
                postStream.Close()
            End Try
            dataSentCounter += data.Length
            request.BeginGetResponse(AddressOf EndRequestLocation, request)
            RaiseEvent CalculatingRoute()
        Catch ex As Exception
            url_counter += 1
            If url_counter > 2 Then Call setXLSRequest()
            If url_counter = RS_URL.Length Then
                RaiseEvent ErrorRouting()
            Else
                startRequest()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Runs on an asynchronous callback thread, so GotRoute and ErrorRouting reach their handlers
    ''' off the UI thread.
    ''' </summary>
    Private Sub EndRequestLocation(ByVal result As IAsyncResult)
        Dim request As HttpWebRequest = Nothing
        Dim response As HttpWebResponse = Nothing
        Dim sdata As Stream = Nothing
        Dim read As StreamReader = Nothing
        Try
            Helper.IdleTimerReset()
            request = result.AsyncState
            response = request.EndGetResponse(result)
            If Not routeTimer Is Nothing Then routeTimer.Change(System.Threading.Timeout.Infinite, System.Threading.Timeout.Infinite)
            sdata = response.GetResponseStream()
            read = New StreamReader(sdata)
            Dim xml As String = read.ReadToEnd()
            dataReceivedCounter += xml.Length
            Helper.IdleTimerReset()
            ' One busy answer retries the same service. A second one clears the counter and moves
            ' on.
            If xml.IndexOf("Server is busy") >= 0 Then
                If busy < 1 Then
                    busy += 1
                    startRequest()
                Else
                    busy = 0
                    url_counter += 1
                    If url_counter > 2 Then Call setXLSRequest()
                    If url_counter = RS_URL.Length Then
                        RaiseEvent ErrorRouting()
                    Else
                        startRequest()
                    End If
                End If
            Else
                busy = 0
                RaiseEvent GotRoute(xml)
            End If
        Catch ex As Exception
            If TypeOf ex Is WebException AndAlso Not CType(ex, WebException).Response Is Nothing Then CType(ex, WebException).Response.Close()
            url_counter += 1
            If url_counter > 2 Then Call setXLSRequest()
            If url_counter = RS_URL.Length Then
                RaiseEvent ErrorRouting()
            Else
                startRequest()
            End If
        Finally
            If Not response Is Nothing Then response.Close()
            If Not sdata Is Nothing Then sdata.Close()
            If Not read Is Nothing Then read.Close()
        End Try
    End Sub


End Class
