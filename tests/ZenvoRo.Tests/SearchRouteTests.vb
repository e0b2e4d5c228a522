Imports System.Threading
Imports System.Windows.Forms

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

    ''' <summary>
    ''' The search window as the menu opens it (downloads allowed), on a card whose cache still
    ''' holds an address history while ApplicationData has one too: the card's is taken. Its list
    ''' is still empty, and a finger drags over it.
    ''' </summary>
    <Fact>
    Public Sub SearchWindowTakesTheCardsHistoryAndItsEmptyListADrag()
        TestSetup.Settings(New Coordinates(8.7007, 49.4), 15)
        Helper.Storage = TestSetup.Card
        IO.Directory.CreateDirectory(TestSetup.Card & "osmcache")
        IO.File.WriteAllText(TestSetup.Card & "osmcache/addresses.txt", "Lindenweg 4" & vbCrLf)
        IO.File.WriteAllText(IO.Path.Combine(Helper.ApplicationData, "addresses.txt"), "Hauptstrasse 12" & vbCrLf)
        Dim map As MapZone = TestSetup.NewMap(New frmMain)
        Using boxes As New MessageBoxAnswers(DialogResult.Yes)
            TestSetup.CallPrivate(map, "zMenu_ButtonClicked", New ButtonZone("msearch", ""))
        End Using
        TestSetup.Render(map)
        Dim fingers(3) As MouseState
        fingers(0).Position = New Point(240, 400)
        fingers(0).MouseDown = True
        map.MouseDown(0, fingers)
        fingers(0).Position = New Point(240, 300)
        map.MouseMove(0, fingers)
        map.MouseUp(0, fingers)
        TestSetup.Render(map)
        map.Dispose()
        Assert.StartsWith("Lindenweg 4", IO.File.ReadAllText(IO.Path.Combine(Helper.ApplicationData, "addresses.txt")))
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
