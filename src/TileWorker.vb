Imports System.Net
Imports System.IO
Imports System.Threading

Partial Public Class TileWorker

    ''' <summary>
    ''' Caps the number of HTTP requests in flight at once; DequeueNextDownload compares
    ''' downloadThreads against it, and any further tiles wait in TileStack until a request
    ''' finishes.
    ''' </summary>
    Private Const MAX_THREADS As Integer = 4
    ''' <summary>
    ''' Shared by every instance; BuildURL draws from it for {Y_DIGIT}, which becomes 1 or 2,
    ''' and for each "*", which becomes 0 to 3.
    ''' </summary>
    Private Shared ReadOnly rand As New Random()

    ''' <summary>
    ''' Counts requests that have been started and not yet finished. It is raised in
    ''' DequeueNextDownload and lowered when EndRequest completes or when creating a request
    ''' fails.
    ''' </summary>
    Public downloadThreads As Integer = 0
    ''' <summary>
    ''' Mirrors TileStack.Count after each dequeue attempt, so StatsChanged listeners can show
    ''' how many tiles are still waiting.
    ''' </summary>
    Public queuedThreads As Integer = 0
    Public Event Log(ByVal str As String)
    Public Event GotTile(ByVal filename As String)
    Public Event StatsChanged()
    Public Map As Maps.mapsMap
    ''' <summary>
    ''' Round-robin index into Map.url, used by getTileUrl.
    ''' </summary>
    Private mapurlcounter As Integer = 0

    Private myDataSent As Long = 0
    ''' <summary>
    ''' Total bytes of tile data read from response streams, summed chunk by chunk in
    ''' EndRequest.
    ''' </summary>
    Private myDataReceived As Long = 0

    ReadOnly Property dataSent()
        Get
            Return myDataSent
        End Get
    End Property

    ReadOnly Property dataReceived()
        Get
            Return myDataReceived
        End Get
    End Property

    Private myMainClass As MapZone

    Public Sub New(ByVal mainClass As MapZone)
        myMainClass = mainClass
    End Sub

    ''' <summary>
    ''' Indexed by xBit*2+yBit, so the four child cells map as x0y0 to q, x0y1 to t, x1y0 to r
    ''' and x1y1 to s.
    ''' </summary>
    Private ReadOnly lookup() As Char = {"q"c, "t"c, "r"c, "s"c}
    ''' <summary>
    ''' Reads the low bit of x and y once per zoom level and prepends a letter each time, so the
    ''' coarsest level ends up first; a leading "t" is then added for the root. For example,
    ''' x=1, y=0, zoom=1 gives index 2, so "r", and the result is "tr".
    ''' </summary>
    Private Function GetQuadtreeFromXYZoom(ByVal x As Integer, ByVal y As Integer, ByVal zoom As UInt32) As String
        Dim output As New System.Text.StringBuilder()
        Dim cntr As Integer
        For cntr = 0 To zoom - 1
            Dim xBit As Integer = CInt(x Mod 2)
            Dim yBit As Integer = CInt(y Mod 2)
            x = x \ 2
            y = y \ 2
            output.Insert(0, CStr(lookup(xBit * 2 + yBit)))
        Next
        output.Insert(0, "t")
        Return output.ToString()
    End Function

    ''' <summary>
    ''' Fills every placeholder the shown code knows in a server URL template for tile p at the
    ''' given zoom. Placeholders that do not appear in the template are left alone, and "*" is
    ''' replaced last with a random digit from 0 to 3.
    ''' </summary>
    Public Function BuildURL(ByVal url As String, ByVal zoom As Integer, ByVal p As Point) As String
        Dim quad As String = GetQuadtreeFromXYZoom(p.X, p.Y, CType(zoom, UInt32))
        'Microsoft quadtree
        ' go through each zoom level, starting on the left
        Dim quadcode As String = ""
        ' Walks from the highest bit down to bit 0, adding 1 for an X bit and 2 for a Y bit.
        ' For example, zoom 2 and p=(3,1) give "1" and then "3", so quadcode is "13".
        For i As Integer = zoom - 1 To 0 Step -1
            Dim mask As Integer = 1 << i
            Dim cell As Integer = 0
            If (p.X And mask) <> 0 Then
                cell = cell + 1
            End If
            If (p.Y And mask) <> 0 Then
                cell = cell + 2
            End If
            quadcode = quadcode & cell.ToString()
        Next

        url = url.Replace("{x}", p.X.ToString())
        url = url.Replace("{y}", p.Y.ToString())
        url = url.Replace("{z}", zoom.ToString())
        url = url.Replace("{X}", p.X.ToString())
        url = url.Replace("{Y}", p.Y.ToString())
        url = url.Replace("{Z}", zoom.ToString())
        url = url.Replace("{ZOOM}", zoom.ToString())
        url = url.Replace("{QUAD}", quadcode)
        ' Shifts are left-associative, so this is 2^(zoom-1) - 1 - Y. For example, zoom 3 and
        ' Y=1 give 4-1-1=2.
        url = url.Replace("{YAHOO_Y}", ((1 << zoom >> 1) - 1 - p.Y).ToString())
        url = url.Replace("{YAHOO_ZOOM}", (zoom + 1).ToString())
        url = url.Replace("{YAHOO_ZOOM_2}", (17 - zoom + 1).ToString())
        url = url.Replace("{OAM_ZOOM}", (17 - zoom).ToString())
        url = url.Replace("{GOOG_DIGIT}", ((p.X + p.Y) And 3).ToString())
        url = url.Replace("{GOOG_QUAD}", quad)
        url = url.Replace("{MS_DIGITBR}", (((p.Y And 1) << 1) + (p.X And 1) + 1).ToString())
        url = url.Replace("{MS_DIGIT}", ((((p.Y And 3) << 1) + (p.X And 1))).ToString())
        SyncLock rand
            url = url.Replace("{Y_DIGIT}", rand.Next(1, 3).ToString())
        End SyncLock
        ' The length (3X+Y) And 7 is between 0 and 7, which never exceeds the seven
        ' characters. For example, X=1 and Y=1 give 4, so "Gali".
        url = url.Replace("{GALILEO}", ("Galileo").Substring(0, ((3 * p.X + p.Y) And 7)))
        url = url.Replace("QQQQ", quad)
        url = url.Replace("XXXX", p.X.ToString())
        url = url.Replace("YYYY", p.Y.ToString())
        url = url.Replace("ZZZZ", (17 - zoom).ToString())
        url = url.Replace("{OSM_ZOOM}", zoom.ToString())
        url = url.Replace("{MS_QUADCODE}", quadcode)
        SyncLock rand
            url = url.Replace("*", rand.Next(4).ToString())
        End SyncLock
        Return url
    End Function

    ''' <summary>
    ''' Rotates through Map.url on each call. With three templates the indices run 0, 1, 2, 0,
    ''' and so on. The bounds check also resets the index if the list has shrunk.
    ''' </summary>
    Private Function getTileUrl(ByVal zoom As Integer, ByVal p As Point) As String
        If mapurlcounter >= Map.url.Count Then mapurlcounter = 0
        Dim url As String = Map.url(mapurlcounter)
        mapurlcounter = mapurlcounter + 1
        Return BuildURL(url, zoom, p)
    End Function

    ''' <summary>
    ''' Carries the request and the tile's identity through BeginGetResponse, so EndRequest
    ''' knows which file to write and how many attempts have been made.
    ''' </summary>
    Private Class RequestState
        Public request As HttpWebRequest
        Public zoom As Integer
        Public p As Point
        Public tried As Integer
    End Class

    ''' <summary>
    ''' Matches the three-argument downloadTile overload, so AddressOf in the two-argument
    ''' overload binds to that overload.
    ''' </summary>
    Private Delegate Sub downloadTileDelegate(ByVal zoom As Integer, ByVal p As Point, ByVal tried As Integer)

    ''' <summary>
    ''' Entry point for fresh downloads. It starts a new thread that queues the tile with a
    ''' tried count of 0, so the caller does not wait on the queueing and dequeue work.
    ''' </summary>
    Private Sub downloadTile(ByVal zoom As Integer, ByVal p As Point)
        Dim dta As New DownloadTileArgs()
        dta.zoom = zoom
        dta.p = p
        dta.dtDelegate = AddressOf downloadTile
        Dim downloadThread As New Thread(AddressOf dta.downloadTile)
        downloadThread.Start()
    End Sub
    ''' <summary>
    ''' Holds the arguments for the parameterless thread entry point downloadTile, which
    ''' forwards them to the delegate.
    ''' </summary>
    Private Class DownloadTileArgs
        Public zoom As Integer
        Public p As Point
        Public dtDelegate As downloadTileDelegate
        Public Sub downloadTile()
            dtDelegate.Invoke(zoom, p, 0)
        End Sub
    End Class

    Private Class QueuedTile
        Public zoom As Integer
        Public p As Point
        Public tried As Integer
        Public Sub New(ByVal zoom As Integer, ByVal p As Point, ByVal tried As Integer)
            Me.zoom = zoom
            Me.p = p
            Me.tried = tried
        End Sub
    End Class

    ''' <summary>
    ''' Used last-in first-out, so the most recently requested tiles are fetched before older
    ''' ones still waiting.
    ''' </summary>
    Private TileStack As New Stack(Of QueuedTile)

    ''' <summary>
    ''' Queues the tile and then tries to start a request at once. Retries from EndRequest come
    ''' through here too, carrying their increased tried count.
    ''' </summary>
    Private Sub downloadTile(ByVal zoom As Integer, ByVal p As Point, ByVal tried As Integer)
        RaiseEvent Log("downloadTile: " & zoom.ToString() & ", " & p.X.ToString() & ":" & p.Y.ToString())
        RaiseEvent Log("downloadThreads: " & downloadThreads.ToString())
        SyncLock TileStack
            TileStack.Push(New QueuedTile(zoom, p, tried))
        End SyncLock
        DequeueNextDownload()
    End Sub

    ''' <summary>
    ''' Starts at most one request per call. Each finished request calls back here, which keeps
    ''' up to MAX_THREADS requests running while tiles remain on the stack.
    ''' </summary>
    Private Sub DequeueNextDownload()
        ' Download threads and request callbacks come here at once; the stack, the counters and
        ' the URL rotation are only touched by one of them at a time.
        SyncLock TileStack
        If downloadThreads < MAX_THREADS AndAlso TileStack.Count > 0 Then
            Dim tile As QueuedTile = TileStack.Pop()
            downloadThreads = downloadThreads + 1
            Try
                RaiseEvent Log("creating HttpWebRequest() / downloadThreads=" & downloadThreads.ToString())
                ' getTileUrl picks the next server template, so successive tiles and retries
                ' rotate across Map.url.
                Dim request As HttpWebRequest = CType(WebRequest.Create(getTileUrl(tile.zoom, tile.p)), HttpWebRequest)
                request.UserAgent = "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.2; .NET CLR 1.0.3705;)"
                request.Headers.Add("Cache-Control", "No-Transform")
                request.Method = "GET"
                Dim myRequestState As New RequestState()
                myRequestState.request = request
                myRequestState.zoom = tile.zoom
                myRequestState.p = tile.p
                myRequestState.tried = tile.tried
                Dim result As IAsyncResult = request.BeginGetResponse(AddressOf EndRequest, myRequestState)
            Catch e1 As Exception
                RaiseEvent Log(e1.ToString.Replace(vbCrLf, " | "))
                downloadThreads = downloadThreads - 1
                DequeueNextDownload()
                RaiseEvent StatsChanged()
            End Try
        End If
        queuedThreads = TileStack.Count
        End SyncLock
        RaiseEvent StatsChanged()
    End Sub

    ''' <summary>
    ''' Runs as the BeginGetResponse callback. It writes the response body to the tile's cache
    ''' path and raises GotTile, or requeues the tile on failure. In every case it then frees
    ''' the slot and starts the next download.
    ''' </summary>
    Private Sub EndRequest(ByVal result As IAsyncResult)
        Dim myHttpWebRequest As HttpWebRequest = Nothing
        Dim myHttpWebResponse As HttpWebResponse = Nothing
        RaiseEvent Log("Tile downloaded...")
        Dim myRequestState As RequestState = CType(result.AsyncState, RequestState)
        Dim responseStream As Stream = Nothing
        Dim newFile As FileStream = Nothing
        Try
            myHttpWebRequest = myRequestState.request
            ' The zoom and x directories must already exist for the FileStream below.
            ' isTileInCache creates them when cfgDownloads is set.
            Dim filename As String = getCachedTile(myRequestState.zoom, myRequestState.p)
            myHttpWebResponse = CType(myHttpWebRequest.EndGetResponse(result), HttpWebResponse)
            responseStream = myHttpWebResponse.GetResponseStream()
            ' Deleting first avoids leaving trailing bytes from a longer, older file, because
            ' OpenOrCreate does not truncate.
            If File.Exists(filename) Then File.Delete(filename)
            newFile = New FileStream(filename, FileMode.OpenOrCreate, IO.FileAccess.Write)
            ' A VB array bound of 4096 gives 4097 bytes, and the loop copies chunks of up to
            ' that size until Read returns 0.
            Dim data(4096) As Byte
            Dim read As Integer = responseStream.Read(data, 0, data.Length)
            Do While (read > 0)
                newFile.Write(data, 0, read)
                myDataReceived += read
                read = responseStream.Read(data, 0, data.Length)
            Loop
            Helper.IdleTimerReset()
            RaiseEvent StatsChanged()
            responseStream.Close()
            newFile.Flush()
            newFile.Close()
            RaiseEvent GotTile(filename)
        Catch e As Exception
            ' Attempts are numbered 0, 1 and 2. Only the third failure is logged and
            ' abandoned; earlier ones are requeued with tried+1.
            If myRequestState.tried >= 2 Then
                RaiseEvent Log(e.ToString.Replace(vbCrLf, " | "))
            Else
                If Not myHttpWebResponse Is Nothing Then myHttpWebResponse.Close()
                If Not responseStream Is Nothing Then responseStream.Close()
                If Not newFile Is Nothing Then newFile.Close()
                downloadTile(myRequestState.zoom, myRequestState.p, myRequestState.tried + 1)
            End If
        Finally
            ' Runs after the Catch as well, so the response and stream may be closed twice on
            ' the retry path.
            If Not myHttpWebResponse Is Nothing Then myHttpWebResponse.Close()
            If Not responseStream Is Nothing Then responseStream.Close()
            If Not newFile Is Nothing Then newFile.Close()
        End Try
        ' Reached after both success and failure, so every started request gives back its slot
        ' exactly once here.
        SyncLock TileStack
            downloadThreads = downloadThreads - 1
        End SyncLock
        DequeueNextDownload()
    End Sub

    ''' <summary>
    ''' Returns False for tiles outside 0..2^zoom-1. For example, at zoom 2 valid X and Y run 0
    ''' to 3. When cfgDownloads is set it also creates the zoom and x directories, so a later
    ''' download has somewhere to be written.
    ''' </summary>
    Private Function isTileInCache(ByVal zoom As Integer, ByVal p As Point) As Boolean
        If zoom < 0 OrElse p.X < 0 OrElse p.Y < 0 OrElse p.X >= Math.Pow(2, zoom) OrElse p.Y >= Math.Pow(2, zoom) Then Return False
        If myMainClass.cfgDownloads Then
            If Not DirExistsZoom(zoom) Then Directory.CreateDirectory(Path.Combine(Map.dir, zoom.ToString()))
        Else
            If Not DirExistsZoom(zoom) Then Return False
        End If
        If myMainClass.cfgDownloads Then
            If Not DirExistsZoomX(zoom, p.X) Then Directory.CreateDirectory(Path.Combine(Map.dir, Path.Combine(zoom.ToString(), p.X.ToString())))
        Else
            If Not DirExistsZoomX(zoom, p.X) Then Return False
        End If
        Return FileExistsZoomXY(zoom, p)
    End Function

    ''' <summary>
    ''' Memo strings of "|key|" entries used to skip repeated file-system checks. They are
    ''' cleared by ResetCache whenever Map.dir differs from cacheDir.
    ''' </summary>
    Private cacheZoom As String = ""
    Private cacheZoomX As String = ""
    Private cacheZoomXY As String = ""
    Private cacheDir As String = ""

    Private Sub ResetCache()
        cacheDir = Map.dir
        cacheZoom = ""
        cacheZoomX = ""
        cacheZoomXY = ""
    End Sub

    ''' <summary>
    ''' The key is appended on the first query for a zoom, whatever Directory.Exists returns.
    ''' Any later query for the same zoom returns True without touching the disk.
    ''' </summary>
    Private Function DirExistsZoom(ByVal zoom As Integer) As Boolean
        If cacheDir <> Map.dir Then ResetCache()
        If cacheZoom.IndexOf("|" & zoom.ToString() & "|") >= 0 Then
            Return True
        Else
            cacheZoom = cacheZoom & "|" & zoom.ToString() & "|"
            Return Directory.Exists(Path.Combine(Map.dir, zoom.ToString()))
        End If
    End Function

    ''' <summary>
    ''' Same scheme as DirExistsZoom, with keys of the form "|zoom;x|".
    ''' </summary>
    Private Function DirExistsZoomX(ByVal zoom As Integer, ByVal x As Integer) As Boolean
        If cacheDir <> Map.dir Then ResetCache()
        If cacheZoomX.IndexOf("|" & zoom.ToString() & ";" & x.ToString() & "|") >= 0 Then
            Return True
        Else
            cacheZoomX = cacheZoomX & "|" & zoom.ToString() & ";" & x.ToString() & "|"
            Return Directory.Exists(Path.Combine(Map.dir, Path.Combine(zoom.ToString(), x.ToString())))
        End If
    End Function

    ''' <summary>
    ''' Only positive results are memoised, so a missing tile is rechecked on disk each time and
    ''' is found once a download has written it.
    ''' </summary>
    Private Function FileExistsZoomXY(ByVal zoom As Integer, ByVal p As Point) As Boolean
        If cacheDir <> Map.dir Then ResetCache()
        If cacheZoomXY.IndexOf("|" & zoom.ToString() & ";" & p.X.ToString() & ";" & p.Y.ToString() & "|") >= 0 Then
            Return True
        ElseIf File.Exists(getCachedTile(zoom, p)) Then
            cacheZoomXY = cacheZoomXY & "|" & zoom.ToString() & ";" & p.X.ToString() & ";" & p.Y.ToString() & "|"
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' The cache layout is Map.dir\zoom\x\y.png. EndRequest writes this same path and the
    ''' existence checks read it.
    ''' </summary>
    Public Function getCachedTile(ByVal zoom As Integer, ByVal p As Point) As String
        Return Path.Combine(Map.dir, Path.Combine(zoom.ToString(), Path.Combine(p.X.ToString(), p.Y.ToString() & ".png")))
    End Function


    ''' <summary>
    ''' Shrinks rect by 2^len, where len is the path length. Each letter at depth i then offsets
    ''' by 256/2^(i+1): L and R move down, and R and r move right. For example, str "Lr" with
    ''' width 256 gives width 64, Y+128 and X+64. The offsets are based on 256, not on
    ''' rect.Width.
    ''' </summary>
    Private Function translateMTstr(ByVal m As MatchingTile) As MatchingTile
        m.rect.Width = CInt(m.rect.Width / Math.Pow(2, m.str.Length))
        m.rect.Height = m.rect.Width

        For i As Integer = 0 To m.str.Length - 1
            If m.str(i) = "L" OrElse m.str(i) = "R" Then m.rect.Y = CInt(m.rect.Y + 256 / (Math.Pow(2, (i + 1))))
            If m.str(i) = "R" OrElse m.str(i) = "r" Then m.rect.X = CInt(m.rect.X + 256 / (Math.Pow(2, (i + 1))))
        Next

        Return m
    End Function

    ''' <summary>
    ''' Describes an ancestor tile search: the tile reached so far, its screen rectangle, and
    ''' the quadrant path taken from that ancestor down to the original tile.
    ''' </summary>
    Private Class MatchingTile
        Public zoom As Integer
        Public p As Point
        Public rect As Rectangle
        Public str As New Text.StringBuilder()
    End Class

    ''' <summary>
    ''' Climbs to parent tiles until one is cached or zoom reaches 1, prepending l (left,
    ''' upper), L (left, lower), r (right, upper) or R (right, lower) for each step. For
    ''' example, zoom 3 at (5,2) becomes "r" at zoom 2 (2,1), then "Lr" at zoom 1 (1,0). m is
    ''' modified in place.
    ''' </summary>
    Private Function searchMatchingTile(ByVal m As MatchingTile) As MatchingTile

        If isTileInCache(m.zoom, m.p) Then Return m

        Dim left As Boolean = True
        Dim up As Boolean = True

        If m.p.X Mod 2 <> 0 Then
            left = False
            m.p.X = m.p.X - 1
        End If
        If m.p.Y Mod 2 <> 0 Then
            up = False
            m.p.Y = m.p.Y - 1
        End If

        ' Both coordinates have just been made even, so the division is exact.
        m.p.X = CInt(m.p.X / 2)
        m.p.Y = CInt(m.p.Y / 2)
        m.zoom = m.zoom - 1

        If left Then
            If up Then
                m.str.Insert(0, "l")
            Else
                m.str.Insert(0, "L")
            End If
        Else
            If up Then
                m.str.Insert(0, "r")
            Else
                m.str.Insert(0, "R")
            End If
        End If

        If (m.zoom = 1) Then Return m

        Return searchMatchingTile(m)
    End Function


    ''' <summary>
    ''' Brings bmpList in line with tilesList by filename. Bitmaps no longer needed are
    ''' disposed, and missing ones are loaded from the cache. Otherwise a placeholder with a
    ''' replacement image is created, and a download starts if allowed. An exception logs and
    ''' abandons the rest of the pass.
    ''' </summary>
    Public Sub refreshTileBitmaps(ByRef tilesList As List(Of Tile), ByRef bmpList As List(Of TileBitmap), ByVal dlAllowed As Boolean)
        Try
            Dim bmpsToDel As New List(Of TileBitmap)
            Dim bmpFound As Boolean
            For t As Integer = 0 To bmpList.Count - 1
                bmpFound = False
                For tl As Integer = 0 To tilesList.Count - 1
                    If tilesList(tl).Filename = bmpList(t).Filename Then
                        bmpFound = True
                        Exit For
                    End If
                Next
                If Not bmpFound Then
                    bmpsToDel.Add(bmpList(t))
                    bmpList(t).Dispose()
                End If
            Next

            ' Removal happens after the indexed loop, because removing inside it would shift
            ' indices and skip entries.
            For d As Integer = 0 To bmpsToDel.Count - 1
                bmpList.Remove(bmpsToDel(d))
            Next

            For u As Integer = 0 To tilesList.Count - 1
                bmpFound = False
                For v As Integer = 0 To bmpList.Count - 1
                    If tilesList(u).Filename = bmpList(v).Filename Then
                        bmpFound = True
                        Exit For
                    End If
                Next
                If Not bmpFound Then
                    Dim newBmp As TileBitmap
                    If isTileInCache(tilesList(u).Zoom, tilesList(u).TileID) Then
                        ' A cached file that fails to load is deleted and treated like a
                        ' missing tile, so it is replaced by a fresh download.
                        Try
                            newBmp = New TileBitmap(getCachedTile(tilesList(u).Zoom, tilesList(u).TileID))
                        Catch e As Exception
                            File.Delete(getCachedTile(tilesList(u).Zoom, tilesList(u).TileID))
                            newBmp = New TileBitmap(getCachedTile(tilesList(u).Zoom, tilesList(u).TileID), True)
                            newBmp.Image = getReplacementTile(tilesList(u).Zoom, tilesList(u).TileID)
                            If dlAllowed Then
                                ' Only tiles inside the 0..2^zoom-1 grid are requested. Tiles
                                ' off the world edge keep just their replacement image.
                                If tilesList(u).TileID.X >= 0 AndAlso tilesList(u).TileID.Y >= 0 AndAlso tilesList(u).TileID.X < Math.Pow(2, tilesList(u).Zoom) AndAlso tilesList(u).TileID.Y < Math.Pow(2, tilesList(u).Zoom) Then
                                    newBmp.isDownloading = True
                                    downloadTile(tilesList(u).Zoom, tilesList(u).TileID)
                                End If
                            End If
                        End Try
                    Else
                        newBmp = New TileBitmap(getCachedTile(tilesList(u).Zoom, tilesList(u).TileID), True)
                        newBmp.Image = getReplacementTile(tilesList(u).Zoom, tilesList(u).TileID)
                        If dlAllowed Then
                            If tilesList(u).TileID.X >= 0 AndAlso tilesList(u).TileID.Y >= 0 AndAlso tilesList(u).TileID.X < Math.Pow(2, tilesList(u).Zoom) AndAlso tilesList(u).TileID.Y < Math.Pow(2, tilesList(u).Zoom) Then
                                newBmp.isDownloading = True
                                downloadTile(tilesList(u).Zoom, tilesList(u).TileID)
                            End If
                        End If
                    End If
                    bmpList.Add(newBmp)
                End If
            Next
        Catch exc As Exception
            RaiseEvent Log(exc.ToString.Replace(vbCrLf, " | "))
        End Try
    End Sub

    ''' <summary>
    ''' Linear scan by TileID that returns True when no tile with that ID is listed. Together
    ''' with the Top, Right, Bottom and Left links, this stops getAllTiles from revisiting a
    ''' tile.
    ''' </summary>
    Private Function noTileLikeThis(ByVal tileId As Point, ByRef tileList As List(Of Tile)) As Boolean
        Dim is1 As Boolean = True
        For t As Integer = 0 To tileList.Count - 1
            If tileList(t).TileID.Equals(tileId) Then
                Return False
            End If
        Next
        Return is1
    End Function

    ''' <summary>
    ''' Flood-fills outward from t in 256-pixel steps: north, east, south, then west. A
    ''' neighbour is added while it still overlaps the screen and is not already listed, so
    ''' tileList ends up covering scr. The recursion depth can reach the number of tiles.
    ''' </summary>
    Public Sub getAllTiles(ByRef t As Tile, ByRef tileList As List(Of Tile), ByVal scr As Size)

        Dim northTile As Tile
        Dim eastTile As Tile
        Dim southTile As Tile
        Dim westTile As Tile

        If t.Location.Y > 0 AndAlso t.Top Is Nothing Then
            If noTileLikeThis(New Point(t.TileID.X, t.TileID.Y - 1), tileList) Then
                northTile = New Tile(New Point(t.TileID.X, t.TileID.Y - 1), New Point(t.Location.X, t.Location.Y - 256), t.Zoom)
                northTile.Filename = getCachedTile(t.Zoom, northTile.TileID)
                northTile.Bottom = t
                t.Top = northTile
                adjustTileCutout(northTile, scr)
                tileList.Add(northTile)
                getAllTiles(northTile, tileList, scr)
            End If
        End If

        ' Adds an east tile only if t's right edge, Location.X+256, is still left of the
        ' screen width. For example, at width 480 a tile at X=240 gets a neighbour at 496 only
        ' if 496 < 480, which fails.
        If t.Location.X + 256 < scr.Width AndAlso t.Right Is Nothing Then
            If noTileLikeThis(New Point(t.TileID.X + 1, t.TileID.Y), tileList) Then
                eastTile = New Tile(New Point(t.TileID.X + 1, t.TileID.Y), New Point(t.Location.X + 256, t.Location.Y), t.Zoom)
                eastTile.Filename = getCachedTile(t.Zoom, eastTile.TileID)
                eastTile.Left = t
                t.Right = eastTile
                adjustTileCutout(eastTile, scr)
                tileList.Add(eastTile)
                getAllTiles(eastTile, tileList, scr)
            End If
        End If

        If t.Location.Y + 256 < scr.Height AndAlso t.Bottom Is Nothing Then
            If noTileLikeThis(New Point(t.TileID.X, t.TileID.Y + 1), tileList) Then
                southTile = New Tile(New Point(t.TileID.X, t.TileID.Y + 1), New Point(t.Location.X, t.Location.Y + 256), t.Zoom)
                southTile.Filename = getCachedTile(t.Zoom, southTile.TileID)
                southTile.Top = t
                t.Bottom = southTile
                adjustTileCutout(southTile, scr)
                tileList.Add(southTile)
                getAllTiles(southTile, tileList, scr)
            End If
        End If

        If t.Location.X > 0 AndAlso t.Left Is Nothing Then
            If noTileLikeThis(New Point(t.TileID.X - 1, t.TileID.Y), tileList) Then
                westTile = New Tile(New Point(t.TileID.X - 1, t.TileID.Y), New Point(t.Location.X - 256, t.Location.Y), t.Zoom)
                westTile.Filename = getCachedTile(t.Zoom, westTile.TileID)
                westTile.Right = t
                t.Left = westTile
                adjustTileCutout(westTile, scr)
                tileList.Add(westTile)
                getAllTiles(westTile, tileList, scr)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns the screen position for the tile that contains coords so that coords falls at
    ''' the screen centre. The point's fraction across the tile's world bounds is scaled to 256
    ''' pixels. For example, at 480x640, a point halfway across in longitude at the tile's top
    ''' edge gives (112, 320).
    ''' </summary>
    Public Function getCenteredTileByCoords(ByVal zoom As Integer, ByVal coords As Coordinates, ByVal scr As Size) As Point
        Dim ul As Coordinates
        Dim lr As Coordinates
        Dim tileID As Point
        tileID = WorldPosToTile(coords, zoom)
        ul = Helper.TileToWorldPos(tileID, zoom)
        lr = Helper.TileToWorldPos(New Point(tileID.X + 1, tileID.Y + 1), zoom)
        Return New Point(CInt(scr.Width / 2 - (256 / (lr.Longitude - ul.Longitude) * (coords.Longitude - ul.Longitude))), CInt(scr.Height / 2 - ((256 / (ul.Latitude - lr.Latitude) * (ul.Latitude - coords.Latitude)))))
    End Function

    ''' <summary>
    ''' Sets the part of the tile that lies on the screen (Cutout, in tile pixels) and where that
    ''' part is drawn (viewLocation), from the tile's screen Location. A tile entirely off the screen
    ''' gets an empty cutout. For example, a tile at (-100, 50) on a 240x320 screen shows its pixels
    ''' 100..255 across and 0..255 down, drawn at (0, 50).
    ''' </summary>
    Public Sub adjustTileCutout(ByVal t As Tile, ByVal scr As Size)
        Dim c As Rectangle = Rectangle.Intersect(New Rectangle(0, 0, 256, 256), New Rectangle(-t.Location.X, -t.Location.Y, scr.Width, scr.Height))
        If c.Width <= 0 OrElse c.Height <= 0 Then c = New Rectangle(0, 0, 0, 0)
        t.Cutout = c
        t.viewLocation = New Point(t.Location.X + c.X, t.Location.Y + c.Y)
    End Sub

    ''' <summary>
    ''' Stands in for a tile that is not in the cache: the matching part of the nearest cached tile
    ''' of a lower zoom, enlarged to 256x256, or a light gray tile when there is none.
    ''' </summary>
    Private Function getReplacementTile(ByVal zoom As Integer, ByVal tileId As Point) As Bitmap
        Dim bmp As New Bitmap(256, 256)
        Using gr As Graphics = Graphics.FromImage(bmp)
            gr.Clear(Color.LightGray)
            Try
                Dim m As New MatchingTile()
                m.zoom = zoom
                m.p = tileId
                m.rect = New Rectangle(0, 0, 256, 256)
                If zoom > 1 Then m = searchMatchingTile(m)
                If m.str.Length > 0 AndAlso isTileInCache(m.zoom, m.p) Then
                    m = translateMTstr(m)
                    Using parent As New Bitmap(New MemoryStream(File.ReadAllBytes(getCachedTile(m.zoom, m.p))))
                        gr.DrawImage(parent, New Rectangle(0, 0, 256, 256), m.rect, GraphicsUnit.Pixel)
                    End Using
                End If
            Catch ex As Exception
                RaiseEvent Log(ex.ToString.Replace(vbCrLf, " | "))
            End Try
        End Using
        Return bmp
    End Function

    Public Function WorldPosToTile(ByRef coords As Coordinates, ByVal zoom As Integer) As Point
        Dim tileID As New Point()
        Dim newCoords As Coordinates
        If coords.Latitude >= 90 Then
            newCoords = coords
            newCoords.Latitude = newCoords.Latitude - 90
        End If
        If coords.Latitude <= -90 Then
            newCoords = coords
            newCoords.Latitude = newCoords.Latitude + 90
        End If
        If coords.Longitude >= 180 Then
            newCoords = coords
            newCoords.Longitude = newCoords.Longitude - 360
        End If
        If coords.Longitude < -180 Then
            newCoords = coords
            newCoords.Longitude = newCoords.Longitude + 360
        End If
        ' Uses the Web Mercator tile formula on the original coords. For example, zoom 1 with
        ' longitude 0 gives X=1, and latitude 0 gives (1-0)/2*2, so Y=1.
        tileID.X = CInt(Math.Floor(((coords.Longitude + 180) / 360) * Math.Pow(2, zoom)))
        tileID.Y = CInt(Math.Floor(((1 - Math.Log(Math.Tan(coords.Latitude * Math.PI / 180) + 1 / Math.Cos(coords.Latitude * Math.PI / 180)) / Math.PI) / 2) * Math.Pow(2, (zoom))))
        Return tileID
    End Function

End Class
