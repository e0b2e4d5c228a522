''' <summary>
''' Base for full-width windows centred vertically, with a bold title. Subclasses call preRender
''' before drawing.
''' </summary>
Public Class WindowZone : Inherits ZoneGUI
    Protected gTitle As GraphicText
    Protected titleSize As Size
    Public Sub New(ByVal n As String, ByVal title As String)
        MyBase.New(n)
        gTitle = New GraphicText(New Point(0, 0), Color.Black, 18, FontStyle.Bold)
        gTitle.AddLine(title)
    End Sub
    Protected Sub centerWindow()
        ' E.g. drawing height 320 and zone height 40 gives Y = 140.
        Me.Zone.Y = (GraphicsSize.Height - Me.Zone.Height) / 2
        Me.Zone.X = 0
        Me.Zone.Width = GraphicsSize.Width
    End Sub
    Protected Sub preRender(ByRef gr As Graphics, ByRef bmp As Bitmap)
        titleSize = gTitle.getSize(gr)
        ' Title height plus 10 px padding. It must be set before centerWindow, which centres
        ' by height.
        Me.Zone.Height = titleSize.Height + 10
        centerWindow()
    End Sub
    ''' <summary>
    ''' Draws the window, a rounded panel over a copy of what lies beneath with the title at its top
    ''' left, into the zone's memory bitmap, which paintMemoryBitmap then paints on every frame.
    ''' </summary>
    Protected Sub windowRender(ByRef gr As Graphics, ByRef bmp As Bitmap)
        recreateMemoryGraphics()
        useBackground(gr)
        memGr.DrawRoundedRectangle(Color.Gray, Color.WhiteSmoke, Zone, New Size(20, 20))
        gTitle.Location = New Point(Zone.X + 5, Zone.Y + 5)
        gTitle.Render(memGr)
    End Sub
    Public Overrides Sub Dispose()
        MyBase.Dispose()
        gTitle.Dispose()
    End Sub
End Class
