Imports System.Globalization
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Threading
Imports ZenvoRo.ORS

''' <summary>
''' Plain address record filled by one of three factory methods, one for each response shape; empty
''' strings and -1 mark values that were not supplied, and ToString treats an empty string as
''' absent.
''' </summary>
Public Class GeocodedAddress
    Public Coords As Coordinates = Nothing
    Public Street As String = ""
    Public City As String = ""
    Public Code As String = ""
    Public Country As String = ""
    Public Id As Long = -1
    Public House As String = ""
    Public Title As String = ""
    Public Subtitle As String = ""
    Public PrivateId As Long = -1
    Public Timestamp As DateTime = CType(Nothing, DateTime)

    ''' <summary>
    ''' Builds an address from an OpenLS geocoder result. ItemsElementName runs parallel to Items,
    ''' so index i in both must describe the same element. Where several position texts or street
    ''' entries exist, the loops overwrite each other and the last one wins.
    ''' </summary>
    Public Shared Function createFromGML(ByVal gcait As ZenvoRo.ORS.LUS.GeocodedAddressType) As GeocodedAddress
        Dim g As New GeocodedAddress()
        For i As Integer = 0 To gcait.Point.pos.Text.Count - 1
            g.Coords = Coordinates.ParseFromGML(gcait.Point.pos.Text(i))
        Next

        g.Country = gcait.Address.countryCode

        For i As Integer = 0 To gcait.Address.Items.Count - 1
            ' ItemsElementName(i) says what kind of value Items(i) holds, and the cast to String
            ' relies on that pairing.
            If gcait.Address.ItemsElementName(i) = ZenvoRo.ORS.LUS.ItemsChoiceType.PostalCode Then
                g.Code = CType(gcait.Address.Items(i), String)
            End If

            If gcait.Address.ItemsElementName(i) = ZenvoRo.ORS.LUS.ItemsChoiceType.StreetAddress Then
                ' TryCast yields Nothing when the item is not a street address, so a mismatched
                ' item is skipped instead of throwing.
                Dim sa As ZenvoRo.ORS.LUS.StreetAddressType = TryCast(gcait.Address.Items(i), ZenvoRo.ORS.LUS.StreetAddressType)
                If sa IsNot Nothing Then
                    For n As Integer = 0 To sa.Street.Count - 1
                        g.Street = sa.Street(n).officialName
                    Next
                End If
            End If

            If gcait.Address.ItemsElementName(i) = ZenvoRo.ORS.LUS.ItemsChoiceType.Place Then
                Dim olp As ZenvoRo.ORS.LUS.NamedPlaceType = TryCast(gcait.Address.Items(i), ZenvoRo.ORS.LUS.NamedPlaceType)
                ' Only places classified as a municipality become the city; other named places are
                ' ignored.
                If (olp IsNot Nothing) AndAlso olp.type = ZenvoRo.ORS.LUS.NamedPlaceClassification.Municipality Then
                    g.City = olp.Value
                End If
            End If
        Next

        Return g
    End Function

    Public Shared Function createFromNominatim(ByVal place As ZenvoRo.Nominatim.searchresultsPlace) As GeocodedAddress
        Dim g As New GeocodedAddress()

        ' The text is longitude first, then a bar, then latitude, with dots swapped for commas, so
        ' lon 8.68 and lat 49.41 become "8,68|49,41".
        g.Coords = New Coordinates((place.lon & "|" & place.lat).Replace(".", ","))
        g.Country = place.country
        g.Code = place.postcode
        g.Street = place.road
        g.House = place.house
        ' City falls back through city, village, town, residential and suburb in that order; the
        ' first non-empty one wins. In Visual Basic a Nothing string compares equal to "", so
        ' missing values also count as empty.
        If place.city <> "" Then
            g.City = place.city
        ElseIf place.village <> "" Then
            g.City = place.village
        ElseIf place.town <> "" Then
            g.City = place.town
        ElseIf place.residential <> "" Then
            g.City = place.residential
        ElseIf place.suburb <> "" Then
            g.City = place.suburb
        End If

        Return g
    End Function

    ''' <summary>
    ''' Same mapping for a reverse-geocode result, except that the coordinates are taken from c as
    ''' given instead of being parsed from the response.
    ''' </summary>
    Public Shared Function createFromReverseNominatim(ByVal place As ZenvoRo.ReverseNominatim.reversegeocodeAddressparts, ByVal c As Coordinates) As GeocodedAddress
        Dim g As New GeocodedAddress()

        g.Coords = c
        g.Country = place.country
        g.Code = place.postcode
        g.Street = place.road
        g.House = place.house
        If place.city <> "" Then
            g.City = place.city
        ElseIf place.village <> "" Then
            g.City = place.village
        ElseIf place.town <> "" Then
            g.City = place.town
        ElseIf place.residential <> "" Then
            g.City = place.residential
        ElseIf place.suburb <> "" Then
            g.City = place.suburb
        End If

        Return g
    End Function

    ''' <summary>
    ''' Replaces only the first ", " of the display text with "~", for example "Main St 5, 12345
    ''' Town, DE" becomes "Main St 5~12345 Town, DE". Skipping two characters after the comma
    ''' matches the ", " separator that ToString writes.
    ''' </summary>
    Public Function ToInfoString() As String
        Dim str As String = ToString()
        If str.IndexOf(",") >= 0 Then
            str = str.Substring(0, str.IndexOf(",")) & "~" & str.Substring(str.IndexOf(",") + 2)
        End If

        Return str
    End Function

    ''' <summary>
    ''' Joins Street and House, then Code and City, then Country, with ", " between groups and a
    ''' space inside a group. With all of those empty it falls back to the coordinates' display
    ''' string, or "" if Coords is Nothing. Example: Street "Main St", City "Town", Country "de"
    ''' gives "Main St, Town, DE".
    ''' </summary>
    Public Overrides Function ToString() As String
        ' Country codes of up to three characters are uppercased in place, so calling ToString
        ' changes the stored Country.
        If Country.Length <= 3 Then
            Country = Country.ToUpper()
        End If

        Dim sl As New StringBuilder()
        If Street <> "" Then
            sl.Append(Street)
            If House <> "" Then sl.Append(" " & House)
            If Code <> "" Then
                sl.Append(", " & Code)
                If City <> "" Then
                    sl.Append(" " & City)
                    If Country <> "" Then sl.Append(", " & Country)
                ElseIf Country <> "" Then
                    sl.Append(", " & Country)
                End If
            Else
                If City <> "" Then
                    sl.Append(", " & City)
                    If Country <> "" Then sl.Append(", " & Country)
                ElseIf Country <> "" Then
                    sl.Append(", " & Country)
                End If
            End If
        Else
            If Code <> "" Then
                sl.Append(Code)
                If City <> "" Then
                    sl.Append(" " & City)
                    If Country <> "" Then sl.Append(", " & Country)
                ElseIf Country <> "" Then
                    sl.Append(", " & Country)
                End If
            Else
                If City <> "" Then
                    sl.Append(City)
                    If Country <> "" Then sl.Append(", " & Country)
                ElseIf Country <> "" Then
                    sl.Append(Country)
                ElseIf Coords IsNot Nothing Then
                    sl.Append(Coords.DisplayString)
                End If
            End If
        End If

        Return sl.ToString()
    End Function

    ''' <summary>
    ''' Compares by display text, so two addresses that show the same text are equal. This is an
    ''' overload taking a String and leaves Object.Equals(Object) as it is.
    ''' </summary>
    Public Function Equals(ByVal str As String) As Boolean
        Return ToString() = str
    End Function
End Class

''' <summary>
''' Geocoding front end with a fallback between two back ends. getLocation first goes to
''' NominatimWorker. When that worker reports an error, the flag is cleared and the same address is
''' sent through the OpenLS servers, tried in order by url_counter, with each failure moving on to
''' the next server. When the last server fails, the flag is set back so that the next lookup starts
''' with Nominatim again, and errorAddress is raised.
''' </summary>
Public Class OpenRouteService
    ''' <summary>
    ''' startRequest treats indices 0 and 1 as form-post servers and every later index as an XML
    ''' server, so the order of this array matters.
    ''' </summary>
    Private LUS_URL As String() = {"http://129.206.229.146/openrouteservice/php/OpenLSLUS_Geocode.php", "http://szipf03.geog.uni-heidelberg.de/openrouteservice/php/OpenLSLUS_Geocode.php", _
        "http://openls.giub.uni-bonn.de/openls-osm/geocode"}

    ''' <summary>
    ''' Index into LUS_URL of the server being tried; getLocation resets it to 0 for each new
    ''' lookup.
    ''' </summary>
    Private url_counter As New Integer()
    Public Event gotLocations(ByVal al As AddressList)
    Public Event emptyAddress()
    Public Event errorAddress()
    Private WithEvents NomiWorker As NominatimWorker
    ''' <summary>
    ''' True sends lookups to Nominatim. A Nominatim error clears it, and any OpenLS failure sets it
    ''' again.
    ''' </summary>
    Private use_nominatim As Boolean
    ''' <summary>
    ''' Request body for the current server, shared by startRequest and GetRequestStreamCallback. It
    ''' starts as form data and is replaced by XML through setXLSRequest after the first failure.
    ''' </summary>
    Private data As Byte()
    Private dataSentCounter As Long
    ''' <summary>
    ''' Counts characters of the decoded response text, not raw bytes.
    ''' </summary>
    Private dataReceivedCounter As Long
    ''' <summary>
    ''' Last address asked for, kept so that setXLSRequest and the Nominatim error handler can
    ''' resend it.
    ''' </summary>
    Private ffa As String

    Public ReadOnly Property dataSent() As Object
        Get
            Return dataSentCounter
        End Get
    End Property

    Public ReadOnly Property dataReceived() As Object
        Get
            Return dataReceivedCounter
        End Get
    End Property

    Public Sub New()
        NomiWorker = New NominatimWorker()
        use_nominatim = True
        dataSentCounter = 0
        dataReceivedCounter = 0
        ffa = ""
    End Sub

    ''' <summary>
    ''' An empty address raises emptyAddress and sends nothing. ffa is stored before branching
    ''' because both the fallback handler and setXLSRequest read it.
    ''' </summary>
    Public Sub getLocation(ByVal freeFormAddress As String)
        ffa = freeFormAddress
        If freeFormAddress = "" Then
            RaiseEvent emptyAddress()
        ElseIf use_nominatim Then
            NomiWorker.getLocation(freeFormAddress)
        Else
            url_counter = 0
            data = Encoding.UTF8.GetBytes("FreeFormAdress=" & Uri.EscapeDataString(ffa) & "&MaxResponse=25&_=")
            startRequest()
        End If
    End Sub

    ''' <summary>
    ''' Replaces data with an XLS GeocodeRequest carrying the stored address as a free-form address
    ''' with country code DE. If building it fails, the flag and errorAddress are set here, but the
    ''' calling retry path still goes on to startRequest.
    ''' </summary>
    Private Sub setXLSRequest()
        Try
            Dim xls_addr As New ZenvoRo.ORS.LUS.AddressType()
            xls_addr.countryCode = "DE"
            xls_addr.ItemsElementName.Add(ZenvoRo.ORS.LUS.ItemsChoiceType.freeFormAddress)
            xls_addr.Items.Add(ffa)

            Dim gct As New ZenvoRo.ORS.LUS.GeocodeRequestType()
            gct.Address.Add(xls_addr)

            Dim rt As New ZenvoRo.ORS.LUS.RequestType()
            rt.methodName = "GeocodeRequest"
            rt.requestID = "ZenvoRo"
            rt.version = "1.1"
            rt.Item = gct

            Dim xls As New ZenvoRo.ORS.LUS.XLSType()
            xls.Item = New ZenvoRo.ORS.LUS.RequestHeaderType
            xls.version = 1.1D
            xls.Items.Add(rt)
            data = Encoding.UTF8.GetBytes(xls.Xml)
        Catch e As Exception
            ' wechselt sicherheitshalber zu nominatim
            use_nominatim = True
            RaiseEvent errorAddress()
        End Try
    End Sub

    ''' <summary>
    ''' Opens an asynchronous POST to LUS_URL(url_counter) with a 30-second timeout. The body is
    ''' written later in GetRequestStreamCallback, so ContentLength has to be taken from data now.
    ''' If setup throws, the counter advances, the XML body is built once both form servers are
    ''' passed, and the method calls itself for the next server.
    ''' </summary>
    Private Sub startRequest()
        Try
            Dim wr As HttpWebRequest = WebRequest.Create(LUS_URL(url_counter))
            wr.Timeout = 30000
            wr.Method = "POST"
            If url_counter < 2 Then
                wr.ContentType = "application/x-www-form-urlencoded"
                wr.Headers("X-Requested-With") = "XMLHttpRequest"
                wr.Headers("X-Prototype-Version") = "OpenLayers"
            Else
                wr.ContentType = "text/xml"
            End If

            wr.ContentLength = data.Length

            wr.BeginGetRequestStream(New AsyncCallback(AddressOf GetRequestStreamCallback), wr)

        Catch e As Exception
            url_counter += 1
            If url_counter >= 2 Then setXLSRequest()
            ' With three servers, a failure at index 2 makes the counter 3, which equals the
            ' length, so no server is left and the lookup ends with errorAddress.
            If url_counter = LUS_URL.Length Then
                ' wechselt sicherheitshalber zu nominatim
                use_nominatim = True
                RaiseEvent errorAddress()
            Else
                startRequest()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Second asynchronous step: writes the prepared body, adds its length to the sent total and
    ''' starts waiting for the response. A failure here takes the same next-server path as
    ''' startRequest.
    ''' </summary>
    Private Sub GetRequestStreamCallback(ByVal result As IAsyncResult)
        Try
            Helper.IdleTimerReset()
            Dim wr As HttpWebRequest = CType(result.AsyncState, HttpWebRequest)
            Dim stream As Stream = wr.EndGetRequestStream(result)
            Try
                stream.Write(data, 0, data.Length)
            Finally
                stream.Close()
            End Try
            dataSentCounter += data.Length
            wr.BeginGetResponse(New AsyncCallback(AddressOf EndRequestLocation), wr)
        Catch e As Exception
            url_counter += 1
            If url_counter >= 2 Then setXLSRequest()
            If url_counter = LUS_URL.Length Then
                ' wechselt sicherheitshalber zu nominatim
                use_nominatim = True
                RaiseEvent errorAddress()
            Else
                startRequest()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Last step: reads the whole response, parses it as XLS and collects every geocoded address of
    ''' every geocode response into one AddressList in server order. A failure here does not try the
    ''' next server; it raises errorAddress at once.
    ''' </summary>
    Private Sub EndRequestLocation(ByVal result As IAsyncResult)
        Dim hres As System.Net.HttpWebRequest = Nothing
        Dim res As HttpWebResponse = Nothing
        ' This local named data hides the request-body field of the same name inside this method.
        Dim data As Stream = Nothing
        Dim reader As StreamReader = Nothing

        Try
            Helper.IdleTimerReset()
            hres = CType(result.AsyncState, HttpWebRequest)
            res = CType(hres.EndGetResponse(result), HttpWebResponse)
            data = res.GetResponseStream()
            reader = New StreamReader(data)

            Dim responseFromServer As String = reader.ReadToEnd()
            dataReceivedCounter += responseFromServer.Length

            Dim xls1 As ZenvoRo.ORS.LUS.XLSType = ZenvoRo.ORS.LUS.XLSType.FromXml(responseFromServer)

            Dim xls_rh As ZenvoRo.ORS.LUS.ResponseHeaderType = TryCast(xls1.Item, ZenvoRo.ORS.LUS.ResponseHeaderType)
            ' A header whose session ID is "Error" is turned into an exception, so it takes the
            ' same path as a network or parse error.
            If xls_rh IsNot Nothing AndAlso xls_rh.sessionID = "Error" Then
                Throw New Exception("WebService Response: Error")
            End If


            Dim al As New AddressList()

            For j As Integer = 0 To xls1.Items.Count - 1

                Dim xls_r As ZenvoRo.ORS.LUS.ResponseType = TryCast(xls1.Items(j), ZenvoRo.ORS.LUS.ResponseType)
                If xls_r IsNot Nothing Then
                    Dim grt As ZenvoRo.ORS.LUS.GeocodeResponseType = TryCast(xls_r.Item, ZenvoRo.ORS.LUS.GeocodeResponseType)
                    If grt IsNot Nothing Then
                        For i As Integer = 0 To grt.GeocodeResponseList.Count - 1
                            For q As Integer = 0 To grt.GeocodeResponseList(i).GeocodedAddress.Count - 1
                                al.Addresses.Add(GeocodedAddress.createFromGML(grt.GeocodeResponseList(i).GeocodedAddress(q)))
                            Next
                        Next
                    End If
                End If
            Next
            Helper.IdleTimerReset()
            RaiseEvent gotLocations(al)
        Catch e As Exception
            ' wechselt sicherheitshalber zu nominatim
            use_nominatim = True
            RaiseEvent errorAddress()
        Finally
            ' Closing in Finally releases the response on success and on failure alike.
            If res IsNot Nothing Then res.Close()
            If data IsNot Nothing Then data.Close()
            If reader IsNot Nothing Then reader.Close()
        End Try
    End Sub

    Private Sub NomiWorker_emptyAddress() Handles NomiWorker.emptyAddress
        RaiseEvent emptyAddress()
    End Sub

    ''' <summary>
    ''' Resends the same address to the OpenLS servers; getLocation resets url_counter, so the list
    ''' starts from its first entry.
    ''' </summary>
    Private Sub NomiWorker_errorAddress() Handles NomiWorker.errorAddress
        use_nominatim = False
        getLocation(ffa)
    End Sub

    Private Sub NomiWorker_gotLocations(ByVal al As AddressList) Handles NomiWorker.gotLocations
        RaiseEvent gotLocations(al)
    End Sub

End Class

''' <summary>
''' Route as distance, optional bounding box and a longitude/latitude polyline, plus the pinch
''' settings that getPoints applies when projecting to the screen.
''' </summary>
Public Class Route
    Public Distance As Double = 0
    Public Class BBox
        Public TopLeft As Coordinates
        Public BottomRight As Coordinates
    End Class
    Public Bounding As BBox = Nothing
    Public Line As List(Of Coordinates)
    ''' <summary>
    ''' 1.0 means no pinch. Any other value makes getPoints shift points by the origin of pinchRect
    ''' and scale them.
    ''' </summary>
    Public pinchFactor As Double = 1.0
    Public pinchRect As Rectangle

    ''' <summary>
    ''' Maps each coordinate linearly into Zone: latitude downward from TopLeft, longitude rightward
    ''' from TopLeft. Example: Zone (0,0,400,300), view latitude 50 to 49, longitude 8 to 9; the
    ''' point at latitude 49.5, longitude 8.25 gives Y = 300*0.5 = 150 and X = 400*0.25 = 100. Line
    ''' must be set, and the view's latitude and longitude spans must not be zero.
    ''' </summary>
    Public Function getPoints(ByVal viewCoords As BBox, ByVal Zone As Rectangle) As Point()
        Dim p As New List(Of Point)
        For l As Integer = 0 To Line.Count - 1
            Dim pt As New Point()
            pt.Y = CType(Zone.Y + Math.Round(Zone.Height / (viewCoords.TopLeft.Latitude - viewCoords.BottomRight.Latitude) * (viewCoords.TopLeft.Latitude - Line(l).Latitude)), Integer)
            pt.X = CType(Zone.X + Math.Round(Zone.Width / (viewCoords.BottomRight.Longitude - viewCoords.TopLeft.Longitude) * (Line(l).Longitude - viewCoords.TopLeft.Longitude)), Integer)
            If pinchFactor <> 1 Then
                ' Scales relative to the top-left of pinchRect: with factor 2 and pinchRect.X 50,
                ' an X of 100 becomes 100.
                pt.Y = CType((pt.Y - pinchRect.Y) * pinchFactor, Integer)
                pt.X = CType((pt.X - pinchRect.X) * pinchFactor, Integer)
            End If
            p.Add(pt)
        Next
        Return p.ToArray()
    End Function

    ''' <summary>
    ''' Keeps only the last text entry, and returns Nothing when p has none.
    ''' </summary>
    Private Shared Function getCoords(ByVal p As ZenvoRo.ORS.RS.DirectPositionType) As Coordinates
        Dim coords As Coordinates = Nothing
        For i As Integer = 0 To p.Text.Count - 1
            coords = Coordinates.ParseFromGML(p.Text(i))
        Next
        Return coords
    End Function

    Public Shared Function getFlightRoute(ByVal a As Coordinates, ByVal b As Coordinates) As Route
        Dim r As New Route()
        r.Distance = Helper.getDistance(a, b)

        r.Line = New List(Of Coordinates)
        r.Line.Add(a)
        r.Line.Add(b)
        Return r
    End Function

    ''' <summary>
    ''' Reads KML by text search instead of XML parsing, taking what lies between the first distance
    ''' tags and between the first coordinates tags. If either tag is missing, IndexOf returns -1
    ''' and Substring throws.
    ''' </summary>
    Public Shared Function getFromKML(ByVal kml As String) As Route
        Dim xy As String
        Dim x As String
        Dim y As String
        Dim r As New Route()

        Dim keywords As String() = {"<distance>", "</distance>", "<coordinates>", "</coordinates>"}

        Dim str_distance As String = kml.Substring(kml.IndexOf(keywords(0)) + keywords(0).Length, kml.IndexOf(keywords(1)) - kml.IndexOf(keywords(0)) - keywords(0).Length)
        ' Dots become the current culture's decimal separator, so Double.Parse reads "12.5" as
        ' twelve and a half even under a culture that writes "12,5".
        str_distance = str_distance.Replace(".", CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
        r.Distance = Double.Parse(str_distance)

        Dim str_points = kml.Substring(kml.IndexOf(keywords(2)) + keywords(2).Length, kml.IndexOf(keywords(3)) - kml.IndexOf(keywords(2)) - keywords(2).Length)
        ' Spaces and line breaks are all turned into "|" so one Split handles them; the empty
        ' entries that runs of separators leave are skipped below.
        str_points = str_points.Replace(" ", "|").Replace(vbCr, "|").Replace(vbLf, "|")
        Dim points As String() = str_points.Split("|"c)

        r.Line = New List(Of Coordinates)
        For Each xy In points
            If xy <> "" Then
                ' Each tuple is "longitude,latitude"; any further value such as altitude is
                ' ignored.
                x = xy.Split(","c)(0).Replace(".", CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
                y = xy.Split(","c)(1).Replace(".", CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
                Dim c As New Coordinates()
                c.Longitude = Double.Parse(x)
                c.Latitude = Double.Parse(y)
                r.Line.Add(c)
            End If
        Next

        Return r
    End Function

    ''' <summary>
    ''' Sends KML text to getFromKML and otherwise parses an OpenLS route response. Each response
    ''' with results overwrites the earlier values. Distance stays 0 unless the unit is kilometres,
    ''' Bounding stays Nothing with fewer than two positions, and Line stays Nothing without
    ''' geometry.
    ''' </summary>
    Public Shared Function getFromXML(ByVal xml As String) As Route
        If xml.IndexOf("<kml") >= 0 Then
            Return getFromKML(xml)
        End If
        Dim r As New Route()

        Dim xls1 As ZenvoRo.ORS.RS.XLSType = ZenvoRo.ORS.RS.XLSType.FromXml(xml)
        Dim xls_rh As ZenvoRo.ORS.RS.ResponseHeaderType = TryCast(xls1.Item, ZenvoRo.ORS.RS.ResponseHeaderType)
        If xls_rh IsNot Nothing AndAlso xls_rh.sessionID = "Error" Then
            Throw New Exception("WebService Response: Error")
        End If


        For j As Integer = 0 To xls1.Items.Count - 1
            Dim xls_r As ZenvoRo.ORS.RS.ResponseType = TryCast(xls1.Items(j), ZenvoRo.ORS.RS.ResponseType)
            If xls_r IsNot Nothing Then
                ' numberOfResponses is text, and Integer.Parse throws on missing or non-numeric
                ' values; the exception reaches the caller.
                Dim nor As Integer = Integer.Parse(xls_r.numberOfResponses)
                If nor > 0 Then
                    Dim rs As ZenvoRo.ORS.RS.RouteSummaryType = xls_r.Item.RouteSummary
                    If rs.TotalDistance.uom = ZenvoRo.ORS.RS.DistanceUnitType.KM Then
                        r.Distance = Convert.ToDouble(rs.TotalDistance.value)
                    End If
                    If rs.BoundingBox.pos.Count > 1 Then
                        r.Bounding = New BBox
                        ' The first position becomes TopLeft and the second BottomRight; getPoints
                        ' expects TopLeft to have the larger latitude and the smaller longitude.
                        r.Bounding.TopLeft = getCoords(rs.BoundingBox.pos(0))
                        r.Bounding.BottomRight = getCoords(rs.BoundingBox.pos(1))
                    End If

                    Dim rg As ZenvoRo.ORS.RS.RouteGeometryType = xls_r.Item.RouteGeometry
                    If rg.LineString.pos.Count > 0 Then
                        r.Line = New List(Of Coordinates)
                        For q As Integer = 0 To rg.LineString.pos.Count - 1
                            r.Line.Add(getCoords(rg.LineString.pos(q)))
                        Next
                    End If
                End If
            End If
        Next

        Return r
    End Function
End Class
