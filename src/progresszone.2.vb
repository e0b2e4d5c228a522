Imports Microsoft.Drawing

''' <summary>A progressbar</summary>
Public Class ProgressZone
    Inherits ZoneGUI

    ''''''''''''''''''''''
    ' Private properties '
    ''''''''''''''''''''''
    Private val As Long = 0
    Private max As Long = 100
    Private pn As New Pen(Color.Gray)

    ''''''''''''''''''''''
    ' Public properties  '
    ''''''''''''''''''''''
    Public Property Progress() As Long
        Get
            Return val
        End Get
        Set(ByVal myValue As Long)
            ' Every change redraws at once, so frequent updates each cost a render.
            val = myValue
            ImmediateRedrawRequest()
        End Set
    End Property
    Public Property Maximum() As Long
        Get
            Return max
        End Get
        Set(ByVal myValue As Long)
            max = myValue
            ImmediateRedrawRequest()
        End Set
    End Property

    ''''''''''''''''''''''
    ' Public subs        '
    ''''''''''''''''''''''
    Public Sub New(ByVal n As String)
        MyBase.New(n)
    End Sub

    Public Overrides Sub Render(ByRef gr As System.Drawing.Graphics, ByRef bmp As System.Drawing.Bitmap)
        gr.FillGradientRectangle(Zone, Color.LightGray, Color.White, FillDirection.Vertical)
        ' The bar width is Zone.Width / max * val. A zone 200 px wide with max 100 and val 25
        ' gives 50 px.
        gr.FillGradientRectangle(New Rectangle(Zone.X, Zone.Y, Zone.Width / max * val, Zone.Height), Color.LightGreen, Color.Green, FillDirection.Vertical)
        ' The outline is drawn last so it stays over both fills.
        gr.DrawRectangle(pn, Zone)
        MyBase.Render(gr, bmp)
    End Sub
    Public Overrides Sub Dispose()
        MyBase.Dispose()
        pn.Dispose()
    End Sub

End Class
