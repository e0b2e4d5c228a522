''' <summary>This zone handles mouse and draws a menu</summary>
Partial Public Class MenuZone
    Inherits ZoneGUI

    ''''''''''''''''''''''
    ' Private properties '
    Public zInfo As New CheckButtonZone("minfo", Trans.menu.info)

    ''''''''''
    ' Events '

    ''''''''''''''''''''''
    ' Public properties  '
    Public Property Visible() As Boolean
        Get
            Return visibility
        End Get
        Set(ByVal Value As Boolean)
            visibility = Value
            ' Only hiding reports the toggles. Both check buttons are announced, so listeners pick
            ' up their final state once the menu closes.
            If Value = False Then
                RaiseEvent CheckButtonChanged(zControls)
                RaiseEvent CheckButtonChanged(zInfo)
            End If
        End Set
    End Property
    Public WithEvents animationTimer As New Windows.Forms.Timer

    ''''''''''''''''''''''
    ' Public subs        '
    ''''''''''''''''''''''

    ''' <summary>Constructor</summary>
    Public Sub New(ByVal n As String)
        MyBase.New(n)
        'Add items to menu
        zList.Add(zSearch)
        zList.Add(zMaps)
        zList.Add(zSettings)
        zList.Add(zControls)
        zList.Add(zInfo)
        zList.Add(zAbout)
        zList.Add(zMin)
        zList.Add(zExit)

        gText.AddLine(Trans.menu.menu)

        Dim i As Integer
        'Loop through the menu items
        For i = 0 To zList.Count - 1
            ' Redraw requests from the items are forwarded through this zone's own handlers.
            AddHandler CType(zList(i), ZoneGUI).ImmediateRedraw, AddressOf ImmediateRedrawRequest
            AddHandler CType(zList(i), ZoneGUI).Redraw, AddressOf RedrawRequest
            ' Both button kinds report clicks to mClicked, which tells them apart by name.
            If TypeOf zList(i) Is ButtonZone Then
                AddHandler CType(zList(i), ButtonZone).Clicked, AddressOf mClicked
            Else
                AddHandler CType(zList(i), CheckButtonZone).Clicked, AddressOf mClicked
            End If
        Next
        animationTimer.Enabled = False
        ' With a 50 ms interval the tick handler computes 500 / 50 = 10 ticks, so a slide lasts
        ' about half a second.
        animationTimer.Interval = 50
        drawMenu()
    End Sub

    Public Overrides Property GraphicsSize() As System.Drawing.Size
        Get
            Return MyBase.GraphicsSize
        End Get
        Set(ByVal Value As System.Drawing.Size)
            ' A bitmap cannot have zero size, so empty or negative sizes are ignored and the old
            ' buffer is kept.
            If Value.Width > 0 And Value.Height > 0 Then
                MyBase.GraphicsSize = Value
                ' The Graphics draws on the bitmap, so it is released before the bitmap it belongs
                ' to.
                If Not menuGr Is Nothing Then
                    menuGr.Dispose()
                End If
                If Not menuBmp Is Nothing Then
                    menuBmp.Dispose()
                End If
                menuBmp = New Bitmap(GraphicsSize.Width, GraphicsSize.Height)
                menuGr = Graphics.FromImage(menuBmp)
                drawMenu()
            End If
        End Set
    End Property

    ''' <summary>Deconstructor</summary>
    Public Overrides Sub Dispose()
        'Release all resouces used by the zone
        MyBase.Dispose()
        If Not menuGr Is Nothing Then
            menuGr.Dispose()
        End If
        If Not menuBmp Is Nothing Then
            menuBmp.Dispose()
        End If
        Dim i As Integer
        For i = 0 To zList.Count - 1
            ' The menu created its items, so it also disposes them.
            CType(zList(i), ZoneGUI).Dispose()
        Next
        animationTimer.Dispose()
        gText.Dispose()
    End Sub

    ''''''''''''''''''''''
    ' Mouse              '
    ''''''''''''''''''''''
    ''' <summary>Registers mouse execution and raises events when necessary</summary>
    Public Overrides Function MouseDown(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        If Enabled Then
            ' Stored so MouseUp can tell a drag from a tap.
            mouseY = fingers(button).Position.Y
            ' While the menu slides, touches are swallowed but still reported as handled.
            If animation = False Then
                If Visible = True Then
                    'Check if a menu item is clicked
                    lastHash = ""
                    Dim i As Integer
                    For i = 0 To zList.Count - 1
                        If CType(zList(i), ZoneGUI).Zone.Contains(fingers(button).Position) Then
                            CType(zList(i), ZoneGUI).MouseDown(button, fingers)
                        End If
                    Next
                Else
                    If animationTimer.Enabled = False Then
                        ' Showing starts fully off-screen at the zone height. The timer check
                        ' keeps a running slide from restarting.
                        animateY = GraphicsSize.Height
                        animationTimer.Enabled = True
                    End If
                End If
            Else
                'Do nothing when animating
            End If
            Return True
        Else
            Return False
        End If
    End Function

    Public Overrides Function MouseUp(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        If Enabled Then
            Dim i As Integer
            'If it is dragged, ignore click
            If fingers(button).Position.Y - mouseY > 15 Then
                If Visible Then
                    If animationTimer.Enabled = False Then
                        animateY = 0
                        animationTimer.Enabled = True
                    End If
                Else
                    If animationTimer.Enabled = False Then
                        animateY = GraphicsSize.Height
                        animationTimer.Enabled = True
                    End If
                End If
            Else
                If Visible Then
                    'Check if a menu item is clicked
                    lastHash = ""
                    For i = 0 To zList.Count - 1
                        If CType(zList(i), ZoneGUI).Zone.Contains(fingers(button).Position) Then
                            CType(zList(i), ZoneGUI).MouseUp(button, fingers)
                        End If
                    Next
                Else
                    If animationTimer.Enabled = False Then
                        animateY = GraphicsSize.Height
                        animationTimer.Enabled = True
                    End If
                End If
            End If
            ' Every release clears the pushed flag of the ButtonZone items, so a button does not
            ' stay pressed when the finger ends elsewhere.
            For i = 0 To zList.Count - 1
                If TypeOf zList(i) Is ButtonZone Then
                    CType(zList(i), ButtonZone).pushed = False
                End If
            Next
            lastHash = ""
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' No value is returned, so every key is reported as not handled, Enter included.
    ''' </summary>
    Public Overrides Function KeyDown(ByVal key As System.Windows.Forms.Keys) As Boolean
        If key = Windows.Forms.Keys.Enter Then
            ShowOrHide()
        End If
    End Function

    Private Sub ShowOrHide()
        If Visible = True Then
            If animationTimer.Enabled = False Then
                animateY = 0
                animationTimer.Enabled = True
            End If
        Else
            If animationTimer.Enabled = False Then
                animateY = GraphicsSize.Height
                animationTimer.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>Mousemove event</summary>
    ''' <remarks>(not used)</remarks>
    Public Overrides Function MouseMove(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        If Enabled Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Check buttons are toggled here and redrawn at once. Their CheckButtonChanged events are
    ''' raised only when the menu hides.
    ''' </summary>
    Private Sub mClicked(ByVal sender As ZoneGUI)
        'Pass buttonclick to parentframe.vb
        If sender.Name = "mcontrols" Or sender.Name = "minfo" Then
            Dim s As CheckButtonZone = CType(sender, CheckButtonZone)
            If s.Checked Then s.Checked = False Else s.Checked = True
            lastHash = ""
            ImmediateRedrawRequest()
            Exit Sub
        End If
        Dim sn As ButtonZone = CType(sender, ButtonZone)
        RaiseEvent ButtonClicked(sn)
    End Sub

    Private Sub animationTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles animationTimer.Tick
        ' The step size follows the height: 300 px / 10 ticks = 30 px per tick. animateY is an
        ' Integer, so each step is rounded.
        Dim ticks As Double = (500 / animationTimer.Interval)
        Dim pixelsPerTick As Double = GraphicsSize.Height / (ticks)
        ' Visible still holds the state from before the slide and flips only when the slide ends.
        ' Hiding counts up from 0, and showing counts down from the height.
        If Visible = True Then
            animateY = animateY + pixelsPerTick
            ' The slide ends once less than one step remains, and animateY is reset to 0 for the
            ' next slide.
            If animateY > (GraphicsSize.Height - pixelsPerTick) Then
                animateY = 0
                Visible = False
                animationTimer.Enabled = False
            End If
        Else
            animateY = animateY - pixelsPerTick
            If animateY < (pixelsPerTick) Then
                animateY = 0
                Visible = True
                animationTimer.Enabled = False
            End If
        End If
        ImmediateRedrawRequest()

    End Sub

End Class
