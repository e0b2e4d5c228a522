''' <summary>
''' The window holds a TextZone, Send and Close buttons, and a wrapped info text below them; every
''' input handler returns True, so nothing underneath reacts while it is shown.
''' </summary>
Public Class FeedbackZone
    Inherits WindowZone

    Private text As TextZone
    ''' <summary>
    ''' gStatus holds Trans.feedback.newinfo, wrapped to the text area's width, and is redrawn under
    ''' the buttons on every frame.
    ''' </summary>
    Private gStatus As New GraphicText(New Point(0, 0), Color.Black, 8)
    Private WithEvents zClose As ButtonZone
    Private WithEvents zSend As ButtonZone
    Public Event FeedbackClosed()
    Public Event SendFeedback(ByVal str As String)
    
    Sub New(ByVal n As String)
        MyBase.New(n, Trans.feedback.feedback)

        zClose = New ButtonZone("fbtnclose", Trans.general.labels.close)
        zSend = New ButtonZone("fbtnsend", Trans.general.labels.send)
        text = New TextZone("ftext")
        AddZone(text)
        AddZone(zClose)
        AddZone(zSend)
    End Sub

    Public Overrides Sub Render(ByRef gr As System.Drawing.Graphics, ByRef bmp As System.Drawing.Bitmap)
        preRender(gr, bmp)
        ' The window fills the screen height; preRender runs before sizing, and centerWindow runs
        ' after it.
        Zone.Height = GraphicsSize.Height

        centerWindow()
        ' The layout and the cached window image are rebuilt only when ZoneHash has changed since
        ' the last render; storing lastHash at the end lets later frames only repaint the cache.
        If lastHash <> ZoneHash Then
            windowRender(gr, bmp)

            ' windowRender must run first, because the layout relies on gTitle and titleSize; the
            ' info text is wrapped before the height is set, because its height is subtracted.
            text.Zone.Y = gTitle.Location.Y + titleSize.Height + 5
            text.Zone.Width = Zone.Width - 10
            gStatus.wordWrapText(gr, Trans.feedback.newinfo, text.Zone.Width)

            ' The text area gets what remains after the title, the button row (one title height),
            ' the info text and 25 px of gaps; for example, 320 - 40 - 30 - 25 = 225.
            text.Zone.Height = Zone.Height - 2 * titleSize.Height - gStatus.getSize(gr).Height - 25
            text.Zone.X = Zone.Location.X + 5
            text.Render(gr, bmp)

            ' Send and Close split the width with a 5 px gap; a width of 230 gives CInt(112.5) =
            ' 112, because CInt rounds halves to even.
            zSend.Zone.Width = CInt((text.Zone.Width - 5) / 2)
            zSend.Zone.Height = titleSize.Height
            zSend.Zone.Y = text.Zone.Y + text.Zone.Height + 5
            zSend.Zone.X = text.Zone.X
            ' Rectangle is a value type, so Close receives a copy of Send's bounds, and moving it
            ' right leaves Send in place.
            zClose.Zone = zSend.Zone
            zClose.Zone.X = zSend.Zone.X + zSend.Zone.Width + 5

            gStatus.Location.X = text.Zone.X
            gStatus.Location.Y = zClose.Zone.Y + zClose.Zone.Height + 5

            lastHash = ZoneHash
        End If

        ' The cached window image is painted on every frame, then the info text, then the children
        ' through the base render.
        paintMemoryBitmap(gr)
        gStatus.render(gr)

        MyBase.Render(gr, bmp)
    End Sub

    Public Overrides Function MouseDown(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        MyBase.MouseDown(button, fingers)
        Return True
    End Function

    Public Overrides Function MouseMove(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        MyBase.MouseMove(button, fingers)
        Return True
    End Function

    Public Overrides Function MouseUp(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        MyBase.MouseUp(button, fingers)
        ' Every release removes focus from the text box, after the base class has handled the
        ' release.
        text.DeFocus()
        Return True
    End Function

    ''' <summary>
    ''' Double clicks and keys are swallowed and not forwarded to the base class.
    ''' </summary>
    Public Overrides Function DoubleClick(ByVal button As Byte, _
                                      ByVal fingers() As MouseState) As Boolean
        Return True
    End Function

    Public Overrides Function KeyDown(ByVal key As System.Windows.Forms.Keys) As Boolean
        Return True
    End Function

    Private Sub zSend_Clicked(ByVal sender As ButtonZone) Handles zSend.Clicked
        ' An empty text sends nothing.
        If text.getText <> "" Then
            RaiseEvent SendFeedback(text.getText)
        End If
    End Sub

    Private Sub zClose_Clicked(ByVal sender As ButtonZone) Handles zClose.Clicked
        RaiseEvent FeedbackClosed()
    End Sub

    Public Overrides Sub Dispose()
        MyBase.Dispose()
        gStatus.Dispose()
    End Sub

End Class
