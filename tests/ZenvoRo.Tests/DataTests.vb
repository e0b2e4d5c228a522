Imports System.Globalization
Imports System.IO

''' <summary>
''' The files that first start writes and the replies of the outside servers, read by the program's
''' own classes.
''' </summary>
Public Class DataTests

    <Fact>
    Public Sub DefaultTranslationSurvivesItsXmlFile()
        Dim xml As String = DefaultLanguages.createTranslation().Xml
        Dim back As Translation.translation = Translation.translation.FromXml(xml)
        Assert.Equal("English", back.language)
        Assert.Equal(1.5D, back.ommversion)
        Assert.Equal("clear search results", back.mainform.contextmenu.clearsearch)
        Assert.Equal("feedback answer", back.map.messages.answer)
        Assert.False(String.IsNullOrEmpty(back.map.messages.robert))
    End Sub

    <Fact>
    Public Sub MapsFileSurvivesItsXmlFile()
        Dim back As Maps.maps = Maps.maps.FromXml(MapsFile.createMapsFile().Xml)
        Assert.Equal(5, back.map.Count)
        Assert.Equal("mapnik", back.map(0).id)
        Assert.Equal("http://tile.openstreetmap.org/{z}/{x}/{y}.png", back.map(0).url(0))
        Assert.Equal("osmcache\osmarender\", back.map(1).dir)
        Assert.Equal(17, CInt(back.map(1).zoom.max))
    End Sub

    <Fact>
    Public Sub KmlRouteGivesDistanceAndLine()
        Dim kml As String = "<?xml version=""1.0""?><kml xmlns=""http://earth.google.com/kml/2.0""><Document><distance>2.5</distance>" &
            "<LineString><coordinates>" & vbLf & "8.68,49.41" & vbLf & "8.69,49.405 8.7,49.4" & vbLf & "</coordinates></LineString></Document></kml>"
        Dim r As Route = Route.getFromXML(kml)
        Assert.Equal(2.5, r.Distance)
        Assert.Equal(3, r.Line.Count)
        Assert.Equal(8.7, r.Line(2).Longitude, 6)
        Assert.Equal(49.4, r.Line(2).Latitude, 6)
    End Sub

    <Fact>
    Public Sub OpenLsRouteGivesDistanceBoundsAndLine()
        Dim xml As String = "<xls:XLS xmlns:xls=""http://www.opengis.net/xls"" xmlns:gml=""http://www.opengis.net/gml"" version=""1.1"">" &
            "<xls:ResponseHeader xls:sessionID=""1""/><xls:Response version=""1.1"" requestID=""1"" numberOfResponses=""1""><xls:DetermineRouteResponse>" &
            "<xls:RouteSummary><xls:TotalTime>PT5M</xls:TotalTime><xls:TotalDistance uom=""KM"" value=""3.2""/>" &
            "<xls:BoundingBox srsName=""EPSG:4326""><gml:pos>8.68 49.41</gml:pos><gml:pos>8.7 49.4</gml:pos></xls:BoundingBox></xls:RouteSummary>" &
            "<xls:RouteGeometry><gml:LineString srsName=""EPSG:4326""><gml:pos>8.68 49.41</gml:pos><gml:pos>8.69 49.405</gml:pos><gml:pos>8.7 49.4</gml:pos></gml:LineString></xls:RouteGeometry>" &
            "</xls:DetermineRouteResponse></xls:Response></xls:XLS>"
        Dim r As Route = Route.getFromXML(xml)
        Assert.Equal(3.2, r.Distance, 6)
        Assert.Equal(49.41, r.Bounding.TopLeft.Latitude, 6)
        Assert.Equal(3, r.Line.Count)
        Assert.Equal(8.69, r.Line(1).Longitude, 6)
    End Sub

    <Fact>
    Public Sub OpenLsErrorHeaderThrows()
        Dim xml As String = "<xls:XLS xmlns:xls=""http://www.opengis.net/xls"" version=""1.1""><xls:ResponseHeader sessionID=""Error""/></xls:XLS>"
        Assert.ThrowsAny(Of Exception)(Function() Route.getFromXML(xml))
    End Sub

    <Fact>
    Public Sub NominatimPlaceBecomesAddress()
        Dim xml As String = "<searchresults timestamp=""now"" querystring=""Lindenweg 4""><place place_id=""1"" lat=""49.41"" lon=""8.68"" display_name=""x"">" &
            "<house>4</house><road>Lindenweg</road><village>Neudorf</village><suburb>Ost</suburb><postcode>69115</postcode><country>Deutschland</country></place></searchresults>"
        Dim res As Nominatim.searchresults = Nominatim.searchresults.FromXml(xml)
        Assert.Equal(1, res.place.Count)
        Dim g As GeocodedAddress = GeocodedAddress.createFromNominatim(res.place(0))
        Assert.Equal("Lindenweg", g.Street)
        Assert.Equal("4", g.House)
        Assert.Equal("Neudorf", g.City)
        Assert.Equal("69115", g.Code)
        Assert.Equal(8.68, g.Coords.Longitude, 6)
        Assert.Equal(49.41, g.Coords.Latitude, 6)
    End Sub

    <Fact>
    Public Sub ReversePlaceBecomesAddressAtTheAskedPoint()
        Dim xml As String = "<reversegeocode timestamp=""now"" querystring=""lat=49.41&amp;lon=8.68""><result lat=""49.4101"" lon=""8.6801"">Lindenweg 4</result>" &
            "<addressparts><road>Lindenweg</road><suburb>Ost</suburb><postcode>69115</postcode><country>Deutschland</country></addressparts></reversegeocode>"
        Dim res As ReverseNominatim.reversegeocode = ReverseNominatim.reversegeocode.FromXml(xml)
        Dim c As New Coordinates(8.68, 49.41)
        Dim g As GeocodedAddress = GeocodedAddress.createFromReverseNominatim(res.addressparts(0), c)
        Assert.Equal("Lindenweg", g.Street)
        Assert.Equal("Ost", g.City)
        Assert.Same(c, g.Coords)
    End Sub

    <Fact>
    Public Sub TilesAndCoordinatesConvert()
        Dim t As New Tile(New Point(1, 1), New Point(0, 0), 1)
        Assert.Equal(0.0, t.Coords.Longitude, 9)
        Assert.Equal(0.0, t.Coords.Latitude, 9)
        Assert.Equal(180.0, t.CoordsBottom.Longitude, 9)
        Assert.Equal(90.0, t.getCoords(New Point(128, 0)).Longitude, 9)
        Dim c As Coordinates = Coordinates.Parse(New Coordinates(-3.25, 48.125).ToString())
        Assert.Equal(-3.25, c.Longitude, 9)
        Assert.Equal(48.125, c.Latitude, 9)
        c = Coordinates.Parse(New Coordinates(-0.5, -0.25).ToString())
        Assert.Equal(-0.5, c.Longitude, 9)
        Assert.Equal(-0.25, c.Latitude, 9)
        ' East of 180 degrees the map goes on at its west edge.
        Assert.Equal(New Point(0, 1), New TileWorker(Nothing).WorldPosToTile(New Coordinates(190, 0), 1))
        Assert.Equal(New Coordinates(11.5, 48.25), Coordinates.ParseFromGML("11.5 48.25"))
        Assert.Equal(New Coordinates(), Coordinates.ParseFromGML("11 48"))
    End Sub

    <Fact>
    Public Sub ReadableDataSizes()
        Assert.Equal("1024 Byte", Helper.getReadableData(1024))
        Assert.Equal((1.5).ToString() & " KB", Helper.getReadableData(1536))
        Assert.Equal("3 MB", Helper.getReadableData(3 * 1024 * 1024))
    End Sub

End Class
