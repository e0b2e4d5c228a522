Imports System.Threading
Imports System.Text
Imports System.Net
Imports System.IO
Partial Public Class TileWorker
    ReadOnly lookup As Char() = {"q", "t", "r", "s"}

    Private Shared ReadOnly rand As Random = New Random()
    Public ReadOnly Property dataSent()
        Get
            Return myDataSent
        End Get
    End Property
    Public ReadOnly Property dataReceived()
        Get
            Return myDataReceived
        End Get
    End Property

    Private Function GetQuadtreeFromXYZoom(ByVal x As Integer, ByVal y As Integer, ByVal zoom As UInteger) As String
        Dim quadstring As StringBuilder = New StringBuilder()

        ' The lookup index is 2 * (x Mod 2) + (y Mod 2). Each new character goes in front, and "t"
        ' is prefixed after the loop.
        For i As Integer = 0 To zoom - 1
            Dim v1 As Integer = x Mod 2
            Dim v2 As Integer = y Mod 2
            x = x \ 2
            y = y \ 2
            quadstring.Insert(0, lookup(v1 * 2 + v2))
        Next
        quadstring.Insert(0, "t")
        Return quadstring.ToString()

    End Function
    Public Function BuildURL(ByVal url As String, ByVal zoom As Integer, ByVal p As Point) As String
        Dim quad = GetQuadtreeFromXYZoom(p.X, p.Y, zoom)
        Dim msvecphoto As String = ""
        Dim i As Integer
        ' One base-4 digit per zoom level, most significant first, each being 2 * (Y bit) + (X
        ' bit). For example zoom 2, X 1, Y 2 gives "21".
        For i = zoom - 1 To 0 Step -1
            msvecphoto = msvecphoto & CType((((p.Y >> i) And 1) << 1) + ((p.X >> i) And 1), Integer).ToString
        Next i

        url = url.Replace("{x}", p.X.ToString)
        url = url.Replace("{y}", p.Y.ToString)
        url = url.Replace("{z}", zoom.ToString)
        url = url.Replace("{X}", p.X.ToString)
        url = url.Replace("{Y}", p.Y.ToString)
        url = url.Replace("{Z}", zoom.ToString)
        url = url.Replace("{ZOOM}", zoom.ToString)
        url = url.Replace("{QUAD}", msvecphoto)
        ' Counts rows from the bottom half-grid. At zoom 3, Y 0 becomes 3.
        url = url.Replace("{YAHOO_Y}", (((1 << (zoom)) >> 1) - 1 - p.Y).ToString)
        url = url.Replace("{YAHOO_ZOOM}", (zoom + 1).ToString)
        url = url.Replace("{YAHOO_ZOOM_2}", (18 - 1 - zoom + 1).ToString)
        url = url.Replace("{OAM_ZOOM}", (17 - zoom).ToString)

        ' Google Maps, custom implementation
        url = url.Replace("{GOOG_DIGIT}", ((p.X + p.Y) And (2 + 1)).ToString)
        url = url.Replace("{GOOG_QUAD}", quad)


        ' Microsoft Maps, custom implementation
        url = url.Replace("{MS_DIGITBR}", CType(((p.Y And 1) << 1) + (p.X And 1) + 1, Integer).ToString)
        url = url.Replace("{MS_DIGIT}", CType(((p.Y And 3) << 1) + (p.X And 1), Integer).ToString)

        ' Next(1, 3) excludes 3, so this is 1 or 2.
        SyncLock rand
            url = url.Replace("{Y_DIGIT}", rand.Next(1, 3).ToString)
        End SyncLock

        ' (3X + Y) And 7 is 0 to 7, never past the 7 characters of "Galileo". X 1, Y 2 gives
        ' "Galil".
        url = url.Replace("{GALILEO}", "Galileo".Substring(0, (3 * p.X + p.Y) And 7))

        url = url.Replace("QQQQ", quad)
        url = url.Replace("XXXX", p.X.ToString)
        url = url.Replace("YYYY", p.Y.ToString)
        url = url.Replace("ZZZZ", (17 - zoom).ToString)
        url = url.Replace("{OSM_ZOOM}", zoom.ToString)
        url = url.Replace("{MS_QUADCODE}", msvecphoto)
        ' Replace evaluates rand.Next once, so every "*" in the template gets the same digit, 0 to
        ' 3, for this call.
        SyncLock rand
            url = url.Replace("*", rand.Next(4).ToString)
        End SyncLock

        Return url
    End Function
    Private Function getTileUrl(ByVal zoom As Integer, ByVal p As Point) As String
        ' Reset before indexing, so a template list that shrank since the last call is not indexed
        ' past its end. Successive tiles rotate through the templates.
        If mapurlcounter >= Map.url.Count Then mapurlcounter = 0
        Dim urlTemplate As String = Map.url(mapurlcounter)
        mapurlcounter += 1
        Return BuildURL(urlTemplate, zoom, p)
    End Function
#Region "Download"
    Private Delegate Sub downloadTileDelegate(ByVal zoom As Integer, ByVal p As Point, ByVal tried As Integer)

    Private Class DownloadTileArgs
        Public zoom As Integer
        Public p As Point
        Public dtDelegate As downloadTileDelegate

        Public Sub downloadTile()
            dtDelegate(zoom, p, 0)
        End Sub
    End Class

    Private Class QueuedTile
        Public Sub New(ByVal zoom As Integer, ByVal p As Point, ByVal tried As Integer)
            Me.zoom = zoom
            Me.p = p
            Me.tried = tried
        End Sub
        Public zoom As Integer
        Public p As Point
        Public tried As Integer
    End Class
    Private Sub downloadTile(ByVal zoom As Integer, ByVal p As Point)
        Dim args As New DownloadTileArgs()
        args.zoom = zoom
        args.p = p
        args.dtDelegate = New downloadTileDelegate(AddressOf downloadTile)
        ' Each request gets its own thread, which enters the three-argument overload with tried 0.
        Dim t As New Thread(AddressOf args.downloadTile)
        t.Start()
    End Sub
    Private Sub downloadTile(ByVal zoom As Integer, ByVal p As Point, ByVal tried As Integer)
        RaiseEvent Log("downloadTile: " & zoom.ToString & ", " & p.X.ToString & ":" & p.Y.ToString)
        RaiseEvent Log("downloadThreads: " & downloadThreads.ToString)
        ' A stack, so the most recently requested tile starts first.
        SyncLock TileStack
            TileStack.Push(New QueuedTile(zoom, p, tried))
        End SyncLock
        DequeueNextDownload()
    End Sub

    Private Sub DequeueNextDownload()
        ' At most four requests are in flight; extra tiles wait on TileStack.
        Dim qt As QueuedTile = Nothing
        SyncLock TileStack
            If downloadThreads < 4 And TileStack.Count > 0 Then
                qt = TileStack.Pop
                downloadThreads += 1
            End If
        End SyncLock
        If qt IsNot Nothing Then
            Try
                RaiseEvent Log("creating HttpWebRequest() / downloadThreads=" & downloadThreads.ToString)
                Dim request As HttpWebRequest = CType(WebRequest.Create(getTileUrl(qt.zoom, qt.p)), HttpWebRequest)
                request.UserAgent = "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.2; .NET CLR 1.0.3705;)"
                request.Headers.Add("Cache-Control", "No-Transform")
                request.Method = "GET"

                Dim rs As New RequestState()
                rs.request = request
                rs.zoom = qt.zoom
                rs.p = qt.p
                rs.tried = qt.tried
                Dim result As IAsyncResult = request.BeginGetResponse(AddressOf EndRequest, rs)

            Catch e As Exception
                RaiseEvent Log(e.ToString.Replace(vbCrLf, " | "))
                ' A request that fails to start frees its slot and is dropped, not re-queued. The
                ' next waiting tile is tried instead.
                SyncLock TileStack
                    downloadThreads -= 1
                End SyncLock
                DequeueNextDownload()
                RaiseEvent StatsChanged()
            End Try
        End If

        ' Number of tiles still waiting, reported through StatsChanged.
        queuedThreads = TileStack.Count

        RaiseEvent StatsChanged()
    End Sub
    Private Class RequestState
        Public request As HttpWebRequest
        Public zoom As Integer
        Public p As Point
        Public tried As Integer
    End Class
    Private Sub EndRequest(ByVal result As IAsyncResult)
        RaiseEvent Log("Tile downloaded...")
        Dim request As HttpWebRequest = Nothing
        Dim response As HttpWebResponse = Nothing
        Dim rs As RequestState = CType(result.AsyncState, RequestState)
        Dim responseStream As Stream = Nothing
        Dim bmpFile As FileStream = Nothing
        Try
            Dim totalSize As Integer
            request = rs.request
            Dim bmpfilename As String = getCachedTile(rs.zoom, rs.p)
            response = CType(request.EndGetResponse(result), HttpWebResponse)
            responseStream = response.GetResponseStream()


            ' FileMode.CreateNew below throws if the file exists, so any old copy is removed
            ' first. The zoom and X directories come from isTileInCache, which runs before
            ' refreshTileBitmaps queues a tile.
            If File.Exists(bmpfilename) Then
                File.Delete(bmpfilename)
            End If
            bmpFile = New FileStream(bmpfilename, FileMode.CreateNew, FileAccess.Write)


            ' VB gives the upper bound, so this buffer holds 4097 bytes.
            Dim bytebuffer As Byte() = New Byte(4096) {}
            totalSize = responseStream.Read(bytebuffer, 0, bytebuffer.Length)
            While totalSize > 0
                bmpFile.Write(bytebuffer, 0, totalSize)
                myDataReceived += totalSize
                totalSize = responseStream.Read(bytebuffer, 0, bytebuffer.Length)
            End While
            Helper.IdleTimerReset()
            RaiseEvent StatsChanged()
            responseStream.Close()
            bmpFile.Flush()
            bmpFile.Close()
            RaiseEvent GotTile(bmpfilename)
        Catch e As Exception
            ' tried starts at 0, so a tile gets three attempts in all. After that the error is
            ' only logged and GotTile is not raised.
            If rs.tried < 2 Then
                If response Is Nothing = False Then response.Close()
                If responseStream Is Nothing = False Then responseStream.Close()
                If bmpFile Is Nothing = False Then bmpFile.Close()
                ' This slot is still counted while the retry is queued. So the retry starts here
                ' only if another slot is free; otherwise the DequeueNextDownload call below picks
                ' it up.
                downloadTile(rs.zoom, rs.p, rs.tried + 1)
            Else
                RaiseEvent Log(e.ToString.Replace(vbCrLf, " | "))
            End If

        Finally
            If response Is Nothing = False Then response.Close()
            If responseStream Is Nothing = False Then responseStream.Close()
            If bmpFile Is Nothing = False Then bmpFile.Close()
        End Try
        ' Runs after success and failure alike, releasing the slot taken in DequeueNextDownload.
        SyncLock TileStack
            downloadThreads -= 1
        End SyncLock

        DequeueNextDownload()


    End Sub
    Private Function isTileInCache(ByVal zoom As Integer, ByVal p As Point) As Boolean
        ' Valid tile indices run from 0 to 2^zoom - 1. Creating the zoom and X directories here is
        ' a side effect that later downloads rely on.
        If zoom >= 0 And p.X >= 0 And p.Y >= 0 And p.X < (2 ^ zoom) And p.Y < (2 ^ zoom) Then
            If DirExistsZoom(zoom) = False Then Directory.CreateDirectory(Path.Combine(Map.dir, zoom.ToString))
            If DirExistsZoomX(zoom, p.X) = False Then
                Directory.CreateDirectory(Path.Combine(Map.dir, Path.Combine(zoom.ToString, p.X.ToString)))
            End If
            Return FileExistsZoomXY(zoom, p)
        Else
            Return False
        End If
    End Function
#End Region
#Region "Caching"


    Private Sub ResetCache()
        cacheDir = Map.dir
        cacheZoom = ""
        cacheZoomX = ""
        cacheZoomXY = ""
    End Sub
    Private Function DirExistsZoom(ByVal zoom As Integer) As Boolean
        If cacheDir <> Map.dir Then ResetCache()
        ' Entries are wrapped in "|" so that zoom 1 does not match inside "|11|".
        If cacheZoom.IndexOf("|" & zoom.ToString & "|") >= 0 Then
            Return True
        Else
            ' Recorded whatever the result. isTileInCache creates the directory whenever this
            ' returns False, so the entry holds afterwards.
            cacheZoom = cacheZoom & "|" & zoom.ToString & "|"
            Return Directory.Exists(Path.Combine(Map.dir, zoom.ToString))
        End If
    End Function
    Private Function DirExistsZoomX(ByVal zoom As Integer, ByVal x As Integer) As Boolean
        If cacheDir <> Map.dir Then ResetCache()
        If cacheZoomX.IndexOf("|" & zoom.ToString & ";" & x.ToString & "|") >= 0 Then
            Return True
        Else
            cacheZoomX = cacheZoomX & "|" & zoom.ToString & ";" & x.ToString & "|"
            Return Directory.Exists(Path.Combine(Map.dir, Path.Combine(zoom.ToString, x.ToString)))
        End If
    End Function
    Private Function FileExistsZoomXY(ByVal zoom As Integer, ByVal p As Point) As Boolean
        If cacheDir <> Map.dir Then ResetCache()
        ' Only tiles found on disk are remembered, so a missing tile is checked again and shows up
        ' once downloaded.
        If cacheZoomXY.IndexOf("|" & zoom.ToString & ";" & p.X.ToString & ";" & p.Y.ToString & "|") >= 0 Then
            Return True
        Else
            If File.Exists(getCachedTile(zoom, p)) Then
                cacheZoomXY = cacheZoomXY & "|" & zoom.ToString & ";" & p.X.ToString & ";" & p.Y.ToString & "|"
                Return True
            Else
                Return False
            End If
        End If
    End Function
#End Region
    Private Class MatchingTile
        Public Sub New()
            str = New StringBuilder
        End Sub
        Public zoom As Integer
        Public p As Point
        Public rect As Rectangle
        Public str As StringBuilder
    End Class
    Private Function translateMTstr(ByVal m As MatchingTile) As MatchingTile
        Dim index As Integer

        ' Each letter halves the tile, so a string of length 2 leaves a quarter of the width.
        ' Height copies Width because tiles are square.
        m.rect.Width = m.rect.Width / (2 ^ m.str.Length)
        m.rect.Height = m.rect.Width
        For index = 0 To m.str.Length - 1
            If m.str(index) = "L" Or m.str(index) = "R" Then
                ' Uppercase letters mean the tile lay in the lower half of its parent, and "R" or
                ' "r" means the right half. str(0) is the coarsest level and moves 128 pixels, the
                ' next letter 64. For example "rL" gives X + 128 and Y + 64.
                m.rect.Y += 256 / (2 ^ (index + 1))
            End If
            If m.str(index) = "R" Or m.str(index) = "r" Then
                m.rect.X += 256 / (2 ^ (index + 1))
            End If
        Next
        Return m
    End Function
    ''' <summary>
    ''' Walks from a tile up through its parents until a cached one is found. m is changed in place
    ''' and returned.
    ''' </summary>
    Private Function searchMatchingTile(ByVal m As MatchingTile) As MatchingTile
        Dim xcase As Boolean = True
        Dim ycase As Boolean = True
        If isTileInCache(m.zoom, m.p) Then
            Return m
        Else
            If m.p.X Mod 2 <> 0 Then
                xcase = False
                m.p.X -= 1
            End If
            If m.p.Y Mod 2 <> 0 Then
                ycase = False
                m.p.Y -= 1

            End If

            ' Odd coordinates were already decremented above, so these halvings are exact and VB's
            ' rounding of "/" into an Integer never applies. For example X 7 becomes 6, then 3,
            ' the parent tile.
            m.p.X = m.p.X / 2
            m.p.Y = m.p.Y / 2
            m.zoom -= 1
            ' The letter records the quadrant the child held in its parent: "l" top-left, "r"
            ' top-right, "L" bottom-left, "R" bottom-right. Inserting at the front keeps the
            ' coarsest level first, as translateMTstr expects.
            If xcase Then
                If ycase Then
                    m.str.Insert(0, "l")
                Else
                    m.str.Insert(0, "L")
                End If
            Else
                If ycase Then
                    m.str.Insert(0, "r")
                Else
                    m.str.Insert(0, "R")
                End If
            End If

            ' The walk stops at zoom 1 even when nothing is cached there, so the returned tile is
            ' not guaranteed to be on disk.
            If m.zoom = 1 Then
                Return m
            Else
                Return searchMatchingTile(m)
            End If
        End If

    End Function
    Public Function getCachedTile(ByVal zoom As Integer, ByVal p As Point) As String
        Return Path.Combine(Map.dir, Path.Combine(zoom.ToString, Path.Combine(p.X.ToString, p.Y.ToString & ".png")))
    End Function
    Public Sub refreshTileBitmaps(ByRef tilesList As List(Of Tile), ByRef bmpList As List(Of TileBitmap), ByVal dlAllowed As Boolean)
        Dim isIn As Boolean
        ' A failure on any tile ends the whole refresh, and the remaining tiles are not processed
        ' in this call.
        Try

            Dim deleteBmps As New List(Of TileBitmap)

            For i As Integer = 0 To bmpList.Count - 1
                isIn = False
                For j As Integer = 0 To tilesList.Count - 1
                    If tilesList(j).Filename = bmpList(i).Filename Then
                        isIn = True
                        Exit For
                    End If
                Next
                If isIn = False Then
                    deleteBmps.Add(bmpList(i))
                    bmpList(i).Dispose()
                End If
            Next

            ' Removed after the scan so the indexed loop above is not disturbed.
            For i As Integer = 0 To deleteBmps.Count - 1
                bmpList.Remove(deleteBmps(i))
            Next
            For i As Integer = 0 To tilesList.Count - 1
                isIn = False
                For j As Integer = 0 To bmpList.Count - 1
                    If tilesList(i).Filename = bmpList(j).Filename Then
                        isIn = True
                        Exit For
                    End If
                Next

                If isIn = False Then
                    Dim t As TileBitmap
                    If isTileInCache(tilesList(i).Zoom, tilesList(i).TileID) Then
                        Try
                            t = New TileBitmap(getCachedTile(tilesList(i).Zoom, tilesList(i).TileID))
                        Catch ex As Exception
                            ' A cached file that fails to load is deleted and handled like a
                            ' missing tile.
                            File.Delete(getCachedTile(tilesList(i).Zoom, tilesList(i).TileID))
                            t = New TileBitmap(getCachedTile(tilesList(i).Zoom, tilesList(i).TileID), True)
                            t.Image = getReplacementTile(tilesList(i).Zoom, tilesList(i).TileID)

                            ' getAllTiles can produce tile IDs off the map, so downloads are
                            ' limited to 0 to 2^zoom - 1.
                            If (dlAllowed = True) And ((tilesList(i).TileID.X >= 0) And (tilesList(i).TileID.Y >= 0) And (tilesList(i).TileID.X < 2 ^ tilesList(i).Zoom) And (tilesList(i).TileID.Y < 2 ^ tilesList(i).Zoom)) Then
                                t.isDownloading = True
                                downloadTile(tilesList(i).Zoom, tilesList(i).TileID)
                            End If

                        End Try
                    Else
                        t = New TileBitmap(getCachedTile(tilesList(i).Zoom, tilesList(i).TileID), True)
                        t.Image = getReplacementTile(tilesList(i).Zoom, tilesList(i).TileID)

                        If (dlAllowed = True) And ((tilesList(i).TileID.X >= 0) And (tilesList(i).TileID.Y >= 0) And (tilesList(i).TileID.X < 2 ^ tilesList(i).Zoom) And (tilesList(i).TileID.Y < 2 ^ tilesList(i).Zoom)) Then
                            t.isDownloading = True
                            downloadTile(tilesList(i).Zoom, tilesList(i).TileID)
                        End If
                    End If
                    bmpList.Add(t)
                End If
            Next
        Catch gmbce As Exception
            RaiseEvent Log(gmbce.ToString.Replace(vbCrLf, " | "))
        End Try
    End Sub
    Private Function noTileLikeThis(ByVal tileId As Point, ByRef tileList As List(Of Tile)) As Boolean
        Dim ntlt As Boolean = True
        For i As Integer = 0 To tileList.Count - 1
            If tileList(i).TileID.Equals(tileId) Then
                Return False
            End If
        Next
        Return ntlt
    End Function
    Public Sub getAllTiles(ByRef t As Tile, ByRef tileList As List(Of Tile), ByVal scr As Size)
        ' Fills the screen outward from t in 256-pixel steps, linking neighbours both ways.
        ' noTileLikeThis stops the same tile ID being added twice. Recursion depth grows with the
        ' number of tiles on screen.
        If (t.Location.Y > 0) And (t.Top Is Nothing) And noTileLikeThis(New Point(t.TileID.X, t.TileID.Y - 1), tileList) Then
            Dim nt As New Tile(New Point(t.TileID.X, t.TileID.Y - 1), New Point(t.Location.X, t.Location.Y - 256), t.Zoom)
            nt.Filename = getCachedTile(t.Zoom, nt.TileID)
            nt.Bottom = t
            t.Top = nt
            adjustTileCutout(nt, scr)
            tileList.Add(nt)
            getAllTiles(nt, tileList, scr)
        End If
        If ((t.Location.X + 256) < scr.Width) And (t.Right Is Nothing) And noTileLikeThis(New Point(t.TileID.X + 1, t.TileID.Y), tileList) Then
            Dim nt As New Tile(New Point(t.TileID.X + 1, t.TileID.Y), New Point(t.Location.X + 256, t.Location.Y), t.Zoom)
            nt.Filename = getCachedTile(t.Zoom, nt.TileID)
            nt.Left = t
            t.Right = nt
            adjustTileCutout(nt, scr)
            tileList.Add(nt)
            getAllTiles(nt, tileList, scr)
        End If
        If ((t.Location.Y + 256) < scr.Height) And (t.Bottom Is Nothing) And noTileLikeThis(New Point(t.TileID.X, t.TileID.Y + 1), tileList) Then
            Dim nt As New Tile(New Point(t.TileID.X, t.TileID.Y + 1), New Point(t.Location.X, t.Location.Y + 256), t.Zoom)
            nt.Filename = getCachedTile(t.Zoom, nt.TileID)
            nt.Top = t
            t.Bottom = nt
            adjustTileCutout(nt, scr)
            tileList.Add(nt)
            getAllTiles(nt, tileList, scr)
        End If
        If (t.Location.X > 0) And (t.Left Is Nothing) And noTileLikeThis(New Point(t.TileID.X - 1, t.TileID.Y), tileList) Then
            Dim nt As New Tile(New Point(t.TileID.X - 1, t.TileID.Y), New Point(t.Location.X - 256, t.Location.Y), t.Zoom)
            nt.Filename = getCachedTile(t.Zoom, nt.TileID)
            nt.Right = t
            t.Left = nt
            adjustTileCutout(nt, scr)
            tileList.Add(nt)
            getAllTiles(nt, tileList, scr)
        End If
    End Sub
    Public Function getCenteredTileByCoords(ByVal zoom As Integer, ByVal coords As Coordinates, ByVal scr As Size) As Point
        Dim center As Point = WorldPosToTile(coords, zoom)
        Dim topleft As Coordinates = Helper.TileToWorldPos(center, zoom)
        Dim bottomright As Coordinates = Helper.TileToWorldPos(New Point(center.X + 1, center.Y + 1), zoom)
        Dim Center1 As New Point()
        ' Returns where the centre tile's top-left corner must be drawn so coords lands at the
        ' screen centre, interpolating linearly inside the tile. For example a 480-wide screen
        ' with coords a quarter of the way across gives X = 240 - 64 = 176.
        Center1.X = Math.Round((scr.Width / 2) - (256 / (bottomright.Longitude - topleft.Longitude) * (coords.Longitude - topleft.Longitude)))
        Center1.Y = Math.Round((scr.Height / 2) - (256 / (topleft.Latitude - bottomright.Latitude) * (topleft.Latitude - coords.Latitude)))

        Return Center1

    End Function
    ''' <summary>
    ''' coords is ByRef, so any wrapping below is written back to the caller's value.
    ''' </summary>
    Public Function WorldPosToTile(ByRef coords As Coordinates, ByVal zoom As Integer) As Point
        Dim tp As Point
        If coords.Latitude >= 90 Then
            coords.Latitude -= 90
        End If
        If coords.Latitude <= -90 Then
            coords.Latitude += 90
        End If
        If coords.Longitude >= 180 Then
            coords.Longitude -= 360
        End If
        If coords.Longitude < -180 Then
            coords.Longitude += 360
        End If
        ' Web Mercator tile index. Latitude 0, longitude 0 at zoom 1 gives tile (1, 1).
        tp.X = Math.Floor((coords.Longitude + 180.0) / 360.0 * 2 ^ zoom)
        tp.Y = Math.Floor((1.0 - Math.Log(Math.Tan(coords.Latitude * Math.PI / 180.0) + 1.0 / Math.Cos(coords.Latitude * Math.PI / 180.0)) / Math.PI) / 2 * 2 ^ zoom)

        Return tp
    End Function

End Class
