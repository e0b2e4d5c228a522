' Draws a draggable zone as a raised button: a vertical light-to-gray gradient face, white top and
' left edges, black bottom and right edges, and an optional centred label, all before the base
' class render. Dispose releases the base first, then both pens and the label.
Option Strict On
Option Explicit On 
Option Infer Off

Imports System.Drawing.Imaging
Imports System.Xml.Serialization


Imports Microsoft.Drawing


Public Class DragButtonZone
    Inherits DragObject

    Private pw As New Pen(Color.White, 1)
    Private pb As New Pen(Color.Black, 1)

    ''' <summary>
    ''' An empty string skips label drawing entirely.
    ''' </summary>
    Public text As String = ""

    Private gText As New GraphicText(New Point(0, 0), Color.White, 8, FontStyle.Regular)

    Public Sub New(ByVal n As String)
        MyBase.New(n)
    End Sub

    Public Overrides Sub Render(ByRef gr As System.Drawing.Graphics, ByRef bmp As System.Drawing.Bitmap)

        '' draw
        gr.FillGradientRectangle(Zone, Color.LightGray, Color.Gray, FillDirection.Vertical)
        ' The -1 keeps the edges inside Zone; with Left 10 and Width 50, the right edge sits at x
        ' 59.
        gr.DrawLine(pw, Zone.Left, Zone.Top, Zone.Left + Zone.Width - 1, Zone.Top)
        gr.DrawLine(pw, Zone.Left, Zone.Top, Zone.Left, Zone.Top + Zone.Height - 1)

        gr.DrawLine(pb, Zone.Left, Zone.Top + Zone.Height - 1, Zone.Left + Zone.Width - 1, Zone.Top + Zone.Height - 1)
        gr.DrawLine(pb, Zone.Left + Zone.Width - 1, Zone.Top, Zone.Left + Zone.Width - 1, Zone.Top + Zone.Height - 1)

        ' The label is rebuilt on every render, so changing text needs no other call.
        If text <> "" Then
            gText.Clear()
            gText.Add(text)
            Dim gsize As Size = gText.getSize(gr)
            ' With Left 10, Width 50 and text width 30, X is 10 + 10 = 20.
            gText.Location.X = CInt(Zone.Left + (Zone.Width - gsize.Width) / 2)
            gText.Location.Y = CInt(Zone.Top + (Zone.Height - gsize.Height) / 2)
            gText.Render(gr)
        End If

        ' The base render runs last, so anything it draws appears over the button face.
        MyBase.Render(gr, bmp)

    End Sub

    Public Overrides Sub Dispose()
        MyBase.Dispose()
        pw.Dispose()
        pb.Dispose()
        gText.Dispose()
    End Sub

End Class
