Imports Microsoft.WindowsCE.Forms
Imports Microsoft.Drawing.GraphicsExtension

Imports System.Xml.Serialization
Imports System.IO
Imports System.Windows.Forms

Imports ZenvoRo.Utilities

Public Class frmMain

    ''' <summary>
    ''' Compared once when the form is built. When true, createMapsFile appends the extra map
    ''' sources after the five default ones, and nothing else decides that.
    ''' </summary>
    Dim MAPHACK As Boolean = CBool(Helper.GetDeviceID = "YOUR_DEVICE_ID")
    Dim WithEvents zGUI As New ZoneGUI("main")

    Dim appVersion As Version
    Dim dbg As New DebugLog        'includes a small debugging helper class
    Dim frmResizeAllowed As Boolean = False
    Dim cfg As FileAccess = FileAccess.getInstance

    ''' <summary>
    ''' Back buffer. It is recreated in switchOrientation when the form size changes and
    ''' disposed in frmMain_Closing.
    ''' </summary>
    Dim memBmp As Bitmap           'In this module the Bitmap and Graphics will be used to
    Dim memGr As Graphics          'store and copy the current displayed data.
    Dim zMap As MapZone

    ''' <summary>
    ''' Shared by MouseDown, MouseMove, MouseUp and DoubleClick. DoubleClick gets no button from
    ''' its event, so it reuses the value left here by the last mouse event.
    ''' </summary>
    Dim ButtonID As Byte           'Indicates which mouse button (left/middle/right) is used
    ''' <summary>
    ''' Four slots, indexed 0..3 by the results of ButtonToID (None, Left, Middle, anything
    ''' else), so the size must match that mapping.
    ''' </summary>
    Dim Fingers() As MouseState = New MouseState(3) {}

    Private Declare Function ShowWindow Lib "coredll.dll" (ByVal hWnd As IntPtr, ByVal nCmdShow As Integer) As Integer
    Const SW_MINIMIZED As Integer = 6

    Private Delegate Sub refreshFormDelegate()
    Private Delegate Sub immediateRefreshFormDelegate()
    Private Delegate Sub shutdownAppDelegate()
    Private Delegate Sub hideSplashDelegate()

    Dim pcount As Integer = 0

    Public Sub New()
        InitializeComponent()
        AddHandler MyBase.Load, AddressOf frmMain_Load
    End Sub

    Public Shared Sub Main()
        Application.Run(My.Forms.frmMain)
    End Sub

    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
        'leave it empty: Remove the background painting event to avoid flickering
    End Sub

    ''' <summary>
    ''' Maps a button to an index into Fingers. Right, XButtons and any combined flags all fall
    ''' through to 3, so they share one slot.
    ''' </summary>
    Private Function ButtonToID(ByVal MouseButton As MouseButtons) As Byte
        If MouseButton = MouseButtons.None Then
            Return 0
        ElseIf MouseButton = MouseButtons.Left Then
            Return 1
        ElseIf MouseButton = MouseButtons.Middle Then
            Return 2
        Else
            Return 3
        End If
    End Function

    ''' <summary>
    ''' The form normally runs borderless, maximized and without a control box. This gives it a
    ''' normal frame before ShowWindow minimizes it. The next MouseDown puts the fullscreen
    ''' state back.
    ''' </summary>
    Public Sub Minimize()
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.WindowState = System.Windows.Forms.FormWindowState.Normal
        Me.ControlBox = True
        Me.MinimizeBox = True
        Me.MaximizeBox = True
        ShowWindow(Me.Handle, SW_MINIMIZED)
    End Sub

    ''' <summary>
    ''' Replaces ZoneGUI.Trans with the built-in English text and writes it to
    ''' languages\default.xml under ApplicationData. StreamWriter throws if the languages folder
    ''' does not already exist.
    ''' </summary>
    Private Sub generateDefaultTranslationFile()
        ZoneGUI.Trans = createTranslation()
        Dim Writer As New StreamWriter(System.IO.Path.Combine(Helper.ApplicationData, System.IO.Path.Combine("languages", "default.xml")))
        Writer.Write(ZoneGUI.Trans.Xml)
        Writer.Flush()
        Writer.Close()
    End Sub

    ''' <summary>
    ''' Counterpart of generateDefaultTranslationFile. It throws if default.xml is missing or
    ''' cannot be parsed.
    ''' </summary>
    Private Sub loadDefaultTranslationFile()
        Dim r As New StreamReader(System.IO.Path.Combine(Helper.ApplicationData, System.IO.Path.Combine("languages", "default.xml")))
        Try
            ZoneGUI.Trans = Translation.translation.FromXml(r.ReadToEnd())
        Finally
            r.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Builds the default map list. Each dir is relative ("osmcache\..."), and zSplash_Timeout
    ''' prefixes the storage card before the file is saved. zoom min/max limit the levels per
    ''' source, e.g. 1..18 for mapnik and 1..17 for osmarender.
    ''' </summary>
    Private Function createMapsFile() As Maps.maps
        Dim mapsFile As New Maps.maps
        mapsFile.version = 1
        Dim tempMap As Maps.mapsMap = New Maps.mapsMap
        ' Mapnik tiles sit directly in osmcache\, while every other source uses its own
        ' subfolder beneath it. So a cache unpacked from osmcache.zip lands where mapnik
        ' reads.
        tempMap.name = "OSM Mapnik" : tempMap.id = "mapnik" : tempMap.url.Add("http://tile.openstreetmap.org/{z}/{x}/{y}.png") : tempMap.dir = "osmcache\" : tempMap.zoom = New Maps.mapsMapZoom : tempMap.zoom.min = CByte(1) : tempMap.zoom.max = CByte(18)
        mapsFile.map.Add(tempMap)
        tempMap = New Maps.mapsMap
        tempMap.name = "OSM Osmarender" : tempMap.id = "osmarender" : tempMap.url.Add("http://a.tah.openstreetmap.org/Tiles/tile/{z}/{x}/{y}.png") : tempMap.dir = "osmcache\osmarender\" : tempMap.zoom = New Maps.mapsMapZoom : tempMap.zoom.min = CByte(1) : tempMap.zoom.max = CByte(17)
        mapsFile.map.Add(tempMap)
        tempMap = New Maps.mapsMap
        tempMap.name = "OSM Cycle Map" : tempMap.id = "cyclemap" : tempMap.url.Add("http://andy.sandbox.cloudmade.com/tiles/cycle/{z}/{x}/{y}.png") : tempMap.dir = "osmcache\cyclemap\" : tempMap.zoom = New Maps.mapsMapZoom : tempMap.zoom.min = CByte(1) : tempMap.zoom.max = CByte(18)
        mapsFile.map.Add(tempMap)
        tempMap = New Maps.mapsMap
        tempMap.name = "ÖPNV Map" : tempMap.id = "oepnvmap" : tempMap.url.Add("http://tile.xn--pnvkarte-m4a.de/tilegen/{z}/{x}/{y}.png") : tempMap.dir = "osmcache\oepnvmap\" : tempMap.zoom = New Maps.mapsMapZoom : tempMap.zoom.min = CByte(1) : tempMap.zoom.max = CByte(17)
        mapsFile.map.Add(tempMap)
        tempMap = New Maps.mapsMap
        tempMap.name = "OpenPisteMap" : tempMap.id = "openpistemap" : tempMap.url.Add("http://tiles.openpistemap.org/contours/{z}/{x}/{y}.png") : tempMap.dir = "osmcache\openpistemap\" : tempMap.zoom = New Maps.mapsMapZoom : tempMap.zoom.min = CByte(1) : tempMap.zoom.max = CByte(17)
        mapsFile.map.Add(tempMap)
        ' These sources use other placeholder names than {z}/{x}/{y} and list several mirror
        ' URLs per entry, so url is a list rather than a single string.
        If MAPHACK = True Then
            tempMap = New Maps.mapsMap
            tempMap.name = "Google Maps" : tempMap.id = "googlemaps" : tempMap.url.Add("http://mt0.google.com/vt/lyrs=m@121&hl=en&x={X}&y={Y}&z={ZOOM}&s={GALILEO}") : tempMap.url.Add("http://mt1.google.com/vt/lyrs=m@121&hl=en&x={X}&y={Y}&z={ZOOM}&s={GALILEO}") : tempMap.url.Add("http://mt2.google.com/vt/lyrs=m@121&hl=en&x={X}&y={Y}&z={ZOOM}&s={GALILEO}") : tempMap.url.Add("http://mt3.google.com/vt/lyrs=m@121&hl=en&x={X}&y={Y}&z={ZOOM}&s={GALILEO}") : tempMap.dir = "osmcache\googlemaps\" : tempMap.zoom = New Maps.mapsMapZoom : tempMap.zoom.min = CByte(1) : tempMap.zoom.max = CByte(18)
            mapsFile.map.Add(tempMap)
            tempMap = New Maps.mapsMap
            tempMap.name = "Google Sat" : tempMap.id = "googlesat" : tempMap.url.Add("http://khm0.google.com/kh/v=58&x={X}&y={Y}&z={ZOOM}&s={GALILEO}") : tempMap.url.Add("http://khm1.google.com/kh/v=58&x={X}&y={Y}&z={ZOOM}&s={GALILEO}") : tempMap.url.Add("http://khm2.google.com/kh/v=58&x={X}&y={Y}&z={ZOOM}&s={GALILEO}") : tempMap.url.Add("http://khm3.google.com/kh/v=58&x={X}&y={Y}&z={ZOOM}&s={GALILEO}") : tempMap.dir = "osmcache\googlesat\" : tempMap.zoom = New Maps.mapsMapZoom : tempMap.zoom.min = CByte(1) : tempMap.zoom.max = CByte(18)
            mapsFile.map.Add(tempMap)
            tempMap = New Maps.mapsMap
            tempMap.name = "Google Terrain" : tempMap.id = "googleter" : tempMap.url.Add("http://mt0.google.com/vt/lyrs=t@108,r@121&hl=en&x={X}&y={Y}&z={ZOOM}&s={GALILEO}") : tempMap.url.Add("http://mt1.google.com/vt/lyrs=t@108,r@121&hl=en&x={X}&y={Y}&z={ZOOM}&s={GALILEO}") : tempMap.url.Add("http://mt2.google.com/vt/lyrs=t@108,r@121&hl=en&x={X}&y={Y}&z={ZOOM}&s={GALILEO}") : tempMap.url.Add("http://mt3.google.com/vt/lyrs=t@108,r@121&hl=en&x={X}&y={Y}&z={ZOOM}&s={GALILEO}") : tempMap.dir = "osmcache\googleter\" : tempMap.zoom = New Maps.mapsMapZoom : tempMap.zoom.min = CByte(1) : tempMap.zoom.max = CByte(15)
            mapsFile.map.Add(tempMap)
            tempMap = New Maps.mapsMap
            tempMap.name = "Microsoft Maps" : tempMap.id = "msmaps" : tempMap.url.Add("http://ecn.t{MS_DIGIT}.tiles.virtualearth.net/tiles/r{QUAD}.png?g=441&mkt=en-us&n=z") : tempMap.dir = "osmcache\msmaps\" : tempMap.zoom = New Maps.mapsMapZoom : tempMap.zoom.min = CByte(1) : tempMap.zoom.max = CByte(18)
            mapsFile.map.Add(tempMap)
            tempMap = New Maps.mapsMap
            tempMap.name = "Microsoft Sat" : tempMap.id = "mssat" : tempMap.url.Add("http://ecn.t{MS_DIGIT}.tiles.virtualearth.net/tiles/a{QUAD}.png?g=441&mkt=en-us&n=z") : tempMap.dir = "osmcache\mssat\" : tempMap.zoom = New Maps.mapsMapZoom : tempMap.zoom.min = CByte(1) : tempMap.zoom.max = CByte(18)
            mapsFile.map.Add(tempMap)
            tempMap = New Maps.mapsMap
            tempMap.name = "Microsoft Terrain" : tempMap.id = "mster" : tempMap.url.Add("http://ecn.t{MS_DIGIT}.tiles.virtualearth.net/tiles/r{QUAD}.png?g=441&mkt=en-us&shading=hill&n=z") : tempMap.dir = "osmcache\mster\" : tempMap.zoom = New Maps.mapsMapZoom : tempMap.zoom.min = CByte(1) : tempMap.zoom.max = CByte(18)
            mapsFile.map.Add(tempMap)
            tempMap = New Maps.mapsMap
            tempMap.name = "Microsoft Hybrid" : tempMap.id = "mshybrid" : tempMap.url.Add("http://ecn.t{MS_DIGIT}.tiles.virtualearth.net/tiles/h{QUAD}.png?g=441&mkt=en-us&n=z") : tempMap.dir = "osmcache\mshybrid\" : tempMap.zoom = New Maps.mapsMapZoom : tempMap.zoom.min = CByte(1) : tempMap.zoom.max = CByte(18)
            mapsFile.map.Add(tempMap)
            tempMap = New Maps.mapsMap
            tempMap.name = "Yahoo Maps" : tempMap.id = "yahoomap" : tempMap.url.Add("http://maps{Y_DIGIT}.yimg.com/hx/tl?v=4.3&.intl=en&x={X}&y={YAHOO_Y}&z={YAHOO_ZOOM}&r=1") : tempMap.dir = "osmcache\yahoomap\" : tempMap.zoom = New Maps.mapsMapZoom : tempMap.zoom.min = CByte(1) : tempMap.zoom.max = CByte(18)
            mapsFile.map.Add(tempMap)
            tempMap = New Maps.mapsMap
            tempMap.name = "Yahoo Sat" : tempMap.id = "yahoosat" : tempMap.url.Add("http://maps{Y_DIGIT}.yimg.com/ae/ximg?v=1.9&t=a&s=256&.intl=en&x={X}&y={YAHOO_Y}&z={YAHOO_ZOOM}&r=1") : tempMap.dir = "osmcache\yahoosat\" : tempMap.zoom = New Maps.mapsMapZoom : tempMap.zoom.min = CByte(1) : tempMap.zoom.max = CByte(18)
            mapsFile.map.Add(tempMap)
            tempMap = New Maps.mapsMap
            tempMap.name = "Yahoo Hyb" : tempMap.id = "yahoohyb" : tempMap.url.Add("http://maps{Y_DIGIT}.yimg.com/hx/tl?v=4.3&t=h&.intl=en&x={X}&y={YAHOO_Y}&z={YAHOO_ZOOM}&r=1") : tempMap.dir = "osmcache\yahoohyb\" : tempMap.zoom = New Maps.mapsMapZoom : tempMap.zoom.min = CByte(1) : tempMap.zoom.max = CByte(18)
            mapsFile.map.Add(tempMap)
        End If
        Return mapsFile
    End Function

    Private Sub Log(ByVal str As String)
    End Sub

#Region " ZenvoRo Specific Functions "

    ''' <summary>
    ''' Runs once when the splash zone times out. The whole setup block runs only when the
    ''' chosen card differs from the saved "storage" value, which covers first start and
    ''' switching storage.
    ''' </summary>
    Private Sub zSplash_Timeout(ByVal sender As SplashZone)
        Log("splashTimer_Tick()")
        sender.gStatus.Clear()
        If sender.card <> cfg.Load("storage") Then
            ' The question asks whether to turn downloads off, so Yes stores downloads =
            ' False.
            Dim downloads_bool As MsgBoxResult = MsgBox(ZoneGUI.Trans.mainform.messages.internet, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, ZoneGUI.Trans.general.messages.connection)
            If downloads_bool = MsgBoxResult.Yes Then
                cfg.Save("downloads", False)
            Else
                cfg.Save("downloads", True)
            End If
            cfg.Save("storage", sender.card)

            ' The zip is unpacked only when osmcache is newly created, so an existing cache is
            ' never overwritten by it.
            If Not IO.Directory.Exists(System.IO.Path.Combine(sender.card, "osmcache")) Then
                sender.gStatus.Add(ZoneGUI.Trans.mainform.messages.osmcache)
                sender.lastHash = ""
                ' Refresh paints synchronously, so each status line appears before the
                ' blocking directory, zip and file work that follows.
                immediateRefreshForm()
                IO.Directory.CreateDirectory(System.IO.Path.Combine(sender.card, "osmcache"))
                sender.gStatus.AddLine(ZoneGUI.Trans.mainform.messages.ok)
                sender.lastHash = ""
                immediateRefreshForm()

                If System.IO.File.Exists(System.IO.Path.Combine(Helper.ApplicationPath, "osmcache.zip")) Then
                    sender.gStatus.Add(ZoneGUI.Trans.mainform.messages.unpacking)
                    sender.lastHash = ""
                    immediateRefreshForm()

                    Dim fz As New ICSharpCode.SharpZipLib.Zip.FastZip
                    ' Keeps the empty folders from the archive, so each source's subfolder
                    ' exists even if it holds no tiles yet.
                    fz.CreateEmptyDirectories = True
                    fz.ExtractZip(Path.Combine(Helper.ApplicationPath, "osmcache.zip"), Path.Combine(sender.card, "osmcache\"), "")

                    sender.gStatus.AddLine(ZoneGUI.Trans.mainform.messages.ok)
                    sender.lastHash = ""
                    immediateRefreshForm()
                End If
                ' A freshly created cache always starts on the mapnik source.
                cfg.Save("map", "mapnik")
            End If
            ' A maps.xml left in the cache folder is moved to ApplicationData, which is the
            ' only place checked below; it replaces a maps.xml already there.
            If IO.File.Exists(System.IO.Path.Combine(sender.card, System.IO.Path.Combine("osmcache", "maps.xml"))) Then
                If File.Exists(Path.Combine(Helper.ApplicationData, "maps.xml")) Then File.Delete(Path.Combine(Helper.ApplicationData, "maps.xml"))
                IO.File.Move(System.IO.Path.Combine(sender.card, System.IO.Path.Combine("osmcache", "maps.xml")), Path.Combine(Helper.ApplicationData, "maps.xml"))
            End If
            ' Generated only when no maps.xml exists, so an existing list is kept unchanged.
            If Not File.Exists(Path.Combine(Helper.ApplicationData, "maps.xml")) Then
                sender.gStatus.Add(ZoneGUI.Trans.mainform.messages.maps)
                sender.lastHash = ""
                immediateRefreshForm()
                Dim mapsFile As Maps.maps = createMapsFile()
                For i As Integer = 0 To mapsFile.map.Count - 1
                    ' Only dirs that start with "osmcache" count as relative and get the card
                    ' prepended by plain concatenation. For example, card "\Storage Card\"
                    ' plus "osmcache\cyclemap\" gives "\Storage Card\osmcache\cyclemap\". A
                    ' card value without a trailing backslash would run the two together.
                    If mapsFile.map(i).dir.IndexOf("osmcache") = 0 Then
                        mapsFile.map(i).dir = sender.card & mapsFile.map(i).dir
                    End If
                    ' Every stored dir ends with a backslash after this loop.
                    If mapsFile.map(i).dir.Substring(mapsFile.map(i).dir.Length - 1) <> "\" Then mapsFile.map(i).dir += "\"
                Next i
                Dim Writer As New StreamWriter(Path.Combine(Helper.ApplicationData, "maps.xml"))
                Writer.Write(mapsFile.Xml)
                Writer.Flush()
                Writer.Close()
                sender.gStatus.AddLine(ZoneGUI.Trans.mainform.messages.ok)
                sender.lastHash = ""
                immediateRefreshForm()
                cfg.Save("map", "mapnik")
            End If
        End If
        ' Reached on every start, whether or not setup ran.
        sender.gStatus.Add(ZoneGUI.Trans.mainform.messages.loading)
        sender.lastHash = ""
        refreshForm()
        ' The splash zone is removed by its Name after the last status update.
        zGUI.RemoveZone(sender.Name)
        hideSplash()
        Log("startTimer_Tick() Leaving...")
    End Sub

#End Region

#Region " Generic Functions to be called from MainForm "

    ''' <summary>
    ''' Does nothing until frmResizeAllowed is true. memBmp is rebuilt only when the form size
    ''' changes, e.g. rotating 240x320 to 320x240, and the old bitmap is disposed first.
    ''' screenWidth and screenHeight are set before zMap.getTiles runs.
    ''' </summary>
    Private Sub switchOrientation()
        If frmResizeAllowed = True Then
            If Not memBmp Is Nothing Then
                If Not (memBmp.Width = Me.Width And memBmp.Height = Me.Height) Then
                    Log("switchOrientation(): changing memBmp resolution.")
                    memBmp.Dispose()
                    memBmp = New Bitmap(Me.Width, Me.Height)
                End If
            Else
                Log("switchOrientation(): creating memBmp!")
                memBmp = New Bitmap(Me.Width, Me.Height)
            End If
            screenWidth = Me.Width
            screenHeight = Me.Height
            If Not zMap Is Nothing Then zMap.getTiles()
            Log("switchOrientation() Leaving...")
            Me.Invalidate()
        End If
    End Sub

    Private Sub frmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Zone size follows every resize, even while switchOrientation is still gated off.
        zGUI.GraphicsSize = New Size(Me.Width, Me.Height)
        switchOrientation()
    End Sub

    ''' <summary>
    ''' Can be called from any thread. Off the UI thread it re-queues itself with BeginInvoke
    ''' and returns at once. DoEvents lets pending messages run before Close.
    ''' </summary>
    Private Sub shutdownApp()
        If Me.InvokeRequired Then
            Me.BeginInvoke(New shutdownAppDelegate(AddressOf shutdownApp))
        Else
            Application.DoEvents()
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' zMap.updateConfig runs first and cfg.saveConfig runs last, after the zones and the debug
    ''' log are disposed.
    ''' </summary>
    Private Sub frmMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Log("frmClose: closing app.")
        If Not zMap Is Nothing Then
            zMap.updateConfig()
        End If
        zGUI.Dispose()
        Application.DoEvents()
        Log("Disposing the rest...Bye!")
        memBmp.Dispose()
        dbg.Dispose()
        cfg.saveConfig()
    End Sub

    ''' <summary>
    ''' Invalidate only queues a paint. From a worker thread the call is marshalled with
    ''' BeginInvoke, so it returns before anything is drawn.
    ''' </summary>
    Private Sub refreshForm()
        If Me.InvokeRequired Then
            Me.BeginInvoke(New refreshFormDelegate(AddressOf refreshForm))
        Else
            Me.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' Same marshalling as refreshForm, but Refresh paints at once when already on the UI
    ''' thread.
    ''' </summary>
    Private Sub immediateRefreshForm()
        If Me.InvokeRequired Then
            Me.BeginInvoke(New immediateRefreshFormDelegate(AddressOf immediateRefreshForm))
        Else
            Me.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Renders all zones into memBmp and copies it to the screen in one step. Together with the
    ''' empty OnPaintBackground this avoids flicker. Out-of-memory is shown to the user and
    ''' rethrown. Other render errors are only logged, and whatever is in the buffer is still
    ''' copied.
    ''' </summary>
    Private Sub frmMain_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Log("frmPaint: IdleTimerReset()")
        ' Every paint resets the idle timer.
        Helper.IdleTimerReset()
        memGr = Graphics.FromImage(memBmp)
        Try
            zGUI.Render(memGr, memBmp)
        Catch ex As System.OutOfMemoryException
            Memory.showMemoryMessage(ZoneGUI.Trans.mainform.messages.memory)
            Log("There is not enough memory to start this application.")
            memGr.Dispose()
            Throw New System.OutOfMemoryException
        Catch ex As Exception
            Log("Render-Exception: " & ex.ToString)
        End Try
        Try
            CopyGraphics(memGr, e.Graphics, Me.Width, Me.Height)
            Log("...Leaving outer Paint()")
        Catch ex As Exception
        Finally
            memGr.Dispose()
        End Try
    End Sub

#End Region

#Region " Mouse and Keybard Functions "

    ''' <summary>
    ''' A touch after Minimize restores the borderless, maximized fullscreen state.
    ''' </summary>
    Private Sub frmMain_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        If Me.ControlBox = True Then Me.ControlBox = False
        If Me.FormBorderStyle <> Windows.Forms.FormBorderStyle.None Then Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        If Me.MinimizeBox = True Then Me.MinimizeBox = False
        If Me.WindowState <> FormWindowState.Maximized Then Me.WindowState = FormWindowState.Maximized

        ' ButtonID keeps this value after the event, which frmMain_DoubleClick relies on.
        ButtonID = ButtonToID(e.Button)

        With Fingers(ButtonID)
            .Position.X = e.X
            .Position.Y = e.Y
            .MouseDown = True
        End With

        ' The whole Fingers array is passed, so zones see the stored state of every button,
        ' not just this one.
        zGUI.MouseDown(ButtonID, Fingers)
    End Sub

    Private Sub frmMain_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        ButtonID = ButtonToID(e.Button)

        With Fingers(ButtonID)
            .Position.X = e.X
            .Position.Y = e.Y
            .MouseDown = True
        End With

        zGUI.MouseMove(ButtonID, Fingers)
    End Sub

    Private Sub frmMain_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp
        ButtonID = ButtonToID(e.Button)

        With Fingers(ButtonID)
            .Position.X = e.X
            .Position.Y = e.Y
            .MouseDown = False
        End With

        zGUI.MouseUp(ButtonID, Fingers)
    End Sub

    ''' <summary>
    ''' KeyPreview is set in the designer, so keys reach here even when a child control has
    ''' focus.
    ''' </summary>
    Private Sub frmMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        zGUI.KeyDown(e.KeyCode)
    End Sub


    Private Sub frmMain_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.DoubleClick
        zGUI.DoubleClick(ButtonID, Fingers)
    End Sub


#End Region

#Region " GUI Interface Handling "

    Private Sub zGUI_ImmediateRedraw() Handles zGUI.ImmediateRedraw
        immediateRefreshForm()
    End Sub

    Private Sub zGUI_Logging(ByVal str As String) Handles zGUI.Logging
        Log(str)
    End Sub

    Private Sub zGUI_Redraw() Handles zGUI.Redraw
        refreshForm()
    End Sub

    ''' <summary>
    ''' The route menu items do nothing while zMap is Nothing.
    ''' </summary>
    Private Sub cntRStart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cntRStart.Click
        If Not zMap Is Nothing Then
            zMap.setStartRoute()
        End If
    End Sub

    Private Sub cntRFinish_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cntRFinish.Click
        If Not zMap Is Nothing Then
            zMap.setFinishRoute()
        End If
    End Sub

    Private Sub cntClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cntClear.Click
        If Not zMap Is Nothing Then
            zMap.ClearRoute()
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Source of the default.xml written by generateDefaultTranslationFile. The
    ''' mainform.contextmenu texts match the designer's menu captions.
    ''' </summary>
    Private Function createTranslation() As Translation.translation
        Dim translationFile As New Translation.translation
        translationFile.version = 1
        translationFile.ommversion = 1.4D
        translationFile.language = "English"
        translationFile.filename = "english"
        translationFile.author = "Jan Novak"
        translationFile.mainform.contextmenu.start = "Set Start"
        translationFile.mainform.contextmenu.finish = "Set Finish"
        translationFile.mainform.contextmenu.clear = "Clear Route"
        translationFile.mainform.messages.debug = "Debug Version started! This version is for debugging reasons only!"
        translationFile.mainform.messages.memory = "There is not enough memory for this application. Free Memory: "
        translationFile.mainform.messages.version = "Version"
        translationFile.mainform.messages.internet = "ZenvoRo uses your phone's internet connection to download map tiles that are not cached and other services. To avoid high connection costs you can disallow the download. Do you want to turn off automatic downloading?"
        translationFile.mainform.messages.osmcache = "Creating osmcache folder..."
        translationFile.mainform.messages.ok = "OK"
        translationFile.mainform.messages.unpacking = "Unpacking osmcache.zip..."
        translationFile.mainform.messages.maps = "Creating maps.xml..."
        translationFile.mainform.messages.loading = "Loading map..."
        translationFile.general.messages.downloads = "This feature is only available with an internet connection. Do you want to allow downloads?"
        translationFile.general.messages.connection = "Internet Connections"
        translationFile.general.messages.error = "Sorry, an error occured!"
        translationFile.general.messages.register = "Please donate and register your copy to be able to use all features of ZenvoRo."
        translationFile.general.labels.close = "Close"
        translationFile.general.labels.save = "Save"
        translationFile.general.labels.cancel = "Cancel"
        translationFile.general.labels.send = "Send"
        translationFile.general.labels.add = "Add"
        translationFile.general.labels.search = "Search"
        translationFile.general.labels.update = "Update"
        translationFile.general.labels.select = "Select"
        translationFile.general.units.miles = "miles"
        translationFile.general.units.km = "km"
        translationFile.general.units.m = "m"
        translationFile.general.units.mph = "mph"
        translationFile.general.units.kmh = "km/h"
        translationFile.general.units.mi = "mi"
        translationFile.general.units.yd = "yd"
        translationFile.about.feedback = "Send Feedback"
        translationFile.about.updates = "Update"
        translationFile.about.donate = "Please donate if you like this app!"
        translationFile.about.website = "Official website"
        translationFile.about.about = "About"
        translationFile.about.error = "Download Error!"
        translationFile.about.install = "Do you want to download and install it?"
        translationFile.about.size = "Size:"
        translationFile.about.download = "Downloading:"
        translationFile.about.register = "Register"
        translationFile.cards.select = "Select Storage"
        translationFile.cards.device = "Device Memory"
        translationFile.cards.application = "Application Path"
        translationFile.mapconfigure.configure = "Configure Maps"
        translationFile.mapconfigure.mapname = "Map Name"
        translationFile.mapconfigure.url = "Url (use {z}=zoom,{x},{y})"
        translationFile.mapconfigure.directory = "Directory"
        translationFile.feedback.feedback = "Feedback"
        translationFile.feedback.information = "Tell me what you think!~Your feedback will be posted on the official~ZenvoRo homepage.~You may receive an answer to your feedback.~Your feedback is completely anonymous.~However, a device dependet ID will be sent~along with your feedback to be able to write~you an answer.~Thank you for participation and please donate!"
        translationFile.maps.maps = "Maps"
        translationFile.maps.contextmenu.usemap = "Use Map"
        translationFile.maps.contextmenu.configure = "Configure"
        translationFile.maps.contextmenu.remove = "Remove"
        translationFile.map.messages.startfinish = "Start or Finish of route not provided!"
        translationFile.map.messages.missing = "Address missing"
        translationFile.map.messages.errorroute = "Error occured in route calculation!"
        translationFile.map.messages.errorws = "Webservice error"
        translationFile.map.messages.robert = "Jan wrote you an answer:"
        translationFile.map.messages.answer = "Feedback Answer"
        translationFile.map.messages.fbsent = "Feedback sent!"
        translationFile.map.messages.feedback = "ZenvoRo - Feedback"
        translationFile.map.messages.delfolder = "Do you also want to delete the corresponding maps folder?"
        translationFile.map.messages.delmaps = "Delete Map"
        translationFile.map.status.downloading = "Downloading"
        translationFile.map.status.datausage = "Data Usage"
        translationFile.map.status.route = "Route from/to"
        translationFile.map.status.distance = "Distance"
        translationFile.map.status.speed = "Speed"
        translationFile.map.gps.gps = "GPS"
        translationFile.map.gps.position = "GPS Position not valid"
        translationFile.map.gps.altitude = "Altitude"
        translationFile.map.gps.notvalid = "not valid"
        translationFile.map.gps.heading = "Heading"
        translationFile.map.gps.radius = "Position within"
        translationFile.menu.search = "Search"
        translationFile.menu.minimize = "Minimize"
        translationFile.menu.maps = "Maps"
        translationFile.menu.about = "About"
        translationFile.menu.controls = "Controls"
        translationFile.menu.info = "Info"
        translationFile.menu.settings = "Settings"
        translationFile.menu.exit = "Exit"
        translationFile.menu.menu = "MENU"
        translationFile.search.messages.empty = "Address field empty."
        translationFile.search.messages.error = "Sorry, an error occured."
        translationFile.search.contextmenu.show = "Show on map"
        translationFile.search.contextmenu.start = "Set Start"
        translationFile.search.contextmenu.finish = "Set Finish"
        translationFile.search.search = "Address Search"
        translationFile.search.searching = "Searching..."
        translationFile.search.found = "Matches found:"
        translationFile.settings.settings = "Settings"
        translationFile.settings.downloads = "Allow downloads"
        translationFile.settings.gsm = "Allow GSM locationing"
        translationFile.settings.gps = "Use GPS device"
        translationFile.settings.miles = "Distance in miles"
        translationFile.settings.pedestrian = "Pedestrian route"
        translationFile.settings.language = "Language"
        translationFile.register.register = "Register"
        translationFile.register.email = "Email-Address:"
        translationFile.register.info = "Please enter the email address~that you have used for donating~for ZenvoRo through PayPal."
        translationFile.register.messages.thanks = "Thank you for registering ZenvoRo!"
        translationFile.register.messages.invalid = "The email address is invalid!"
        translationFile.languages.languages = "Languages"
        translationFile.languages.messages.restart = "You might need to restart ZenvoRo to have it fully translated."
        Return translationFile
    End Function
End Class
