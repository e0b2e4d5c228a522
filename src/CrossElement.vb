Imports System
Imports System.Drawing
''' <summary>
''' A green X of 5 px arms centered on the Zone location; the 10×10 Zone size plays no part in the
''' drawing.
''' </summary>
Public Class CrossElement
    Inherits ZoneGUI

    Private penGreen As Pen = New Pen(Color.Green, 3)
    Public Visible As Boolean = True

    Public Sub New()
        MyBase.New("Map_Cross")
        Me.Zone.Width = 10
        Me.Zone.Height = 10
    End Sub

    Public Overrides Sub Render(ByRef gr As System.Drawing.Graphics, ByRef bmp As System.Drawing.Bitmap)
        ' A Zone coordinate of 0 on either axis suppresses drawing, as does Visible set to False.
        If Me.Zone.X <> 0 AndAlso Me.Zone.Y <> 0 AndAlso Visible Then
            gr.DrawLine(penGreen, Me.Zone.X - 5, Me.Zone.Y - 5, Me.Zone.X + 5, Me.Zone.Y + 5)
            gr.DrawLine(penGreen, Me.Zone.X + 5, Me.Zone.Y - 5, Me.Zone.X - 5, Me.Zone.Y + 5)
        End If
    End Sub
    Public Overrides Sub Dispose()
        MyBase.Dispose()
        penGreen.Dispose()
    End Sub
End Class
