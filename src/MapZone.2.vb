Option Explicit On

Imports System.Drawing.Imaging
Imports System.Text
Imports Microsoft.Drawing.GraphicsExtension
Imports ICSharpCode.SharpZipLib.Zip
Imports ZenvoRo.Utilities

Partial Public Class MapZone
    Inherits ZoneGUI

#Region " general "


#End Region

#Region " gui "


#End Region

#Region " data info "

    Private ReadOnly Property totalDataSent() As Int64
        Get
            ' Sums this zone's own counters and those of each worker. updateConfig persists the
            ' totals.
            Return Me.dataSent + Me.msGSM.dataSent + Me.myTiles.dataSent + Me.routing.dataSent + Me.fbWorker.dataSent
        End Get
    End Property

    Private ReadOnly Property totalDataReceived() As Int64
        Get
            Return Me.dataReceived + Me.msGSM.dataReceived + Me.myTiles.dataReceived + Me.routing.dataReceived + Me.fbWorker.dataReceived
        End Get
    End Property

    Private ReadOnly Property totalDataUsage() As Int64
        Get
            Return Me.totalDataReceived + Me.totalDataSent
        End Get
    End Property

    Private ReadOnly Property gotInternet() As Boolean
        Get
            ' Something must already have been received, and downloads must still be allowed.
            Return (Me.totalDataReceived > 0 And cfgDownloads)
        End Get
    End Property


#End Region

#Region " tiles "

    Private WithEvents myTiles As New TileWorker

    ' variables to calculate coordinates, when you have to refresh the screen while moving on the map

    ' image of zoom + map, which can be displayed in killer animation

    Private penRed As New Pen(Color.Red, 3)

#End Region

#Region " routing "

#End Region

#Region " program handler "

#End Region

#Region " mapsources "


#End Region

#Region " process config "

    Public Sub New(ByVal n As String)
        MyBase.New(n)

        zMenu.PrioritizeEvents = True
        zMenu.DrawOnTop = True

        Me.AddZone(zeCross)
        Me.AddZone(zScale)
        Me.AddZone(zeStart)
        Me.AddZone(zeFinish)
        Me.AddZone(zeGPS)
        Me.AddZone(zeGSM)
        Me.AddZone(Me.zTimer)
        Me.AddZone(Me.zStatus)
        Me.AddZone(zZoom)
        Me.AddZone(zFollowMe)
        Me.AddZone(Me.zGpsInfo)
        ' The menu is added last and also set to draw on top and take events first. Overlay zones
        ' clear these flags while they are open.
        Me.AddZone(zMenu)

        dragTimer.Enabled = False
        dragTimer.Interval = 50

        ' One-minute interval, running from construction.
        fbTimer.Interval = 60000
        fbTimer.Enabled = True
    End Sub

    Public Sub processConfig()
        Dim fa As FileAccess = FileAccess.getInstance

        Coords = fa.LoadCoords("position")
        myZoom = fa.LoadInt("zoom")
        cfgControls = fa.LoadBool("controls")
        cfgGSM = fa.LoadBool("gsm")
        cfgGPS = fa.LoadBool("gps")
        cfgInfo = fa.LoadBool("info")
        cfgMiles = fa.LoadBool("miles")
        cfgDownloads = fa.LoadBool("downloads")
        cfgPedest = fa.LoadBool("pedestrian")


        ' MAP SOURCE XML CONFIG
        Dim strr As New IO.StreamReader(IO.Path.Combine(Helper.ApplicationData, "maps.xml"))
        Me.cMaps = Maps.maps.FromXml(strr.ReadToEnd)
        strr.Close()

        Dim i As Int32
        For i = 0 To Me.cMaps.map.Count - 1
            ' If several maps match, the last one wins. If none match, cfgMap stays 0.
            If fa.Load("map") = Me.cMaps.map(i).id Then
                cfgMap = i
            End If

            ' Directories that start with "osmcache" are relative to the storage folder.
            If Me.cMaps.map(i).dir.IndexOf("osmcache") = 0 Then
                Me.cMaps.map(i).dir = IO.Path.Combine(fa.Load("storage"), Me.cMaps.map(i).dir)
            End If

            ' Tile paths are joined by appending file names, so every directory must end with a
            ' backslash.
            If Not Me.cMaps.map(i).dir.Substring(Me.cMaps.map(i).dir.Length - 1) = "\" Then
                Me.cMaps.map(i).dir &= "\"
            End If
        Next

        myTiles.Map = cMaps.map(cfgMap)
        cfgVersion = fa.Load("version")
        fbWorker.Version = cfgVersion

        Log("frmMain_Load: Initializing GSM and GPS")

        ' GSM positioning needs data transfer, so without downloads it is switched off and saved
        ' as off.
        If cfgGSM And cfgDownloads = True Then
            Log("frmLoad: starting GsmWorker()")
            msGSM.Start()
        Else
            cfgGSM = False
        End If

        If cfgGPS Then
            Log("frmLoad: creating Gps()")
            msGPS = New Gps()
        End If

        ' Runs after the GPS and GSM objects exist, so the first centre can use their positions.
        Me.setPosAndCoords()
        Me.getTiles()
        Me.runLocationing()

        zMenu.zControls.Checked = cfgControls
        zMenu.zInfo.Checked = cfgInfo
        zMenu.lastHash = ""

        If cfgControls = True Then
            Me.addControls()
        Else
            Me.removeControls()
        End If

        If cfgGPS = False And cfgGSM = False Then zFollowMe.Visible = False
    End Sub

    Public Sub updateConfig()
        Dim fa As FileAccess = FileAccess.getInstance

        ' A position of exactly 0/0 is treated as unset, so neither it nor the zoom overwrites the
        ' saved values.
        If Not Coords.Latitude = 0 Or Not Coords.Longitude = 0 Then
            fa.Save("position", Coords)
            fa.Save("zoom", myZoom)
        End If
        fa.Save("controls", cfgControls)
        fa.Save("gsm", cfgGSM)
        fa.Save("gps", cfgGPS)
        fa.Save("miles", cfgMiles)
        fa.Save("downloads", cfgDownloads)
        fa.Save("info", cfgInfo)
        fa.Save("pedestrian", cfgPedest)
        fa.Save("map", cMaps.map(cfgMap).id)
        fa.Save("totalsent", totalDataSent)
        fa.Save("totalreceived", totalDataReceived)
    End Sub

#End Region

#Region " mapping & zoom "

    Private Sub zZoom_Clicked(ByVal destZoom As Int32) Handles zZoom.Clicked
        zoomChanged(destZoom)
    End Sub

    Private Sub zoomChanged(ByVal destZoom As Int32)

        ' Only zoom levels 1 to 18 are accepted. The animation runs once per level crossed.
        If destZoom > 0 And destZoom <= 18 Then
            mapMoving = True
            If destZoom - Me.myZoom > 0 Then
                Me.zoomInAnimation(destZoom - Me.myZoom)
            End If
            If destZoom - Me.myZoom < 0 Then
                Me.zoomOutAnimation(Me.myZoom - destZoom)
            End If

            myZoom = destZoom
            mapMoving = False
            Me.getTiles()
        End If
    End Sub

    Private Sub zoomInAnimation(ByVal factor As Int32)
        ' The GPS and GSM handlers skip recentering while blockUpdates is set, so a fix that
        ' arrives mid-animation cannot move the map under the frames being drawn.
        blockUpdates = True
        If zoomBmp Is Nothing Then zoomBmp = New Bitmap(memBmp.Width, memBmp.Height)
        If zoomGr Is Nothing Then zoomGr = Graphics.FromImage(zoomBmp)

        Dim rSource As Rectangle

        Dim i As Int32
        For i = 0 To factor - 1
            ' Each step crops the centre half of the current frame and stretches it over the whole
            ' frame. For example, a 240x320 view crops 120x160 at (60,80). The result is copied
            ' back into memGr, so the next step crops the already enlarged image, and each step
            ' doubles the scale once.
            rSource = New Rectangle(0, 0, CType(memBmp.Width / 2, Int32), CType(memBmp.Height / 2, Int32))
            rSource.X = CType((memBmp.Width - rSource.Width) / 2, Int32)
            rSource.Y = CType((memBmp.Height - rSource.Height) / 2, Int32)

            zoomGr.DrawImage(memBmp, New Rectangle(0, 0, memBmp.Width, memBmp.Height), rSource, GraphicsUnit.Pixel)
            zoomGr.CopyGraphics(memGr, zoomBmp.Width, zoomBmp.Height)
            If zSettings IsNot Nothing Then zSettings.lastHash = ""
            Me.ImmediateRedrawRequest()
        Next
        blockUpdates = False
    End Sub

    Private Sub zoomOutAnimation(ByVal factor As Int32)
        blockUpdates = True
        If zoomBmp Is Nothing Then zoomBmp = New Bitmap(memBmp.Width, memBmp.Height)
        If zoomGr Is Nothing Then zoomGr = Graphics.FromImage(zoomBmp)
        Dim rZoom As Rectangle
        Dim gr As Graphics = Graphics.FromImage(zoomBmp)
        Dim i As Int32
        For i = 0 To factor - 1
            ' animated zoom out
            rZoom = New Rectangle(0, 0, CType(memBmp.Width / 2, Int32), CType(memBmp.Height / 2, Int32))
            rZoom.X = CType((memBmp.Width - rZoom.Width) / 2, Int32)
            rZoom.Y = CType((memBmp.Height - rZoom.Height) / 2, Int32)
            zoomGr.Clear(Color.LightGray)
            ' The whole frame is shrunk into the centred half. The light grey clear fills the
            ' border that the smaller image leaves uncovered.
            zoomGr.DrawImage(memBmp, rZoom, New Rectangle(0, 0, memBmp.Width, memBmp.Height), GraphicsUnit.Pixel)

            zoomGr.CopyGraphics(memGr, zoomBmp.Width, zoomBmp.Height)
            If zSettings IsNot Nothing Then zSettings.lastHash = ""
            Me.ImmediateRedrawRequest()
        Next
        gr.Dispose()
        blockUpdates = False
    End Sub

    ''' <summary>
    ''' The animations recreate both buffers lazily, so they may be dropped whenever the position
    ''' jumps.
    ''' </summary>
    Private Sub disposeZoomBmp()
        If Not zoomGr Is Nothing Then
            zoomGr.Dispose()
            zoomGr = Nothing
        End If

        If Not zoomBmp Is Nothing Then
            zoomBmp.Dispose()
            zoomBmp = Nothing
        End If
    End Sub

    Private Sub zoomOut_Click()
        ' 18 zoomstufen
        myZoom -= 1
        If myZoom < 1 Then myZoom = 1
        Log("zoomOut_Click(): getTiles()")
        Me.getTiles()
    End Sub

    Private Sub zoomIn_Click()
        ' 18 zoomstufen
        myZoom += 1
        If myZoom > 18 Then myZoom = 18
        Log("zoomIn_Click(): getTiles()")
        Me.getTiles()
    End Sub

#End Region

#Region " routing "

    Public Sub GetRoute()
        If Not zeStart.Address.Coords Is Nothing And Not zeFinish.Address.Coords Is Nothing Then
            ' The timer shows 45 and is stopped by each routing result handler.
            If AskForInternet() Then
                routing.getRoute(zeStart.Address, zeFinish.Address, cfgPedest)
                zTimer.Start(45)
            End If
        End If
    End Sub

    Public Sub ClearRoute()
        zeStart.Address = New GeocodedAddress()
        zeFinish.Address = New GeocodedAddress()
        rt = Nothing
        Me.lastHash = ""
        Me.ImmediateRedrawRequest()
    End Sub

    Private Sub routing_EmptyAddress() Handles routing.EmptyAddress
        zTimer.Stopp()
        MsgBox(Trans.map.messages.startfinish, 48, Trans.map.messages.missing)
    End Sub

    Private Sub routing_ErrorRouting() Handles routing.ErrorRouting
        zTimer.Stopp()
        ' Style 21 is RetryCancel plus Critical. Retry sends the same request again.
        If MsgBox(Trans.map.messages.errorroute, 21, Trans.map.messages.errorws) = MsgBoxResult.Retry Then
            GetRoute()
        End If
    End Sub

    Private Sub routing_GotRoute(ByVal xml As String) Handles routing.GotRoute
        zTimer.Stopp()
        rt = Route.getFromXML(xml)
        lastHash = ""
        Me.ImmediateRedrawRequest()
    End Sub

    Public Sub setStartRoute()
        zeStart.Address = New GeocodedAddress()
        ' viewDrag holds the last pressed point, so the marker goes where the user last touched.
        zeStart.Address.Coords = Me.pixelToCoords(Me.viewDrag)
        lastHash = ""
        rt = Nothing
        Me.ImmediateRedrawRequest()
        GetRoute()
    End Sub

    Public Sub setFinishRoute()
        zeFinish.Address = New GeocodedAddress()
        zeFinish.Address.Coords = Me.pixelToCoords(Me.viewDrag)
        lastHash = ""
        rt = Nothing
        Me.ImmediateRedrawRequest()
        GetRoute()
    End Sub

#End Region

#Region " gps & gsm "

    Private Function getGPSLocation() As Coordinates
        Dim retCoords As Coordinates = Nothing

        If cfgGPS Then
            If Not msGPSpos Is Nothing Then
                ' A fix counts only when latitude, longitude and the satellites-in-view count are
                ' all valid and at least one satellite is in view. Coordinates take longitude
                ' first.
                If msGPSpos.LatitudeValid And msGPSpos.LongitudeValid And msGPSpos.SatellitesInViewCountValid Then
                    If msGPSpos.SatellitesInViewCount > 0 Then
                        retCoords = New Coordinates(msGPSpos.Longitude, msGPSpos.Latitude)
                    End If
                End If
            End If
        End If

        Return retCoords
    End Function

    Private Sub msGPS_DeviceStateChanged(ByVal sender As Object, ByVal args As DeviceStateChangedEventArgs) Handles msGPS.DeviceStateChanged
        Me.msGPSdevice = args.DeviceState
        If blockUpdates = False Then
            lastHash = ""
            Me.RedrawRequest()
        End If
    End Sub

    ''' <summary>
    ''' Latitude and longitude are copied separately, so a fix with only one valid axis moves the
    ''' marker along that axis only. The map follows only while the follow-me button is hidden. When
    ''' blockUpdates is set, the whole fix is dropped, including msGPSpos.
    ''' </summary>
    Private Sub msGPS_LocationChanged(ByVal sender As Object, ByVal args As LocationChangedEventArgs) Handles msGPS.LocationChanged
        If blockUpdates = False Then
            msGPSpos = args.Position
            If Not msGPSpos Is Nothing Then
                If msGPSpos.LatitudeValid Then
                    If zeGPS.Address.Coords Is Nothing Then
                        zeGPS.Address.Coords = New Coordinates()
                    End If
                    zeGPS.Address.Coords.Latitude = msGPSpos.Latitude
                    If zFollowMe.Visible = False Then
                        Me.disposeZoomBmp()
                        Coords = zeGPS.Address.Coords
                    End If
                End If

                If msGPSpos.LongitudeValid Then
                    If zeGPS.Address.Coords Is Nothing Then
                        zeGPS.Address.Coords = New Coordinates()
                    End If
                    zeGPS.Address.Coords.Longitude = msGPSpos.Longitude
                    If zFollowMe.Visible = False Then
                        Me.disposeZoomBmp()
                        Coords = zeGPS.Address.Coords
                    End If
                End If
                If zFollowMe.Visible = False Then Me.getTiles()

                lastHash = ""
                Me.RedrawRequest()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The GSM position and radius are stored even while updates are blocked. Only recentering and
    ''' redrawing wait.
    ''' </summary>
    Private Sub msGSM_gotLocation(ByVal c As Coordinates, ByVal distance As Int32) Handles msGSM.gotLocation
        zeGSM.Address.Coords = c
        zeGSM.Distance = distance
        If blockUpdates = False Then
            If zFollowMe.Visible = False Then
                Me.disposeZoomBmp()
                Coords = zeGSM.Address.Coords
                Me.getTiles()
            End If
            lastHash = ""
            Me.RedrawRequest()
        End If
    End Sub

    Private Sub msGSM_gsmError() Handles msGSM.gsmError
        Me.Log("GSM: Error")
        Me.msGSM.Stopp()
        cfgGSM = False
    End Sub

    ''' <summary>
    ''' Position priority is a current GPS fix, then the GSM cell position, then the last GPS marker
    ''' position. A default, empty Coordinates value is ignored, so the map is not moved to an unset
    ''' position.
    ''' </summary>
    Private Sub setPosAndCoords()
        Dim newCoords As Coordinates = Me.getGPSLocation
        If Not newCoords Is Nothing Then
            zeGPS.Address.Coords = newCoords
        End If

        If newCoords Is Nothing Then
            newCoords = zeGSM.Address.Coords
        End If

        If newCoords Is Nothing Then
            newCoords = zeGPS.Address.Coords
        End If

        If Not newCoords Is Nothing Then
            If Not newCoords.Equals(New Coordinates) Then
                Coords = newCoords
                Me.disposeZoomBmp()
            End If
        End If
    End Sub

    Private Function getLocation() As Coordinates
        Dim ret As Coordinates = Me.getGPSLocation

        If ret Is Nothing Then ret = zeGSM.Address.Coords
        If ret Is Nothing Then ret = zeGPS.Address.Coords

        Return ret
    End Function

    Private Sub runLocationing()
        If cfgGPS = True Then
            If msGPS Is Nothing Then
                Me.Log("runLoc: creating msGPS")
                msGPS = New Gps
            End If

            If Not msGPS.Opened Then
                Me.Log("runLoc: opening msGPS")
                msGPS.Open()
            End If
        End If

        If cfgGSM = True And cfgDownloads = True Then
            If Not msGSM.isRunning Then
                Me.Log("runLoc: starting msGSM")
                msGSM.Start()
            End If
        Else
            cfgGSM = False
        End If
    End Sub

#End Region

#Region " settings "

    ''' <summary>
    ''' The menu gives up priority and drawing on top while this overlay is open. The close handler
    ''' restores both.
    ''' </summary>
    Public Sub ShowSettings()
        zMenu.PrioritizeEvents = False
        zMenu.DrawOnTop = False
        zMenu.Enabled = False
        If zSettings Is Nothing Then
            zSettings = New SettingsZone("settings")
        End If
        zSettings.PrioritizeEvents = True
        zSettings.GraphicsSize = Me.GraphicsSize

        zSettings.cGSM.Checked = cfgGSM
        zSettings.cGPS.Checked = cfgGPS
        zSettings.cMiles.Checked = cfgMiles
        zSettings.cPedest.Checked = cfgPedest
        zSettings.cDownloads.Checked = cfgDownloads

        Me.AddZone(zSettings)
        lastHash = ""
        Me.RedrawRequest()
    End Sub

    Private Sub zSettings_ShowLanguages(ByVal sender As SettingsZone) Handles zSettings.ShowLanguages
        zSettings_CloseSettings(sender)
        ShowLanguages()
    End Sub

    Private Sub zSettings_CloseSettings(ByVal sender As SettingsZone) Handles zSettings.CloseSettings
        cfgGSM = sender.cGSM.Checked
        cfgGPS = sender.cGPS.Checked
        cfgMiles = sender.cMiles.Checked
        cfgDownloads = sender.cDownloads.Checked

        ' The route is fetched again only when the pedestrian mode actually changed, since it
        ' depends on that mode.
        If sender.cPedest.Checked <> cfgPedest Then
            cfgPedest = sender.cPedest.Checked
            GetRoute()
        End If


        RemoveZone(sender.Name)
        zSettings = Nothing

        If cfgGPS Then
            If msGPS Is Nothing Then
                msGPS = New Gps()
            End If
            If Not msGPS.Opened Then
                msGPS.Open()
            End If
        Else
            If Not msGPS Is Nothing Then
                If msGPS.Opened Then
                    Me.Log("Closing GPS device...")
                    msGPS.Close()
                    ' Blocks, while still pumping messages, until the device reports closed. This
                    ' keeps the GPS object from being dropped while still open.
                    Do : Application.DoEvents() : Loop Until Not msGPS.Opened
                    Me.Log("GPS device closed.")
                End If
                msGPS = Nothing
            End If
        End If


        ' GSM runs only with downloads allowed. Otherwise it is stopped and the setting is
        ' cleared.
        If cfgGSM And cfgDownloads Then
            msGSM.Start()
        Else
            msGSM.Stopp()
            cfgGSM = False
        End If

        lastHash = ""
        Me.RedrawRequest()
        zMenu.PrioritizeEvents = True
        zMenu.DrawOnTop = True
        zMenu.Enabled = True
    End Sub

    Private Sub ShowLanguages()
        zMenu.PrioritizeEvents = False
        zMenu.DrawOnTop = False
        zMenu.Enabled = False
        zLanguages = New LanguagesZone("langszone")
        zLanguages.PrioritizeEvents = True
        zLanguages.DrawOnTop = True

        Me.AddZone(zLanguages)
        Me.ImmediateRedrawRequest()
    End Sub

    Private Sub zLanguages_LanguagesClosed() Handles zLanguages.LanguagesClosed
        RemoveZone(zLanguages.Name)
        zLanguages = Nothing

        lastHash = ""
        Me.RedrawRequest()
        zMenu.PrioritizeEvents = True
        zMenu.DrawOnTop = True
        zMenu.Enabled = True
    End Sub

#End Region

#Region " legal & about view "

    Public Sub ShowAbout(ByVal version As String)
        zMenu.PrioritizeEvents = False
        zMenu.DrawOnTop = False
        zMenu.Enabled = False
        If zAbout Is Nothing Then zAbout = New AboutZone("about", version, cfgDownloads)
        zAbout.GraphicsSize = Me.GraphicsSize
        zAbout.PrioritizeEvents = True

        Me.AddZone(zAbout)

        lastHash = ""
        Me.RedrawRequest()
    End Sub

    Private Sub zAbout_AllowDownloads(ByVal d As Boolean) Handles zAbout.AllowDownloads
        cfgDownloads = d
    End Sub

    Private Sub zAbout_CloseAbout(ByVal sender As AboutZone) Handles zAbout.CloseAbout
        ' The zone's traffic is added to this zone's counters before the zone is dropped, so the
        ' totals survive.
        dataSent += zAbout.dataSent
        dataReceived += zAbout.dataReceived

        RemoveZone(zAbout.Name)
        zAbout = Nothing

        lastHash = ""
        Me.RedrawRequest()
        zMenu.PrioritizeEvents = True
        zMenu.DrawOnTop = True
        zMenu.Enabled = True
    End Sub

    Private Sub zAbout_CloseForFeedback() Handles zAbout.CloseForFeedback
        ' The handler reads the zAbout field, not sender, so Nothing is accepted.
        zAbout_CloseAbout(Nothing)
        Me.ShowFeedback()
    End Sub

    Private Sub zAbout_CloseForRegister() Handles zAbout.CloseForRegister
        zAbout_CloseAbout(Nothing)
        ShowRegister()
    End Sub

    Private Sub zAbout_CloseForUpdate() Handles zAbout.CloseForUpdate
        RaiseEvent ExitRequest()
    End Sub

#End Region

#Region " search "

    Private Sub ShowSearch()
        If AskForInternet() Then
            zMenu.PrioritizeEvents = False
            zMenu.DrawOnTop = False
            zMenu.Enabled = False

            zSearch = New SearchZone("search")
            zSearch.PrioritizeEvents = True
            zSearch.DrawOnTop = True

            Me.AddZone(zSearch)
        End If

        ImmediateRedrawRequest()
    End Sub

    Private Sub zSearch_AddressSearchClosed() Handles zSearch.AddressSearchClosed
        ' Search traffic is added to the counters before the zone is discarded.
        dataSent += zSearch.dataSent
        dataReceived += zSearch.dataReceived

        RemoveZone(zSearch.Name)
        zSearch = Nothing

        lastHash = ""
        Me.RedrawRequest()
        zMenu.PrioritizeEvents = True
        zMenu.DrawOnTop = True
        zMenu.Enabled = True
    End Sub

    Private Sub zSearch_AddressSelected(ByVal adr As GeocodedAddress) Handles zSearch.AddressSelected
        Dim i As Int32
        For i = 0 To zeSearchList.Count - 1
            RemoveZone(zeSearchList(i).Name)
        Next
        zeSearchList.Clear()

        ' The zone name is built from the address without spaces plus its coordinates. RemoveZone
        ' finds markers by this name, so each name must be unique.
        Dim zeNew As New SearchElement(String.Concat(adr.ToString.Replace(" ", ""), adr.Coords.ToString))
        zeNew.Address = adr
        AddHandler zeNew.Clicked, AddressOf zeSearchElement_Clicked

        zeSearchList.Add(zeNew)

        Me.AddZoneOnTop(zeNew)
        Me.Coords = adr.Coords
        Me.disposeZoomBmp()
        Me.getTiles()
    End Sub

    Private Sub zeSearchElement_Clicked(ByVal sender As SearchElement)
        If zInfoReleased Then
            zInfoReleased = False

            If Not zsInfo Is Nothing Then
                RemoveZone(zsInfo.Name)
                zsInfo = Nothing
            End If

            ' The "zsInfo_" prefix plus the element name lets the Handle_* routines find which
            ' marker the info zone belongs to.
            zsInfo = New ElementInfoZone("zsInfo_" + sender.Name)
            zsInfo.Text = sender.Address.ToInfoString
            AddZone(zsInfo)
        End If
    End Sub

    Private Sub zSearch_GotLocations(ByVal al As AddressList) Handles zSearch.GotLocations
        Dim i As Int32
        For i = 0 To zeSearchList.Count - 1
            RemoveZone(zeSearchList(i).Name)
        Next
        zeSearchList.Clear()

        For i = 0 To al.Addresses.Count - 1
            Dim zeNew As New SearchElement(String.Concat(al.Addresses(i).ToString.Replace(" ", ""), al.Addresses(i).Coords.ToString))
            zeNew.Address = al.Addresses(i)
            AddHandler zeNew.Clicked, AddressOf zeSearchElement_Clicked
            zeSearchList.Add(zeNew)
            Me.AddZoneOnTop(zeNew)
        Next
    End Sub

    Private Sub zSearch_RouteFinish(ByVal adr As GeocodedAddress) Handles zSearch.RouteFinish
        zeFinish.Address = adr
        Me.GetRoute()
    End Sub

    Private Sub zSearch_RouteStart(ByVal adr As GeocodedAddress) Handles zSearch.RouteStart
        zeStart.Address = adr
        Me.GetRoute()
    End Sub

#End Region

#Region " register "

    Public Sub ShowRegister()
        If AskForInternet() Then
            zMenu.PrioritizeEvents = False
            zMenu.DrawOnTop = False
            zMenu.Enabled = False
            If zRegister Is Nothing Then zRegister = New RegisterZone("feedback")
            zRegister.GraphicsSize = Me.GraphicsSize
            zRegister.PrioritizeEvents = True
            zRegister.gps = cfgGPS
            zRegister.version = cfgVersion

            Me.AddZone(zRegister)
        End If

        lastHash = ""
        Me.RedrawRequest()
    End Sub

    Private Sub zRegister_RegisterClosed() Handles zRegister.RegisterClosed
        RemoveZone(zRegister.Name)
        zRegister = Nothing

        lastHash = ""
        Me.RedrawRequest()
        zMenu.PrioritizeEvents = True
        zMenu.DrawOnTop = True
        zMenu.Enabled = True
    End Sub

#End Region

#Region " feedback "

    Public Sub ShowFeedback()
        If AskForInternet() Then
            zMenu.PrioritizeEvents = False
            zMenu.DrawOnTop = False
            zMenu.Enabled = False
            If zFeedback Is Nothing Then zFeedback = New FeedbackZone("feedback")
            zFeedback.GraphicsSize = Me.GraphicsSize
            zFeedback.PrioritizeEvents = True

            Me.AddZone(zFeedback)
        End If

        lastHash = ""
        Me.RedrawRequest()
    End Sub

    Private Sub fbWorker_GotFeedbackResponse(ByVal txt As String) Handles fbWorker.GotFeedbackResponse
        MsgBox(String.Concat(Trans.map.messages.robert, vbNewLine, txt), 64, Trans.map.messages.answer)
    End Sub

    Private Sub zFeedback_FeedbackClosed() Handles zFeedback.FeedbackClosed
        RemoveZone(zFeedback.Name)
        zFeedback = Nothing
        lastHash = ""
        Me.RedrawRequest()
        zMenu.PrioritizeEvents = True
        zMenu.DrawOnTop = True
        zMenu.Enabled = True
    End Sub

    Private Sub zFeedback_SendFeedback(ByVal str As String) Handles zFeedback.SendFeedback
        If AskForInternet() Then
            fbWorker.SendFeedback(str)
            MsgBox(Trans.map.messages.fbsent, 64, Trans.map.messages.feedback)
        End If
    End Sub

#End Region

#Region " menu & map config "

    Private Sub zMenu_ButtonClicked(ByVal sender As ButtonZone) Handles zMenu.ButtonClicked
        zMenu.Visible = False
        If sender.Name = "msearch" Then
            ShowSearch()
        End If

        If sender.Name = "mmin" Then
            MainForm.Minimize()
        End If

        If sender.Name = "mmaps" Then
            ShowMaps()
        End If

        If sender.Name = "mabout" Then
            ShowAbout(cfgVersion)
        End If

        If sender.Name = "msettings" Then
            ShowSettings()
        End If

        If sender.Name = "mexit" Then
            RaiseEvent ExitRequest()
        End If
    End Sub

    Private Sub zMenu_CheckButtonChanged(ByVal sender As CheckButtonZone) Handles zMenu.CheckButtonChanged
        If sender.Name = "mcontrols" And sender.Checked <> cfgControls Then
            ShowControls(sender.Checked)
        End If

        If sender.Name = "minfo" Then
            ShowStatus(sender.Checked)
        End If
    End Sub

    Private Sub updateStatusText(ByVal c As Coordinates)
        Me.zStatus.Text = New StringBuilder

        ' The count includes queued downloads as well as running ones. "~" separates the entries
        ' of the status text.
        If myTiles.downloadThreads > 0 Then
            zStatus.Text.Append(Trans.map.status.downloading)
            zStatus.Text.Append(" (")
            zStatus.Text.Append((myTiles.downloadThreads + myTiles.queuedThreads).ToString)
            zStatus.Text.Append(")...~")
        End If

        If cfgInfo = True Then
            zStatus.Text.Append(Trans.map.status.datausage)
            zStatus.Text.Append(": ")
            zStatus.Text.Append(Helper.getReadableData(Me.totalDataUsage))
            zStatus.Text.Append("~")

            If Not rt Is Nothing And Not zeStart.Address.Coords Is Nothing And Not zeFinish.Address.Coords Is Nothing Then
                zStatus.Text.Append(Trans.map.status.route)
                zStatus.Text.Append(":~")
                zStatus.Text.Append(zeStart.Address.ToString)
                zStatus.Text.Append("~")
                zStatus.Text.Append(zeFinish.Address.ToString)
                zStatus.Text.Append("~")
                zStatus.Text.Append(Trans.map.status.distance)
                zStatus.Text.Append(": ")
                If cfgMiles Then
                    ' rt.Distance is in km. Dividing by 0.01609344 gives hundredths of a mile, and
                    ' the result is rounded and divided by 100 to keep two decimals. For example,
                    ' 10 km becomes 621.37, then 621, then 6.21 miles.
                    zStatus.Text.Append((Math.Round(CType(rt.Distance / 0.01609344, Double)) / 100).ToString)
                    zStatus.Text.Append(" ")
                    zStatus.Text.Append(Trans.general.units.miles)
                    zStatus.Text.Append("~")
                Else
                    ' This rounds to one decimal, so 12.34 km shows as 12.3.
                    zStatus.Text.Append((Math.Round(rt.Distance * 10) / 10).ToString)
                    zStatus.Text.Append(" ")
                    zStatus.Text.Append(Trans.general.units.km)
                    zStatus.Text.Append("~")
                End If
            End If
        End If

        ' Speed appears while following, which is when the follow-me button is hidden, or when the
        ' info display is on.
        If (zFollowMe.Visible = False Or cfgInfo = True) And cfgGPS Then
            If Not msGPSpos Is Nothing Then
                If msGPSpos.SpeedValid Then
                    zStatus.Text.Append(Trans.map.status.speed)
                    zStatus.Text.Append(": ")
                    If cfgMiles Then
                        ' GPS speed is in knots. 1 knot is 1.852 km/h or 1.15077945 mph, so 10
                        ' knots shows as 12 mph or 19 km/h.
                        zStatus.Text.Append(Math.Round(msGPSpos.Speed * 1.15077945).ToString)
                        zStatus.Text.Append(" ")
                        zStatus.Text.Append(Trans.general.units.mph)
                    Else
                        zStatus.Text.Append(Math.Round(msGPSpos.Speed * 1.852).ToString)
                        zStatus.Text.Append(" ")
                        zStatus.Text.Append(Trans.general.units.kmh)
                    End If
                    zStatus.Text.Append("~")
                End If
            End If
        End If
    End Sub

    Private Sub ShowMaps()
        zMenu.PrioritizeEvents = False
        zMenu.DrawOnTop = False
        zMenu.Enabled = False
        zMaps = New MapsListZone("mapslist", cMaps, cMaps.map(cfgMap).id)
        zMaps.PrioritizeEvents = True
        zMaps.DrawOnTop = True
        Me.AddZone(zMaps)
        Me.ImmediateRedrawRequest()
    End Sub

    Private Sub zMaps_MapsAdd() Handles zMaps.MapsAdd
        ShowConfigureMap(cMaps.map.Count)
    End Sub

    Private Sub zMaps_MapsClosed() Handles zMaps.MapsClosed
        RemoveZone(zMaps.Name)
        zMaps = Nothing
        lastHash = ""
        Me.RedrawRequest()
        zMenu.PrioritizeEvents = True
        zMenu.DrawOnTop = True
        zMenu.Enabled = True
    End Sub

    Private Sub zMaps_MapsConfigure(ByVal id As String) Handles zMaps.MapsConfigure
        Dim i As Int32 = -1
        Dim j As Int32
        For j = 0 To cMaps.map.Count - 1
            If cMaps.map(j).id = id Then
                i = j
            End If
        Next

        If i >= 0 Then
            ShowConfigureMap(i)
        End If
    End Sub

    Private Sub zMaps_MapsDelete(ByVal id As String) Handles zMaps.MapsDelete
        Dim i As Int32 = -1
        Dim j As Int32
        For j = 0 To cMaps.map.Count - 1
            If cMaps.map(j).id = id Then
                i = j
            End If
        Next

        ' Index 0 is never deleted, so the first map always stays as the fallback that the
        ' selection reset below relies on. Yes deletes the tile folder and the entry, No removes
        ' only the entry, and Cancel changes nothing.
        If i > 0 Then
            Dim res As MsgBoxResult = MsgBox(Trans.map.messages.delfolder, MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question, Trans.map.messages.delmaps)
            If res = MsgBoxResult.Yes Then
                System.IO.Directory.Delete(cMaps.map(i).dir, True)
            End If

            If Not res = MsgBoxResult.Cancel Then
                cMaps.map.RemoveAt(i)
                ' While the removed entry lies after the selected one, the selected index still
                ' points at the same map. Otherwise the selection falls back to the first map.
                If cfgMap < i Then
                    zMaps_MapsClosed()
                    ShowMaps()
                Else
                    cfgMap = 0

                    zMaps_MapSelected(cMaps.map(0).id)
                    ShowMaps()
                End If

                ' maps.xml is rewritten in full so that processConfig reloads the edited list on
                ' the next start.
                Dim sw As New IO.StreamWriter(IO.Path.Combine(Helper.ApplicationData, "maps.xml"))
                sw.Write(cMaps.Xml)
                sw.Flush()
                sw.Close()
            End If
        End If
    End Sub

    Private Sub zMaps_MapSelected(ByVal id As String) Handles zMaps.MapSelected
        Dim j As Int32
        For j = 0 To cMaps.map.Count - 1
            If cMaps.map(j).id = id Then
                cfgMap = j
            End If
        Next

        myTiles.Map = cMaps.map(cfgMap)
        Dim i As Int32
        ' The bitmaps belong to the previous source's tiles, so they are disposed before the new
        ' source is loaded.
        For i = 0 To BitmapList.Count - 1
            BitmapList(i).Dispose()
        Next
        BitmapList.Clear()
        TilesList.Clear()

        ' MAX_ZOOM is one below the source's maximum zoom.
        zZoom.MAX_ZOOM = cMaps.map(cfgMap).zoom.max - 1
        zZoom.lastHash = ""

        zMaps_MapsClosed()
        Me.getTiles()
    End Sub

    Private Sub ShowConfigureMap(ByVal id As Int32)
        zMaps_MapsClosed()
        zMenu.PrioritizeEvents = False
        zMenu.DrawOnTop = False
        zMenu.Enabled = False
        zConfigureMap = New ConfigureMapZone("cfgmap", cMaps, id)
        zConfigureMap.PrioritizeEvents = True
        zConfigureMap.DrawOnTop = True
        Me.AddZone(zConfigureMap)
        Me.ImmediateRedrawRequest()
    End Sub

    Private Sub zConfigureMap_ConfigureMapsCanceled() Handles zConfigureMap.ConfigureMapsCanceled
        RemoveZone(zConfigureMap.Name)
        zConfigureMap = Nothing
        lastHash = ""
        zMenu.PrioritizeEvents = True
        zMenu.DrawOnTop = True
        zMenu.Enabled = True
        ShowMaps()
    End Sub

    Private Sub zConfigureMap_MapSave(ByVal id As Int32, ByVal name As String, ByVal url As String, ByVal dir As String) Handles zConfigureMap.MapSave
        ' Any id at or beyond Count means a new map. zMaps_MapsAdd passes Count for this.
        If id >= cMaps.map.Count Then
            id = cMaps.map.Count
            Dim newMap As New Maps.mapsMap
            newMap.name = name
            newMap.url.Add(url)
            newMap.dir = dir
            ' The id is the name without spaces plus a random number from 0 to 100, so "My Map"
            ' gives for example "MyMap57".
            newMap.id = name.Replace(" ", "") + Math.Round(CType(Rnd() * 100, Single)).ToString
            newMap.zoom.max = 18
            newMap.zoom.min = 1
            cMaps.map.Add(newMap)
        Else
            cMaps.map(id).name = name
            cMaps.map(id).url(0) = url
            cMaps.map(id).dir = dir
        End If

        Dim sw As New IO.StreamWriter(IO.Path.Combine(Helper.ApplicationData, "maps.xml"))
        sw.Write(cMaps.Xml)
        sw.Flush()
        sw.Close()
        zConfigureMap_ConfigureMapsCanceled()
    End Sub

#End Region

#Region " mouse handler "

    Public Overloads Overrides Function MouseDown(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        If Not dblClicked Then
            If Not MyBase.MouseDown(button, fingers) Then

                ' Any drag shows the follow-me button. Its visibility is the flag that stops GPS
                ' and GSM fixes from recentering the map.
                If cfgGPS Or cfgGSM Then
                    zFollowMe.Visible = True
                End If


                mapMoving = True

                ' This is the distance in km between the previous press point and this one,
                ' rounded to whole metres (three decimals). It is stored before distance takes the
                ' new position.
                showDist = getDistance(pixelToCoords(distance), pixelToCoords(fingers(button).Position))
                showDist = Math.Round(showDist * 1000) / 1000
                distance = fingers(button).Position

                viewDrag = fingers(button).Position

                lastHash = ""
                Me.RedrawRequest()

                ' A touch during inertial scrolling stops the timer and fixes the map at the
                ' current view centre before the new drag starts.
                If dragTimer.Enabled Then
                    dragTimer.Enabled = False
                    dc = 0
                    dx = 0
                    dy = 0

                    Coords = New Coordinates(viewCoordsCenter)
                    getTiles(myZoom, viewCoordsCenter)
                End If
            End If
        End If

        Return True
    End Function

    Public Overloads Overrides Function MouseUp(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        If Not dblClicked Then
            If mapMoving Then
                ' A drag that left an offset continues through dragTimer, which ticks every 50 ms.
                ' A press without movement commits the view centre at once.
                If dx <> 0 Or dy <> 0 Then
                    dc = 0
                    dragTimer.Enabled = True
                    mapMoving = True
                Else
                    mapMoving = False
                    dc = 0
                    dx = 0
                    dy = 0

                    Coords = New Coordinates(viewCoordsCenter)
                    Me.disposeZoomBmp()
                    getTiles(myZoom, viewCoordsCenter)
                End If
            Else
                MyBase.MouseUp(button, fingers)
            End If
        End If
        ' Released here so that the next element tap can open an info zone. This allows at most
        ' one info zone per press.
        zInfoReleased = True
        Return True
    End Function

    Public Overloads Overrides Function DoubleClick(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        If Not MyBase.DoubleClick(button, fingers) Then
            dblClicked = True

            ' The double-tapped point becomes the new map centre.
            Coords = pixelToCoords(fingers(button).Position)

            Me.disposeZoomBmp()

            lastHash = ""
            getTiles()
        End If
        Return True
    End Function

#End Region

#Region " follow me "

    ''' <summary>
    ''' Recenters on the best known position and hides the button, which resumes following.
    ''' </summary>
    Private Sub zFollowMe_Clicked(ByVal sender As ButtonZone) Handles zFollowMe.Clicked
        setPosAndCoords()
        zFollowMe.Visible = False

        lastHash = ""
        getTiles()
    End Sub

#End Region

#Region " controls & info "

    Private Sub removeControls()
        zZoom.Visible = False
    End Sub

    Public Sub ShowStatus(ByVal s As Boolean)
        cfgInfo = s

        lastHash = ""
        Me.RedrawRequest()
    End Sub

    Public Sub ShowControls(ByVal c As Boolean)
        cfgControls = c
        If cfgControls = True Then
            Me.addControls()
        Else
            Me.removeControls()
        End If

        lastHash = ""
        Me.RedrawRequest()
    End Sub

#End Region

#Region " gps & gsm screenview "

    Private Sub Handle_GPS_GSM_Visibility()
        If cfgGPS Then
            zeGPS.Visible = True
        Else
            zeGPS.Visible = False
        End If

        If cfgGSM Then
            zeGSM.Visible = True
        Else
            zeGSM.Visible = False
        End If

        ' When both sources are on, only one marker shows: GPS if it has coordinates, otherwise
        ' GSM. Either marker is hidden while it has no coordinates.
        If zeGPS.Visible And zeGSM.Visible Then
            If Not zeGPS.Address.Coords Is Nothing Then
                zeGSM.Visible = False
            Else
                zeGPS.Visible = False
            End If

            If zeGSM.Address.Coords Is Nothing Then
                zeGSM.Visible = False
            End If
        Else
            If zeGPS.Address.Coords Is Nothing Then
                zeGPS.Visible = False
            End If

            If zeGSM.Address.Coords Is Nothing Then
                zeGSM.Visible = False
            End If
        End If

        If zeGPS.Visible Then
            zeGPS.setLocation = Me.CoordsToPixel(zeGPS.Address.Coords)

            If Not zsInfo Is Nothing Then
                ' The info zone is tied to its element by the name "zsInfo_" plus the element
                ' name. Only the element that matches fills the text.
                If zsInfo.Name = "zsInfo_" + zeGPS.Name Then
                    zsInfo.ElementZone = zeGPS.Zone
                    Dim sb As New StringBuilder
                    If cfgGPS Then
                        If Not msGPSpos Is Nothing Then
                            If msGPSpos.LatitudeValid And msGPSpos.LongitudeValid Then
                                sb.Append(Trans.map.gps.gps)
                                sb.Append(" @ ")
                                sb.Append(msGPSpos.LongitudeInDegreesMinutesSeconds.ToString)
                                sb.Append(" / ")
                                sb.Append(msGPSpos.LatitudeInDegreesMinutesSeconds.ToString)
                            Else
                                sb.Append(Trans.map.gps.position)
                            End If
                            sb.Append("~")
                            If msGPSpos.TimeValid Then
                                sb.Append(msGPSpos.Time.ToLocalTime.ToString)
                                sb.Append("~")
                            End If
                            sb.Append(Trans.map.gps.altitude)
                            sb.Append(": ")
                            If msGPSpos.SeaLevelAltitudeValid Then
                                sb.Append(msGPSpos.SeaLevelAltitude.ToString)
                                sb.Append(" ")
                                sb.Append(Trans.general.units.m)
                            Else
                                sb.Append(Trans.map.gps.notvalid)
                                sb.Append("~")
                            End If
                            sb.Append(" - ")
                            sb.Append(Trans.map.gps.heading)
                            sb.Append(": ")
                            If msGPSpos.HeadingValid Then
                                sb.Append(msGPSpos.Heading.ToString)
                                sb.Append("°~")
                            Else
                                sb.Append(Trans.map.gps.notvalid)
                                sb.Append("~")
                            End If
                            If msGPSpos.SpeedValid Then
                                sb.Append(Trans.map.status.speed)
                                sb.Append(": ")
                                If cfgMiles Then
                                    sb.Append(Math.Round(msGPSpos.Speed * 1.15077945).ToString)
                                    sb.Append(" ")
                                    sb.Append(Trans.general.units.mph)
                                Else
                                    sb.Append(Math.Round(msGPSpos.Speed * 1.852).ToString)
                                    sb.Append(" ")
                                    sb.Append(Trans.general.units.kmh)
                                End If
                                sb.Append("~")
                            End If
                        End If
                    End If


                    zsInfo.Text = sb.ToString
                End If
            End If
        End If

        If zeGSM.Visible Then
            zeGSM.setLocation = Me.CoordsToPixel(zeGSM.Address.Coords)
            ' Distance is in metres, and getPixelDistance expects km.
            zeGSM.Circle = getPixelDistance(zeGSM.Distance / 1000)

            If Not zsInfo Is Nothing Then
                If zsInfo.Name = "zsInfo_" + zeGSM.Name Then
                    zsInfo.ElementZone = zeGSM.Zone
                    Dim sb As New StringBuilder
                    If cfgGSM Then
                        sb.Append(Trans.map.gps.radius)
                        sb.Append(" ")
                        If cfgMiles Then
                            ' zeGSM.Distance is in metres. Dividing by 16.09344 and then by 100
                            ' gives miles with two decimals, so 1500 m shows as 0.93.
                            sb.Append((Math.Round(zeGSM.Distance / 16.09344) / 100).ToString)
                            sb.Append(" ")
                            sb.Append(Trans.general.units.miles)
                        Else
                            sb.Append(zeGSM.Distance.ToString)
                            sb.Append(" ")
                            sb.Append(Trans.general.units.m)
                        End If
                    End If

                    zsInfo.Text = sb.ToString
                End If
            End If
        End If
    End Sub

#End Region

#Region " Routing screenview "

    Private Sub Handle_Routing_Visibility()
        If Not zeStart.Address.Coords Is Nothing Then
            zeStart.Visible = True
            zeStart.Zone.Location = Me.CoordsToPixel(zeStart.Address.Coords)
        Else
            zeStart.Visible = False
        End If

        If Not zeFinish.Address.Coords Is Nothing Then
            zeFinish.Visible = True
            zeFinish.Zone.Location = Me.CoordsToPixel(zeFinish.Address.Coords)
        Else
            zeFinish.Visible = False
        End If
    End Sub

#End Region

#Region " search screen view "

    Private Sub Handle_Search_Results()
        Dim i As Int32
        For i = 0 To zeSearchList.Count - 1
            zeSearchList(i).setLocation = Me.CoordsToPixel(zeSearchList(i).Address.Coords)

            If Zone.Contains(zeSearchList(i).Zone.Location) Then
                zeSearchList(i).Visible = True
                If Not zsInfo Is Nothing Then
                    If zsInfo.Name = "zsInfo_" + zeSearchList(i).Name Then
                        zsInfo.ElementZone = zeSearchList(i).Zone
                    End If
                End If
            Else
                zeSearchList(i).Visible = False
            End If
        Next
    End Sub

#End Region

#Region " gps info screenview "

    Private Sub Handle_GPS_Info(ByVal c As Coordinates)
        zGpsInfo.Zone.X = 0
        zGpsInfo.Zone.Y = zZoom.Zone.Y
        ' The GPS panel sits left of the zoom control: half its X offset wide, and from its top
        ' down to the bottom of the zone.
        zGpsInfo.Zone.Width = CType(zZoom.Zone.X / 2, Int32)
        zGpsInfo.Zone.Height = Zone.Height - zGpsInfo.Zone.Y

        If Not msGPSpos Is Nothing Then
            If msGPSpos.SatelliteCountValid And msGPSpos.SatellitesInViewCountValid Then
                zGpsInfo.SetSats(msGPSpos.SatelliteCount, msGPSpos.SatellitesInViewCount)
            Else
                zGpsInfo.SetSats(0, 0)
            End If
        Else
            zGpsInfo.SetSats(0, 0)
        End If

        If cfgGPS Then
            If Not msGPSdevice Is Nothing Then
                If msGPSdevice.DeviceState = GpsServiceState.On Then
                    zGpsInfo.GpsState = True
                Else
                    zGpsInfo.GpsState = False
                End If

                If msGPSdevice.ServiceState = GpsServiceState.On Then
                    zGpsInfo.ServiceState = True
                Else
                    zGpsInfo.ServiceState = False
                End If
            End If
        End If

        If cfgGPS Then
            If c Is Nothing Then
                zGpsInfo.Fix = False
            Else
                zGpsInfo.Fix = True
            End If
        End If
    End Sub

#End Region

#Region " dynamic data handler "

    ''' <summary>
    ''' Saying Yes turns downloads on permanently, not just for this request. Style 36 is YesNo plus
    ''' Question.
    ''' </summary>
    Private Function AskForInternet() As Object
        If cfgDownloads Then
            Return True
        Else
            If MsgBox(Trans.general.messages.downloads, 36, Trans.general.messages.connection) = MsgBoxResult.Yes Then
                cfgDownloads = True
                Return True
            Else
                Return False
            End If
        End If
    End Function

#End Region

#Region " gps & gsm screen view "

    Private Sub zeGPS_Clicked(ByVal sender As GpsElement) Handles zeGPS.Clicked
        If zInfoReleased Then
            zInfoReleased = False

            If Not zsInfo Is Nothing Then
                RemoveZone(zsInfo.Name)
                zsInfo = Nothing
            End If

            zsInfo = New ElementInfoZone("zsInfo_" + sender.Name)

            AddZone(zsInfo)
            Me.ImmediateRedrawRequest()
        End If

    End Sub

    Private Sub zeGSM_Clicked(ByVal sender As GsmElement) Handles zeGSM.Clicked
        If zInfoReleased Then
            zInfoReleased = False

            If Not zsInfo Is Nothing Then
                RemoveZone(zsInfo.Name)
                zsInfo = Nothing
            End If

            zsInfo = New ElementInfoZone("zsInfo_" + sender.Name)
            AddZone(zsInfo)
            Me.ImmediateRedrawRequest()
        End If
    End Sub

#End Region

#Region " coordinate & pixel transformations "

    Private Function CoordsToPixel(ByVal c As Coordinates) As Point
        Dim pt As New Point
        ' Linear interpolation between the view corners, with Y counted down from the top
        ' latitude. For example, a top of 50, a bottom of 49 and a height of 320 put latitude 49.5
        ' at y=160. The view is treated as linear in latitude across one screen.
        pt.Y = CType(Math.Round(Zone.Height / (viewCoordsTop.Latitude - viewCoordsBottom.Latitude) * (viewCoordsTop.Latitude - c.Latitude)), Int32)
        pt.X = CType(Math.Round(Zone.Width / (viewCoordsBottom.Longitude - viewCoordsTop.Longitude) * (c.Longitude - viewCoordsTop.Longitude)), Int32)
        Return pt
    End Function

    Private Function pixelToCoords(ByVal pos As Point) As Coordinates
        Dim retX, retY As Double

        ' Inverse of CoordsToPixel. Longitude grows left to right and latitude falls top to
        ' bottom.
        retX = viewCoordsTop.Longitude + ((viewCoordsBottom.Longitude - viewCoordsTop.Longitude) / Zone.Width * pos.X)
        retY = viewCoordsTop.Latitude - ((viewCoordsTop.Latitude - viewCoordsBottom.Latitude) / Zone.Height * pos.Y)

        Return New Coordinates(retX, retY)
    End Function

    Private Function getPixelDistance(ByVal km As Double) As Size
        ' These are the view's width and height in km, measured along the top and left edges. km
        ' divided by that span, times the pixel size, gives the radius in pixels.
        Dim dx As Double = getDistance(viewCoordsTop, New Coordinates(viewCoordsBottom.Longitude, viewCoordsTop.Latitude))
        Dim dy As Double = getDistance(viewCoordsTop, New Coordinates(viewCoordsTop.Longitude, viewCoordsBottom.Latitude))

        Dim ret As Size

        ret.Width = CType(Math.Round(Zone.Width / dx * km), Int32)
        ret.Height = CType(Math.Round(Zone.Height / dy * km), Int32)

        Return ret
    End Function

    Private Function getDistance(ByVal posa As Coordinates, ByVal posb As Coordinates) As Double
        ' Haversine distance on a sphere with the mean Earth radius of 6371 km, so the result is
        ' in km. One degree of latitude gives about 111.2 km.
        Dim R As Int32 = 6371

        Dim dLat As Double = Helper.toRad(posb.Latitude) - Helper.toRad(posa.Latitude)
        Dim dLon As Double = Helper.toRad(posb.Longitude) - Helper.toRad(posa.Longitude)

        Dim A As Double = (Math.Sin(dLat / 2) * Math.Sin(dLat / 2)) + (Math.Cos(Helper.toRad(posa.Latitude)) * Math.Cos(Helper.toRad(posb.Latitude)) * Math.Sin(dLon / 2) * Math.Sin(dLon / 2))

        Dim c As Double = 2 * Math.Atan2(Math.Sqrt(A), Math.Sqrt(1 - A))
        Dim d As Double = R * c

        Return d
    End Function

    Private Sub CalculateViewCoords()
        If TilesList.Count > 0 Then

            Dim iFirstTile As Int32 = 1
            ' Slot 0 is overwritten with the first tile that has a non-empty cutout, because the
            ' view corners are taken from that tile alone. If every cutout is empty, the previous
            ' corners are kept.
            While TilesList.Count > iFirstTile And TilesList(0).Cutout.Equals(New Rectangle(0, 0, 0, 0))
                TilesList(0) = TilesList(iFirstTile)
                iFirstTile += 1
            End While

            If Not TilesList(0).Cutout.Equals(New Rectangle(0, 0, 0, 0)) Then
                ' The cutout offset minus the tile's screen position gives the view's top-left
                ' pixel in the tile's own pixel space. Adding the zone size gives the bottom-right
                ' pixel.
                Dim tlTop As Point = New Point(TilesList(0).Cutout.X - TilesList(0).viewLocation.X, TilesList(0).Cutout.Y - TilesList(0).viewLocation.Y)
                viewCoordsTop = TilesList(0).getCoords(tlTop)
                viewCoordsBottom = TilesList(0).getCoords(New Point(tlTop.X + Zone.Width, tlTop.Y + Zone.Height))
            End If
        End If

        ' The centre is the midpoint of the two corners. Drag and inertia code recenters on this
        ' value.
        viewCoordsCenter = New Coordinates((viewCoordsTop.Longitude + viewCoordsBottom.Longitude) / 2, (viewCoordsTop.Latitude + viewCoordsBottom.Latitude) / 2)
    End Sub

#End Region

#Region " tiles handler "

    Private Function getBitmapForTile(ByVal t As Tile) As TileBitmap
        Dim i As Int32
        For i = 0 To BitmapList.Count - 1
            If BitmapList(i).Filename = t.Filename Then
                Return BitmapList(i)
            End If
        Next
        Return Nothing
    End Function

    Private Sub myTiles_GotTile(ByVal filename As String) Handles myTiles.GotTile
        Dim i As Int32
        For i = 0 To BitmapList.Count - 1
            ' Every entry with this file name gets the new image. Any old image is disposed first.
            If BitmapList(i).Filename = filename Then
                If Not BitmapList(i).Image Is Nothing Then
                    BitmapList(i).Image.Dispose()
                End If
                BitmapList(i).Image = New Bitmap(filename)
                BitmapList(i).isDownloading = False
            End If
        Next
        lastHash = ""
        Me.RedrawRequest()
    End Sub

    Private Sub myTiles_Log(ByVal str As String) Handles myTiles.Log
        Me.Log(str)
    End Sub

    Public Sub getTiles()
        Me.Log(String.Concat("getTiles(", myZoom.ToString, ", ", Coords.ToString, ")"))
        getTiles(myZoom, Coords)
    End Sub


    ''' <summary>
    ''' TilesList is rebuilt with the centre tile at index 0, and the neighbours follow.
    ''' CalculateViewCoords reads the list from index 0 on.
    ''' </summary>
    Private Sub getTiles(ByVal zoom As Int32, ByVal centerCoords As Coordinates)
        Me.Log("getTiles: zoom=" + zoom.ToString + ", coords=" + centerCoords.ToString)
        Dim centerTile As Tile = New Tile(myTiles.WorldPosToTile(centerCoords, zoom), myTiles.getCenteredTileByCoords(zoom, centerCoords, Zone.Size), zoom)
        centerTile.Filename = myTiles.getCachedTile(zoom, centerTile.TileID)

        myTiles.adjustTileCutout(centerTile, Zone.Size)

        TilesList.Clear()
        TilesList.Add(centerTile)

        myTiles.getAllTiles(centerTile, TilesList, Zone.Size)

        myTiles.refreshTileBitmaps(TilesList, BitmapList, cfgDownloads)
        lastHash = ""
        Me.RedrawRequest()
    End Sub

    Private Function isGetTilesNecessary() As Boolean
        Dim tiles1 As Boolean = False
        Dim tiles2 As Boolean = False

        Dim i As Int32
        For i = 0 To TilesList.Count - 1
            If Not TilesList(i).Cutout.Equals(New Rectangle(0, 0, 0, 0)) Then
                If TilesList(i).viewLocation.X = 0 And TilesList(i).viewLocation.Y = 0 Then
                    tiles1 = True
                End If
                ' Returns False only when some visible tile sits at (0,0) and some tile reaches
                ' the right and bottom edges, meaning the screen is covered.
                If TilesList(i).viewLocation.X + TilesList(i).Cutout.Width >= Zone.Width And TilesList(i).viewLocation.Y + TilesList(i).Cutout.Height >= Zone.Height Then
                    tiles2 = True
                End If

                If tiles1 And tiles2 Then
                    Return False
                End If
            End If
        Next

        Return True
    End Function

#End Region

#Region " dispose "

    ''' <summary>
    ''' The GSM worker is a singleton. It is stopped first and then disposed.
    ''' </summary>
    Public Overrides Sub Dispose()
        MyBase.Dispose()

        dragTimer.Enabled = False
        dragTimer.Dispose()

        If Not msGPS Is Nothing Then
            If msGPS.Opened Then
                Me.Log("frmClose: closing msGPS...")
                msGPS.Close()
                Do : Application.DoEvents() : Loop Until Not msGPS.Opened
                Me.Log("frmClose: msGPS closed")
            End If
        End If

        Me.Log("frmClose: stopping msGSM")

        If msGSM.isRunning Then
            msGSM.Stopp()
        End If


        msGSM.Dispose()

        Dim i As Int32
        For i = 0 To BitmapList.Count - 1
            BitmapList(i).Dispose()
        Next
        penRed.Dispose()
        fbTimer.Enabled = False
        fbTimer.Dispose()
        GC.SuppressFinalize(Me)
    End Sub

#End Region

    ''' <summary>
    ''' Redraws so that the download and data counters in the status text stay current.
    ''' </summary>
    Private Sub myTiles_StatsChanged() Handles myTiles.StatsChanged
        Me.RedrawRequest()
    End Sub
End Class
