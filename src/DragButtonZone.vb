Imports Microsoft.Drawing

Public Class DragButtonZone
    Inherits DragObject
    Private pw As New Pen(Color.White, 1)
    Private pb As New Pen(Color.Black, 1)
    Public text As String = ""
    Private gText As New GraphicText(New Point(0, 0), Color.White, 8)

    Public Sub New(ByVal n As String)
        MyBase.New(n)

    End Sub

    ''' <summary>
    ''' The button is drawn as a gray gradient with a raised bevel: white lines on the top and left
    ''' edges, black lines on the bottom and right.
    ''' </summary>
    Public Overrides Sub Render(ByRef gr As System.Drawing.Graphics, ByRef bmp As System.Drawing.Bitmap)
        gr.FillGradientRectangle(Zone, _
                     Color.LightGray, _
                     Color.Gray, _
                     FillDirection.HorizontalUp)
        ' The lines end at Width-1 and Height-1, so the bevel falls on the last pixel row and
        ' column inside Zone.
        gr.DrawLine(pw, Zone.Left, Zone.Top, Zone.Left + Zone.Width - 1, Zone.Top)
        gr.DrawLine(pw, Zone.Left, Zone.Top, Zone.Left, Zone.Top + Zone.Height - 1)

        gr.DrawLine(pb, Zone.Left, Zone.Top + Zone.Height - 1, Zone.Left + Zone.Width - 1, Zone.Top + Zone.Height - 1)
        gr.DrawLine(pb, Zone.Left + Zone.Width - 1, Zone.Top, Zone.Left + Zone.Width - 1, Zone.Top + Zone.Height - 1)

        ' The text is rebuilt on every render, so a change to the public text field shows on the
        ' next frame; an empty string skips measuring and drawing.
        If text <> "" Then
            gText.Clear()
            gText.Add(text)
            Dim s As Size = gText.getSize(gr)
            gText.Location.X = CInt(Zone.Left + (Zone.Width - s.Width) / 2)
            gText.Location.Y = CInt(Zone.Top + (Zone.Height - s.Height) / 2)
            gText.Render(gr)
        End If

        ' The base render runs after the bevel and the label are drawn.
        MyBase.Render(gr, bmp)
    End Sub

    Public Overrides Sub Dispose()
        MyBase.Dispose()
        pw.Dispose()
        pb.Dispose()
        gText.Dispose()
    End Sub

End Class
