Imports ZenvoRo.Utilities
Imports Microsoft.Drawing.GraphicsExtension
Partial Public Class MapZone
    Inherits ZoneGUI

    ''' <summary>
    ''' Last device state reported by the GPS DeviceStateChanged event. Handle_GPS_Info reads it to
    ''' set the GPS and service indicators, and it stays Nothing until the first event arrives.
    ''' </summary>
    Private msGPSdevice As GpsDeviceState = Nothing
    ''' <summary>
    ''' Last position fix from LocationChanged. Every speed, heading, satellite and coordinate
    ''' readout in this class reads from it, so each reader checks for Nothing and the matching
    ''' Valid flag first.
    ''' </summary>
    Private msGPSpos As GpsPosition = Nothing
    ''' <summary>
    ''' Created only when GPS is enabled (processConfig, runLocationing, closing settings) and set
    ''' back to Nothing when GPS is switched off, so every use guards against Nothing.
    ''' </summary>
    Private WithEvents msGPS As Gps
    ''' <summary>
    ''' Map center used by getTiles(); GPS, GSM, search, bookmark, double-tap and drag results
    ''' replace it. When it is assigned from a marker it holds the same object as that marker's
    ''' Coords, so later writes to the marker's latitude or longitude move the center too.
    ''' </summary>
    Private Coords As Coordinates = Nothing
    ''' <summary>
    ''' Current tile zoom level. Pinch, the zoom control and the zoom click handlers change it and
    ''' then call getTiles.
    ''' </summary>
    Private myZoom As Int32
    ''' <summary>
    ''' Top-left and bottom-right geographic corners of the view, filled by CalculateViewCoords from
    ''' the first visible tile. CoordsToPixel and pixelToCoords interpolate linearly between them,
    ''' and the center is their midpoint.
    ''' </summary>
    Private viewCoordsTop As New Coordinates
    Private viewCoordsBottom As New Coordinates
    Private viewCoordsCenter As New Coordinates
    ''' <summary>
    ''' A shared singleton, so its data counters and running state are not owned by this zone alone.
    ''' It is started only while both cfgGSM and cfgDownloads are true.
    ''' </summary>
    Private WithEvents msGSM As GsmWorker = GsmWorker.GetSingleton()
    ''' <summary>
    ''' Settings flags. processConfig loads them and updateConfig writes them back under the keys
    ''' used there. cfgMap is an index into cMaps.map but is persisted as that map's id, and
    ''' cfgVersion is loaded but never saved here.
    ''' </summary>
    Public cfgGPS As Boolean = False
    Public cfgGSM As Boolean = False
    Public cfgInfo As Boolean = False
    Public cfgControls As Boolean = True
    Public cfgMiles As Boolean = False
    Public cfgVersion As String = ""
    Public cfgPedest As Boolean = False
    Public cfgDownloads As Boolean = True
    Public cfgMap As Int32 = 0
    Public cfgZoom As Boolean = False
    Public cfgFlight As Boolean = False
    Public cfgSpeed As Boolean = False

    Private zStatus As New StatusZone("status")

    ''' <summary>
    ''' Sub-zones declared WithEvents so their events reach the Handles methods below. The ones
    ''' initialised to Nothing are created when their screen opens and set back to Nothing when it
    ''' closes.
    ''' </summary>
    Private WithEvents zMenu As New MenuZone("menu")
    Private WithEvents zZoom As New ZoomZone("zoom")
    Private WithEvents zFollowMe As New FollowMeZone
    Private WithEvents zSettings As SettingsZone = Nothing
    Private WithEvents zLanguages As LanguagesZone = Nothing
    Private WithEvents zAbout As AboutZone = Nothing
    Private WithEvents zSearch As SearchZone = Nothing
    Private WithEvents zMaps As MapsListZone = Nothing
    Private WithEvents zBookmarks As BookmarkZone = Nothing
    Private WithEvents zBookmarkEdit As BookmarkEditZone = Nothing
    Private WithEvents zConfigureMap As ConfigureMapZone = Nothing
    Private WithEvents zTimer As New TimeZone("timer")
    Private WithEvents zFeedback As New FeedbackZone("feedback")
    Private WithEvents zRegister As New RegisterZone("register")
    Private WithEvents zsInfo As ElementInfoZone


    ''' <summary>
    ''' Map markers for the GPS and GSM position, the route start and finish, and the cross shown at
    ''' the touch point. The layout helpers below position each one from its coordinates.
    ''' </summary>
    Private WithEvents zeGPS As New GpsElement
    Private WithEvents zeGSM As New GsmElement
    Private zeStart As New StartElement
    Private zeFinish As New FinishElement
    Private zeCross As New CrossElement

    Private zScale As New ScaleZone("scale")

    ''' <summary>
    ''' One element per search result or bookmark, rebuilt from scratch whenever the result set or
    ''' the bookmark list changes.
    ''' </summary>
    Private zeSearchList As New List(Of SearchElement)
    Private zeBookmarksList As New List(Of BookmarkElement)

    Private zGpsInfo As New GpsInfoZone("gps_info")

    ''' <summary>
    ''' Traffic counted by sub-zones that are created and discarded (About, Search). Their counters
    ''' are added here when they close, so the totals below still include them.
    ''' </summary>
    Public dataSent As Int64 = 0
    Public dataReceived As Int64 = 0

    ''' <summary>
    ''' Bookmark list persisted to bookmarks.xml and exchanged with the server by SyncBookmarks.
    ''' Each entry's PrivateId is rewritten to its list index by updateBookmarkTitles.
    ''' </summary>
    Private Bookmarks As New List(Of GeocodedAddress)

    ''' <summary>
    ''' Sums this zone's own counters with those of every worker that moves data. updateConfig
    ''' stores the totals, and the status line shows sent plus received.
    ''' </summary>
    Private ReadOnly Property totalDataSent() As Int64
        Get
            Return dataSent + msGSM.dataSent + myTiles.dataSent + routing.dataSent + fbWorker.dataSent
        End Get
    End Property
    Private ReadOnly Property totalDataReceived() As Int64
        Get
            Return dataReceived + msGSM.dataReceived + myTiles.dataReceived + routing.dataReceived + fbWorker.dataReceived
        End Get
    End Property
    Private ReadOnly Property totalDataUsage() As Int64
        Get
            Return totalDataReceived + totalDataSent
        End Get
    End Property
    ''' <summary>
    ''' True only after some data has actually arrived and downloads are still allowed.
    ''' </summary>
    Private ReadOnly Property gotInternet() As Boolean
        Get
            Return totalDataReceived > 0 AndAlso cfgDownloads
        End Get
    End Property


    ''' <summary>
    ''' Tile source: it turns coordinates into tiles, looks up cached files, loads or queues tile
    ''' bitmaps and raises GotTile once a file is ready.
    ''' </summary>
    Private WithEvents myTiles As New TileWorker(Me)


    ''' <summary>
    ''' Tiles covering the view, center tile first, and the decoded bitmaps for them, matched by
    ''' file name. getTiles rebuilds the tile list, and both lists are emptied when the map source
    ''' changes.
    ''' </summary>
    Private TilesList As New List(Of Tile)
    Private BitmapList As New List(Of TileBitmap)

    ''' <summary>
    ''' Position of the previous touch-down. MouseDown measures showDist from it to the new touch
    ''' and rounds the result to three decimals.
    ''' </summary>
    Private distance As New Point
    Private showDist As Double = 0

    ''' <summary>
    ''' The map fills the drawing area, so its zone follows the size.
    ''' </summary>
    Public Overrides Property GraphicsSize() As Size
        Get
            Return MyBase.GraphicsSize
        End Get
        Set(ByVal value As Size)
            MyBase.GraphicsSize = value
            Me.Zone = New Rectangle(New Point(0, 0), value)
        End Set
    End Property

    ''' <summary>
    ''' dragTimer ticks every 50 ms while enabled and is started by MouseUp when a drag left a
    ''' nonzero dx or dy. contextTimer ticks every 100 ms while a finger is down on the map and
    ''' opens the context menu after its eleventh tick.
    ''' </summary>
    Private WithEvents dragTimer As New Timer
    Private WithEvents contextTimer As New Timer

    ''' <summary>
    ''' contextDown is set once the long-press menu has opened, so the MouseUp that ends that press
    ''' leaves the menu in place. contextCounter counts contextTimer ticks.
    ''' </summary>
    Private contextDown As Boolean = False
    Private contextCounter As Int32 = 0

    ''' <summary>
    ''' Point of the last touch-down. The long-press actions (route start, route finish, bookmark)
    ''' convert it to coordinates. dx, dy and dc are always cleared together when a drag settles or
    ''' a running drag timer is stopped.
    ''' </summary>
    Private viewDrag As New Point
    Private dx As Int32 = 0
    Private dy As Int32 = 0
    Private dc As Int32 = 0
    ''' <summary>
    ''' Off-screen copy used by the zoom animations. It is created lazily from memBmp's size and
    ''' disposed whenever the center jumps, so the next animation allocates a fresh one.
    ''' </summary>
    Private zoomBmp As Bitmap = Nothing
    Private zoomGr As Graphics = Nothing

    Private penRed As New Pen(Drawing.Color.Red, 3)
    Private brushGray As New SolidBrush(Color.LightGray)
    ''' <summary>
    ''' Route drawn on the map. It is set from the routing service XML or from a flight route, and
    ''' it is cleared whenever an endpoint changes so a route for old endpoints is not kept.
    ''' </summary>
    Private rt As Route
    Private WithEvents routing As New RouteWorker

    ''' <summary>
    ''' Raised from the menu's exit button and from About's update request. The owner of this zone
    ''' handles it.
    ''' </summary>
    Event ExitRequest()

    ''' <summary>
    ''' Set by a double tap that the map handled itself. While it is true, MouseDown and the map
    ''' part of MouseUp do nothing.
    ''' </summary>
    Private dblClicked As Boolean = False

    ''' <summary>
    ''' True while a zoom animation runs. While it is set, the GPS and GSM handlers skip recentering
    ''' and redraws.
    ''' </summary>
    Private blockUpdates As Boolean = False

    Private mapMoving As Boolean = False
    Private mapPinching As Boolean = False

    Private WithEvents fbWorker As New FeedbackWorker
    Private WithEvents fbTimer As New Timer

    ''' <summary>
    ''' Lets only one element info popup open per touch. The first element click clears it, and
    ''' MouseUp sets it again.
    ''' </summary>
    Private zInfoReleased As Boolean = True

    ''' <summary>
    ''' Map source list read from maps.xml. processConfig makes each dir absolute where needed and
    ''' backslash-terminated.
    ''' </summary>
    Private cMaps As Maps.maps

    ''' <summary>
    ''' Zones are added in this order, and zMenu, added last, also gets PrioritizeEvents and
    ''' DrawOnTop. Bookmarks are loaded here so their markers exist before the first layout.
    ''' Position and tiles wait for processConfig.
    ''' </summary>
    Public Sub New(ByVal n As String)
        MyBase.New(n)
        Me.zMenu.PrioritizeEvents = True
        Me.zMenu.DrawOnTop = True
        Me.AddZone(Me.zeCross)
        Me.AddZone(Me.zScale)
        Me.AddZone(Me.zeStart)
        Me.AddZone(Me.zeFinish)
        Me.AddZone(Me.zeGPS)
        Me.AddZone(Me.zeGSM)
        Me.AddZone(Me.zTimer)
        Me.AddZone(Me.zStatus)
        Me.AddZone(Me.zZoom)
        Me.AddZone(Me.zFollowMe)
        Me.AddZone(Me.zGpsInfo)
        Me.AddZone(Me.zMenu)
        Me.dragTimer.Enabled = False
        Me.dragTimer.Interval = 50
        Me.contextTimer.Enabled = False
        Me.contextTimer.Interval = 100
        ' The feedback timer fires once a minute for the whole life of the zone. Its Tick handler
        ' is wired below together with dragTimer's.
        Me.fbTimer.Interval = 60000
        Me.fbTimer.Enabled = True
        Me.loadBookmarks()
        AddHandler Me.dragTimer.Tick, AddressOf dragTimer_Tick
        AddHandler Me.fbTimer.Tick, AddressOf fbTimer_Tick
    End Sub

    ''' <summary>
    ''' Must run after construction and before the map is used. It sets Coords and myZoom, which
    ''' getTiles needs, then opens the map source, starts positioning and applies the controls
    ''' setting.
    ''' </summary>
    Public Sub processConfig()
        Dim f As FileAccess = FileAccess.getInstance()
        Me.Coords = f.LoadCoords("position")
        Me.myZoom = f.LoadInt("zoom")
        Me.cfgControls = f.LoadBool("controls")
        Me.cfgGSM = f.LoadBool("gsm")
        Me.cfgGPS = f.LoadBool("gps")
        Me.cfgInfo = f.LoadBool("info")
        Me.cfgMiles = f.LoadBool("miles")
        Me.cfgDownloads = f.LoadBool("downloads")
        Me.cfgPedest = f.LoadBool("pedestrian")
        Me.cfgZoom = f.LoadBool("doublezoom")
        Me.cfgFlight = f.LoadBool("flightroute")
        Me.cfgSpeed = f.LoadBool("speedinfo")

        ' maps.xml must exist; if the file is missing or unreadable, an exception is thrown here
        ' and the rest of the setup does not run.
        Dim sr As New IO.StreamReader(IO.Path.Combine(Helper.ApplicationData, "maps.xml"))
        Me.cMaps = Maps.maps.FromXml(sr.ReadToEnd())
        sr.Close()

        ' Picks the stored map by id; the last match wins, and index 0 stays selected when nothing
        ' matches. Directories starting with "osmcache" are placed under the configured storage
        ' path, and every dir is made to end in a backslash so tile paths can be appended
        ' directly.
        Dim i As Int32
        For i = 0 To Me.cMaps.map.Count - 1
            If f.Load("map") = Me.cMaps.map(i).id Then Me.cfgMap = i
            If Me.cMaps.map(i).dir.IndexOf("osmcache") = 0 Then Me.cMaps.map(i).dir = IO.Path.Combine(f.Load("storage"), Me.cMaps.map(i).dir)
            If Me.cMaps.map(i).dir.Substring(Me.cMaps.map(i).dir.Length - 1) <> "\" Then Me.cMaps.map(i).dir &= "\"
        Next
        Me.myTiles.Map = Me.cMaps.map(Me.cfgMap)


        Me.cfgVersion = f.Load("version")
        Me.fbWorker.Version = Me.cfgVersion

        ' GSM lookups use the network, so GSM is turned off when downloads are not allowed.
        Me.Log("frmMain_Load: Initializing GSM and GPS")
        If Me.cfgGSM AndAlso Me.cfgDownloads Then
            Me.Log("frmLoad: starting GsmWorker()")
            Me.msGSM.Start()
        Else
            Me.cfgGSM = False
        End If
        If Me.cfgGPS Then
            Me.Log("frmLoad: creating Gps()")
            Me.msGPS = New Gps()
        End If

        ' setPosAndCoords may replace the stored position with a live fix before the first tiles
        ' are requested. runLocationing then opens the GPS device created above.
        Me.setPosAndCoords()
        Me.getTiles()
        Me.runLocationing()

        Me.zMenu.zControls.Checked = Me.cfgControls


        ' Clearing lastHash forces the menu to redraw with the new controls state.
        Me.zMenu.lastHash = ""
        If Me.cfgControls Then
            Me.addControls()
        Else
            Me.removeControls()
        End If
        ' The follow-me button only serves a position source, so it is hidden when neither is
        ' enabled.
        If Not Me.cfgGPS AndAlso Not Me.cfgGSM Then Me.zFollowMe.Visible = False

    End Sub

    ''' <summary>
    ''' Writes the settings back under the same keys processConfig reads. Position and zoom are
    ''' skipped while both coordinates are zero, so a view that never got a position does not
    ''' overwrite the stored one.
    ''' </summary>
    Public Sub updateConfig()
        Dim f As FileAccess = FileAccess.getInstance()
        If Me.Coords.Latitude <> 0 OrElse Me.Coords.Longitude <> 0 Then
            f.Save("position", Me.Coords)
            f.Save("zoom", Me.myZoom)
        End If
        f.Save("controls", Me.cfgControls)
        f.Save("gsm", Me.cfgGSM)
        f.Save("gps", Me.cfgGPS)
        f.Save("miles", Me.cfgMiles)
        f.Save("downloads", Me.cfgDownloads)
        f.Save("info", Me.cfgInfo)
        f.Save("pedestrian", Me.cfgPedest)
        ' The map is stored by id rather than index, because the list order changes when maps are
        ' added or deleted.
        f.Save("map", Me.cMaps.map(Me.cfgMap).id)
        f.Save("totalsent", Me.totalDataSent)
        f.Save("totalreceived", Me.totalDataReceived)
        f.Save("doublezoom", Me.cfgZoom)
        f.Save("flightroute", Me.cfgFlight)
        f.Save("speedinfo", Me.cfgSpeed)
    End Sub


    Private Sub zZoom_Clicked(ByVal destZoom As Integer) Handles zZoom.Clicked
        Me.zoomChanged(destZoom)
    End Sub

    ''' <summary>
    ''' Accepts a target from the source's minimum up to its maximum. The animation runs
    ''' one step per level of difference, e.g. going from 12 to 14 magnifies twice. Tiles for the
    ''' new level are requested only after the animation.
    ''' </summary>
    Private Sub zoomChanged(ByVal destZoom As Integer)
        If destZoom >= myTiles.Map.zoom.min And destZoom <= myTiles.Map.zoom.max Then
            Me.mapMoving = True
            If destZoom - Me.myZoom > 0 Then zoomInAnimation(destZoom - Me.myZoom)
            If destZoom - Me.myZoom < 0 Then zoomOutAnimation(Me.myZoom - destZoom)
            Me.myZoom = destZoom
            Me.mapMoving = False
            Me.getTiles()
        End If
    End Sub

    ''' <summary>
    ''' Each step copies the center half of memBmp, stretched to full size, back into memBmp and
    ''' repaints at once. This gives a 2x magnification per level.
    ''' </summary>
    Private Sub zoomInAnimation(ByVal factor As Int32)
        Me.blockUpdates = True
        If Me.zoomBmp Is Nothing Then Me.zoomBmp = New Bitmap(Me.memBmp.Width, Me.memBmp.Height)
        If Me.zoomGr Is Nothing Then Me.zoomGr = GraphicsExtension.FromImage(Me.zoomBmp)
        Dim i As Int32
        For i = 0 To factor - 1
            Dim src As New Rectangle(0, 0, Me.memBmp.Width / 2, Me.memBmp.Height / 2)
            src.X = (Me.memBmp.Width - src.Width) / 2
            src.Y = (Me.memBmp.Height - src.Height) / 2
            Me.zoomGr.DrawImage(Me.memBmp, New Rectangle(0, 0, Me.memBmp.Width, Me.memBmp.Height), src, GraphicsUnit.Pixel)
            Me.zoomGr.CopyGraphics(Me.memGr, Me.zoomBmp.Width, Me.zoomBmp.Height)
            ' Clearing the settings zone hash makes that zone repaint over each frame while it
            ' exists.
            If Me.zSettings IsNot Nothing Then Me.zSettings.lastHash = ""
            Me.ImmediateRedrawRequest()
        Next
        Me.blockUpdates = False
    End Sub

    ''' <summary>
    ''' Each step shrinks the whole of memBmp into its center half on a light gray background, a 2x
    ''' reduction per level. The gray fills the border that has no image until new tiles arrive.
    ''' </summary>
    Private Sub zoomOutAnimation(ByVal factor As Int32)
        Me.blockUpdates = True
        If Me.zoomBmp Is Nothing Then Me.zoomBmp = New Bitmap(Me.memBmp.Width, Me.memBmp.Height)
        If Me.zoomGr Is Nothing Then Me.zoomGr = GraphicsExtension.FromImage(Me.zoomBmp)
        Dim i As Int32
        For i = 0 To factor - 1
            Dim src As New Rectangle(0, 0, Me.memBmp.Width / 2, Me.memBmp.Height / 2)
            src.X = (Me.memBmp.Width - src.Width) / 2
            src.Y = (Me.memBmp.Height - src.Height) / 2
            Me.zoomGr.Clear(Color.LightGray)
            Me.zoomGr.DrawImage(Me.memBmp, src, New Rectangle(0, 0, Me.memBmp.Width, Me.memBmp.Height), GraphicsUnit.Pixel)
            Me.zoomGr.CopyGraphics(Me.memGr, Me.zoomBmp.Width, Me.zoomBmp.Height)
            If Me.zSettings IsNot Nothing Then Me.zSettings.lastHash = ""
            Me.ImmediateRedrawRequest()
        Next
        Me.blockUpdates = False
    End Sub

    ''' <summary>
    ''' Frees the animation buffer. It is called whenever the center jumps, so the next animation
    ''' allocates a buffer matching the current memBmp.
    ''' </summary>
    Private Sub disposeZoomBmp()
        If Me.zoomGr IsNot Nothing Then
            Me.zoomGr.Dispose()
            Me.zoomGr = Nothing
        End If
        If Me.zoomBmp IsNot Nothing Then
            Me.zoomBmp.Dispose()
            Me.zoomBmp = Nothing
        End If
    End Sub

    ''' <summary>
    ''' These click handlers clamp to 1..18 directly, not to the current map's zoom limits.
    ''' </summary>
    Private Sub zoomOut_Click()
        Me.myZoom -= 1
        If Me.myZoom < 1 Then Me.myZoom = 1
        Me.Log("zoomOut_Click(): getTiles()")
        Me.getTiles()
    End Sub

    Private Sub zoomIn_Click()
        Me.myZoom += 1
        If Me.myZoom > 18 Then Me.myZoom = 18
        Me.Log("zoomIn_Click(): getTiles()")
        Me.getTiles()
    End Sub

    ''' <summary>
    ''' Does nothing until both start and finish have coordinates. With cfgFlight the route is
    ''' computed locally and drawn at once. Otherwise, if internet use is allowed, the request goes
    ''' to the routing worker and zTimer is started with 45. GotRoute, ErrorRouting or EmptyAddress
    ''' later stops that timer.
    ''' </summary>
    Public Sub GetRoute()
        If zeStart.Address.Coords IsNot Nothing AndAlso zeFinish.Address.Coords IsNot Nothing Then
            If Not cfgFlight Then
                If Me.AskForInternet Then
                    routing.getRoute(zeStart.Address, zeFinish.Address, cfgPedest)
                    Me.zTimer.Start(45)
                End If
            Else
                Me.rt = Route.getFlightRoute(zeStart.Address.Coords, zeFinish.Address.Coords)
                Me.lastHash = ""
                Me.ImmediateRedrawRequest()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Replaces both endpoints with empty addresses, so their markers hide and GetRoute refuses to
    ''' run until both are set again.
    ''' </summary>
    Public Sub ClearRoute()
        zeStart.Address = New GeocodedAddress
        zeFinish.Address = New GeocodedAddress
        Me.rt = Nothing
        Me.lastHash = ""
        Me.ImmediateRedrawRequest()
    End Sub

    ''' <summary>
    ''' The routing worker reports a missing endpoint. MsgBox style 48 shows an exclamation icon.
    ''' </summary>
    Private Sub routing_EmptyAddress() Handles routing.EmptyAddress
        Me.zTimer.Stopp()
        MsgBox(trans.map.messages.startfinish, 48, trans.map.messages.missing)
    End Sub

    Private Sub routing_ErrorRouting() Handles routing.ErrorRouting
        Me.zTimer.Stopp()
        ' Style 5 + 16 is Retry/Cancel with a stop icon. A result of 4 is Retry, which sends the
        ' same request again.
        If MsgBox(trans.map.messages.errorroute, 5 + 16, trans.map.messages.errorws) = 4 Then Me.GetRoute()
    End Sub

    ''' <summary>
    ''' Parses the returned XML into the route and redraws immediately. The timer is stopped first.
    ''' </summary>
    Private Sub routing_GotRoute(ByVal xml As String) Handles routing.GotRoute
        Me.zTimer.Stopp()
        Me.rt = Route.getFromXML(xml)
        Me.lastHash = ""
        Me.ImmediateRedrawRequest()
    End Sub

    ''' <summary>
    ''' Uses the last touch-down point. With downloads allowed it asks the reverse geocoder for an
    ''' address and falls back to bare coordinates when none comes back. Without downloads it never
    ''' touches the network. The old route is dropped before GetRoute, which only sends a request
    ''' once the finish also has coordinates.
    ''' </summary>
    Public Sub setStartRoute()
        If cfgDownloads Then
            Dim rlc As New ReverseNominatimWorker
            zeStart.Address = rlc.getLocation(Me.pixelToCoords(Me.viewDrag))
            If zeStart.Address Is Nothing Then
                zeStart.Address = New GeocodedAddress
                zeStart.Address.Coords = Me.pixelToCoords(Me.viewDrag)
            End If
        Else
            zeStart.Address = New GeocodedAddress
            zeStart.Address.Coords = Me.pixelToCoords(Me.viewDrag)
        End If
        Me.lastHash = ""
        Me.rt = Nothing
        Me.ImmediateRedrawRequest()
        Me.GetRoute()
    End Sub

    ''' <summary>
    ''' Mirrors setStartRoute for the route finish.
    ''' </summary>
    Public Sub setFinishRoute()
        If cfgDownloads Then
            Dim rlc As New ReverseNominatimWorker
            zeFinish.Address = rlc.getLocation(Me.pixelToCoords(Me.viewDrag))
            If zeFinish.Address Is Nothing Then
                zeFinish.Address = New GeocodedAddress
                zeFinish.Address.Coords = Me.pixelToCoords(Me.viewDrag)
            End If
        Else
            zeFinish.Address = New GeocodedAddress
            zeFinish.Address.Coords = Me.pixelToCoords(Me.viewDrag)
        End If
        Me.lastHash = ""
        Me.rt = Nothing
        Me.ImmediateRedrawRequest()
        Me.GetRoute()
    End Sub

    ''' <summary>
    ''' Returns a position only when GPS is enabled and the last fix has valid latitude and
    ''' longitude and at least one satellite in view. Otherwise it returns Nothing, which lets
    ''' callers fall back to GSM. The Coordinates constructor takes longitude first.
    ''' </summary>
    Private Function getGPSLocation() As Coordinates
        Dim c As Coordinates = Nothing
        If Me.cfgGPS Then
            If Me.msGPSpos IsNot Nothing Then
                If Me.msGPSpos.LatitudeValid AndAlso Me.msGPSpos.LongitudeValid AndAlso Me.msGPSpos.SatellitesInViewCountValid Then
                    If Me.msGPSpos.SatellitesInViewCount > 0 Then
                        c = New Coordinates(Me.msGPSpos.Longitude, Me.msGPSpos.Latitude)
                    End If
                End If
            End If
        End If
        Return c
    End Function

    ''' <summary>
    ''' Stores the new state even during a zoom animation, but redraws only outside one.
    ''' </summary>
    Private Sub msGPS_DeviceStateChanged(ByVal sender As Object, ByVal args As ZenvoRo.Utilities.DeviceStateChangedEventArgs) Handles msGPS.DeviceStateChanged
        Me.msGPSdevice = args.DeviceState
        If Not Me.blockUpdates Then
            Me.lastHash = ""
            Me.RedrawRequest()
        End If
    End Sub

    ''' <summary>
    ''' Copies latitude and longitude into the GPS marker separately, since either can be valid on
    ''' its own. While the follow-me button is hidden, the view follows: Coords becomes the marker's
    ''' own Coords object and tiles are reloaded. The heading is kept only while moving with a
    ''' nonzero valid heading; otherwise it is set to 999. The whole fix is ignored during a zoom
    ''' animation.
    ''' </summary>
    Private Sub msGPS_LocationChanged(ByVal sender As Object, ByVal args As ZenvoRo.Utilities.LocationChangedEventArgs) Handles msGPS.LocationChanged
        If Not Me.blockUpdates Then
            Me.msGPSpos = args.Position
            If Me.msGPSpos IsNot Nothing Then
                If Me.msGPSpos.LatitudeValid() Then
                    If Me.zeGPS.Address.Coords Is Nothing Then Me.zeGPS.Address.Coords = New Coordinates
                    Me.zeGPS.Address.Coords.Latitude = Me.msGPSpos.Latitude
                    If Not Me.zFollowMe.Visible Then
                        Me.disposeZoomBmp()
                        Me.Coords = Me.zeGPS.Address.Coords
                    End If

                End If
                If Me.msGPSpos.LongitudeValid() Then
                    If Me.zeGPS.Address.Coords Is Nothing Then Me.zeGPS.Address.Coords = New Coordinates
                    Me.zeGPS.Address.Coords.Longitude = Me.msGPSpos.Longitude
                    If Not Me.zFollowMe.Visible Then
                        Me.disposeZoomBmp()
                        Me.Coords = Me.zeGPS.Address.Coords
                    End If
                End If
                If Me.msGPSpos.HeadingValid AndAlso Me.msGPSpos.SpeedValid AndAlso Me.msGPSpos.Speed > 0 AndAlso Me.msGPSpos.Heading <> 0 Then
                    Me.zeGPS.Heading = Me.msGPSpos.Heading
                Else
                    Me.zeGPS.Heading = 999
                End If
                If Not Me.zFollowMe.Visible Then Me.getTiles()
                Me.lastHash = ""
                Me.RedrawRequest()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The marker's position and accuracy radius are stored even during an animation, while
    ''' recentering and redraw wait until none runs. The radius is later drawn as a circle by
    ''' Handle_GPS_GSM_Visibility.
    ''' </summary>
    Private Sub msGSM_gotLocation(ByVal c As Coordinates, ByVal distance As Integer) Handles msGSM.gotLocation
        Me.zeGSM.Address.Coords = c
        Me.zeGSM.Distance = distance
        If Not Me.blockUpdates Then
            If Not Me.zFollowMe.Visible Then
                Me.disposeZoomBmp()
                Me.Coords = Me.zeGSM.Address.Coords
                Me.getTiles()
            End If
            Me.lastHash = ""
            Me.RedrawRequest()
        End If
    End Sub

    ''' <summary>
    ''' A GSM error switches GSM off for the rest of the session, and updateConfig would then store
    ''' it as off.
    ''' </summary>
    Private Sub msGSM_gsmError() Handles msGSM.gsmError
        Me.Log("GSM: Error")
        Me.msGSM.Stopp()
        Me.cfgGSM = False
    End Sub

    ''' <summary>
    ''' Priority is the live GPS fix, then the GSM position, then the last GPS marker position. The
    ''' view moves only when the chosen value differs from a freshly constructed Coordinates. A new
    ''' fix also updates the GPS marker.
    ''' </summary>
    Private Sub setPosAndCoords()
        Dim c As Coordinates = Me.getGPSLocation()
        If c IsNot Nothing Then
            Me.zeGPS.Address.Coords = c
        End If
        If c Is Nothing Then c = Me.zeGSM.Address.Coords
        If c Is Nothing Then c = Me.zeGPS.Address.Coords
        If c IsNot Nothing Then
            If Not c.Equals(New Coordinates) Then
                Me.Coords = c
                Me.disposeZoomBmp()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same priority as setPosAndCoords, but without changing the marker or the view.
    ''' </summary>
    Private Function getLocation() As Coordinates
        Dim c As Coordinates = Me.getGPSLocation()
        If c Is Nothing Then c = Me.zeGSM.Address.Coords
        If c Is Nothing Then c = Me.zeGPS.Address.Coords
        Return c
    End Function

    ''' <summary>
    ''' Can be called repeatedly: it creates and opens the GPS device and starts GSM only if they
    ''' are not already open or running. It also turns cfgGSM off when downloads are not allowed.
    ''' </summary>
    Private Sub runLocationing()
        If Me.cfgGPS Then
            If Me.msGPS Is Nothing Then
                Me.Log("runLoc: creating msGPS")
                Me.msGPS = New Gps()
            End If
            If Not Me.msGPS.Opened Then
                Me.Log("runLoc: opening msGPS")
                Me.msGPS.Open()
            End If
        End If
        If Me.cfgGSM AndAlso Me.cfgDownloads Then
            If Not Me.msGSM.isRunning Then
                Me.Log("runLoc: starting msGSM")
                Me.msGSM.Start()
            End If
        Else
            Me.cfgGSM = False
        End If
    End Sub

    ''' <summary>
    ''' The menu is looked up by its fixed name, so at most one exists. Removing it also ends the
    ''' map-moving state.
    ''' </summary>
    Private Sub hideContextMenu()
        Dim cx As ContextMenuZone = DirectCast(Me.GetZone("maincontextmenu"), ContextMenuZone)
        If cx IsNot Nothing Then
            Me.RemoveZone(cx.Name)
            Me.mapMoving = False
            Me.ImmediateRedrawRequest()
        End If
    End Sub

    ''' <summary>
    ''' Any old menu is removed first so the fixed name stays unique. The item ids added here are
    ''' matched in MainContextMenu_menuClicked.
    ''' </summary>
    Private Sub showContextMenu()
        Me.hideContextMenu()
        Dim cx As New ContextMenuZone("maincontextmenu")
        AddHandler cx.MenuClicked, AddressOf MainContextMenu_menuClicked
        cx.AddMenu("mainmapcstart", trans.mainform.contextmenu.start)
        cx.AddMenu("mainmapcfinish", trans.mainform.contextmenu.finish)
        cx.AddMenu("mainmapcclear", trans.mainform.contextmenu.clear)
        cx.AddMenu("mainmapcbookmark", trans.mainform.contextmenu.bookmark)
        cx.AddMenu("mainmapcredown", trans.mainform.contextmenu.redownload)
        cx.AddMenu("mainmapcclearsearch", trans.mainform.contextmenu.clearsearch)
        Me.AddZone(cx)
        Me.ImmediateRedrawRequest()
    End Sub

    ''' <summary>
    ''' The chosen action runs before the menu is removed. Start, finish and bookmark act on the
    ''' long-pressed point stored in viewDrag.
    ''' </summary>
    Private Sub MainContextMenu_menuClicked(ByVal id As String, ByVal entry As Maps.mapsMap)
        If id = "mainmapcstart" Then Me.setStartRoute()
        If id = "mainmapcfinish" Then Me.setFinishRoute()
        If id = "mainmapcclear" Then Me.ClearRoute()
        If id = "mainmapcbookmark" Then Me.addBookmark()
        If id = "mainmapcredown" Then Me.deleteActualTileBitmaps()
        If id = "mainmapcclearsearch" Then Me.ClearSearchList()
        Me.hideContextMenu()
    End Sub



    ''' <summary>
    ''' The settings zone is reused if it still exists. The current flags are copied into it and
    ''' read back in zSettings_CloseSettings.
    ''' </summary>
    Public Sub ShowSettings()
        Me.DisableMenu()
        If Me.zSettings Is Nothing Then Me.zSettings = New SettingsZone("settings")
        Me.zSettings.PrioritizeEvents = True
        Me.zSettings.GraphicsSize = Me.GraphicsSize
        Me.zSettings.cGSM = Me.cfgGSM
        Me.zSettings.cGPS = Me.cfgGPS
        Me.zSettings.cMiles = Me.cfgMiles
        Me.zSettings.cPedest = Me.cfgPedest
        Me.zSettings.cDownloads = Me.cfgDownloads
        Me.zSettings.cZoom = Me.cfgZoom
        Me.zSettings.cInfo = Me.cfgInfo
        Me.zSettings.cFlight = Me.cfgFlight
        Me.zSettings.cSpeed = Me.cfgSpeed
        Me.AddZone(Me.zSettings)
        Me.lastHash = ""
        Me.RedrawRequest()
    End Sub

    ''' <summary>
    ''' The settings are applied and closed first, then the languages zone opens with the menu
    ''' disabled again.
    ''' </summary>
    Private Sub zSettings_ShowLanguages(ByVal sender As SettingsZone) Handles zSettings.ShowLanguages
        Me.zSettings_CloseSettings(sender)
        Me.ShowLanguages()
    End Sub

    ''' <summary>
    ''' Applies the settings. Turning double zoom off resets the pinch factors to 1, and a changed
    ''' pedestrian mode recomputes the route. GPS is opened or closed to match; closing waits,
    ''' pumping messages, until the device reports closed before the object is dropped. GSM runs
    ''' only if downloads are allowed. The final PinchEventStopped call snaps the pinch factor to
    ''' the new minimum (1, or 2 with double zoom).
    ''' </summary>
    Private Sub zSettings_CloseSettings(ByVal sender As SettingsZone) Handles zSettings.CloseSettings

        Me.cfgGSM = sender.cGSM
        Me.cfgGPS = sender.cGPS
        Me.cfgMiles = sender.cMiles
        Me.cfgSpeed = sender.cSpeed
        ' sender.cZoom is compared with cfgZoom before cfgZoom is overwritten below, so this fires
        ' only on a change from on to off.
        If Not sender.cZoom AndAlso sender.cZoom <> cfgZoom Then
            mPinchTmpFactor = 1
            mPinchFactor = 1
        End If
        Me.cfgZoom = sender.cZoom
        Me.cfgInfo = sender.cInfo
        Me.cfgFlight = sender.cFlight
        Me.cfgDownloads = sender.cDownloads

        If sender.cPedest <> Me.cfgPedest Then
            Me.cfgPedest = sender.cPedest
            Me.GetRoute()
        End If
        Me.RemoveZone(sender.Name)
        Me.zSettings = Nothing
        If Me.cfgGPS Then
            If Me.msGPS Is Nothing Then Me.msGPS = New Gps()
            If Not Me.msGPS.Opened Then Me.msGPS.Open()
        Else
            If Me.msGPS IsNot Nothing Then
                If Me.msGPS.Opened Then
                    Me.Log("Closing GPS device...")
                    Me.msGPS.Close()
                    Do
                        Application.DoEvents()
                    Loop While Me.msGPS.Opened
                    Me.Log("GPS device closed.")
                End If
                Me.msGPS = Nothing
            End If
        End If
        If Me.cfgGSM AndAlso Me.cfgDownloads Then
            Me.msGSM.Start()
        Else
            Me.msGSM.Stopp()
            Me.cfgGSM = False
        End If
        Me.lastHash = ""
        Me.PinchEventStopped(0, Nothing)
        Me.EnableMenu()
    End Sub

#Region "Language"
    ''' <summary>
    ''' A new languages zone is created each time and set back to Nothing on close.
    ''' </summary>
    Private Sub ShowLanguages()
        Me.DisableMenu()
        Me.zLanguages = New LanguagesZone("langszone")
        Me.zLanguages.PrioritizeEvents = True
        Me.zLanguages.DrawOnTop = True
        Me.AddZone(Me.zLanguages)
        Me.ImmediateRedrawRequest()
    End Sub

    Private Sub zLanguages_LanguagesClosed() Handles zLanguages.LanguagesClosed
        Me.RemoveZone(Me.zLanguages.Name)
        Me.zLanguages = Nothing
        Me.lastHash = ""
        Me.RedrawRequest()
        Me.EnableMenu()
    End Sub
#End Region
#Region "About"
    ''' <summary>
    ''' Unlike Search, About is created only if none exists yet, and it receives the current
    ''' downloads flag.
    ''' </summary>
    Public Sub ShowAbout(ByVal version As String)
        Me.DisableMenu()
        If Me.zAbout Is Nothing Then Me.zAbout = New AboutZone("about", version, cfgDownloads)
        Me.zAbout.GraphicsSize = Me.GraphicsSize
        Me.zAbout.PrioritizeEvents = True
        Me.AddZone(Me.zAbout)
        Me.lastHash = ""
        Me.RedrawRequest()
    End Sub

    ''' <summary>
    ''' The About screen can change the downloads permission directly.
    ''' </summary>
    Private Sub zAbout_AllowDownloads(ByVal d As Boolean) Handles zAbout.AllowDownloads
        cfgDownloads = d
    End Sub

    ''' <summary>
    ''' Works on zAbout rather than on sender, which lets the CloseFor handlers below pass Nothing.
    ''' About's traffic is added to this zone's counters before the zone is dropped.
    ''' </summary>
    Private Sub zAbout_CloseAbout(ByVal sender As AboutZone) Handles zAbout.CloseAbout
        Me.dataSent += Me.zAbout.dataSent
        Me.dataReceived += Me.zAbout.dataReceived
        Me.RemoveZone(Me.zAbout.Name)
        Me.zAbout = Nothing
        Me.lastHash = ""
        Me.RedrawRequest()
        Me.EnableMenu()
    End Sub

    Private Sub zAbout_CloseForFeedback() Handles zAbout.CloseForFeedback
        Me.zAbout_CloseAbout(Nothing)
        Me.ShowFeedback()
    End Sub

    Private Sub zAbout_CloseForRegister() Handles zAbout.CloseForRegister
        Me.zAbout_CloseAbout(Nothing)
        Me.ShowRegister()
    End Sub

    ''' <summary>
    ''' Requests exit without closing the About zone first.
    ''' </summary>
    Private Sub zAbout_CloseForUpdate() Handles zAbout.CloseForUpdate
        RaiseEvent ExitRequest()
    End Sub

#End Region
#Region "Search"
    ''' <summary>
    ''' The search zone needs the network. If the user declines, nothing opens and the menu is not
    ''' disabled, but the screen still repaints.
    ''' </summary>
    Private Sub ShowSearch()
        If Me.AskForInternet() Then
            Me.DisableMenu()
            Me.zSearch = New SearchZone("search")
            Me.zSearch.PrioritizeEvents = True
            Me.zSearch.DrawOnTop = True
            Me.AddZone(Me.zSearch)
        End If
        Me.ImmediateRedrawRequest()

    End Sub

    ''' <summary>
    ''' Search traffic is added to this zone's counters before the search zone is released.
    ''' </summary>
    Private Sub zSearch_AddressSearchClosed() Handles zSearch.AddressSearchClosed
        Me.dataSent += Me.zSearch.dataSent
        Me.dataReceived += Me.zSearch.dataReceived
        Me.RemoveZone(Me.zSearch.Name)
        Me.zSearch = Nothing
        Me.lastHash = ""
        Me.RedrawRequest()
        Me.EnableMenu()
    End Sub

    ''' <summary>
    ''' Removes each marker's zone by name before emptying the list, so no result marker stays on
    ''' the map.
    ''' </summary>
    Private Sub ClearSearchList()
        Dim i As Int32
        For i = 0 To Me.zeSearchList.Count - 1
            Me.RemoveZone(Me.zeSearchList(i).Name)
        Next
        Me.zeSearchList.Clear()
    End Sub

    ''' <summary>
    ''' A single chosen address replaces all current results, and the view jumps to it at the same
    ''' zoom. The element name is the address text without spaces followed by its coordinates. The
    ''' info popup name is built from it, which ties a popup to its element.
    ''' </summary>
    Private Sub zSearch_AddressSelected(ByVal adr As GeocodedAddress) Handles zSearch.AddressSelected
        Me.ClearSearchList()
        Dim zeSearch As New SearchElement(adr.ToString.Replace(" ", "") & adr.Coords.ToString())
        zeSearch.Address = adr
        AddHandler zeSearch.Clicked, AddressOf zeSearchElement_Clicked
        Me.zeSearchList.Add(zeSearch)
        Me.AddZoneOnTop(zeSearch)
        Me.Coords = adr.Coords
        Me.disposeZoomBmp()
        Me.getTiles()
    End Sub

    ''' <summary>
    ''' Opens an info popup for this result and replaces any open one. The zInfoReleased gate keeps
    ''' a single press from opening several.
    ''' </summary>
    Private Sub zeSearchElement_Clicked(ByVal sender As SearchElement)
        If Me.zInfoReleased Then
            Me.zInfoReleased = False
            Me.zsInfoRemove()
            Me.zsInfo = New ElementInfoZone("zsInfo_" & sender.Name)
            Me.zsInfo.Text = sender.Address.ToInfoString()
            Me.AddZoneOnTop(Me.zsInfo)
        End If
    End Sub

    ''' <summary>
    ''' Replaces the results with the whole returned list. Unlike AddressSelected, the view does not
    ''' move.
    ''' </summary>
    Private Sub zSearch_GotLocations(ByVal al As AddressList) Handles zSearch.GotLocations
        Me.ClearSearchList()
        Dim i As Int32
        For i = 0 To al.Addresses.Count - 1
            Dim zeSearch As New SearchElement(al.Addresses(i).ToString.Replace(" ", "") & al.Addresses(i).Coords.ToString())
            zeSearch.Address = al.Addresses(i)
            AddHandler zeSearch.Clicked, AddressOf zeSearchElement_Clicked
            Me.zeSearchList.Add(zeSearch)
            Me.AddZoneOnTop(zeSearch)
        Next
    End Sub

    ''' <summary>
    ''' Sets one route endpoint from a search result. GetRoute routes as soon as the other endpoint
    ''' also has coordinates.
    ''' </summary>
    Private Sub zSearch_RouteFinish(ByVal adr As GeocodedAddress) Handles zSearch.RouteFinish
        Me.zeFinish.Address = adr
        Me.GetRoute()
    End Sub

    Private Sub zSearch_RouteStart(ByVal adr As GeocodedAddress) Handles zSearch.RouteStart
        Me.zeStart.Address = adr
        Me.GetRoute()
    End Sub

#End Region
#Region "Register"
    ''' <summary>
    ''' The register zone is reused if it exists and gets the GPS flag and version each time. The
    ''' menu is disabled only when the user allows internet.
    ''' </summary>
    Public Sub ShowRegister()
        If Me.AskForInternet() Then
            Me.DisableMenu()
            If Me.zRegister Is Nothing Then
                Me.zRegister = New RegisterZone("register")
            End If
            Me.zRegister.GraphicsSize = Me.GraphicsSize
            Me.zRegister.PrioritizeEvents = True
            Me.zRegister.gps = Me.cfgGPS
            Me.zRegister.version = Me.cfgVersion
            Me.AddZone(Me.zRegister)
        End If
        Me.lastHash = ""
        Me.RedrawRequest()
    End Sub

    Private Sub zRegister_RegisterClosed() Handles zRegister.RegisterClosed
        Me.RemoveZone(Me.zRegister.Name)
        Me.zRegister = Nothing
        Me.lastHash = ""
        Me.RedrawRequest()
        Me.EnableMenu()
    End Sub
#End Region
#Region "Feedback"
    Public Sub ShowFeedback()
        If Me.AskForInternet() Then
            Me.DisableMenu()
            If Me.zFeedback Is Nothing Then Me.zFeedback = New FeedbackZone("feedback")
            Me.zFeedback.GraphicsSize = Me.GraphicsSize
            Me.zFeedback.PrioritizeEvents = True
            Me.AddZone(Me.zFeedback)
        End If
        Me.lastHash = ""
        Me.RedrawRequest()
    End Sub

    ''' <summary>
    ''' Style 64 shows an information icon. The server's reply text is appended below the fixed
    ''' message.
    ''' </summary>
    Private Sub fbWorker_GotFeedbackResponse(ByVal txt As String) Handles fbWorker.GotFeedbackResponse
        MsgBox(trans.map.messages.robert & vbCrLf & txt, 64, trans.map.messages.answer)
    End Sub

    Private Sub zFeedback_FeedbackClosed() Handles zFeedback.FeedbackClosed
        Me.RemoveZone(Me.zFeedback.Name)
        Me.zFeedback = Nothing
        Me.lastHash = ""
        Me.RedrawRequest()
        Me.EnableMenu()
    End Sub

    ''' <summary>
    ''' The confirmation appears right after SendFeedback returns. Nothing is sent when the user
    ''' declines internet.
    ''' </summary>
    Private Sub zFeedback_SendFeedback(ByVal str As String) Handles zFeedback.SendFeedback
        If Me.AskForInternet() Then
            Me.fbWorker.SendFeedback(str)
            MsgBox(trans.map.messages.fbsent, 64, trans.map.messages.feedback)
        End If
    End Sub

#End Region

    ''' <summary>
    ''' The menu hides itself on any button, and each button name opens one screen.
    ''' </summary>
    Private Sub zMenu_ButtonClicked(ByVal sender As ButtonZone) Handles zMenu.ButtonClicked
        Me.zMenu.Visible = False
        If sender.Name = "mbooks" Then Me.ShowBookmarks()
        If sender.Name = "msearch" Then Me.ShowSearch()
        If sender.Name = "mmin" Then Me.MainForm.Minimize()
        If sender.Name = "mmaps" Then Me.ShowMaps()
        If sender.Name = "mabout" Then Me.ShowAbout(Me.cfgVersion)
        If sender.Name = "msettings" Then Me.ShowSettings()
        If sender.Name = "mexit" Then
            RaiseEvent ExitRequest()
        End If
    End Sub

    ''' <summary>
    ''' Reacts only when the checkbox differs from the current setting, so repeated events do not
    ''' re-add controls.
    ''' </summary>
    Private Sub zMenu_CheckButtonChanged(ByVal sender As CheckButtonZone) Handles zMenu.CheckButtonChanged
        If sender.Name = "mcontrols" Then
            If sender.Checked <> Me.cfgControls Then
                Me.ShowControls(sender.Checked)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the status text from scratch on every call, and each entry ends with "~" as
    ''' separator. The download count is active plus queued threads. The route part appears only
    ''' with cfgInfo, an existing route and coordinates for both endpoints.
    ''' </summary>
    Private Sub updateStatusText(ByVal c As Coordinates)
        Me.zStatus.Text = New System.Text.StringBuilder()

        If Me.myTiles.downloadThreads > 0 Then
            Me.zStatus.Text.Append(trans.map.status.downloading)
            Me.zStatus.Text.Append(" (")
            Me.zStatus.Text.Append((Me.myTiles.downloadThreads + Me.myTiles.queuedThreads).ToString())
            Me.zStatus.Text.Append(")...~")
        End If

        If Me.cfgInfo Then
            Me.zStatus.Text.Append(trans.map.status.datausage)
            Me.zStatus.Text.Append(": ")
            Me.zStatus.Text.Append(Helper.getReadableData(Me.totalDataUsage))
            Me.zStatus.Text.Append("~")

            If Me.rt IsNot Nothing AndAlso Me.zeStart.Address.Coords IsNot Nothing AndAlso Me.zeFinish.Address.Coords IsNot Nothing Then
                Me.zStatus.Text.Append(trans.map.status.route)
                Me.zStatus.Text.Append(":~")
                Me.zStatus.Text.Append(zeStart.Address.ToString())
                Me.zStatus.Text.Append("~")
                Me.zStatus.Text.Append(zeFinish.Address.ToString())
                Me.zStatus.Text.Append("~")
                Me.zStatus.Text.Append(trans.map.status.distance)
                Me.zStatus.Text.Append(": ")
                If Me.cfgMiles Then
                    ' Route distance is in kilometres. Dividing by 0.01609344 gives hundredths of
                    ' a mile, so 10 km becomes 621.37, rounds to 621 and shows as 6.21 miles.
                    ' Kilometre mode keeps one decimal, so 12.345 shows as 12.3.
                    Me.zStatus.Text.Append((System.Math.Round(Me.rt.Distance / 0.01609344) / 100).ToString())
                    Me.zStatus.Text.Append(" ")
                    Me.zStatus.Text.Append(trans.general.units.miles)
                    Me.zStatus.Text.Append("~")
                Else
                    Me.zStatus.Text.Append((System.Math.Round(Me.rt.Distance * 10) / 10).ToString())
                    Me.zStatus.Text.Append(" ")
                    Me.zStatus.Text.Append(trans.general.units.km)
                    Me.zStatus.Text.Append("~")
                End If

            End If
        End If
        If Me.cfgGPS Then
            If Not Me.zFollowMe.Visible AndAlso Not Me.cfgSpeed Then
            Else
                If Not Me.cfgInfo Then Exit Sub
            End If
            If Me.msGPSpos IsNot Nothing Then
                If Me.msGPSpos.SpeedValid Then
                    Me.zStatus.Text.Append(trans.map.status.speed)
                    Me.zStatus.Text.Append(": ")
                    If Me.cfgMiles Then
                        ' Speed is treated as knots: 1.852 converts to km/h and 1.15077945 to mph,
                        ' rounded to whole units. For example, 10 shows as 19 km/h or 12 mph.
                        Me.zStatus.Text.Append((System.Math.Round(Me.msGPSpos.Speed * 1.15077945)).ToString())
                        Me.zStatus.Text.Append(" ")
                        Me.zStatus.Text.Append(trans.general.units.mph)
                    Else
                        Me.zStatus.Text.Append((System.Math.Round(Me.msGPSpos.Speed * 1.852)).ToString())
                        Me.zStatus.Text.Append(" ")
                        Me.zStatus.Text.Append(trans.general.units.kmh)
                    End If
                    Me.zStatus.Text.Append("~")
                End If
            End If
        End If
    End Sub


#Region "Bookmark"

    ''' <summary>
    ''' Removes every bookmark marker and creates one per bookmark, so the markers mirror the list.
    ''' It is called after every change to Bookmarks.
    ''' </summary>
    Private Sub regenerateBookmarkElements()
        Dim i As Int32
        For i = 0 To Me.zeBookmarksList.Count - 1
            Me.RemoveZone(Me.zeBookmarksList(i).Name)
        Next
        Me.zeBookmarksList.Clear()
        For Each bm As GeocodedAddress In Me.Bookmarks
            Dim zeBookmark As New BookmarkElement(bm.ToString.Replace(" ", "") & bm.Coords.ToString())
            zeBookmark.Address = bm
            AddHandler zeBookmark.Clicked, AddressOf zeBookmarkElement_Clicked
            Me.zeBookmarksList.Add(zeBookmark)
            Me.AddZoneOnTop(zeBookmark)
        Next
    End Sub

    ''' <summary>
    ''' Prefers the user title and subtitle, joined with "~". Bookmarks without a title show the
    ''' address text instead.
    ''' </summary>
    Private Sub zeBookmarkElement_Clicked(ByVal sender As BookmarkElement)
        If Me.zInfoReleased Then
            Me.zInfoReleased = False
            Me.zsInfoRemove()
            Me.zsInfo = New ElementInfoZone("zsInfo_" & sender.Name)
            If sender.Address.Title <> "" Then
                Me.zsInfo.Text = sender.Address.Title & "~" & sender.Address.Subtitle
            Else
                Me.zsInfo.Text = sender.Address.ToInfoString()
            End If
            Me.AddZoneOnTop(Me.zsInfo)
        End If
    End Sub


    ''' <summary>
    ''' updateBookmarkTitles runs first so every entry has a title and a PrivateId matching its
    ''' index before the list zone receives Bookmarks.
    ''' </summary>
    Private Sub ShowBookmarks()
        Me.DisableMenu()
        Me.updateBookmarkTitles()
        Me.zBookmarks = New BookmarkZone("bookmarks", Me.Bookmarks)
        Me.zBookmarks.PrioritizeEvents = True
        Me.zBookmarks.DrawOnTop = True
        Me.AddZone(Me.zBookmarks)
        Me.ImmediateRedrawRequest()
    End Sub

    Private Sub zBookmarks_BookmarksClosed() Handles zBookmarks.BookmarksClosed
        Me.RemoveZone(Me.zBookmarks.Name)
        Me.zBookmarks = Nothing
        Me.lastHash = ""
        Me.RedrawRequest()
        Me.EnableMenu()
    End Sub

    ''' <summary>
    ''' Bookmarks the long-pressed point. It uses a reverse-geocoded address when downloads are
    ''' allowed and bare coordinates otherwise, then titles, saves and rebuilds the markers.
    ''' </summary>
    Private Sub addBookmark()
        Dim rlc As GeocodedAddress
        If cfgDownloads Then
            Dim rl As New ReverseNominatimWorker
            rlc = rl.getLocation(Me.pixelToCoords(Me.viewDrag))
            If rlc Is Nothing Then
                rlc = New GeocodedAddress
                rlc.Coords = Me.pixelToCoords(Me.viewDrag)
            End If
        Else
            rlc = New GeocodedAddress
            rlc.Coords = Me.pixelToCoords(Me.viewDrag)
        End If
        Me.Bookmarks.Add(rlc)
        Me.updateBookmarkTitles()
        Me.saveBookmarks()
        Me.regenerateBookmarkElements()
    End Sub

    ''' <summary>
    ''' Fills empty titles from the address text. With a comma, the part before the first comma
    ''' becomes Title and the text after ", " becomes Subtitle; without one, the whole text becomes
    ''' Title. For example, "X, Y" gives Title "X" and Subtitle "Y". Timestamp is set to now only
    ''' when a field is filled in. PrivateId is renumbered to the list index on every call.
    ''' </summary>
    Private Sub updateBookmarkTitles()
        Dim str As String
        Dim i As Int32
        For i = 0 To Me.Bookmarks.Count - 1
            str = Me.Bookmarks(i).ToString()
            If str.IndexOf(",") >= 0 Then
                If Me.Bookmarks(i).Title = "" Then
                    Me.Bookmarks(i).Title = str.Substring(0, str.IndexOf(","))
                    Me.Bookmarks(i).Timestamp = Now()
                End If
                If Me.Bookmarks(i).Subtitle = "" Then
                    Me.Bookmarks(i).Subtitle = str.Substring(str.IndexOf(",") + 2)
                    Me.Bookmarks(i).Timestamp = Now()
                End If
            Else
                If Me.Bookmarks(i).Title = "" Then
                    Me.Bookmarks(i).Title = str
                    Me.Bookmarks(i).Timestamp = Now()
                End If
            End If
            Me.Bookmarks(i).PrivateId = i
        Next
    End Sub

    ''' <summary>
    ''' Closes the list and centers the map on the bookmark at the same zoom.
    ''' </summary>
    Private Sub zBookmarks_BookmarkSelected(ByVal adr As GeocodedAddress) Handles zBookmarks.BookmarkSelected
        Me.zBookmarks_BookmarksClosed()
        Me.Coords = adr.Coords
        Me.disposeZoomBmp()
        Me.getTiles()
    End Sub

    ''' <summary>
    ''' The list zone reports a PrivateId, which is mapped back to a list index before editing; the
    ''' last match wins and unknown ids are ignored.
    ''' </summary>
    Private Sub zBookmarks_EditBookmark(ByVal id As Integer) Handles zBookmarks.EditBookmark
        Dim p As Int32 = -1
        Dim i As Int32
        For i = 0 To Me.Bookmarks.Count - 1
            If Me.Bookmarks(i).PrivateId = id Then p = i
        Next
        If p >= 0 Then Me.ShowBookmarkEdit(p)
    End Sub

    ''' <summary>
    ''' Maps the PrivateId to an index. A bookmark with an Id of 0 or higher is also deleted on the
    ''' server when internet use is allowed, and a "REGISTER" or "ERROR" answer is shown as a
    ''' message. The local copy is removed in every case, then the markers and the list zone are
    ''' rebuilt and the file is saved.
    ''' </summary>
    Private Sub zBookmarks_RemoveBookmark(ByVal id As Integer) Handles zBookmarks.RemoveBookmark
        Dim p As Int32 = -1
        Dim i As Int32
        For i = 0 To Me.Bookmarks.Count - 1
            If Me.Bookmarks(i).PrivateId = id Then p = i
        Next
        If p >= 0 Then
            If Me.Bookmarks(p).Id >= 0 Then
                If Me.AskForInternet Then
                    Dim o As New OMMFriends.Main
                    Dim res As String = o.DeleteBookmark(Helper.GetDeviceID(), Me.Bookmarks(p).Id)
                    If res = "REGISTER" Then
                        MsgBox(trans.general.messages.register, 48, trans.bookmarks.bookmarks)
                    End If
                    If res = "ERROR" Then
                        MsgBox(trans.general.messages.error, 16, trans.bookmarks.bookmarks)
                    End If
                End If
            End If
            Me.Bookmarks.RemoveAt(p)
            Me.zBookmarks_BookmarksClosed()
            Me.regenerateBookmarkElements()
            Me.ShowBookmarks()
            Me.saveBookmarks()
        End If
    End Sub

    Private Sub zBookmarks_RouteFinish(ByVal adr As GeocodedAddress) Handles zBookmarks.RouteFinish
        Me.zeFinish.Address = adr
        Me.GetRoute()
    End Sub

    Private Sub zBookmarks_RouteStart(ByVal adr As GeocodedAddress) Handles zBookmarks.RouteStart
        Me.zeStart.Address = adr
        Me.GetRoute()
    End Sub

#Region "Friends server"
    ''' <summary>
    ''' Copies each bookmark field by field into the web service type. Every bookmark must have
    ''' Coords here.
    ''' </summary>
    Private Function convertBookmarksForServer() As OMMFriends.bookmark()
        Dim cList As New List(Of OMMFriends.bookmark)
        For Each b As GeocodedAddress In Me.Bookmarks
            Dim c As OMMFriends.bookmark = New OMMFriends.bookmark
            c.id = b.Id
            c.longitude = b.Coords.Longitude
            c.latitude = b.Coords.Latitude
            c.house = b.House
            c.street = b.Street
            c.city = b.City
            c.code = b.Code
            c.country = b.Country
            c.title = b.Title
            c.subtitle = b.Subtitle
            c.timestamp = b.Timestamp
            cList.Add(c)
        Next
        Return cList.ToArray()
    End Function

    ''' <summary>
    ''' Replaces the local list entirely with the server's copy, then saves it, rebuilds the markers
    ''' and reopens the list so it shows the new entries.
    ''' </summary>
    Private Sub convertBookmarksFromServer(ByVal bl As OMMFriends.bookmark())
        Me.Bookmarks.Clear()
        For Each bs As OMMFriends.bookmark In bl
            Dim ba As New GeocodedAddress
            ba.Id = bs.id
            ba.Coords = New Coordinates(bs.longitude, bs.latitude)
            ba.House = bs.house
            ba.Street = bs.street
            ba.City = bs.city
            ba.Code = bs.code
            ba.Country = bs.country
            ba.Title = bs.title
            ba.Subtitle = bs.subtitle
            ba.Timestamp = bs.timestamp
            Me.Bookmarks.Add(ba)
        Next
        Me.saveBookmarks()
        Me.regenerateBookmarkElements()
        Me.zBookmarks_BookmarksClosed()
        Me.ShowBookmarks()
    End Sub

    ''' <summary>
    ''' Sends the whole local list with the device id and receives a list back. The server reports
    ''' status in the title of the first element. An empty answer leaves the local list untouched.
    ''' </summary>
    Private Sub zBookmarks_SyncBookmarks() Handles zBookmarks.SyncBookmarks
        If Me.AskForInternet() Then
            Dim o As New OMMFriends.Main
            Dim bl As OMMFriends.bookmark() = o.SyncBookmarks(Helper.GetDeviceID(), Me.convertBookmarksForServer())
            If bl.Count > 0 Then
                If bl(0).title = "REGISTER" Then
                    MsgBox(trans.general.messages.register, 48, trans.bookmarks.bookmarks)
                ElseIf bl(0).title = "ERROR" Then
                    MsgBox(trans.general.messages.error, 16, trans.bookmarks.bookmarks)
                Else
                    Me.convertBookmarksFromServer(bl)
                    MsgBox(trans.bookmarks.messages.sync, 64, trans.bookmarks.bookmarks)
                End If
            End If
        End If
    End Sub
#End Region


    ''' <summary>
    ''' Here id is a list index, not a PrivateId. The bookmark list closes before the editor opens.
    ''' </summary>
    Private Sub ShowBookmarkEdit(ByVal id As Int32)
        Me.zBookmarks_BookmarksClosed()
        Me.DisableMenu()
        Me.zBookmarkEdit = New BookmarkEditZone("editbookmark", Me.Bookmarks, id)
        Me.zBookmarkEdit.PrioritizeEvents = True
        Me.zBookmarkEdit.DrawOnTop = True
        Me.AddZone(Me.zBookmarkEdit)
        Me.ImmediateRedrawRequest()
    End Sub

    ''' <summary>
    ''' Leaving the editor reopens the bookmark list rather than returning to the map.
    ''' </summary>
    Private Sub zBookmarkEdit_BookmarkEditCanceled() Handles zBookmarkEdit.BookmarkEditCanceled
        Me.RemoveZone(Me.zBookmarkEdit.Name)
        Me.zBookmarkEdit = Nothing
        Me.lastHash = ""
        Me.EnableMenu()
        Me.ShowBookmarks()
    End Sub

    ''' <summary>
    ''' An empty list deletes the file instead of writing it, so loadBookmarks finds no file at the
    ''' next start.
    ''' </summary>
    Private Sub saveBookmarks()
        If Me.Bookmarks.Count > 0 Then
            Helper.ObjectToXml(Me.Bookmarks, IO.Path.Combine(Helper.ApplicationData, "bookmarks.xml"))
        Else
            IO.File.Delete(IO.Path.Combine(Helper.ApplicationData, "bookmarks.xml"))
        End If
    End Sub

    ''' <summary>
    ''' Errors while reading are swallowed. Bookmarks then keeps its previous content, which during
    ''' construction is the empty list from its initializer.
    ''' </summary>
    Private Sub loadBookmarks()
        If IO.File.Exists(IO.Path.Combine(Helper.ApplicationData, "bookmarks.xml")) Then
            Try
                Dim bm As New List(Of GeocodedAddress)
                Me.Bookmarks = Helper.ObjectFromXml(IO.Path.Combine(Helper.ApplicationData, "bookmarks.xml"), bm.GetType())
                Me.regenerateBookmarkElements()
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' id indexes Bookmarks directly, as passed to ShowBookmarkEdit. The new Timestamp records the
    ''' edit, and markers and file are updated before returning to the list.
    ''' </summary>
    Private Sub zBookmarkEdit_BookmarkSave(ByVal id As Int32, ByVal title As String, ByVal subtitle As String) Handles zBookmarkEdit.BookmarkSave
        Me.Bookmarks(id).Title = title
        Me.Bookmarks(id).Subtitle = subtitle
        Me.Bookmarks(id).Timestamp = Now()
        Me.regenerateBookmarkElements()
        Me.saveBookmarks()
        Me.zBookmarkEdit_BookmarkEditCanceled()

    End Sub

#End Region

#Region "Maps"
    ''' <summary>
    ''' Passes the current map id along with the list of map sources.
    ''' </summary>
    Private Sub ShowMaps()
        Me.DisableMenu()
        Me.zMaps = New MapsListZone("mapslist", Me.cMaps, Me.cMaps.map(Me.cfgMap).id)
        Me.zMaps.PrioritizeEvents = True
        Me.zMaps.DrawOnTop = True
        Me.AddZone(Me.zMaps)
        Me.ImmediateRedrawRequest()
    End Sub

    ''' <summary>
    ''' An index equal to Count tells ShowConfigureMap and MapSave to create a new entry.
    ''' </summary>
    Private Sub zMaps_MapsAdd() Handles zMaps.MapsAdd
        Me.ShowConfigureMap(Me.cMaps.map.Count)
    End Sub

    Private Sub zMaps_MapsClosed() Handles zMaps.MapsClosed
        Me.RemoveZone(Me.zMaps.Name)
        Me.zMaps = Nothing
        Me.lastHash = ""
        Me.RedrawRequest()
        Me.EnableMenu()
    End Sub

    ''' <summary>
    ''' Converts the map id to an index; unknown ids are ignored.
    ''' </summary>
    Private Sub zMaps_MapsConfigure(ByVal id As String) Handles zMaps.MapsConfigure
        Dim p As Int32 = -1
        Dim i As Int32
        For i = 0 To Me.cMaps.map.Count - 1
            If Me.cMaps.map(i).id = id Then p = i
        Next
        If p >= 0 Then Me.ShowConfigureMap(p)
    End Sub

    ''' <summary>
    ''' Asks twice (style 36 is Yes/No with a question icon, and 6 is Yes): first to remove the
    ''' entry, then whether to delete its folder with all content. Index 0 is never removed by this
    ''' path, so map 0 always remains. If the removed entry came after the active one, the selection
    ''' stands; otherwise map 0 becomes active and is selected. maps.xml is rewritten afterwards.
    ''' </summary>
    Private Sub zMaps_MapsDelete(ByVal id As String) Handles zMaps.MapsDelete
        Dim msg As MsgBoxResult = MsgBox(trans.map.messages.delsure, 36, trans.map.messages.delmaps)
        If msg = 6 Then ' yes
            Dim mapid As Int32 = -1
            Dim i As Int32
            For i = 0 To Me.cMaps.map.Count - 1
                If Me.cMaps.map(i).id = id Then mapid = i
            Next
            If mapid > 0 Then
                msg = MsgBox(trans.map.messages.delfolder, 36, trans.map.messages.delmaps)
                If msg = 6 Then ' yes
                    If IO.Directory.Exists(Me.cMaps.map(mapid).dir) Then IO.Directory.Delete(Me.cMaps.map(mapid).dir, True)
                End If
                Me.cMaps.map.RemoveAt(mapid)
                If Me.cfgMap < mapid Then
                    Me.zMaps_MapsClosed()
                    Me.ShowMaps()
                Else
                    Me.cfgMap = 0
                    Me.zMaps_MapSelected(Me.cMaps.map(0).id)
                    Me.ShowMaps()
                End If
                Dim sw As New IO.StreamWriter(IO.Path.Combine(Helper.ApplicationData, "maps.xml"))
                sw.Write(Me.cMaps.Xml)
                sw.Flush()
                sw.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Unknown ids keep the current index. All decoded bitmaps are disposed and both lists are
    ''' cleared, because they belong to the previous source. The zoom control's MAX_ZOOM is set to
    ''' the source maximum minus one.
    ''' </summary>
    Private Sub zMaps_MapSelected(ByVal id As String) Handles zMaps.MapSelected
        Dim n As Int32
        For n = 0 To Me.cMaps.map.Count - 1
            If Me.cMaps.map(n).id = id Then Me.cfgMap = n
        Next
        Me.myTiles.Map = Me.cMaps.map(Me.cfgMap)
        Dim b As Int32
        For b = 0 To Me.BitmapList.Count - 1
            Me.BitmapList(b).Dispose()
        Next
        Me.BitmapList.Clear()
        Me.TilesList.Clear()
        Me.zZoom.MAX_ZOOM = Me.cMaps.map(Me.cfgMap).zoom.max - 1
        Me.zZoom.lastHash = ""
        Me.zMaps_MapsClosed()
        Me.getTiles()
    End Sub

    ''' <summary>
    ''' The maps list closes while the editor is open. The editor reopens the list on cancel or
    ''' save.
    ''' </summary>
    Private Sub ShowConfigureMap(ByVal id As Integer)
        Me.zMaps_MapsClosed()
        Me.DisableMenu()
        Me.zConfigureMap = New ConfigureMapZone("cfgmap", Me.cMaps, id)
        Me.zConfigureMap.PrioritizeEvents = True
        Me.zConfigureMap.DrawOnTop = True
        Me.AddZone(Me.zConfigureMap)
        Me.ImmediateRedrawRequest()
    End Sub

    Private Sub zConfigureMap_ConfigureMapsCanceled() Handles zConfigureMap.ConfigureMapsCanceled
        Me.RemoveZone(Me.zConfigureMap.Name)
        Me.zConfigureMap = Nothing
        Me.lastHash = ""
        Me.EnableMenu()
        Me.ShowMaps()
    End Sub

    ''' <summary>
    ''' An id at or beyond Count adds a new map. Its id is the name without spaces plus a random
    ''' number from 0 to 100, its zoom range is 1..18, and the URL becomes its only entry. Editing
    ''' an existing map changes only the name, the first URL and dir. maps.xml is rewritten before
    ''' returning to the list.
    ''' </summary>
    Private Sub zConfigureMap_MapSave(ByVal id As Int32, ByVal name As String, ByVal url As String, ByVal dir As String) Handles zConfigureMap.MapSave
        ' As in processConfig, a folder that begins with "osmcache" lies under the storage.
        If dir.IndexOf("osmcache") = 0 Then dir = IO.Path.Combine(FileAccess.getInstance().Load("storage"), dir)
        If id >= Me.cMaps.map.Count Then
            id = Me.cMaps.map.Count
            Dim m As New Maps.mapsMap
            m.name = name
            m.url.Add(url)
            m.dir = dir
            m.id = name.Replace(" ", "") & Math.Round(Rnd() * 100).ToString()
            m.zoom.max = 18
            m.zoom.min = 1
            Me.cMaps.map.Add(m)
        Else
            Me.cMaps.map(id).name = name
            Me.cMaps.map(id).url(0) = url
            Me.cMaps.map(id).dir = dir
        End If
        Dim sw As New IO.StreamWriter(IO.Path.Combine(Helper.ApplicationData, "maps.xml"))
        sw.Write(Me.cMaps.Xml)
        sw.Flush()
        sw.Close()
        Me.zConfigureMap_ConfigureMapsCanceled()
    End Sub
#End Region

#Region "Touchscreen"

    ''' <summary>
    ''' Pinch state. mPinchFactor is the magnification kept after the last pinch and mPinchTmpFactor
    ''' the live one during a gesture. mPinchDistance is the finger distance at the gesture's start,
    ''' and mPinchSrcRect is the centered part of memBmp that fills the screen at the live factor.
    ''' </summary>
    Private mPinchTmpFactor As Double = 1.0
    Private mPinchDistance As Int32 = 0
    Private mPinchFactor As Double = 1.0
    Private mPinchSrcRect As New Rectangle()
    Private mPinching As Boolean = False

    ''' <summary>
    ''' The source rect is memBmp's size divided by the factor and centered. For example, 480x640 at
    ''' factor 2 gives 240x320 at (120,160). Any exception is swallowed, and the rect then keeps its
    ''' last values.
    ''' </summary>
    Private Sub updatePinchSrcRect()
        Try
            mPinchSrcRect.Width = Me.memBmp.Width / mPinchTmpFactor
            mPinchSrcRect.Height = Me.memBmp.Height / mPinchTmpFactor
            mPinchSrcRect.X = CInt(Me.memBmp.Width / 2 - mPinchSrcRect.Width / 2)
            mPinchSrcRect.Y = CInt(Me.memBmp.Height / 2 - mPinchSrcRect.Height / 2)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The first call only sets mPinching. Later calls measure the distance between fingers 1 and 2
    ''' and scale the factor kept from the previous pinch by the ratio to the starting distance. For
    ''' example, 150 px now over 100 px at the start, with a kept factor of 1, gives 1.5. No tiles
    ''' are loaded until the pinch stops.
    ''' </summary>
    Public Overrides Function PinchEvent(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        If Me.mPinching Then
            Dim distance As Int32 = (fingers(1).Position.Y - fingers(2).Position.Y) * (fingers(1).Position.Y - fingers(2).Position.Y) + _
                (fingers(1).Position.X - fingers(2).Position.X) * (fingers(1).Position.X - fingers(2).Position.X)

            ' Assigning the Double square root to an Int32 rounds it to whole pixels.
            distance = System.Math.Sqrt(distance)

            If Me.mPinchDistance = 0 Then Me.mPinchDistance = distance

            If Me.mPinchDistance <> 0 Then
                Me.mPinchTmpFactor = CDbl(distance) / CDbl(Me.mPinchDistance) * Me.mPinchFactor
            End If
            Me.updatePinchSrcRect()
            Me.mapPinching = True
            Me.lastHash = ""
            Me.RedrawRequest()
        Else
            Me.mPinching = Not Me.mPinching
        End If
        Return True
    End Function

    ''' <summary>
    ''' Turns the live factor into whole zoom levels within the map's range, using a minimum of 1 (2
    ''' with double zoom). It halves the factor while it exceeds twice the minimum, doubles it while
    ''' it is below half the minimum, then doubles once more if it is still below. The remainder
    ''' stays as magnification. For example, at zoom 10, a factor of 3 ends as 1.5 at zoom 11, and
    ''' 0.3 ends as 1.2 at zoom 8. Tiles load only if the level changed.
    ''' </summary>
    Public Overrides Function PinchEventStopped(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        Me.mPinchDistance = 0
        Me.mapPinching = False
        Me.mPinching = False
        Me.lastHash = ""


        Dim tmpZoom As Int32 = Me.myZoom
        Dim mindiff As Int32 = 1
        If Me.cfgZoom Then mindiff = 2
        While Me.mPinchTmpFactor / 2.0 > mindiff AndAlso tmpZoom + 1 <= Me.myTiles.Map.zoom.max
            Me.mPinchTmpFactor /= 2.0
            tmpZoom += 1
        End While

        While Me.mPinchTmpFactor * 2.0 < mindiff AndAlso tmpZoom - 1 >= Me.myTiles.Map.zoom.min
            Me.mPinchTmpFactor *= 2.0
            tmpZoom -= 1
        End While

        If Me.mPinchTmpFactor < mindiff AndAlso tmpZoom - 1 >= Me.myTiles.Map.zoom.min Then
            Me.mPinchTmpFactor *= 2.0
            tmpZoom -= 1
        Else
            If Me.mPinchTmpFactor < mindiff Then
                Me.mPinchTmpFactor = mindiff
            End If
        End If

        Me.updatePinchSrcRect()
        Me.mPinchFactor = Me.mPinchTmpFactor

        If tmpZoom <> Me.myZoom Then
            Me.myZoom = tmpZoom
            Me.getTiles()
        End If


        Me.RedrawRequest()
        Return True
    End Function

    ''' <summary>
    ''' Ignored after a handled double tap. If no child zone takes the touch, it starts a map
    ''' gesture: it shows the cross, starts the long-press timer, leaves follow mode by showing the
    ''' follow-me button and records the touch point. A touch while the drag timer is running stops
    ''' it and settles the map at the current view center.
    ''' </summary>
    Public Overrides Function MouseDown(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        If Not Me.dblClicked Then
            Me.zeCross.Visible = False
            If Not MyBase.MouseDown(button, fingers) Then
                Me.zeCross.Visible = True
                Me.contextTimer.Enabled = True
                Me.contextCounter = 0
                If Me.cfgGPS OrElse Me.cfgGSM Then Me.zFollowMe.Visible = True
                Me.mapMoving = True
                ' showDist is measured between the previous and the current touch point and
                ' rounded to three decimals.
                Me.showDist = Helper.getDistance(pixelToCoords(distance), pixelToCoords(fingers(button).Position))
                Me.showDist = System.Math.Round(showDist * 1000) / 1000
                Me.distance = fingers(button).Position
                Me.viewDrag = fingers(button).Position
                Me.lastHash = ""
                Me.RedrawRequest()
                If Me.dragTimer.Enabled Then
                    Me.dragTimer.Enabled = False
                    Me.dc = 0
                    Me.dx = 0
                    Me.dy = 0
                    Me.Coords = New Coordinates(Me.viewCoordsCenter)
                    Me.getTiles(Me.myZoom, Me.viewCoordsCenter)
                End If
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' While a map drag is held, the map follows the finger: dx and dy are the step since the last
    ''' point, which the drag timer carries on after the release. A finger that moves is no long press.
    ''' Moves that are no map drag go to the child zones.
    ''' </summary>
    Public Overrides Function MouseMove(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        If Not Me.mapMoving OrElse Me.dragTimer.Enabled OrElse Me.dblClicked Then Return MyBase.MouseMove(button, fingers)
        Me.dx = fingers(button).Position.X - Me.viewDrag.X
        Me.dy = fingers(button).Position.Y - Me.viewDrag.Y
        If Me.dx <> 0 OrElse Me.dy <> 0 Then
            Me.contextTimer.Enabled = False
            Me.viewDrag = fingers(button).Position
            Me.moveMap(Me.dx, Me.dy)
        End If
        Return True
    End Function

    ''' <summary>
    ''' A release after a long press that opened the menu leaves the menu open. With a menu open, a
    ''' tap inside it is forwarded, and the menu is then closed either way. Otherwise, a map drag
    ''' with nonzero dx or dy hands over to the drag timer, and a drag without movement settles the
    ''' map at the view center and reloads tiles. Touches that were not map gestures go to the base
    ''' class.
    ''' </summary>
    Public Overrides Function MouseUp(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        Me.contextTimer.Enabled = False
        If Not Me.contextDown Then
            Dim cx As ContextMenuZone = DirectCast(Me.GetZone("maincontextmenu"), ContextMenuZone)
            If cx IsNot Nothing Then
                If Not cx.Zone.Contains(fingers(button).Position) Then
                    Me.hideContextMenu()
                Else
                    cx.MouseUp(button, fingers)
                End If
                Me.hideContextMenu()
            Else


                If Not Me.dblClicked Then
                    If Me.mapMoving Then

                        If Me.dx <> 0 OrElse Me.dy <> 0 Then
                            Me.dc = 0
                            Me.dragTimer.Enabled = True
                            Me.mapMoving = True
                        Else
                            Me.mapMoving = False
                            Me.dc = 0
                            Me.dx = 0
                            Me.dy = 0
                            Me.Coords = New Coordinates(Me.viewCoordsCenter)
                            Me.disposeZoomBmp()
                            Me.getTiles(Me.myZoom, Me.viewCoordsCenter)
                        End If
                    Else
                        MyBase.MouseUp(button, fingers)
                    End If
                Else
                    Me.dblClicked = False
                    Me.mapMoving = False
                End If
            End If
        End If
        Me.contextDown = False
        Me.zInfoReleased = True
        Return True
    End Function

    ''' <summary>
    ''' Centers the map on the tapped point at the current zoom, unless a child zone handled the
    ''' double tap.
    ''' </summary>
    Public Overrides Function DoubleClick(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        Me.contextTimer.Enabled = False
        If Not MyBase.DoubleClick(button, fingers) Then
            Me.dblClicked = True
            Me.Coords = Me.pixelToCoords(fingers(button).Position)
            Me.disposeZoomBmp()
            Me.lastHash = ""
            Me.getTiles()
        End If
        Return True
    End Function

    ''' <summary>
    ''' Keeps at most one info popup in the zone list.
    ''' </summary>
    Private Sub zsInfoRemove()
        If Me.zsInfo IsNot Nothing Then
            Me.RemoveZone(Me.zsInfo.Name)
            Me.zsInfo = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Tapping the popup closes it.
    ''' </summary>
    Private Sub zsInfo_Clicked(ByVal sender As ElementInfoZone) Handles zsInfo.Clicked
        Me.zsInfoRemove()
        Me.lastHash = ""
        Me.ImmediateRedrawRequest()
    End Sub

#End Region

    ''' <summary>
    ''' Sub-screens call this so the menu neither draws on top of them nor gets priority for
    ''' touches. EnableMenu undoes it when they close.
    ''' </summary>
    Private Sub DisableMenu()
        Me.zMenu.PrioritizeEvents = False
        Me.zMenu.DrawOnTop = False
        Me.zMenu.Enabled = False
    End Sub

    Private Sub EnableMenu()
        Me.zMenu.PrioritizeEvents = True
        Me.zMenu.DrawOnTop = True
        Me.zMenu.Enabled = True
    End Sub

    ''' <summary>
    ''' Returns to follow mode: it recenters on the best known position and hides the button. The
    ''' position handlers recenter only while the button is hidden.
    ''' </summary>
    Private Sub zFollowMe_Clicked(ByVal sender As ButtonZone) Handles zFollowMe.Clicked
        Me.setPosAndCoords()
        Me.zFollowMe.Visible = False
        Me.lastHash = ""
        Me.getTiles()
    End Sub


    ''' <summary>
    ''' Shows the zoom control again; removeControls is the counterpart.
    ''' </summary>
    Private Sub addControls()
        Me.zZoom.Visible = True
    End Sub

    ''' <summary>
    ''' Only the zoom control is hidden here; addControls is the counterpart.
    ''' </summary>
    Private Sub removeControls()
        Me.zZoom.Visible = False
    End Sub

    Public Sub ShowStatus(ByVal s As Boolean)
        Me.cfgInfo = s
        Me.lastHash = ""
        Me.RedrawRequest()
    End Sub

    ''' <summary>
    ''' Applies the controls setting at once, for example from the menu checkbox.
    ''' </summary>
    Public Sub ShowControls(ByVal c As Boolean)
        Me.cfgControls = c
        If c Then
            Me.addControls()
        Else
            Me.removeControls()
        End If
        Me.lastHash = ""
        Me.RedrawRequest()
    End Sub

    ''' <summary>
    ''' When both sources are enabled, only one marker shows: GPS if it has coordinates, otherwise
    ''' GSM. Any marker without coordinates is hidden. Visible markers are placed on screen, and an
    ''' info popup belonging to one of them is moved with it and its text is rebuilt from the latest
    ''' data.
    ''' </summary>
    Private Sub Handle_GPS_GSM_Visibility()
        If Me.cfgGPS Then Me.zeGPS.Visible = True Else Me.zeGPS.Visible = False
        If Me.cfgGSM Then Me.zeGSM.Visible = True Else Me.zeGSM.Visible = False
        If Me.zeGPS.Visible AndAlso Me.zeGSM.Visible Then
            If Me.zeGPS.Address.Coords IsNot Nothing Then
                Me.zeGSM.Visible = False
            Else
                Me.zeGPS.Visible = False
            End If
            If Me.zeGSM.Address.Coords Is Nothing Then
                Me.zeGSM.Visible = False
            End If
        Else
            If Me.zeGPS.Address.Coords Is Nothing Then Me.zeGPS.Visible = False
            If Me.zeGSM.Address.Coords Is Nothing Then Me.zeGSM.Visible = False
        End If

        If Me.zeGPS.Visible Then
            Me.zeGPS.setLocation = Me.CoordsToPixel(Me.zeGPS.Address.Coords)
            If Me.zsInfo IsNot Nothing Then
                If Me.zsInfo.Name = "zsInfo_" & Me.zeGPS.Name Then
                    Me.zsInfo.ElementZone = Me.zeGPS.Zone
                    Dim s As New System.Text.StringBuilder
                    If Me.cfgGPS Then
                        If Me.msGPSpos IsNot Nothing Then
                            If Me.msGPSpos.LatitudeValid AndAlso Me.msGPSpos.LongitudeValid Then
                                s.Append(trans.map.gps.gps)
                                s.Append(" @ ")
                                s.Append(Me.msGPSpos.LongitudeInDegreesMinutesSeconds.ToString())
                                s.Append(" / ")
                                s.Append(Me.msGPSpos.LatitudeInDegreesMinutesSeconds.ToString())

                            Else
                                s.Append(trans.map.gps.position)

                            End If
                            s.Append("~")
                            If Me.msGPSpos.TimeValid Then
                                s.Append(Me.msGPSpos.Time.ToLocalTime().ToString())
                                s.Append("~")
                            End If
                            s.Append(trans.map.gps.altitude)
                            s.Append(": ")
                            If Me.msGPSpos.SeaLevelAltitudeValid Then
                                s.Append(Me.msGPSpos.SeaLevelAltitude.ToString())
                                s.Append(" ")
                                s.Append(trans.general.units.m)
                            Else
                                s.Append(trans.map.gps.notvalid)
                                s.Append("~")
                            End If
                            s.Append(" - ")
                            s.Append(trans.map.gps.heading)
                            s.Append(": ")
                            If Me.msGPSpos.HeadingValid Then
                                s.Append(Me.msGPSpos.Heading.ToString())
                                s.Append("°~")
                            Else
                                s.Append(trans.map.gps.notvalid)
                                s.Append("~")
                            End If

                            If Me.msGPSpos.SpeedValid Then
                                s.Append(trans.map.status.speed)
                                s.Append(": ")
                                If Me.cfgMiles Then
                                    s.Append((System.Math.Round(Me.msGPSpos.Speed * 1.15077945)).ToString())
                                    s.Append(" ")
                                    s.Append(trans.general.units.mph)
                                Else
                                    s.Append((System.Math.Round(Me.msGPSpos.Speed * 1.852)).ToString())
                                    s.Append(" ")
                                    s.Append(trans.general.units.kmh)
                                End If
                                s.Append("~")
                            End If

                        End If
                    End If
                    Me.zsInfo.Text = s.ToString()

                End If
            End If
        End If
        If Me.zeGSM.Visible Then
            Me.zeGSM.setLocation = Me.CoordsToPixel(Me.zeGSM.Address.Coords)
            ' The GSM accuracy is in metres, so it is divided by 1000 for getPixelDistance, which
            ' takes kilometres.
            Me.zeGSM.Circle = Me.getPixelDistance(Me.zeGSM.Distance / 1000.0)
            If Me.zsInfo IsNot Nothing Then
                If Me.zsInfo.Name = "zsInfo_" & Me.zeGSM.Name Then
                    Me.zsInfo.ElementZone = Me.zeGSM.Zone
                    Dim s As New System.Text.StringBuilder

                    If Me.cfgGSM Then
                        s.Append(trans.map.gps.radius)
                        s.Append(" ")
                        If Me.cfgMiles Then
                            ' With 1609.344 m per mile, metres divided by 16.09344 give hundredths
                            ' of a mile. For example, 500 m becomes 31.07, rounds to 31 and shows
                            ' as 0.31.
                            s.Append((System.Math.Round(Me.zeGSM.Distance / 16.09344) / 100).ToString())
                            s.Append(" ")
                            s.Append(trans.general.units.miles)
                        Else
                            s.Append(Me.zeGSM.Distance.ToString())
                            s.Append(" ")
                            s.Append(trans.general.units.m)
                        End If
                    End If
                    Me.zsInfo.Text = s.ToString()

                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each route marker shows only when its address has coordinates.
    ''' </summary>
    Private Sub Handle_Routing_Visibility()

        If Me.zeStart.Address.Coords IsNot Nothing Then
            Me.zeStart.Visible = True
            Me.zeStart.Zone.Location = Me.CoordsToPixel(Me.zeStart.Address.Coords)
        Else
            Me.zeStart.Visible = False
        End If

        If Me.zeFinish.Address.Coords IsNot Nothing Then
            Me.zeFinish.Visible = True
            Me.zeFinish.Zone.Location = Me.CoordsToPixel(Me.zeFinish.Address.Coords)
        Else
            Me.zeFinish.Visible = False
        End If
    End Sub


    ''' <summary>
    ''' A result marker is shown only when its anchor point lies inside the view, and an open popup
    ''' for it moves with it.
    ''' </summary>
    Private Sub Handle_Search_Results()
        Dim i As Int32
        For i = 0 To Me.zeSearchList.Count - 1
            Me.zeSearchList(i).setLocation = Me.CoordsToPixel(Me.zeSearchList(i).Address.Coords)
            If Me.Zone.Contains(Me.zeSearchList(i).Zone.Location) Then
                Me.zeSearchList(i).Visible = True
                If Me.zsInfo IsNot Nothing Then
                    If Me.zsInfo.Name = "zsInfo_" & Me.zeSearchList(i).Name Then
                        Me.zsInfo.ElementZone = Me.zeSearchList(i).Zone
                    End If
                End If

            Else
                Me.zeSearchList(i).Visible = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' Same rule as for search results, applied to bookmark markers.
    ''' </summary>
    Private Sub Handle_Bookmarks()
        Dim i As Int32
        For i = 0 To Me.zeBookmarksList.Count - 1
            Me.zeBookmarksList(i).setLocation = Me.CoordsToPixel(Me.zeBookmarksList(i).Address.Coords)
            If Me.Zone.Contains(Me.zeBookmarksList(i).Zone.Location) Then
                Me.zeBookmarksList(i).Visible = True
                If Me.zsInfo IsNot Nothing Then
                    If Me.zsInfo.Name = "zsInfo_" & Me.zeBookmarksList(i).Name Then
                        Me.zsInfo.ElementZone = Me.zeBookmarksList(i).Zone
                    End If
                End If

            Else
                Me.zeBookmarksList(i).Visible = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' The panel starts at the zoom control's top edge, is half as wide as the space left of that
    ''' control and reaches the bottom of the zone. Satellite counts fall back to 0/0 without valid
    ''' counts. The state flags are updated only when GPS is enabled and a device state was
    ''' received, and Fix reflects whether the caller passed a location.
    ''' </summary>
    Private Sub Handle_GPS_Info(ByVal c As Coordinates)
        Me.zGpsInfo.Zone.X = 0
        Me.zGpsInfo.Zone.Y = Me.zZoom.Zone.Y
        Me.zGpsInfo.Zone.Width = Me.zZoom.Zone.X / 2
        Me.zGpsInfo.Zone.Height = Me.Zone.Height - Me.zGpsInfo.Zone.Y
        If Me.msGPSpos IsNot Nothing Then
            If Me.msGPSpos.SatelliteCountValid AndAlso Me.msGPSpos.SatellitesInViewCountValid Then
                Me.zGpsInfo.SetSats(Me.msGPSpos.SatelliteCount, Me.msGPSpos.SatellitesInViewCount)
            Else
                Me.zGpsInfo.SetSats(0, 0)
            End If
        Else
            Me.zGpsInfo.SetSats(0, 0)
        End If
        If Me.cfgGPS Then
            If Me.msGPSdevice IsNot Nothing Then
                If Me.msGPSdevice.DeviceState = 1 Then
                    Me.zGpsInfo.GpsState = True
                Else
                    Me.zGpsInfo.GpsState = False
                End If
                If Me.msGPSdevice.ServiceState = 1 Then
                    Me.zGpsInfo.ServiceState = True
                Else
                    Me.zGpsInfo.ServiceState = False
                End If
            End If
        End If
        If Me.cfgGPS Then
            If c Is Nothing Then Me.zGpsInfo.Fix = False Else Me.zGpsInfo.Fix = True
        End If
    End Sub

    ''' <summary>
    ''' Returns True at once when downloads are allowed. Otherwise it asks (style 36 is Yes/No with
    ''' a question icon), and Yes turns downloads on for good, which updateConfig then saves.
    ''' </summary>
    Private Function AskForInternet() As Boolean
        If Me.cfgDownloads Then Return True
        If MsgBox(trans.general.messages.downloads, 36, trans.general.messages.connection) = 6 Then
            Me.cfgDownloads = True
            Return True
        Else
            Return False
        End If
    End Function


    ''' <summary>
    ''' Opens an empty popup. Handle_GPS_GSM_Visibility fills in its text on the next layout,
    ''' because the popup name matches this marker.
    ''' </summary>
    Private Sub zeGPS_Clicked(ByVal sender As GpsElement) Handles zeGPS.Clicked
        If Me.zInfoReleased Then
            Me.zInfoReleased = False
            Me.zsInfoRemove()
            Me.zsInfo = New ElementInfoZone("zsInfo_" & sender.Name)
            Me.AddZoneOnTop(Me.zsInfo)
            Me.ImmediateRedrawRequest()
        End If
    End Sub

    ''' <summary>
    ''' Like the GPS marker: the popup text is filled in by Handle_GPS_GSM_Visibility.
    ''' </summary>
    Private Sub zeGSM_Clicked(ByVal sender As GsmElement) Handles zeGSM.Clicked
        If Me.zInfoReleased Then
            Me.zInfoReleased = False
            Me.zsInfoRemove()
            Me.zsInfo = New ElementInfoZone("zsInfo_" & sender.Name)
            Me.AddZoneOnTop(Me.zsInfo)
            Me.ImmediateRedrawRequest()
        End If
    End Sub

#Region "Coord"

    ''' <summary>
    ''' Maps a screen point under a live pinch back to memBmp pixels by dividing by the factor and
    ''' adding the source rect offset. For example, at factor 2 with offset 120, x = 100 becomes
    ''' 170. Without a pinch the point is returned unchanged.
    ''' </summary>
    Private Function zoomCorrection(ByVal p As Point) As Point
        If Me.mPinchTmpFactor <> 1.0 Then
            Return New Point() With {.X = p.X / Me.mPinchTmpFactor + Me.mPinchSrcRect.X, .Y = p.Y / Me.mPinchTmpFactor + Me.mPinchSrcRect.Y}
        Else
            Return p
        End If
    End Function

    ''' <summary>
    ''' Interpolates linearly between the view corners. Latitude grows upward, so y counts down from
    ''' viewCoordsTop. Under a pinch the result is then shifted by the source rect and scaled, the
    ''' reverse of zoomCorrection.
    ''' </summary>
    Private Function CoordsToPixel(ByVal c As Coordinates) As Point
        Dim p As New Point(0, 0)
        p.Y = CInt(System.Math.Round(Me.Zone.Height / (Me.viewCoordsTop.Latitude - Me.viewCoordsBottom.Latitude) * (Me.viewCoordsTop.Latitude - c.Latitude)))
        p.X = CInt(System.Math.Round(Me.Zone.Width / (Me.viewCoordsBottom.Longitude - Me.viewCoordsTop.Longitude) * (c.Longitude - Me.viewCoordsTop.Longitude)))
        If Me.mPinchTmpFactor <> 1.0 Then
            p.Y = CInt(System.Math.Round((p.Y - Me.mPinchSrcRect.Y) * Me.mPinchTmpFactor))
            p.X = CInt(System.Math.Round((p.X - Me.mPinchSrcRect.X) * Me.mPinchTmpFactor))
        End If
        Return p
    End Function


    ''' <summary>
    ''' Inverse of CoordsToPixel: it removes the pinch first, then interpolates between the view
    ''' corners.
    ''' </summary>
    Private Function pixelToCoords(ByVal pos As Point) As Coordinates
        pos = Me.zoomCorrection(pos)
        Dim lon As Double = Me.viewCoordsTop.Longitude + (Me.viewCoordsBottom.Longitude - Me.viewCoordsTop.Longitude) / Me.Zone.Width * pos.X
        Dim lat As Double = Me.viewCoordsTop.Latitude - (Me.viewCoordsTop.Latitude - viewCoordsBottom.Latitude) / Me.Zone.Height * pos.Y

        Return New Coordinates(lon, lat)
    End Function

    ''' <summary>
    ''' Measures the view's width and height in kilometres along its top and left edges and scales
    ''' km to pixels, then multiplies by the live pinch factor.
    ''' </summary>
    Private Function getPixelDistance(ByVal km As Double) As Size
        Dim kmH As Double = Helper.getDistance(Me.viewCoordsTop, New Coordinates(Me.viewCoordsBottom.Longitude, Me.viewCoordsTop.Latitude))
        Dim kmV As Double = Helper.getDistance(Me.viewCoordsTop, New Coordinates(Me.viewCoordsTop.Longitude, Me.viewCoordsBottom.Latitude))
        Dim s As Size
        s.Width = System.Math.Round(Me.Zone.Width / kmH * km) * Me.mPinchTmpFactor
        s.Height = System.Math.Round(Me.Zone.Height / kmV * km) * Me.mPinchTmpFactor
        Return s
    End Function

#End Region

    ''' <summary>
    ''' Copies later entries into slot 0 until that slot holds a tile with a nonempty cutout. That
    ''' tile's cutout offset minus its screen location gives the tile pixel at the screen's
    ''' top-left, and both corners follow from it. With no tiles, the previous corners are kept and
    ''' only the center is recomputed.
    ''' </summary>
    Private Sub CalculateViewCoords()
        If Me.TilesList.Count > 0 Then
            Dim i As Int32
            i = 1
            While Me.TilesList.Count > i AndAlso Me.TilesList(0).Cutout.Equals(New Rectangle(0, 0, 0, 0))
                Me.TilesList(0) = Me.TilesList(i)
                i += 1
            End While
            If Not Me.TilesList(0).Cutout.Equals(New Rectangle(0, 0, 0, 0)) Then
                Dim p As New Point(Me.TilesList(0).Cutout.X - Me.TilesList(0).viewLocation.X, Me.TilesList(0).Cutout.Y - Me.TilesList(0).viewLocation.Y)
                Me.viewCoordsTop = Me.TilesList(0).getCoords(p)
                Me.viewCoordsBottom = Me.TilesList(0).getCoords(New Point(p.X + Me.Zone.Width, p.Y + Me.Zone.Height))
            End If
        End If
        Me.viewCoordsCenter = New Coordinates((Me.viewCoordsTop.Longitude + Me.viewCoordsBottom.Longitude) / 2, _
                                              (Me.viewCoordsTop.Latitude + Me.viewCoordsBottom.Latitude) / 2)
    End Sub

    ''' <summary>
    ''' Deletes from disk the files of the bitmaps currently held and clears the list. getTiles then
    ''' loads them anew, downloading only when downloads are allowed.
    ''' </summary>
    Private Sub deleteActualTileBitmaps()
        Dim i As Int32
        For i = 0 To Me.BitmapList.Count - 1
            If IO.File.Exists(Me.BitmapList(i).Filename) Then
                IO.File.Delete(Me.BitmapList(i).Filename)
            End If
        Next
        Me.BitmapList.Clear()
        Me.getTiles()
    End Sub

    ''' <summary>
    ''' Finds a bitmap by file name. Nothing means the tile has no bitmap in the list yet.
    ''' </summary>
    Private Function getBitmapForTile(ByVal t As Tile) As TileBitmap
        Dim i As Int32
        For i = 0 To Me.BitmapList.Count - 1
            If Me.BitmapList(i).Filename = t.Filename Then Return Me.BitmapList(i)
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Called when a tile file is ready. Every entry with that file name gets a freshly decoded
    ''' image, and its previous image is disposed first. The download ends on another thread, so
    ''' the work is handed to the form's thread, which alone draws and changes the bitmaps.
    ''' </summary>
    Private Sub myTiles_GotTile(ByVal filename As String) Handles myTiles.GotTile
        If Me.MainForm IsNot Nothing AndAlso Me.MainForm.InvokeRequired Then
            Me.MainForm.BeginInvoke(New Action(Of String)(AddressOf myTiles_GotTile), filename)
            Return
        End If
        Dim i As Int32
        For i = 0 To Me.BitmapList.Count - 1
            If Me.BitmapList(i).Filename = filename Then
                If Me.BitmapList(i).Image IsNot Nothing Then
                    Me.BitmapList(i).Image.Dispose()
                End If
                Me.BitmapList(i).Image = New Bitmap(New IO.MemoryStream(IO.File.ReadAllBytes(filename)))
                Me.BitmapList(i).isDownloading = False
            End If
        Next
        Me.lastHash = ""
        Me.RedrawRequest()
    End Sub

#Region "Tiles"
    Private Sub myTiles_Log(ByVal str As String) Handles myTiles.Log
        Me.Log(str)
    End Sub

    ''' <summary>
    ''' Uses the stored zoom and center, so Coords must be set.
    ''' </summary>
    Public Sub getTiles()
        Me.Log("getTiles(" & Me.myZoom.ToString() & ", " & Me.Coords.ToString() & ")")
        Me.getTiles(Me.myZoom, Me.Coords)
    End Sub


    ''' <summary>
    ''' Builds the tile containing coords, centered in the view, with its cached file name and
    ''' adjusted cutout, and puts it first in TilesList. getAllTiles then adds the tiles covering
    ''' the rest of the view, and refreshTileBitmaps loads their bitmaps, downloading only when
    ''' cfgDownloads is set.
    ''' </summary>
    Private Sub getTiles(ByVal zoom As Int32, ByVal coords As Coordinates)
        Me.Log("getTiles: zoom=" & zoom.ToString() & ", coords=" & coords.ToString())
        Dim t As New Tile(Me.myTiles.WorldPosToTile(coords, zoom), Me.myTiles.getCenteredTileByCoords(zoom, coords, Me.Zone.Size), zoom)
        t.Filename = Me.myTiles.getCachedTile(zoom, t.TileID)
        Me.myTiles.adjustTileCutout(t, Me.Zone.Size)
        Me.TilesList.Clear()
        Me.TilesList.Add(t)
        Me.myTiles.getAllTiles(t, Me.TilesList, Me.Zone.Size)
        Me.myTiles.refreshTileBitmaps(Me.TilesList, Me.BitmapList, Me.cfgDownloads)
        Me.lastHash = ""
        Me.RedrawRequest()

    End Sub

    ''' <summary>
    ''' Returns False as soon as one visible tile starts at the top-left corner and one, the same or
    ''' another, reaches the bottom-right corner. Otherwise the view has uncovered area and it
    ''' returns True.
    ''' </summary>
    Private Function isGetTilesNecessary() As Boolean
        Dim topLeft As Boolean = False
        Dim bottomRight As Boolean = False
        Dim i As Int32
        For i = 0 To Me.TilesList.Count - 1
            If Not Me.TilesList(i).Cutout.Equals(New Rectangle(0, 0, 0, 0)) Then
                If Me.TilesList(i).viewLocation.X = 0 AndAlso Me.TilesList(i).viewLocation.Y = 0 Then topLeft = True
                If Me.TilesList(i).viewLocation.X + Me.TilesList(i).Cutout.Width >= Me.Zone.Width AndAlso Me.TilesList(i).viewLocation.Y + Me.TilesList(i).Cutout.Height >= Me.Zone.Height Then bottomRight = True
                If topLeft Then
                    If bottomRight Then Return False
                End If
            End If
        Next
        Return True
    End Function

#End Region

#Region "Dispose"
    ''' <summary>
    ''' Stops the timers, waits for the GPS device to close by pumping messages, stops and disposes
    ''' the GSM worker, and frees the bitmaps and drawing objects.
    ''' </summary>
    Public Overrides Sub Dispose()
        MyBase.Dispose()
        Me.dragTimer.Enabled = False
        Me.dragTimer.Dispose()
        If Me.msGPS IsNot Nothing Then
            If Me.msGPS.Opened Then
                Me.Log("frmClose: closing msGPS...")
                Me.msGPS.Close()
                Do
                    Application.DoEvents()
                Loop While Me.msGPS.Opened
                Me.Log("frmClose: msGPS closed")
            End If
        End If


        Me.Log("frmClose: stopping msGSM")
        If Me.msGSM.isRunning Then
            Me.msGSM.Stopp()
        End If
        Me.msGSM.Dispose()

        Dim i As Int32
        For i = 0 To Me.BitmapList.Count - 1
            Me.BitmapList(i).Dispose()
        Next

        Me.penRed.Dispose()
        Me.brushGray.Dispose()
        Me.disposeZoomBmp()

        Me.fbTimer.Enabled = False
        Me.fbTimer.Dispose()
        Me.contextTimer.Enabled = False
        Me.contextTimer.Dispose()

        GC.SuppressFinalize(Me)
    End Sub
#End Region

    Private Sub myTiles_StatsChanged() Handles myTiles.StatsChanged
        Me.RedrawRequest()
    End Sub

    ''' <summary>
    ''' After a drag is released while moving, the map glides on by dx and dy per tick, losing a
    ''' fifth of its speed each tick. Once it stands still it settles like a release without
    ''' movement: the view center becomes Coords and the tiles for it load.
    ''' </summary>
    Private Sub dragTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.dc += 1
        Me.dx = Me.dx * 4 \ 5
        Me.dy = Me.dy * 4 \ 5
        If Me.dx <> 0 OrElse Me.dy <> 0 Then
            Me.moveMap(Me.dx, Me.dy)
        Else
            Me.dragTimer.Enabled = False
            Me.mapMoving = False
            Me.dc = 0
            Me.Coords = New Coordinates(Me.viewCoordsCenter)
            Me.disposeZoomBmp()
            Me.getTiles(Me.myZoom, Me.viewCoordsCenter)
        End If
    End Sub

    ''' <summary>
    ''' Shifts the shown tiles by (x, y) pixels and recomputes the view corners from them. Tiles are
    ''' fetched anew only when part of the screen is left uncovered.
    ''' </summary>
    Private Sub moveMap(ByVal x As Int32, ByVal y As Int32)
        For Each t As Tile In Me.TilesList
            t.Location = New Point(t.Location.X + x, t.Location.Y + y)
            Me.myTiles.adjustTileCutout(t, Me.Zone.Size)
        Next
        Me.CalculateViewCoords()
        If Me.isGetTilesNecessary() Then Me.getTiles(Me.myZoom, Me.viewCoordsCenter)
        Me.lastHash = ""
        Me.ImmediateRedrawRequest()
    End Sub

    ''' <summary>
    ''' Once a minute, while downloads are allowed, the usage statistics go to the server with the
    ''' map position.
    ''' </summary>
    Private Sub fbTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.cfgDownloads AndAlso Me.Coords IsNot Nothing Then
            Me.fbWorker.Latitude = Me.Coords.Latitude
            Me.fbWorker.Longitude = Me.Coords.Longitude
            Me.fbWorker.SendUsage()
        End If
    End Sub

    ''' <summary>
    ''' At 100 ms per tick the menu opens on the eleventh tick, about 1.1 s after touch-down.
    ''' Clearing mapMoving stops the press from being treated as a drag.
    ''' </summary>
    Private Sub contextTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles contextTimer.Tick
        Me.contextCounter += 1
        If Me.contextCounter > 10 Then
            Me.contextTimer.Enabled = False
            Me.mapMoving = False

            Me.contextDown = True
            Me.showContextMenu()
        End If
        Me.RedrawRequest()
    End Sub
#Region "Drawing"
    ''' <summary>
    ''' Draws the map into memBmp when it changed: the tiles' cutouts at their view locations and
    ''' the route line over them. A zoom animation paints memBmp itself and a pinch only scales
    ''' it, so neither redraws it. memBmp is shown magnified by the pinch factor, then the child
    ''' zones are laid out and drawn over it.
    ''' </summary>
    Public Overrides Sub Render(ByRef gr As Graphics, ByRef bmp As Bitmap)
        Me.recreateMemoryGraphics()
        Me.CalculateViewCoords()
        If Not Me.blockUpdates AndAlso Not Me.mapPinching AndAlso Me.lastHash <> Me.ZoneHash Then
            Me.memGr.Clear(Color.LightGray)
            For Each t As Tile In Me.TilesList
                Dim tb As TileBitmap = Me.getBitmapForTile(t)
                If tb IsNot Nothing AndAlso tb.Image IsNot Nothing AndAlso Not t.Cutout.IsEmpty Then
                    Me.memGr.DrawImage(tb.Image, New Rectangle(t.viewLocation, t.Cutout.Size), t.Cutout, GraphicsUnit.Pixel)
                End If
            Next
            If Me.rt IsNot Nothing AndAlso Me.rt.Line IsNot Nothing AndAlso Me.rt.Line.Count > 1 Then
                Dim box As New Route.BBox
                box.TopLeft = Me.viewCoordsTop
                box.BottomRight = Me.viewCoordsBottom
                Me.memGr.DrawLines(Me.penRed, Me.rt.getPoints(box, Me.Zone))
            End If
            Me.lastHash = Me.ZoneHash
        End If
        If Me.mPinchTmpFactor <> 1.0 Then
            gr.DrawImage(Me.memBmp, Me.Zone, Me.mPinchSrcRect, GraphicsUnit.Pixel)
        Else
            Me.paintMemoryBitmap(gr)
        End If
        Me.layoutZones()
        MyBase.Render(gr, bmp)
    End Sub

    ''' <summary>
    ''' Places the controls and markers for this frame: the zoom control at the bottom right with
    ''' the countdown bar, the scale bar and the follow-me button above it, the status lines under
    ''' the closed menu's strip, the cross at the last touch and every marker at its coordinates.
    ''' The scale bar gets the distance its width spans.
    ''' </summary>
    Private Sub layoutZones()
        Dim w As Int32 = Me.Zone.Width, h As Int32 = Me.Zone.Height
        Me.zZoom.Zone = New Rectangle(w \ 4, h - 35, w - w \ 4 - 5, 30)
        Me.zZoom.Zoom = Me.myZoom
        Me.zTimer.Zone = New Rectangle(5, Me.zZoom.Zone.Y - 15, w - 10, 10)
        Me.zScale.Zone = New Rectangle(5, Me.zTimer.Zone.Y - 35, w \ 3, 30)
        Me.zScale.Miles = Me.cfgMiles
        Me.zScale.Distance = Helper.getDistance(Me.viewCoordsTop, New Coordinates(Me.viewCoordsBottom.Longitude, Me.viewCoordsTop.Latitude)) * 1000 / w * Me.zScale.Zone.Width / Me.mPinchTmpFactor
        Me.zFollowMe.Zone = New Rectangle(w - 45, Me.zTimer.Zone.Y - 45, 40, 40)
        ' The follow-me button keeps a copy of the whole picture under it, so it takes it anew each frame.
        Me.zFollowMe.lastHash = ""
        Me.zStatus.Zone.Location = New Point(5, If(Me.zMenu.Visible, 0, Me.zMenu.Zone.Bottom) + 5)
        Me.zeCross.Zone.Location = Me.viewDrag
        Me.Handle_GPS_GSM_Visibility()
        Me.Handle_Routing_Visibility()
        Me.Handle_Search_Results()
        Me.Handle_Bookmarks()
        Me.Handle_GPS_Info(Me.getGPSLocation())
        Me.updateStatusText(Me.getLocation())
    End Sub
#End Region

End Class
