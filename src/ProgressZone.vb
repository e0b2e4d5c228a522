Imports Microsoft.Drawing
Public Class ProgressZone
    Inherits ZoneGUI
    ''' <summary>
    ''' Progress starts at 0 of a Maximum of 100. Both setters redraw at once, and neither
    ''' clamps its value.
    ''' </summary>
    Private val As Long = 0
    Private max As Long = 100
    Private pn As Pen = New Pen(Color.Gray)

    Public Sub New(ByVal n As String)
        MyBase.New(n)
    End Sub

    Public Property Progress() As Long
        Get
            Return val
        End Get
        Set(ByVal value As Long)
            val = value
            ImmediateRedrawRequest()
        End Set
    End Property

    Public Property Maximum() As Long
        Get
            Return max
        End Get
        Set(ByVal value As Long)
            max = value
            ImmediateRedrawRequest()
        End Set
    End Property

    Public Overrides Sub Render(ByRef gr As System.Drawing.Graphics, ByRef bmp As System.Drawing.Bitmap)
        gr.FillGradientRectangle(Zone, Color.LightGray, Color.White, FillDirection.FORWARDSLASH)
        ' The green part is Zone.Width / max * val wide: a 200-pixel bar at 25 of 100 fills 50
        ' pixels over the gray gradient background. The gray outline is drawn last, on top.
        gr.FillGradientRectangle(New Rectangle(Zone.X, Zone.Y, CInt(Zone.Width / max * val), Zone.Height), Color.LightGreen, Color.Green, FillDirection.FORWARDSLASH)
        gr.DrawRectangle(pn, Zone)
        MyBase.Render(gr, bmp)
    End Sub

    Public Overrides Sub Dispose()
        MyBase.Dispose()
        pn.Dispose()
    End Sub
End Class
