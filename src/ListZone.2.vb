#Region "Listbox"

''' <summary>
''' Scrolling list drawn into one off-screen bitmap as tall as all entries together; window is the
''' visible slice, and window.Y is the scroll offset into that bitmap.
''' </summary>
Public Class ListZone
Inherits ZoneGUI

	Private entryheight As Integer
	Private lstitems As List(Of ListEntryZone)
	Private window As Rectangle
	Private pg As Pen
	Private WithEvents slider As Windows.Forms.Timer

	Private lastY As Integer
	Private firstY As Integer
	Private dY As Double
	Private dir As Integer
	Public ShowStars As Boolean

    Public Event Clicked(ByVal entry As Object)
	Public Event FavoriteChanged(ByVal entry As Object, ByVal isfav As Boolean)

	Private Sub Refresh()

		' Entry height is measured once, from bold 8pt text: twice the text height plus 6, so a
		' text height of 12 gives 30. Measuring needs a Graphics, so one is created at
		' GraphicsSize if none exists yet.
		If Me.entryheight = 0 Then
			If memGr Is Nothing Then
				If memBmp Is Nothing Then
                    memBmp = New Bitmap(GraphicsSize.Width, GraphicsSize.Height)
                End If
				memGr = Graphics.FromImage(memBmp)
            End If
            Dim ttext As New GraphicText(New Point(0, 0), Color.Black, 8, FontStyle.Bold)
            ttext.Add("TEST")
            Me.entryheight = ttext.getSize(memGr).Height * 2 + 6
            ttext.Dispose()
		End If
        Dim itm As ListEntryZone
        ' The bitmap is rebuilt only when the entry count or the zone width changes. Its width is
        ' 2 less than the zone, which matches the 1-pixel offset used for taps in MouseUp.
        If memBmp.Height <> Me.entryheight * Me.lstitems.Count Or memBmp.Width <> Zone.Width - 2 Then
            If (Me.memGr IsNot Nothing) Then Me.memGr.Dispose()
            Me.memBmp.Dispose()
            Me.memBmp = New Bitmap(Zone.Width - 2, Me.entryheight * Me.lstitems.Count)
            Me.memGr = Graphics.FromImage(memBmp)
        End If
        For i As Integer = 0 To Me.lstitems.Count - 1
            itm = Me.lstitems.Item(i)
            itm.Zone.Width = memBmp.Width
            itm.Zone.Height = Me.entryheight
            itm.Zone.X = 0
            ' Entries are stacked top to bottom, so entry i starts at entryheight * i.
            itm.Zone.Y = Me.entryheight * i
            itm.Render(memGr, memBmp)
        Next
	End Sub

    ''' <summary>
    ''' A new press stops any flick still running. firstY is -1 whenever no press is active, and
    ''' stays so while the list has no bitmap to scroll.
    ''' </summary>
    Public Overrides Function MouseDown(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        Me.lastY = fingers(button).Position.Y
        Me.slider.Enabled = False
        If Me.memBmp Is Nothing Then Return True
        Me.firstY = Me.lastY
        Return True
    End Function

    Public Overrides Function MouseMove(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        If Me.firstY <> -1 Then
            If Math.Abs(fingers(button).Position.Y - Me.lastY) > 0 Then
                ' Dragging the finger up moves the window down. The result is clamped between 0
                ' and the bitmap height minus the window height.
                Me.window.Y = Me.window.Y + (Me.lastY - fingers(button).Position.Y)
                If Me.window.Y < 0 Then Me.window.Y = 0
                Me.lastY = fingers(button).Position.Y
                If Me.window.Y > Me.memBmp.Height - Me.window.Height Then Me.window.Y = Me.memBmp.Height - Me.window.Height
                ImmediateRedrawRequest()
            End If
        End If
        Return True
    End Function

    Public Overrides Function MouseUp(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        If Me.firstY <> -1 Then
            ' dY is only the distance of the last move step, not of the whole drag. It is the
            ' starting speed of a flick, and dir is 1 when the finger moved up.
            Me.dY = Math.Abs(fingers(button).Position.Y - Me.lastY)
            If (Me.lastY - fingers(button).Position.Y) < 0 Then
                Me.dir = -1
            Else
                Me.dir = 1
            End If
            ' Less than 10 pixels from the press point counts as a tap. The point is converted to
            ' bitmap space by removing the zone origin and the 1-pixel border, then adding the
            ' scroll offset.
            If Math.Abs(fingers(button).Position.Y - Me.firstY) < 10 Then
                Dim x, y, i As Integer
                x = fingers(button).Position.X - Zone.X - 1
                y = fingers(button).Position.Y - Zone.Y - 1 + Me.window.Y
                Dim entry As ListEntryZone

                For i = 0 To Me.lstitems.Count - 1
                    entry = Me.lstitems(i)
                    If entry.Zone.Contains(x, y) Then
                        entry.Click(x, y)
                    End If
                Next
                MyBase.MouseUp(button, fingers)
            Else
                ' A flick starts only if the last step moved more than 5 pixels.
                If Me.dY > 5 Then Me.slider.Enabled = True
            End If
        End If
        ' Reset so that moves without a press in this zone are ignored.
        Me.firstY = -1
        Return True
    End Function

    Public Sub Add(ByVal title As String, ByVal text As String, ByVal fav As Boolean, ByVal item As Object)
        Add(title, text, fav, item, False)
    End Sub
    Public Sub Add(ByVal title As String, ByVal text As String, ByVal fav As Boolean, ByVal item As Object, ByVal selected As Boolean)

        ' Names are the list name plus the index, e.g. "mapslist_3". Selection matches by name, so
        ' names must stay unique. After Clear, the index starts again at 0.
        Dim it As New ListEntryZone(Name + "_" + lstitems.Count.ToString, title, text, ShowStars, selected)
        it.Favorite = fav
        it.Entry = item
        AddHandler it.Clicked, AddressOf Entry_Clicked
        AddHandler it.FavoriteClicked, AddressOf Entry_Favorite
        lstitems.Add(it)
        ' Clearing lastHash forces the next render to lay out again.
        lastHash = ""
    End Sub

    Public ReadOnly Property Count() As Integer
        Get
            Return Me.lstitems.Count
        End Get
    End Property
    ''' <summary>
    ''' If several entries are marked selected, the last one wins. Returns Nothing when none is
    ''' selected.
    ''' </summary>
    Public ReadOnly Property SelectedItem() As Object
        Get
            Dim itemi As Integer = -1
            For i As Integer = 0 To Me.lstitems.Count - 1
                If Me.lstitems.Item(i).Selected Then
                    itemi = i
                End If
            Next
            If itemi < 0 Then
                Return Nothing
            Else
                Return Me.lstitems.Item(itemi).Entry
            End If
        End Get
    End Property

    ''' <summary>
    ''' Single selection: every entry except the clicked one is deselected.
    ''' </summary>
    Private Sub Entry_Clicked(ByVal sender As ListEntryZone)
        For i As Integer = 0 To Me.lstitems.Count - 1
            If Me.lstitems.Item(i).Name <> sender.Name Then
                Me.lstitems.Item(i).Selected = False
            Else
                Me.lstitems.Item(i).Selected = True
            End If
        Next
        Refresh()
        ImmediateRedrawRequest()
        RaiseEvent Clicked(Me.SelectedItem)
    End Sub

    Private Sub Entry_Favorite(ByVal sender As ListEntryZone)
        If sender.Favorite Then
            sender.Favorite = False
        Else
            sender.Favorite = True
        End If
        Refresh()
        ImmediateRedrawRequest()
        RaiseEvent FavoriteChanged(sender.Entry, sender.Favorite)
    End Sub

    Public Sub Clear()
        For i As Integer = 0 To Me.lstitems.Count - 1
            Me.lstitems.Item(i).Dispose()
        Next
        Me.lstitems.Clear()
    End Sub

    Public Overrides Sub Dispose()
        MyBase.Dispose()
        Me.Clear()
        Me.pg.Dispose()
        Me.slider.Enabled = False
        Me.slider.Dispose()
    End Sub

	''' <summary>
	''' Each tick divides the speed by 1.2 and stops once it falls below 1 pixel. A start of 10
	''' takes 13 ticks.
	''' </summary>
	Private Sub slider_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles slider.Tick
		Me.dY = Me.dY / 1.2
		Me.window.Y = CInt(Me.window.Y + Me.dY * Me.dir)
        If Me.window.Y < 0 Then Me.window.Y = 0
        If Me.window.Y > Me.memBmp.Height - Me.window.Height Then Me.window.Y = Me.memBmp.Height - Me.window.Height
        ImmediateRedrawRequest()
        If Me.dY < 1.0 Then
            Me.slider.Enabled = False
        End If
	End Sub

End Class

#End Region
