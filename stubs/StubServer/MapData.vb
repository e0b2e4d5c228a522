' Part of the stub server that stands in for the outside servers the program calls.
' This file: the invented town of data/map.txt, and what is computed from it: Nominatim search
' and reverse replies, YOURS routes (Dijkstra over the road graph) and Google cell lookups.
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports System.Xml

''' <summary>A road (polyline) or an area (polygon): indices into the node lists.</summary>
Public Class Way
    Public Name, Kind As String
    Public Nodes As New List(Of Integer)
End Class

Public Class Place
    Public Name, Kind, House, Road, Suburb, City, Postcode, Country, CountryCode As String
    Public Lon, Lat As Double

    ''' <summary>The text search looks in: name, kind and every address part.</summary>
    Public Function SearchText() As String
        Return String.Join(" ", Name, Kind, House, Road, Suburb, City, Postcode, Country)
    End Function

    Public Function DisplayName() As String
        Dim parts As New List(Of String)
        For Each s In {Name, House, Road, Suburb, City, Postcode, Country}
            If s <> "" AndAlso Not parts.Contains(s) Then parts.Add(s)
        Next
        Return String.Join(", ", parts)
    End Function
End Class

Public Class Cell
    Public Mcc, Mnc, Lac, Id As Integer
    Public Lon, Lat As Double
    Public Accuracy As Integer
End Class

Public Module MapData
    Public ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
    ''' <summary>Node coordinates: Lons(i), Lats(i).</summary>
    Public Lons As New List(Of Double), Lats As New List(Of Double)
    Public Roads As New List(Of Way), Areas As New List(Of Way), Places As New List(Of Place), Cells As New List(Of Cell)
    ''' <summary>One entry per road, placed at its middle node, for search.</summary>
    Public RoadPlaces As New List(Of Place)
    Public MinLon As Double = 180, MaxLon As Double = -180, MinLat As Double = 90, MaxLat As Double = -90
    Private ReadOnly NodeIds As New Dictionary(Of String, Integer)

    Private Function D(s As String) As Double
        Return Double.Parse(s, Inv)
    End Function

    Public Function Num(v As Double) As String
        Return v.ToString("0.0######", Inv)
    End Function

    Private Function AddNode(lon As Double, lat As Double) As Integer
        Lons.Add(lon) : Lats.Add(lat)
        MinLon = Math.Min(MinLon, lon) : MaxLon = Math.Max(MaxLon, lon)
        MinLat = Math.Min(MinLat, lat) : MaxLat = Math.Max(MaxLat, lat)
        Return Lons.Count - 1
    End Function

    ''' <summary>A point of a road or area: a node ID, or "lon,lat" (a new node of its own).</summary>
    Private Function PointList(text As String) As List(Of Integer)
        Dim result As New List(Of Integer)
        For Each t In text.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            If t.Contains(",") Then
                result.Add(AddNode(D(t.Split(","c)(0)), D(t.Split(","c)(1))))
            Else
                result.Add(NodeIds(t))
            End If
        Next
        Return result
    End Function

    Public Sub Load(file As String)
        For Each raw In IO.File.ReadAllLines(file, Encoding.UTF8)
            Dim line = raw.Trim()
            If line = "" OrElse line.StartsWith("#") Then Continue For
            Dim fld() As String = line.Split("|"c)
            Select Case fld(0)
                Case "node" : NodeIds(fld(1)) = AddNode(D(fld(2)), D(fld(3)))
                Case "road" : Roads.Add(New Way With {.Name = fld(1), .Kind = fld(2), .Nodes = PointList(fld(3))})
                Case "area" : Areas.Add(New Way With {.Name = fld(1), .Kind = fld(2), .Nodes = PointList(fld(3))})
                Case "place"
                    Places.Add(New Place With {.Name = fld(1), .Kind = fld(2), .Lon = D(fld(3)), .Lat = D(fld(4)), .House = fld(5), .Road = fld(6),
                                               .Suburb = fld(7), .City = fld(8), .Postcode = fld(9), .Country = fld(10), .CountryCode = fld(11)})
                Case "cell"
                    Cells.Add(New Cell With {.Mcc = CInt(fld(1)), .Mnc = CInt(fld(2)), .Lac = CInt(fld(3)), .Id = CInt(fld(4)), .Lon = D(fld(5)), .Lat = D(fld(6)), .Accuracy = CInt(fld(7))})
                Case Else : Throw New InvalidDataException("unknown record: " & line)
            End Select
        Next
        For Each r In Roads
            Dim mid = r.Nodes(r.Nodes.Count \ 2)
            RoadPlaces.Add(AddressAt(Lons(mid), Lats(mid), r.Name, r.Name))
        Next
        Console.WriteLine("map data: {0} nodes, {1} roads, {2} areas, {3} places, {4} cells; lon {5}..{6}, lat {7}..{8}",
                          Lons.Count, Roads.Count, Areas.Count, Places.Count, Cells.Count, Num(MinLon), Num(MaxLon), Num(MinLat), Num(MaxLat))
    End Sub

    ''' <summary>Great-circle distance in km.</summary>
    Public Function Km(lon1 As Double, lat1 As Double, lon2 As Double, lat2 As Double) As Double
        Dim r = Math.PI / 180
        Dim a = Math.Sin((lat2 - lat1) * r / 2) ^ 2 + Math.Cos(lat1 * r) * Math.Cos(lat2 * r) * Math.Sin((lon2 - lon1) * r / 2) ^ 2
        Return 6371.0 * 2 * Math.Asin(Math.Min(1, Math.Sqrt(a)))
    End Function

    Private Function Nearest(list As IEnumerable(Of Place), lon As Double, lat As Double, Optional kind As String = Nothing) As Place
        Dim best As Place = Nothing
        For Each p In list
            If kind IsNot Nothing AndAlso p.Kind <> kind Then Continue For
            If best Is Nothing OrElse Km(lon, lat, p.Lon, p.Lat) < Km(lon, lat, best.Lon, best.Lat) Then best = p
        Next
        Return best
    End Function

    ''' <summary>An address on a road: suburb from the nearest suburb, city and the rest from the nearest place.</summary>
    Private Function AddressAt(lon As Double, lat As Double, road As String, name As String) As Place
        Dim near = Nearest(Places.Where(Function(p) p.City <> ""), lon, lat)
        Dim suburb = Nearest(Places, lon, lat, "suburb")
        Return New Place With {.Name = name, .Kind = "road", .Lon = lon, .Lat = lat, .House = "", .Road = road,
                               .Suburb = If(suburb Is Nothing, "", suburb.Suburb), .City = near.City, .Postcode = near.Postcode,
                               .Country = near.Country, .CountryCode = near.CountryCode}
    End Function

#Region "Nominatim"
    ''' <summary>Lower-case words of a text; punctuation separates words.</summary>
    Private Function Words(text As String) As String()
        Return text.ToLowerInvariant().Split(" ,;:/()".ToCharArray(), StringSplitOptions.RemoveEmptyEntries).Select(Function(w) w.TrimEnd("."c)).Where(Function(w) w <> "").ToArray()
    End Function

    ''' <summary>Places and roads where every query word starts a word of the place's text; name hits first; at most 10.</summary>
    Public Function Search(q As String) As List(Of Place)
        Dim qw = Words(q)
        If qw.Length = 0 Then Return New List(Of Place)
        Dim hits = Places.Concat(RoadPlaces).Where(Function(p) qw.All(Function(w) Words(p.SearchText()).Any(Function(t) t.StartsWith(w))))
        Return hits.OrderBy(Function(p) If(qw.All(Function(w) Words(p.Name).Any(Function(t) t.StartsWith(w))), 0, 1)).Take(10).ToList()
    End Function

    Private Function NewXml(sb As StringBuilder) As XmlWriter
        Return XmlWriter.Create(sb, New XmlWriterSettings With {.Indent = True, .OmitXmlDeclaration = True})
    End Function

    Private Sub WriteAddress(w As XmlWriter, p As Place)
        Dim parts = {"house", p.House, "road", p.Road, "suburb", p.Suburb, "city", p.City, "postcode", p.Postcode, "country", p.Country, "country_code", p.CountryCode}
        For i = 0 To parts.Length - 1 Step 2
            If parts(i + 1) <> "" Then w.WriteElementString(parts(i), parts(i + 1))
        Next
    End Sub

    Public Function SearchXml(q As String) As String
        Dim sb As New StringBuilder("<?xml version=""1.0"" encoding=""UTF-8"" ?>" & vbLf)
        Using w = NewXml(sb)
            w.WriteStartElement("searchresults")
            w.WriteAttributeString("timestamp", DateTime.UtcNow.ToString("ddd, dd MMM yyyy HH:mm:ss +0000", Inv))
            w.WriteAttributeString("attribution", "Invented data of the ZenvoRo stub server")
            w.WriteAttributeString("querystring", q)
            Dim n = 0
            For Each p In Search(q)
                n += 1
                w.WriteStartElement("place")
                w.WriteAttributeString("place_id", n.ToString())
                w.WriteAttributeString("lat", Num(p.Lat))
                w.WriteAttributeString("lon", Num(p.Lon))
                w.WriteAttributeString("display_name", p.DisplayName())
                w.WriteAttributeString("type", p.Kind)
                WriteAddress(w, p)
                w.WriteEndElement()
            Next
            w.WriteEndElement()
        End Using
        Return sb.ToString()
    End Function

    ''' <summary>The point of a road nearest to (lon, lat), on a local flat projection; returns its distance in km.</summary>
    Private Function NearestRoadPoint(lon As Double, lat As Double, ByRef road As Way, ByRef pLon As Double, ByRef pLat As Double) As Double
        Dim best As Double = Double.MaxValue
        Dim kx = Math.Cos(lat * Math.PI / 180)
        For Each r In Roads
            For i = 0 To r.Nodes.Count - 2
                Dim ax = Lons(r.Nodes(i)), ay = Lats(r.Nodes(i)), bx = Lons(r.Nodes(i + 1)), by = Lats(r.Nodes(i + 1))
                Dim dx = (bx - ax) * kx, dy = by - ay
                Dim t = If(dx = 0 AndAlso dy = 0, 0, (((lon - ax) * kx) * dx + (lat - ay) * dy) / (dx * dx + dy * dy))
                t = Math.Max(0, Math.Min(1, t))
                Dim x = ax + (bx - ax) * t, y = ay + (by - ay) * t
                Dim dist = Km(lon, lat, x, y)
                If dist < best Then best = dist : road = r : pLon = x : pLat = y
            Next
        Next
        Return best
    End Function

    ''' <summary>The nearest point of interest within 100 m, else the nearest road within 2 km, else an error element.</summary>
    Public Function ReverseXml(lat As Double, lon As Double) As String
        Dim found As Place = Nearest(Places.Where(Function(p) p.Kind <> "town" AndAlso p.Kind <> "suburb"), lon, lat)
        If found IsNot Nothing AndAlso Km(lon, lat, found.Lon, found.Lat) > 0.1 Then found = Nothing
        If found Is Nothing Then
            Dim r As Way = Nothing, x, y As Double
            If NearestRoadPoint(lon, lat, r, x, y) <= 2.0 Then found = AddressAt(x, y, r.Name, r.Name)
        End If
        Dim sb As New StringBuilder("<?xml version=""1.0"" encoding=""UTF-8"" ?>" & vbLf)
        Using w = NewXml(sb)
            w.WriteStartElement("reversegeocode")
            w.WriteAttributeString("timestamp", DateTime.UtcNow.ToString("ddd, dd MMM yyyy HH:mm:ss +0000", Inv))
            w.WriteAttributeString("attribution", "Invented data of the ZenvoRo stub server")
            w.WriteAttributeString("querystring", "lat=" & Num(lat) & "&lon=" & Num(lon))
            If found Is Nothing Then
                w.WriteElementString("error", "Unable to geocode")
            Else
                w.WriteStartElement("result")
                w.WriteAttributeString("lat", Num(found.Lat))
                w.WriteAttributeString("lon", Num(found.Lon))
                w.WriteString(found.DisplayName())
                w.WriteEndElement()
                w.WriteStartElement("addressparts")
                WriteAddress(w, found)
                w.WriteEndElement()
            End If
            w.WriteEndElement()
        End Using
        Return sb.ToString()
    End Function
#End Region

#Region "Routing"
    ''' <summary>km/h of a road kind for a vehicle; 0 means the vehicle may not use it.</summary>
    Private Function Speed(kind As String, vehicle As String) As Double
        If vehicle = "foot" Then Return If(kind = "motorway", 0, 5)
        Select Case kind
            Case "motorway" : Return 110
            Case "primary" : Return 60
            Case "secondary" : Return 50
            Case "tertiary" : Return 40
            Case "footway" : Return 0
            Case Else : Return 30
        End Select
    End Function

    ''' <summary>
    ''' The route between two points, as the KML that YOURS sends. Both points snap to the nearest
    ''' node the vehicle may use; fast picks the quickest instead of the shortest path. With no route
    ''' (a point more than 5 km from any usable road, or no connection) distance is 0, the
    ''' coordinates are empty and the note says "no route".
    ''' </summary>
    Public Function RouteKml(flat As Double, flon As Double, tlat As Double, tlon As Double, vehicle As String, fast As Boolean, ByRef note As String) As String
        ' Edges: from node -> list of (to node, road).
        Dim usable As New HashSet(Of Integer)
        Dim edges As New Dictionary(Of Integer, List(Of Tuple(Of Integer, Way)))
        For Each r In Roads
            If Speed(r.Kind, vehicle) = 0 Then Continue For
            For i = 0 To r.Nodes.Count - 2
                For Each pair In {Tuple.Create(r.Nodes(i), r.Nodes(i + 1)), Tuple.Create(r.Nodes(i + 1), r.Nodes(i))}
                    If Not edges.ContainsKey(pair.Item1) Then edges(pair.Item1) = New List(Of Tuple(Of Integer, Way))
                    edges(pair.Item1).Add(Tuple.Create(pair.Item2, r))
                    usable.Add(pair.Item1)
                Next
            Next
        Next
        Dim snap = Function(lon As Double, lat As Double) usable.OrderBy(Function(n) Km(lon, lat, Lons(n), Lats(n))).FirstOrDefault()
        Dim a = snap(flon, flat), b = snap(tlon, tlat)
        Dim path As New List(Of Integer), names As New List(Of String), hours As Double = 0
        If usable.Count > 0 AndAlso Km(flon, flat, Lons(a), Lats(a)) <= 5 AndAlso Km(tlon, tlat, Lons(b), Lats(b)) <= 5 Then
            ' Dijkstra: cost is hours when fast, else km.
            Dim cost As New Dictionary(Of Integer, Double) From {{a, 0}}
            Dim prev As New Dictionary(Of Integer, Tuple(Of Integer, Way))
            Dim open As New HashSet(Of Integer) From {a}
            Do While open.Count > 0
                Dim u = open.OrderBy(Function(n) cost(n)).First()
                open.Remove(u)
                If u = b Then Exit Do
                For Each e In edges(u)
                    Dim len = Km(Lons(u), Lats(u), Lons(e.Item1), Lats(e.Item1))
                    Dim c = cost(u) + If(fast, len / Speed(e.Item2.Kind, vehicle), len)
                    If Not cost.ContainsKey(e.Item1) OrElse c < cost(e.Item1) Then
                        cost(e.Item1) = c : prev(e.Item1) = Tuple.Create(u, e.Item2) : open.Add(e.Item1)
                    End If
                Next
            Loop
            If cost.ContainsKey(b) Then
                Dim n = b
                path.Add(n)
                Do While n <> a
                    Dim r = prev(n).Item2
                    If Not names.Contains(r.Name) Then names.Insert(0, r.Name)
                    hours += Km(Lons(n), Lats(n), Lons(prev(n).Item1), Lats(prev(n).Item1)) / Speed(r.Kind, vehicle)
                    n = prev(n).Item1
                    path.Insert(0, n)
                Loop
            End If
        End If
        ' The line runs from the start point over the path's nodes to the finish point.
        Dim pts As New List(Of Double())
        If path.Count > 0 Then
            pts.Add({flon, flat})
            For Each n In path : pts.Add({Lons(n), Lats(n)}) : Next
            pts.Add({tlon, tlat})
        End If
        Dim dist As Double = 0
        For i = 1 To pts.Count - 1
            dist += Km(pts(i - 1)(0), pts(i - 1)(1), pts(i)(0), pts(i)(1))
        Next
        note = If(pts.Count = 0, "no route", String.Format(Inv, "{0} {1:0.000} km over {2}", vehicle, dist, String.Join(", ", names)))
        Dim sb As New StringBuilder()
        sb.Append("<?xml version=""1.0"" encoding=""UTF-8""?>" & vbLf & "<kml xmlns=""http://earth.google.com/kml/2.0"">" & vbLf & "<Document>" & vbLf)
        sb.Append("<name>KML route</name>" & vbLf & "<open>1</open>" & vbLf)
        sb.AppendFormat(Inv, "<distance>{0:0.000000}</distance>" & vbLf & "<traveltime>{1:0}</traveltime>" & vbLf, dist, hours * 3600)
        sb.Append("<description>" & Security.SecurityElement.Escape(String.Join(", ", names)) & "</description>" & vbLf)
        sb.Append("<Folder>" & vbLf & "<name>Paths</name>" & vbLf & "<Placemark>" & vbLf & "<name>Route</name>" & vbLf & "<LineString>" & vbLf & "<tessellate>1</tessellate>" & vbLf & "<coordinates>" & vbLf)
        For Each pt In pts
            sb.Append(Num(pt(0)) & "," & Num(pt(1)) & vbLf)
        Next
        sb.Append("</coordinates>" & vbLf & "</LineString>" & vbLf & "</Placemark>" & vbLf & "</Folder>" & vbLf & "</Document>" & vbLf & "</kml>" & vbLf)
        Return sb.ToString()
    End Function
#End Region

#Region "Cell lookup"
    Private Function BigEndian(data As Byte(), at As Integer) As Integer
        Return (CInt(data(at)) << 24) Or (CInt(data(at + 1)) << 16) Or (CInt(data(at + 2)) << 8) Or data(at + 3)
    End Function

    Private Sub PutBigEndian(data As Byte(), at As Integer, value As Integer)
        For i = 0 To 3
            data(at + i) = CByte((value >> (24 - 8 * i)) And 255)
        Next
    End Sub

    ''' <summary>
    ''' Reads MNC (offset 17), MCC (21), CellId (31) and LAC (35) from the 55-byte packet and answers
    ''' 19 bytes: code at 3 (0 found, 1 unknown cell), latitude*1e6 at 7, longitude*1e6 at 11,
    ''' accuracy in metres at 15, all 4-byte big-endian.
    ''' </summary>
    Public Function CellReply(packet As Byte(), ByRef note As String) As Byte()
        Dim reply(18) As Byte
        reply(1) = 14
        If packet.Length < 39 Then
            PutBigEndian(reply, 3, 2)
            note = "cell packet too short (" & packet.Length & " bytes)"
            Return reply
        End If
        Dim mnc = BigEndian(packet, 17), mcc = BigEndian(packet, 21), cid = BigEndian(packet, 31), lac = BigEndian(packet, 35)
        Dim c = Cells.FirstOrDefault(Function(x) x.Mcc = mcc AndAlso x.Mnc = mnc AndAlso x.Lac = lac AndAlso x.Id = cid)
        note = String.Format("cell {0} {1} {2} {3}: ", mcc, mnc, lac, cid)
        If c Is Nothing Then
            PutBigEndian(reply, 3, 1)
            note &= "unknown"
        Else
            PutBigEndian(reply, 7, CInt(Math.Round(c.Lat * 1000000.0)))
            PutBigEndian(reply, 11, CInt(Math.Round(c.Lon * 1000000.0)))
            PutBigEndian(reply, 15, c.Accuracy)
            note &= Num(c.Lon) & " " & Num(c.Lat) & " +-" & c.Accuracy & "m"
        End If
        Return reply
    End Function
#End Region
End Module
