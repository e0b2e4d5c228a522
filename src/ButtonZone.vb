''' <summary>
''' A push button that draws a pressed state while held and raises Clicked on release. MouseDown and
''' MouseUp set pushed and ask for an immediate redraw, so the pressed look follows the finger.
''' </summary>
Public Class ButtonZone
    Inherits ZoneGUI

#Region " Events "

    Public Event Clicked(ByVal sender As ButtonZone)

#End Region

#Region " Fields "

    Protected gTitle As New GraphicText(New Point(0, 0), Color.Black, 8, FontStyle.Bold)
    Private pw As New Pen(Color.White, 1)
    Private pb As New Pen(Color.Black, 1)
    Private bw As New SolidBrush(Color.WhiteSmoke)
    ''' <summary>
    ''' Public, so callers can read or force the pressed look, but the next MouseDown or MouseUp
    ''' overwrites it.
    ''' </summary>
    Public pushed As Boolean = False
    Public simpleDesign As Boolean = False

#End Region

#Region " Constructors "

    Public Sub New(ByVal n As String, ByVal title As String)
        MyBase.New(n)
        gTitle.AddLine(title)
    End Sub

#End Region

#Region " Functions "

    Public Overrides Function MouseDown(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        pushed = True
        ImmediateRedrawRequest()
        Return True
    End Function

    Public Overrides Function MouseUp(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        pushed = False
        ImmediateRedrawRequest()
        ' Raised on every release delivered to this zone, without checking where the finger was
        ' lifted.
        RaiseEvent Clicked(Me)
        Return True
    End Function

    Public Overrides Function MouseMove(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        Return True
    End Function

    Public Overrides Sub Dispose()
        MyBase.Dispose()
        gTitle.Dispose()
        pw.Dispose()
        pb.Dispose()
        bw.Dispose()
    End Sub

#End Region

    ''' <summary>
    ''' The zone grows to hold the title with 5 px around it. A button is a light panel with a
    ''' raised bevel, sunken while pushed; the simple design of menu entries has no panel and only
    ''' gets a frame while pushed. The title is centred.
    ''' </summary>
    Public Overrides Sub Render(ByRef gr As System.Drawing.Graphics, ByRef bmp As System.Drawing.Bitmap)
        Dim s As Size = gTitle.getSize(gr)
        Zone.Width = Math.Max(Zone.Width, s.Width + 10)
        Zone.Height = Math.Max(Zone.Height, s.Height + 10)
        If Not simpleDesign Then
            gr.FillRectangle(bw, Zone)
            DrawBevel(gr, Zone, If(pushed, pb, pw), If(pushed, pw, pb))
        ElseIf pushed Then
            gr.DrawRectangle(pb, Zone.X, Zone.Y, Zone.Width - 1, Zone.Height - 1)
        End If
        gTitle.Location = New Point(CInt(Zone.X + (Zone.Width - s.Width) / 2), CInt(Zone.Y + (Zone.Height - s.Height) / 2))
        gTitle.Render(gr)
        MyBase.Render(gr, bmp)
    End Sub

End Class
