Public Class CfgListZone
    Inherits ZoneGUI

    ''' <summary>
    ''' Row height in pixels, measured once in Refresh; 0 means it has not been measured yet.
    ''' </summary>
    Private entryheight As Integer
    Private lstitems As List(Of CfgListEntryZone)
    ''' <summary>
    ''' The visible slice of the off-screen bitmap; window.Y is the scroll offset in bitmap pixels,
    ''' clamped to memBmp.Height minus window.Height.
    ''' </summary>
    Private window As Rectangle
    Private pg As Pen
    Private WithEvents slider As Windows.Forms.Timer
    ''' <summary>
    ''' firstY is -1 while no press is in progress, which makes MouseMove and MouseUp ignore input;
    ''' lastY is the finger position at the previous event.
    ''' </summary>
    Dim lastY, firstY As Integer
    ''' <summary>
    ''' dY is the flick speed in pixels per tick and dir its sign; both are set on release and
    ''' decayed by the slider timer.
    ''' </summary>
    Dim dY As Double
    Dim dir As Integer
    Public ShowStars As Boolean

    ''' <summary>
    ''' As ListZone: empty, no press in progress, the slider stopped and ticking every 50 ms.
    ''' </summary>
    Public Sub New(ByVal n As String)
        MyBase.New(n)
        lstitems = New List(Of CfgListEntryZone)
        pg = New Pen(Color.Gray, 1)
        slider = New Windows.Forms.Timer
        slider.Interval = 50
        firstY = -1
    End Sub

    ''' <summary>
    ''' Renders every row into one bitmap tall enough for all of them, so scrolling only moves
    ''' window over it.
    ''' </summary>
    Private Sub Refresh()
        ' A row is two lines of the sample text plus 6 pixels, so a 12 pixel text height gives 30
        ' pixel rows. Measuring needs a Graphics, so one is created first if absent.
        If Me.entryheight = 0 Then

            If (Me.memGr Is Nothing) Then
                If (Me.memBmp Is Nothing) Then
                    Me.memBmp = New Bitmap(Me.GraphicsSize.Width, Me.GraphicsSize.Height)
                End If
                Me.memGr = GraphicsExtension.FromImage(Me.memBmp)
            End If

            Dim gTitle As New GraphicText(New Point(0, 0), Color.Black, 8.0!, FontStyle.Bold)

            gTitle.Add("TEST")

            Me.entryheight = gTitle.getSize(Me.memGr).Height * 2 + 6
            gTitle.Dispose()
        End If

        ' The bitmap is rebuilt only when the row count or zone width changed; it is two pixels
        ' narrower than the zone and entryheight times Count tall.
        If ((Me.memBmp.Height <> (Me.entryheight * Me.lstitems.Count)) OrElse (Me.memBmp.Width <> (Me.Zone.Width - 2))) Then

            If (Not Me.memGr Is Nothing) Then
                Me.memGr.Dispose()
            End If
            Me.memBmp.Dispose()

            Me.memBmp = New Bitmap((Me.Zone.Width - 2), (Me.entryheight * Me.lstitems.Count))
            Me.memGr = GraphicsExtension.FromImage(Me.memBmp)
        End If

        For I As Integer = 0 To (Me.lstitems.Count - 1)
            Me.lstitems(I).Zone.Width = Me.memBmp.Width
            Me.lstitems(I).Zone.Height = Me.entryheight
            Me.lstitems(I).Zone.X = 0
            ' Rows sit at Y = entryheight * index in bitmap coordinates, the same space MouseUp
            ' hit-tests in.
            Me.lstitems(I).Zone.Y = (Me.entryheight * I)
            Me.lstitems(I).Render(Me.memGr, Me.memBmp)
        Next
    End Sub

    Public Overrides Function MouseDown(ByVal button As Byte, ByVal fingers() As ZenvoRo.MouseState) As Boolean

        Me.lastY = fingers(button).Position.Y
        Me.slider.Enabled = False
        Me.firstY = Me.lastY
        Return True
    End Function

    Public Overrides Function MouseMove(ByVal button As Byte, ByVal fingers() As ZenvoRo.MouseState) As Boolean

        ' Dragging moves the window against the finger, so a finger moving up 20 pixels raises
        ' window.Y by 20 before clamping.
        If (Me.firstY <> -1) AndAlso (Math.Abs((fingers(button).Position.Y - Me.lastY)) > 0) Then
            Me.window.Y = (Me.window.Y + (Me.lastY - fingers(button).Position.Y))
            If (Me.window.Y < 0) Then
                Me.window.Y = 0
            End If
            Me.lastY = fingers(button).Position.Y
            If (Me.window.Y > (Me.memBmp.Height - Me.window.Height)) Then
                Me.window.Y = (Me.memBmp.Height - Me.window.Height)
            End If
            Me.ImmediateRedrawRequest()
        End If
        Return True
    End Function

    Public Overrides Function MouseUp(ByVal button As Byte, ByVal fingers() As ZenvoRo.MouseState) As Boolean
        If (Me.firstY <> -1) Then

            ' Only the last move segment sets the flick speed, and dir is 1 when the finger last
            ' moved up, matching the drag direction.
            Me.dY = Math.Abs((fingers(button).Position.Y - Me.lastY))
            If (Me.lastY - fingers(button).Position.Y) < 0 Then dir = -1 Else dir = 1

            ' Under 10 pixels of total movement counts as a tap. The point is mapped into bitmap
            ' coordinates by removing the zone origin and one pixel and adding the scroll offset,
            ' then it is passed to the row containing it.
            If (Math.Abs((fingers(button).Position.Y - Me.firstY)) < 10) Then
                Dim x As Integer = fingers(button).Position.X - Me.Zone.X - 1
                Dim y As Integer = fingers(button).Position.Y - Me.Zone.Y - 1 + Me.window.Y
                For I As Integer = 0 To (Me.lstitems.Count - 1)
                    If (Me.lstitems(I).Zone.Contains(x, y)) Then
                        Me.lstitems(I).Click(x, y)
                    End If
                Next
                MyBase.MouseUp(button, fingers)

            Else
                ' A longer drag whose final segment exceeded 5 pixels starts the flick.
                If (Me.dY) > 5 Then
                    Me.slider.Enabled = True
                End If

            End If

        End If
        Me.firstY = -1
        Return True
    End Function



    Public Event Clicked(ByVal entry As Object)
    Public Event BoxChanged(ByVal entry As Object, ByVal isOn As Boolean)
    Public Sub Add(ByVal title As String, ByVal isOn As Boolean, ByVal item As Object)

        Me.Add(title, isOn, item, False)
    End Sub
    Public Sub Add(ByVal title As String, ByVal isOn As Boolean, ByVal item As Object, ByVal selected As Boolean)
        ' Row names are the list name plus the running count, unique within the list;
        ' Entry_Clicked matches rows by these names.
        Dim ze As CfgListEntryZone = New CfgListEntryZone(Me.Name & "_" & Me.lstitems.Count.ToString, title, isOn, selected)
        ze.Entry = item
        AddHandler ze.Clicked, AddressOf Entry_Clicked
        AddHandler ze.BoxClicked, AddressOf Entry_Box
        Me.lstitems.Add(ze)
        Me.lastHash = ""

    End Sub



    Public ReadOnly Property Count() As Integer
        Get
            Return Me.lstitems.Count
        End Get
    End Property
    Public ReadOnly Property SelectedItem() As Object
        Get
            ' If several rows are selected, the last one is returned; with none selected, the
            ' result is Nothing.
            Dim found As Integer = -1
            For i = 0 To Me.lstitems.Count - 1
                If Me.lstitems(i).Selected Then
                    found = i

                End If
            Next
            If (found < 0) Then Return Nothing Else Return Me.lstitems(found).Entry
        End Get
    End Property

    Private Sub Entry_Clicked(ByVal sender As CfgListEntryZone)

        ' A click on the row body selects only that row and also toggles its box, so BoxChanged
        ' fires for both kinds of click.
        For i = 0 To Me.lstitems.Count - 1
            If (Me.lstitems(i).Name <> sender.Name) Then
                Me.lstitems(i).Selected = False
            Else
                Me.lstitems(i).Selected = True
            End If
        Next
        If sender.isOn Then sender.isOn = False Else sender.isOn = True
        Me.Refresh()
        Me.ImmediateRedrawRequest()
        RaiseEvent BoxChanged(sender.Entry, sender.isOn)
    End Sub
    Private Sub Entry_Box(ByVal sender As CfgListEntryZone)

        If sender.isOn Then sender.isOn = False Else sender.isOn = True
        Me.Refresh()
        Me.ImmediateRedrawRequest()
        RaiseEvent BoxChanged(sender.Entry, sender.isOn)
    End Sub

    Public Sub Clear()

        For i = 0 To Me.lstitems.Count - 1
            Me.lstitems(i).Dispose()
        Next
        Me.lstitems.Clear()
    End Sub

    Public Overrides Sub Dispose()
        MyBase.Dispose()
        Me.Clear()
        Me.pg.Dispose()


        ' The timer is stopped before it is disposed so no Tick runs afterwards.
        slider.Enabled = False
        slider.Dispose()
    End Sub

    Private Sub slider_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles slider.Tick

        ' Each tick divides the speed by 1.2. A flick released at 12 pixels moves about 10, 8.3,
        ' 6.9 and so on pixels, and stops after 14 ticks once the speed falls below 1. Each step
        ' is rounded to whole pixels and clamped like a drag.
        dY /= 1.2
        window.Y += dY * dir

        If (Me.window.Y < 0) Then
            Me.window.Y = 0
        End If
        If (Me.window.Y > (Me.memBmp.Height - Me.window.Height)) Then
            Me.window.Y = (Me.memBmp.Height - Me.window.Height)
        End If
        Me.ImmediateRedrawRequest()
        If dY < 1 Then Me.slider.Enabled = False



    End Sub
    ''' <summary>
    ''' Shows the slice of the rows' bitmap that window selects inside a gray frame, as ListZone
    ''' does. The rows are drawn anew only when the list or its zone changed.
    ''' </summary>
    Public Overrides Sub Render(ByRef gr As System.Drawing.Graphics, ByRef bmp As System.Drawing.Bitmap)
        gr.FillRectangle(Brushes.White, Zone)
        If lstitems.Count > 0 Then
            If lastHash <> ZoneHash Then
                Refresh()
                lastHash = ZoneHash
            End If
            window.Width = memBmp.Width
            window.Height = Math.Min(Zone.Height - 2, memBmp.Height)
            window.Y = Math.Max(0, Math.Min(window.Y, memBmp.Height - window.Height))
            gr.DrawImage(memBmp, New Rectangle(Zone.X + 1, Zone.Y + 1, window.Width, window.Height), window, GraphicsUnit.Pixel)
        End If
        gr.DrawRectangle(pg, Zone.X, Zone.Y, Zone.Width - 1, Zone.Height - 1)
    End Sub

End Class
