Option Explicit On
Imports Microsoft.Drawing
Partial Public Class ZoneGUI
    Implements IDisposable
    ''' <summary>
    ''' Screen rectangle; a parent hit-tests fingers against it before forwarding pointer
    ''' events.
    ''' </summary>
    Public Zone As Rectangle
    Private gs As Size
    Public Name As String
    Private Zones As List(Of ZoneGUI)
    ''' <summary>
    ''' Scratch list holding children deferred to the second pass. It is reused by every
    ''' dispatch and by Render.
    ''' </summary>
    Private NoPrio As List(Of ZoneGUI)
    ''' <summary>
    ''' True puts this child in the first dispatch pass, ahead of its siblings.
    ''' </summary>
    Public PrioritizeEvents As Boolean
    ''' <summary>
    ''' True draws this child after all its siblings, so it appears above them.
    ''' </summary>
    Public DrawOnTop As Boolean
    Public Delegate Sub RedrawEventHandler()
    Public Event Redraw as RedrawEventHandler
    Public Delegate Sub ImmediateRedrawEventHandler()
    Public Event ImmediateRedraw as ImmediateRedrawEventHandler
    Public Delegate Sub LoggingEventHandler(str As String)
    Public Event Logging as LoggingEventHandler
    Public memBmp As Bitmap
    Public memGr As Graphics
    Public lastHash As String
    Public MainForm As frmMain
    ''' <summary>
    ''' Shared by every zone instance.
    ''' </summary>
    Public Shared Trans As Translation.translation

    Public Sub New()
        Zones = New List(Of ZoneGUI)
        NoPrio = New List(Of ZoneGUI)
    End Sub

    Public Sub New(ByVal n As String)
        Me.New()
        Name = n
    End Sub

    Public Overridable ReadOnly Property ZoneHash() as String
        Get
            ' Fields joined without separators, e.g. zone (0,10,240,40) on 240x320 gives
            ' "01024040240320".
            Return Zone.X.ToString() & Zone.Y.ToString() & Zone.Width.ToString() & Zone.Height.ToString() & gs.Width.ToString() & gs.Height.ToString()
        End Get
    End Property
    ''' <summary>
    ''' A bevel on the edges of rect: top and left in the first pen, bottom and right in the second;
    ''' a light first pen looks raised, a dark one sunken.
    ''' </summary>
    Protected Shared Sub DrawBevel(ByVal gr As Graphics, ByVal rect As Rectangle, ByVal topLeft As Pen, ByVal bottomRight As Pen)
        Dim r As Integer = rect.Right - 1, b As Integer = rect.Bottom - 1
        gr.DrawLine(topLeft, rect.X, rect.Y, r, rect.Y)
        gr.DrawLine(topLeft, rect.X, rect.Y, rect.X, b)
        gr.DrawLine(bottomRight, rect.X, b, r, b)
        gr.DrawLine(bottomRight, r, rect.Y, r, b)
    End Sub
    ''' <summary>
    ''' Buffer covers the whole drawing area, not just the zone. It is rebuilt only when missing
    ''' or when the drawing size changed.
    ''' </summary>
    Public Sub recreateMemoryGraphics()
        If ((memBmp Is Nothing) Or (memGr Is Nothing)) Then
            memBmp = new Bitmap(GraphicsSize.Width, GraphicsSize.Height)
            memGr = GraphicsExtension.FromImage(memBmp)
        Else
            If Not (memBmp.Width = GraphicsSize.Width) Or Not (memBmp.Height = GraphicsSize.Height) Then
                ' Graphics is disposed before the bitmap it draws on.
                memGr.Dispose()
                memBmp.Dispose()

                memBmp = new Bitmap(GraphicsSize.Width, GraphicsSize.Height)
                memGr = GraphicsExtension.FromImage(memBmp)
            End If
        End If
    End Sub
    Public Sub useBackground(ByRef gr As Graphics)
        If (memGr Is Nothing) Then recreateMemoryGraphics
        gr.CopyGraphics(memGr, memBmp.Width, memBmp.Height)
    End Sub
    Public Sub paintMemoryBitmap(ByRef gr As Graphics)
        If (Not memGr Is Nothing) Then memGr.CopyGraphics(gr, memBmp.Width, memBmp.Height)
    End Sub
    ''' <summary>
    ''' Two-pass dispatch: PrioritizeEvents children in list order first, then the rest. A child
    ''' is offered the event only if the finger at index button lies in its Zone. The first
    ''' child returning True ends dispatch, and False means no child took it.
    ''' </summary>
    Public Overridable Function MouseDown(ByVal button As Byte, ByVal fingers() As ZenvoRo.MouseState) As Boolean
        NoPrio.Clear
        'Throw second prio sending later
        For i = 0 To (Zones.Count - 1)
            If Zones(i).PrioritizeEvents Then
                If Zones(i).Zone.Contains(fingers(button).Position) Then
                    If Zones(i).MouseDown(button, fingers) Then
                        Return True
                    End If
                End If
            Else 'Add zone to second prio list
                NoPrio.Add(Zones(i))
            End If
        Next
        'Send second prio events
        For i = 0 To (NoPrio.Count - 1)
            If i >= NoPrio.Count Then Exit For
            If NoPrio(i).Zone.Contains(fingers(button).Position) Then
                If NoPrio(i).MouseDown(button, fingers) Then
                    Return True
                End If
            End If
        Next
        Return False
    End Function
    Public Overridable Function MouseMove(ByVal button As Byte, ByVal fingers() As ZenvoRo.MouseState) As Boolean
        NoPrio.Clear
        'Throw second prio sending later
        For i = 0 To (Zones.Count - 1)
            If Zones(i).PrioritizeEvents Then
                If Zones(i).Zone.Contains(fingers(button).Position) Then
                    If Zones(i).MouseMove(button, fingers) Then
                        Return True
                    End If
                End If
            Else 'Add zone to second prio list
                NoPrio.Add(Zones(i))
            End If
        Next
        'Send second prio events
        For i = 0 To (NoPrio.Count - 1)
            If NoPrio(i).Zone.Contains(fingers(button).Position) Then
                If NoPrio(i).MouseMove(button, fingers) Then
                    Return True
                End If
            End If
        Next
        Return False
    End Function
    Public Overridable Function MouseUp(ByVal button As Byte, ByVal fingers() As ZenvoRo.MouseState) As Boolean
        NoPrio.Clear
        'Throw second prio sending later
        For i = 0 To (Zones.Count - 1)
            If Zones(i).PrioritizeEvents Then
                If Zones(i).Zone.Contains(fingers(button).Position) Then
                    If Zones(i).MouseUp(button, fingers) Then
                        Return True
                    End If
                End If
            Else 'Add zone to second prio list
                NoPrio.Add(Zones(i))
            End If
        Next
        'Send second prio events
        For i = 0 To (NoPrio.Count - 1)
            If NoPrio(i).Zone.Contains(fingers(button).Position) Then
                If NoPrio(i).MouseUp(button, fingers) Then
                    Return True
                End If
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' Keys have no position, so every child is offered the key in the same two-pass order.
    ''' </summary>
    Public Overridable Function KeyDown(ByVal key As Windows.Forms.Keys) As Boolean
        NoPrio.Clear
        'Throw seconds prio sending later
        For i = 0 To Zones.Count - 1
            If Zones(i).PrioritizeEvents Then
                If Zones(i).KeyDown(key) Then
                    Return True
                End If
            Else
                NoPrio.Add(Zones(i))
            End If
        Next
        'Send second prio events
        For i = 0 To (NoPrio.Count - 1)
            If NoPrio(i).KeyDown(key) Then
                Return True
            End If
        Next
        Return False
    End Function
    Public Overridable Function DoubleClick(ByVal button As Byte, ByVal fingers() As ZenvoRo.MouseState) As Boolean
        NoPrio.Clear
        'Throw second prio sending later
        For i = 0 To (Zones.Count - 1)
            If Zones(i).PrioritizeEvents Then
                If Zones(i).Zone.Contains(fingers(button).Position) Then
                    If Zones(i).DoubleClick(button, fingers) Then
                        Return True
                    End If
                End If
            Else 'Add zone to second prio list
                NoPrio.Add(Zones(i))
            End If
        Next
        'Send second prio events
        For i = 0 To (NoPrio.Count - 1)
            If NoPrio(i).Zone.Contains(fingers(button).Position) Then
                If NoPrio(i).DoubleClick(button, fingers) Then
                    Return True
                End If
            End If
        Next

        Return False
    End Function
    ''' <summary>
    ''' A second finger is down: offered like a move, to the children under the finger that moved.
    ''' </summary>
    Public Overridable Function PinchEvent(ByVal button As Byte, ByVal fingers() As ZenvoRo.MouseState) As Boolean
        NoPrio.Clear()
        For i = 0 To (Zones.Count - 1)
            If Zones(i).PrioritizeEvents Then
                If Zones(i).Zone.Contains(fingers(button).Position) AndAlso Zones(i).PinchEvent(button, fingers) Then Return True
            Else
                NoPrio.Add(Zones(i))
            End If
        Next
        For i = 0 To (NoPrio.Count - 1)
            If NoPrio(i).Zone.Contains(fingers(button).Position) AndAlso NoPrio(i).PinchEvent(button, fingers) Then Return True
        Next
        Return False
    End Function
    ''' <summary>
    ''' No second finger is down (any more): offered like a key, to every child, so the one that
    ''' took the pinch hears its end wherever the fingers are.
    ''' </summary>
    Public Overridable Function PinchEventStopped(ByVal button As Byte, ByVal fingers() As ZenvoRo.MouseState) As Boolean
        NoPrio.Clear()
        For i = 0 To (Zones.Count - 1)
            If Zones(i).PrioritizeEvents Then
                If Zones(i).PinchEventStopped(button, fingers) Then Return True
            Else
                NoPrio.Add(Zones(i))
            End If
        Next
        For i = 0 To (NoPrio.Count - 1)
            If NoPrio(i).PinchEventStopped(button, fingers) Then Return True
        Next
        Return False
    End Function
    ''' <summary>
    ''' Children render in list order, so later ones paint over earlier ones. DrawOnTop children
    ''' come last.
    ''' </summary>
    Public Overridable Sub Render(ByRef gr As System.Drawing.Graphics, ByRef bmp As System.Drawing.Bitmap)
        NoPrio.Clear
        For i = 0 To (Zones.Count - 1)
            Try
                If Not Zones(i).DrawOnTop Then Zones(i).Render(gr, bmp) Else NoPrio.Add(Zones(i))
            Catch ex As OutOfMemoryException
                ' Memory and COM failures surface as one OutOfMemoryException type. Any other
                ' child exception is swallowed so the remaining children still draw.
                Throw New OutOfMemoryException
            Catch ex As Runtime.InteropServices.COMException
                Throw New OutOfMemoryException
            Catch ex As Exception
            End Try
        Next
        For i As Integer = 0 To (NoPrio.Count - 1)
            Try
                NoPrio(i).Render(gr, bmp)
            Catch ex As OutOfMemoryException
                Throw New OutOfMemoryException
            Catch ex As Runtime.InteropServices.COMException
                Throw New OutOfMemoryException
            Catch ex As Exception
            End Try
        Next
    End Sub
    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        ' Names are copied first because RemoveZone changes the list. The array has Count + 1
        ' slots, the last left empty.
        Dim names(Zones.Count) As String
        For i As Integer = 0 To (Zones.Count - 1)
            names(i) = Zones(i).Name
        Next
        For i As Integer = 0 To (names.Length - 1)
            ' RemoveZone disposes each child, so disposal reaches the whole subtree.
            RemoveZone(names(i))
        Next
        If (Not memGr Is Nothing) Then memGr.Dispose
        If (Not memBmp Is Nothing) Then memBmp.Dispose
    End Sub
    Public Overridable Property GraphicsSize() As Size
        Get
            Return Me.gs
        End Get
        Set(ByVal Value As Size)
            ' Each child's setter recurses, so the size and MainForm reach every descendant.
            gs = Value
            For i As Integer = 0 To (Zones.Count - 1)
                Zones(i).MainForm = MainForm
                Zones(i).GraphicsSize = Value
            Next
        End Set
    End Property
    Public Sub AddZone(ByVal z As ZoneGUI)
        ' Child redraw and log events are re-raised by this zone, so the root hears requests
        ' from any depth.
        AddHandler z.Redraw, AddressOf RedrawRequest
        AddHandler z.Logging, AddressOf Log
        AddHandler z.ImmediateRedraw, AddressOf ImmediateRedrawRequest
        z.MainForm = MainForm
        ' MainForm and size are handed over before the child is listed, so it never runs
        ' without them.
        z.GraphicsSize = GraphicsSize
        Zones.Add(z)
    End Sub
    Public Sub AddZoneOnTop(ByVal z As ZoneGUI)
        AddHandler z.Redraw, AddressOf RedrawRequest
        AddHandler z.Logging, AddressOf Log
        AddHandler z.ImmediateRedraw, AddressOf ImmediateRedrawRequest
        z.MainForm = MainForm
        z.GraphicsSize = GraphicsSize
        ' Index 0 puts the child first for event dispatch, but it is also drawn before its
        ' siblings.
        Zones.Insert(0, z)
    End Sub
    Public Function GetZone(ByVal n As String) As ZoneGUI
        ' Depth-first search, this zone first. The first match in list order wins.
        If (n = Name) Then
            Return Me
        Else
            Dim z As ZoneGUI = Nothing
            For i = 0 To Zones.Count - 1
                z = Zones(i).GetZone(n)
                If (Not z Is Nothing) Then Return z
            Next
            Return Nothing
        End If
    End Function
    Public Sub RemoveZone(ByVal n As String)
        Dim z As Integer = -1
        For i As Integer = 0 To (Zones.Count - 1)
            ' If several children share a name, only the last one is removed per call.
            If Zones(i).Name = n Then z = i
        Next
        If (z >= 0) Then
            Zones(z).Dispose()
            Zones.RemoveAt(z)
        End If
    End Sub
    Public Sub RedrawRequest()
        RaiseEvent Redraw()
    End Sub
    Public Sub ImmediateRedrawRequest()
        RaiseEvent ImmediateRedraw()
    End Sub
    Public Sub Log(ByVal str As String)
        RaiseEvent Logging(str)
    End Sub
    Protected Sub ShowInput()
        ' Requires MainForm to be set.
        MainForm.InputPanel1.Enabled = True
    End Sub
    Protected Sub HideInput()
        MainForm.InputPanel1.Enabled = False
    End Sub
End Class
