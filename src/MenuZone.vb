Imports System.Windows.Forms.Keys
''' <summary>
''' This is the main menu. Basically a new window
''' </summary>
''' <remarks></remarks>
Partial Public Class MenuZone
    Inherits ZoneGUI
    Private Const COLUMNS As Integer = 2 'number of menu columns

    Private zBookmarks As New ButtonZone("mbooks", Trans.menu.bookmarks)
    Private zTracks As New ButtonZone("mtracks", Trans.menu.tracks)
    Private zSearch As New ButtonZone("msearch", Trans.menu.search)
    Private zMin As New ButtonZone("mmin", Trans.menu.minimize)
    Private zMaps As New ButtonZone("mmaps", Trans.menu.maps)
    Public zAbout As New ButtonZone("mabout", Trans.menu.about)
    Public zControls As New CheckButtonZone("mcontrols", Trans.menu.controls)
    Public zLayers As New ButtonZone("mlayers", Trans.menu.layers)
    Private zSettings As New ButtonZone("msettings", Trans.menu.settings)
    Private zExit As New ButtonZone("mexit", Trans.menu.exit)
    Private zList As New List(Of ZoneGUI)
    Private gText As New GraphicText(New Point(0, 0), Color.DarkGray, 8, FontStyle.Regular)
    Public Enabled As Boolean = True 'Flag that indicates if the MenuZone.MouseXXX events get fired or not
    ''' <summary>
    ''' Holds true while the menu is shown. The timer tick flips it only when a slide finishes,
    ''' so during a slide it still holds the state the slide started from.
    ''' </summary>
    Private visibility As Boolean = False
    Private animation As Boolean = False
    Private menuBmp As Bitmap
    Private menuGr As Graphics
    ''' <summary>
    ''' Y of the touch recorded in MouseDown. MouseUp compares against it to tell a drag from a
    ''' tap.
    ''' </summary>
    Private mouseY As Integer = 0

    Public Event ButtonClicked(ByVal sender As ButtonZone)
    Public Event CheckButtonChanged(ByVal sender As CheckButtonZone)

    Public Property Visible() As Boolean
        Get
            Return visibility
        End Get
        Set(ByVal value As Boolean)
            visibility = value
            ' Hiding the menu reports the controls check button, so listeners learn its state
            ' once, when the menu closes, rather than on each toggle in mClicked.
            If Not value Then
                RaiseEvent CheckButtonChanged(zControls)
            End If
        End Set
    End Property

#Region "Menu rendering"

    Public Overrides Property GraphicsSize() As System.Drawing.Size
        Get
            Return MyBase.GraphicsSize
        End Get
        Set(ByVal value As Size)
            ' Zero or negative sizes are ignored, so the old bitmap stays instead of an empty
            ' one being created.
            If value.Width > 0 AndAlso value.Height > 0 Then
                MyBase.GraphicsSize = value
                'Graphics
                If Not (menuGr Is Nothing) Then menuGr.Dispose()
                If Not (menuBmp Is Nothing) Then menuBmp.Dispose()
                menuBmp = New Bitmap(GraphicsSize.Width, GraphicsSize.Height)
                menuGr = Graphics.FromImage(menuBmp)
                drawMenu()
            End If
        End Set
    End Property


    ''' <summary>
    ''' Animation tick. Redraws menu until animation is finished
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Dim animateY As Integer = 0
    Public WithEvents animationTimer As New System.Windows.Forms.Timer
    Private Sub animationTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles animationTimer.Tick
        ' A slide lasts about 500 ms: at the 50 ms interval set in New that is 10 steps, and
        ' with a height of 300 each step is 30 pixels. animpart is a Double but animateY an
        ' Integer, so each step is rounded to whole pixels.
        Dim animsteps As Double = 500 / animationTimer.Interval
        Dim animpart As Double = GraphicsSize.Height / animsteps
        ' Visible here means a hide is running: animateY climbs from 0, and with a height of
        ' 300 it reaches 300 on the tenth tick, which is past 270, so it resets and the menu
        ' is marked hidden.
        If Visible Then
            animateY += animpart
            If animateY > GraphicsSize.Height - animpart Then 'slide down
                animateY = 0
                Visible = False
                animationTimer.Enabled = False
            End If
        Else
            ' A show is running: animateY falls from the height, and at 300 it reaches 0 on
            ' the tenth tick, which is below 30, so the menu becomes visible.
            animateY -= animpart
            If animateY < animpart Then 'slide down
                animateY = 0
                Visible = True
                animationTimer.Enabled = False
            End If
        End If
        ' The menu is redrawn on every tick, including the last, so the final position is
        ' painted.
        ImmediateRedrawRequest()
    End Sub

    ''' <summary>
    ''' Height of the strip with the menu label at the lower edge of the menu; the closed menu is
    ''' pushed up so that only this strip shows, at the top of the screen.
    ''' </summary>
    Private headerHeight As Integer

    ''' <summary>
    ''' Draws the open menu into menuBmp: the buttons in COLUMNS columns, in zList order, with the
    ''' label strip under them. The button zones are where they show on the open menu.
    ''' </summary>
    Private Sub drawMenu()
        If menuGr Is Nothing Then Exit Sub
        Dim w As Integer = menuBmp.Width
        Dim s As Size = gText.getSize(menuGr)
        headerHeight = s.Height + 10
        menuGr.Clear(Color.WhiteSmoke)
        Dim strip As New Rectangle(0, menuBmp.Height - headerHeight, w, headerHeight)
        menuGr.FillGradientRectangle(strip, Color.WhiteSmoke, Color.LightGray, FillDirection.HorizontalUp)
        gText.Location = New Point(CInt((w - s.Width) / 2), strip.Y + 5)
        gText.Render(menuGr)
        Dim rows As Integer = CInt(Math.Ceiling(zList.Count / COLUMNS))
        Dim bw As Integer = CInt((w - 5 * (COLUMNS + 1)) / COLUMNS)
        Dim bh As Integer = CInt((strip.Y - 5 * (rows + 1)) / rows)
        For i As Integer = 0 To zList.Count - 1
            zList(i).Zone = New Rectangle(5 + (i Mod COLUMNS) * (bw + 5), 5 + (i \ COLUMNS) * (bh + 5), bw, bh)
            zList(i).Render(menuGr, menuBmp)
        Next
    End Sub

    ''' <summary>
    ''' Open, the whole menu shows; closed, it is pushed up until only its strip shows; while it
    ''' slides, it is pushed up by animateY, never further than closed. The zone is the part that
    ''' shows.
    ''' </summary>
    Public Overrides Sub Render(ByRef gr As Graphics, ByRef bmp As Bitmap)
        If menuBmp Is Nothing Then Exit Sub
        If lastHash <> ZoneHash Then
            drawMenu()
            lastHash = ZoneHash
        End If
        Dim offset As Integer = GraphicsSize.Height - headerHeight
        If animationTimer.Enabled Then
            offset = Math.Min(animateY, offset)
        ElseIf Visible Then
            offset = 0
        End If
        Zone = New Rectangle(0, 0, GraphicsSize.Width, GraphicsSize.Height - offset)
        gr.DrawImage(menuBmp, Zone, New Rectangle(0, offset, Zone.Width, Zone.Height), GraphicsUnit.Pixel)
    End Sub

#End Region

#Region "Events"

    Public Sub New(ByVal n As String)
        MyBase.New(n)

        ' The order in zList is the order of hit testing. Only these eight items get handlers
        ' and receive touches; the other button fields are not in the list and get none here.
        zList.Add(zSearch)
        zList.Add(zMaps)
        zList.Add(zBookmarks)
        zList.Add(zSettings)
        zList.Add(zControls)
        zList.Add(zAbout)
        zList.Add(zMin)
        zList.Add(zExit)
        gText.AddLine(Trans.menu.menu)

        'Buttonevents
        Dim n2 As Integer
        For n2 = 0 To zList.Count - 1
            AddHandler zList(n2).ImmediateRedraw, AddressOf ImmediateRedrawRequest
            AddHandler zList(n2).Redraw, AddressOf RedrawRequest
            ' When the cast to ButtonZone fails, the item is taken to be a CheckButtonZone.
            ' Both kinds feed the same mClicked handler.
            Dim bz As ButtonZone = TryCast(zList(n2), ButtonZone)
            If Not (bz Is Nothing) Then
                AddHandler bz.Clicked, AddressOf mClicked
            Else
                Dim cbz As CheckButtonZone = TryCast(zList(n2), CheckButtonZone)
                AddHandler cbz.Clicked, AddressOf mClicked
            End If
        Next

        ' The timer starts stopped and is enabled only by a show or hide request. The 50 ms
        ' interval gives the 10-step slide used in the tick.
        animationTimer.Enabled = False
        animationTimer.Interval = 50
        drawMenu()
    End Sub

    Public Overrides Sub Dispose()
        MyBase.Dispose()
        'Graphics
        If Not (menuGr Is Nothing) Then menuGr.Dispose()
        If Not (menuBmp Is Nothing) Then menuBmp.Dispose()
        Dim i As Integer
        For i = 0 To zList.Count - 1
            zList(i).Dispose()
        Next
        animationTimer.Dispose()
        gText.Dispose()
    End Sub

    ''' <summary>
    ''' Tries to scroll the menu up or down
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function MouseDown(ByVal button As Byte, ByVal fingers() As ZenvoRo.MouseState) As Boolean
        ' When Enabled is false the press is not handled and False is returned.
        If Enabled Then
            ' Stored before any other check, so MouseUp can measure the drag even when the
            ' press only starts a slide.
            mouseY = fingers(button).Position.Y
            If Not animation Then 'no slide
                If Visible Then
                    'check zones
                    Dim i As Integer
                    ' Clearing lastHash makes it differ from the zone hash, which forces the
                    ' next render to rebuild.
                    lastHash = ""
                    For i = 0 To zList.Count - 1
                        ' Every item whose rectangle holds the touch point receives the press;
                        ' the loop does not stop at the first hit.
                        If zList(i).Zone.Contains(fingers(button).Position) Then
                            zList(i).MouseDown(button, fingers)
                        End If
                    Next
                Else
                    ' A press on the hidden menu starts the show slide from the full height. A
                    ' slide that is already running is never restarted.
                    If Not animationTimer.Enabled Then
                        animateY = GraphicsSize.Height
                        animationTimer.Enabled = True
                    End If
                End If
            Else
            End If
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Tries to scroll the menu up or down
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function MouseUp(ByVal button As Byte, ByVal fingers() As ZenvoRo.MouseState) As Boolean
        If Enabled Then
            Dim diff As Integer
            ' Screen Y grows downward, so diff is positive when the finger moved down. A move
            ' of more than 15 pixels toggles the menu either way, while shorter moves count as
            ' a tap.
            diff = fingers(button).Position.Y - mouseY
            If diff > 15 Then 'up
                If Visible Then ' slide up
                    If Not animationTimer.Enabled Then
                        animateY = 0
                        animationTimer.Enabled = True
                    End If
                Else
                    If Not animationTimer.Enabled Then
                        animateY = GraphicsSize.Height
                        animationTimer.Enabled = True
                    End If
                End If
            Else ' click
                ' A tap on the open menu goes to the items under the finger; a tap on the
                ' closed menu opens it.
                If Visible Then
                    'check zones
                    Dim i As Integer
                    lastHash = ""
                    For i = 0 To zList.Count - 1
                        If zList(i).Zone.Contains(fingers(button).Position) Then
                            zList(i).MouseUp(button, fingers)
                        End If
                    Next
                Else
                    If Not animationTimer.Enabled Then
                        animateY = GraphicsSize.Height
                        animationTimer.Enabled = True
                    End If
                End If
            End If
            Dim c As ButtonZone
            Dim i2 As Integer
            ' After every release, all items that cast to ButtonZone lose their pushed state,
            ' so a press that slid off its button does not leave it stuck down.
            For i2 = 0 To zList.Count - 1
                c = TryCast(zList(i2), ButtonZone)
                If Not (c Is Nothing) Then
                    c.pushed = False
                End If
            Next
            lastHash = ""
            ' Returns True whenever Enabled, so the release is consumed even if it hit no
            ' button.
            Return True
        Else
            Return False
        End If
    End Function

    Public Overrides Function KeyDown(ByVal key As System.Windows.Forms.Keys) As Boolean
        ' Enter toggles the menu with the same slide as a drag.
        If key = Keys.Enter Then
            ShowOrHide()
            Return True
        End If
        Return False
    End Function

    Private Sub ShowOrHide()
        ' Starts the hide slide from 0 or the show slide from the full height. A request made
        ' while a slide runs is dropped.
        If Visible Then ' slide up
            If Not animationTimer.Enabled Then
                animateY = 0
                animationTimer.Enabled = True
            End If
        Else
            If Not animationTimer.Enabled Then
                animateY = GraphicsSize.Height
                animationTimer.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Dummy MouseMove
    ''' </summary>
    ''' <param name="button"></param>
    ''' <param name="fingers"></param>
    ''' <returns>Returns if a control is pressed, so that middle buttons can be scrolled</returns>
    ''' <remarks></remarks>
    Public Overrides Function MouseMove(ByVal button As Byte, ByVal fingers() As ZenvoRo.MouseState) As Boolean
        ' Moves are consumed whenever Enabled, whatever the finger is over.
        If Enabled Then
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub mClicked(ByVal sender As ZoneGUI)
        ' The controls check button is toggled and redrawn here. Its change reaches listeners
        ' only through CheckButtonChanged when the menu hides.
        If sender.Name = "mcontrols" Then
            Dim cbz As CheckButtonZone = TryCast(sender, CheckButtonZone)
            If cbz.Checked Then
                cbz.Checked = False
            Else
                cbz.Checked = True
            End If
            lastHash = ""
            ImmediateRedrawRequest()
        Else
            ' Every other item is passed on to listeners of ButtonClicked.
            sender = TryCast(sender, ButtonZone)
            RaiseEvent ButtonClicked(sender)
        End If
    End Sub

#End Region

End Class
