''' <summary>
''' Horizontal zoom slider. The drag button raises AnimateZoom while moving, and release raises
''' Clicked with the chosen zoom.
''' </summary>
Public Class ZoomZone : Inherits ZoneGUI
    Public MAX_ZOOM As Integer = 17
    Public Zoom As Integer = 1
    Public Event Clicked(ByVal destZoom As Integer)
    Public Event AnimateZoom(ByVal destZoom As Integer)
    Private bw As New System.Drawing.SolidBrush(System.Drawing.Color.WhiteSmoke)
    Private bg As New System.Drawing.SolidBrush(System.Drawing.Color.LightGray)
    Private gPlus As New GraphicText(New Point(0, 0), Color.White, 16, FontStyle.Bold)
    Private zDrag As New DragButtonZone("drag")
    Private zoomSteps As New List(Of Rectangle)
    Private x As Integer
    Private dx As Double
    Private szp As Size
    Private sh As Integer
    Private mouseStarted As Boolean = False
    Public Visible As Boolean = True
    Public Sub New(ByVal n As String)
        MyBase.New(n)
        gPlus.AddLine("+")
        ' The drag button only moves along X.
        zDrag.LockY = True
        AddZone(zDrag)
    End Sub
    Public Overrides Function MouseDown(ByVal button As Byte, ByVal fingers() As ZenvoRo.MouseState) As Boolean
        If Visible Then
            MyBase.MouseDown(button, fingers)
            ' While visible, any press is claimed even off the drag button, so zones beneath
            ' never receive it.
            mouseStarted = True
            Return True
        Else
            Return False
        End If
    End Function
    Public Overrides Function MouseMove(ByVal button As Byte, ByVal fingers() As ZenvoRo.MouseState) As Boolean
        If Visible Then
            If mouseStarted Then
                If zDrag.MouseMove(button, fingers) Then
                    ' The boundary splits into MAX_ZOOM + 1 steps, e.g. width 180 gives 10 px
                    ' steps. A button 40 px into the boundary gives 40 / 10 + 1 = 5.
                    Dim zoomStep As Double = zDrag.Boundary.Width / (MAX_ZOOM + 1)
                    RaiseEvent AnimateZoom((zDrag.Zone.X - zDrag.Boundary.X) / zoomStep + 1)
                End If

            End If
            Return True
        Else
            Return False
        End If
    End Function
    Public Overrides Function MouseUp(ByVal button As Byte, ByVal fingers() As ZenvoRo.MouseState) As Boolean
        If Visible Then
            If mouseStarted Then
                MyBase.MouseUp(button, fingers)
                mouseStarted = False
                zDrag.isDragged = False
                ' Zoom is taken from the release point, not the button position. The +1 turns
                ' the step index into a zoom level.
                Zoom = getZoomPos(fingers(button).Position) + 1
                RaiseEvent Clicked(Zoom)
            End If
            Return True
        Else
            Return False
        End If
    End Function
    Public Overrides Function KeyDown(ByVal key As System.Windows.Forms.Keys) As Boolean
        ' F1 and F2 only raise Clicked for one step down or up within 1..MAX_ZOOM + 1. Zoom
        ' itself is left unchanged here.
        If key = Windows.Forms.Keys.F1 And Zoom > 1 Then
            RaiseEvent Clicked(Zoom - 1)
            Return True
        ElseIf key = Windows.Forms.Keys.F2 And Zoom < (MAX_ZOOM + 1) Then
            RaiseEvent Clicked(Zoom + 1)
            Return True
        End If
        Return False
    End Function
    Public Overrides Sub Dispose()
        MyBase.Dispose()
        gPlus.Dispose()
        bw.Dispose()
        bg.Dispose()
    End Sub
    Public Overrides Function DoubleClick(ByVal button As Byte, ByVal fingers() As ZenvoRo.MouseState) As Boolean
        If Visible Then
            MyBase.DoubleClick(button, fingers)
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' The first and last rectangles act as minus and plus relative to the current Zoom, while
    ''' middle rectangles map straight to their index. E.g. Zoom 5 on the first returns 3, which
    ''' becomes 4 after the +1 in MouseUp.
    ''' </summary>
    Private Function getZoomPos(ByVal pos As Point) As Integer
        For i = 0 To (zoomSteps.Count - 1)
            If zoomSteps(i).Contains(pos) Then
                If i = 0 Then
                    If Zoom > 1 Then Return Zoom - 2 Else Return 0
                ElseIf i = (zoomSteps.Count - 1) Then
                    If Zoom < (zoomSteps.Count - 1) Then Return Zoom Else Return (zoomSteps.Count - 1)
                Else
                    Return i
                End If
            End If
        Next
        ' Nothing as Integer is 0, so a miss ends as zoom 1.
        Return Nothing
    End Function
    ''' <summary>
    ''' While Visible: MAX_ZOOM + 1 equal steps across the zone, laid out for getZoomPos, the first
    ''' showing a minus and the last the plus; between them the light track. The drag button sits on
    ''' the step of the current zoom, showing it, unless it is being dragged over the zone.
    ''' </summary>
    Public Overrides Sub Render(ByRef gr As System.Drawing.Graphics, ByRef bmp As System.Drawing.Bitmap)
        If Not Visible Then Return
        Dim steps As Integer = MAX_ZOOM + 1
        zoomSteps.Clear()
        For i As Integer = 0 To steps - 1
            x = CInt(Zone.X + i * Zone.Width / steps)
            zoomSteps.Add(New Rectangle(x, Zone.Y, CInt(Zone.X + (i + 1) * Zone.Width / steps) - x, Zone.Height))
        Next
        gr.FillRectangle(bw, Zone)
        gr.FillRectangle(bg, zoomSteps(0))
        gr.FillRectangle(bg, zoomSteps(steps - 1))
        szp = gPlus.getSize(gr)
        gPlus.Location = New Point(CInt(zoomSteps(steps - 1).X + (zoomSteps(steps - 1).Width - szp.Width) / 2), CInt(Zone.Y + (Zone.Height - szp.Height) / 2))
        gPlus.Render(gr)
        sh = Math.Max(2, szp.Height \ 8)
        gr.FillRectangle(Brushes.White, zoomSteps(0).X + zoomSteps(0).Width \ 4, Zone.Y + (Zone.Height - sh) \ 2, zoomSteps(0).Width \ 2, sh)
        zDrag.Boundary = Zone
        If Not zDrag.isDragged Then
            zDrag.Zone = zoomSteps(Math.Max(0, Math.Min(steps - 1, Zoom - 1)))
            zDrag.text = Zoom.ToString()
        End If
        MyBase.Render(gr, bmp)
    End Sub

End Class
