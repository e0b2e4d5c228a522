Imports System.Threading

''' <summary>
''' Search, reverse geocoding and routing against the stub server's town.
''' </summary>
Public Class SearchRouteTests

    Public Sub New()
        TestSetup.UseStubServer()
    End Sub

    <Fact>
    Public Sub SearchFindsTheAddress()
        Dim found As AddressList = Nothing, done As New ManualResetEvent(False)
        Dim ors As New OpenRouteService
        AddHandler ors.gotLocations, Sub(al)
                                         found = al
                                         done.Set()
                                     End Sub
        ors.getLocation("Hauptstrasse 12, Ostrelingen")
        Assert.True(done.WaitOne(10000))
        Assert.StartsWith("Hauptstrasse 12", found.Addresses(0).ToString())
    End Sub

    <Fact>
    Public Sub ReverseGeocodingNamesTheStreet()
        Dim adr As GeocodedAddress = New ReverseNominatimWorker().getLocation(New Coordinates(8.6996, 49.4002))
        Assert.Contains("Ostrelingen", adr.ToString())
    End Sub

    ''' <summary>
    ''' Car and foot routes take other roads; a point far from every road has no route, and once
    ''' every server of the list has failed the error is raised.
    ''' </summary>
    <Fact>
    Public Sub RoutesByCarAndFootAndErrorWhenNoServerFindsOne()
        Dim a As New GeocodedAddress, b As New GeocodedAddress, far As New GeocodedAddress
        a.Coords = New Coordinates(8.6814, 49.3946)
        b.Coords = New Coordinates(8.709, 49.4108)
        far.Coords = New Coordinates(9.5, 50)
        Assert.Equal(3.62, Route(a, b, False).Distance, 2)
        Assert.Equal(3.33, Route(a, b, True).Distance, 2)
        Assert.Null(Route(a, far, False))
    End Sub

    Private Function Route(ByVal a As GeocodedAddress, ByVal b As GeocodedAddress, ByVal foot As Boolean) As Route
        Dim rt As Route = Nothing, done As New ManualResetEvent(False)
        Dim worker As New RouteWorker
        AddHandler worker.GotRoute, Sub(xml)
                                        rt = ZenvoRo.Route.getFromXML(xml)
                                        done.Set()
                                    End Sub
        AddHandler worker.ErrorRouting, Sub() done.Set()
        worker.getRoute(a, b, foot)
        Assert.True(done.WaitOne(30000))
        Return rt
    End Function

End Class
