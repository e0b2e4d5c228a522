Imports System
Imports System.Drawing

''' <summary>
''' A scrollable list in which every row is rendered once into one tall memBmp and window picks the
''' visible slice. Dragging moves window.Y, and a quick release hands the remaining speed to the
''' slider timer.
''' </summary>
Public Class ListZone
    Inherits ZoneGUI

    ''' <summary>
    ''' Zero until the first Refresh measures it; after that it is the fixed height of every row.
    ''' </summary>
    Private entryheight As Integer
    Private lstitems As List(Of ListEntryZone)
    ''' <summary>
    ''' window.Y is the scroll offset into memBmp in pixels, kept within 0 to memBmp.Height -
    ''' window.Height.
    ''' </summary>
    Private window As Rectangle
    Private pg As New Pen(Color.Gray, 1)
    Private pdg As New Pen(Color.DarkGray, 1)
    WithEvents slider As Timer
    ''' <summary>
    ''' firstY = -1 means no press is in progress, so MouseMove and MouseUp ignore stray events.
    ''' </summary>
    Private lastY, firstY As Integer
    ''' <summary>
    ''' dY is the speed in pixels per tick and dir its sign (+1 moves toward later rows).
    ''' </summary>
    Private dY As Double
    Private dir As Integer
    Public ShowStars As Boolean

    ''' <summary>
    ''' The list starts empty, with no press in progress and the slider stopped; the slider ticks
    ''' every 50 ms while a flick coasts.
    ''' </summary>
    Public Sub New(ByVal n As String)
        MyBase.New(n)
        lstitems = New List(Of ListEntryZone)
        slider = New Timer
        slider.Interval = 50
        firstY = -1
    End Sub

    ''' <summary>
    ''' The row height is measured once from sample bold text as twice its height plus 6: text 12 px
    ''' high gives 30 px rows. The bitmap is then sized to the zone width less 2 by rows × count,
    ''' and every row is re-rendered into it.
    ''' </summary>
    Private Sub Refresh()
        If entryheight = 0 Then
            'is the only config not stored within an item our tagline
            If memGr Is Nothing Then
                If memBmp Is Nothing Then
                    memBmp = New Bitmap(GraphicsSize.Width, GraphicsSize.Height)
                End If
                memGr = GraphicsExtension.FromImage(memBmp)
            End If

            Dim obs As GraphicText = New GraphicText(New Point(0, 0), Color.Black, 8, FontStyle.Bold)
            obs.Add("TEST")
            entryheight = obs.getSize(memGr).Height * 2 + 6
            obs.Dispose()
        End If

        ' The bitmap is recreated only when the row count or zone width changed; otherwise the
        ' existing one is redrawn in place.
        If memBmp.Height <> entryheight * lstitems.Count OrElse memBmp.Width <> Zone.Width - 2 Then
            If memGr Is Nothing = False Then memGr.Dispose()


            memBmp.Dispose()
            memBmp = New Bitmap(Zone.Width - 2, entryheight * lstitems.Count)
            memGr = GraphicsExtension.FromImage(memBmp)
        End If

        ' Each row's Zone is placed in bitmap coordinates, stacked from the top: with 30 px rows,
        ' row 3 sits at Y 90.
        For i As Integer = 0 To lstitems.Count - 1
            lstitems(i).Zone.Width = memBmp.Width
            lstitems(i).Zone.Height = entryheight
            lstitems(i).Zone.X = 0
            lstitems(i).Zone.Y = entryheight * i
            lstitems(i).Render(memGr, memBmp)
        Next
    End Sub

    ''' <summary>
    ''' Stopping the slider lets a touch catch a list that is still coasting. A list that has not
    ''' drawn any rows yet has no memBmp to scroll, so no press begins.
    ''' </summary>
    Public Overrides Function MouseDown(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        lastY = fingers(button).Position.Y
        Me.slider.Enabled = False
        If memBmp Is Nothing Then Return True
        firstY = lastY
        Return True
    End Function

    ''' <summary>
    ''' The window moves opposite to the finger: the finger moving up by 20 px adds 20 to window.Y
    ''' and shows later rows. The top clamp is applied before the bottom clamp.
    ''' </summary>
    Public Overrides Function MouseMove(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        If firstY <> -1 Then
            If Math.Abs(fingers(button).Position.Y - lastY) > 0 Then
                window.Y += (lastY - fingers(button).Position.Y)
                If window.Y < 0 Then window.Y = 0
                lastY = fingers(button).Position.Y
                If window.Y > memBmp.Height - window.Height Then
                    window.Y = memBmp.Height - window.Height
                End If

                ImmediateRedrawRequest()
            End If
        End If
        Return True
    End Function
    ''' <summary>
    ''' dY is only the last step since the previous move event, so it measures release speed and not
    ''' total travel.
    ''' </summary>
    Public Overrides Function MouseUp(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        If firstY <> -1 Then
            'is a swipe?
            dY = Math.Abs(fingers(button).Position.Y - lastY)
            If lastY - fingers(button).Position.Y < 0 Then
                dir = -1
            Else
                dir = 1
            End If


            ' Total travel under 10 px counts as a tap. It is mapped into bitmap coordinates by
            ' subtracting the zone origin and the 1 px border and adding the scroll offset: zone Y
            ' 40, window.Y 60 and a tap at 75 give 94, which is row 3 with 30 px rows.
            If Math.Abs(fingers(button).Position.Y - firstY) < 10 Then
                Dim obs As Integer = fingers(button).Position.X - Zone.X - 1
                Dim oby As Integer = fingers(button).Position.Y - Zone.Y - 1 + window.Y
                For i As Integer = 0 To lstitems.Count - 1
                    If lstitems(i).Zone.Contains(obs, oby) Then
                        lstitems(i).Click(obs, oby)
                    End If
                Next
                MyBase.MouseUp(button, fingers)
            Else
                ' A longer drag coasts only if its last step was over 5 px; a slow finish simply
                ' stops.
                If dY > 5 Then
                    Me.slider.Enabled = True
                End If
            End If
        End If
        firstY = -1
        Return True
    End Function
    Public Sub Add(ByVal title As String, ByVal text As String, ByVal fav As Boolean, ByVal item As Object)
        Me.Add(title, text, fav, item, False)
    End Sub
    ''' <summary>
    ''' Row names take the current count as a suffix, so they stay distinct while rows are only
    ''' appended; Entry_Clicked relies on that to find the tapped row.
    ''' </summary>
    Public Sub Add(ByVal title As String, ByVal text As String, ByVal fav As Boolean, ByVal item As Object, ByVal selected As Boolean)
        Dim ln As New ListEntryZone(Me.Name & "_" & Me.lstitems.Count.ToString, title, text, Me.ShowStars, selected)
        ln.Favorite = fav
        ln.Entry = item
        AddHandler ln.Clicked, AddressOf Entry_Clicked
        AddHandler ln.FavoriteClicked, AddressOf Entry_Favorite
        lstitems.Add(ln)
        lastHash = ""
    End Sub

    Public ReadOnly Property Count() As Integer
        Get
            Return lstitems.Count
        End Get
    End Property
    ''' <summary>
    ''' If several rows are selected, the last one wins; returns Nothing when none is selected.
    ''' </summary>
    Public ReadOnly Property SelectedItem() As Object
        Get
            Dim selected As Integer = -1
            For i As Integer = 0 To Me.lstitems.Count - 1
                If Me.lstitems(i).Selected = True Then
                    selected = i
                End If
            Next
            If selected < 0 Then
                Return Nothing
            Else
                Return lstitems(selected).Entry
            End If
        End Get
    End Property
    ''' <summary>
    ''' Keeps a single selection by comparing names, then re-renders every row into the bitmap
    ''' before raising Clicked with the chosen payload.
    ''' </summary>
    Private Sub Entry_Clicked(ByVal sender As ListEntryZone)
        For i As Integer = 0 To Me.lstitems.Count - 1
            If Me.lstitems(i).Name <> sender.Name Then
                lstitems(i).Selected = False
            Else
                lstitems(i).Selected = True
            End If
        Next
        Refresh()
        Me.ImmediateRedrawRequest()

        RaiseEvent Clicked(Me.SelectedItem)
    End Sub

    ''' <summary>
    ''' Toggles the flag and then refreshes, because the Favorite setter does not redraw on its own.
    ''' </summary>
    Private Sub Entry_Favorite(ByVal sender As ListEntryZone)
        If sender.Favorite = True Then
            sender.Favorite = False
        Else
            sender.Favorite = True
        End If
        Refresh() : ImmediateRedrawRequest()

        RaiseEvent FavoriteChanged(sender.Entry, sender.Favorite)
    End Sub

    ''' <summary>
    ''' Rows are disposed before the list is emptied.
    ''' </summary>
    Public Sub Clear()
        For i As Integer = 0 To lstitems.Count - 1
            lstitems(i).Dispose()
        Next
        lstitems.Clear()
    End Sub
    Public Event Clicked(ByVal entry As Object)
    Public Event FavoriteChanged(ByVal entry As Object, ByVal isfav As Boolean)
    Public Overrides Sub Dispose()
        MyBase.Dispose()

        Me.Clear()
        pg.Dispose()
        pdg.Dispose()
        Me.slider.Enabled = False
        slider.Dispose()
    End Sub

    ''' <summary>
    ''' The speed decays by a factor of 1.2 per tick until it drops below 1. A release at 12 px
    ''' stops after 14 ticks, having moved about 55 px, with each step rounded into the Integer
    ''' window.Y and clamped like a drag.
    ''' </summary>
    Private Sub slider_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles slider.Tick
        dY /= 1.2
        window.Y += (dY * dir)
        If window.Y < 0 Then window.Y = 0
        If window.Y > memBmp.Height - window.Height Then
            window.Y = memBmp.Height - window.Height
        End If


        Me.ImmediateRedrawRequest()

        If dY < 1 Then
            Me.slider.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Shows the slice of the rows' bitmap that window selects, inside a dark gray frame, with a
    ''' gray bar at the right edge telling where the slice lies when the rows do not all fit. The
    ''' rows are drawn anew only when the list or its zone changed.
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
            If memBmp.Height > window.Height Then
                Dim top As Integer = Zone.Y + CInt(window.Y / memBmp.Height * Zone.Height)
                gr.DrawLine(pg, Zone.Right - 3, top, Zone.Right - 3, top + CInt(window.Height / memBmp.Height * Zone.Height))
            End If
        End If
        gr.DrawRectangle(pdg, Zone.X, Zone.Y, Zone.Width - 1, Zone.Height - 1)
    End Sub

End Class
