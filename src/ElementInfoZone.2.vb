Option Strict On
Option Explicit On 
Option Infer Off

Imports System.Drawing.Imaging
Imports System.Xml.Serialization


Imports Microsoft.Drawing


'rounded rectangle centered on element
Public Class ElementInfoZone
    Inherits ZoneGUI

    Public ElementZone As Rectangle

    Dim gText As New GraphicText(New Point(0, 0), Color.Black, 8, FontStyle.Regular)

    Property Text As String
        Get
            Return _text
        End Get
        Set(ByVal value As String)
            ' A "~" in the value starts a new line in the bubble.
            _text = value
            gText.Clear()
            Dim lines As String() = value.Split("~"c)
            Dim cnt As Integer
            For cnt = 0 To lines.Count - 1
                gText.AddLine(lines(cnt))
            Next
        End Set
    End Property
    Dim _text As String

    Public Overrides Sub Render(ByRef gr As System.Drawing.Graphics, ByRef bmp As System.Drawing.Bitmap)

        'calculate text dimensions
        Dim tsize As Size = gText.getSize(gr)
        ' The bubble is the text size plus 10, giving a 5 px margin on each side.
        Zone.Size = tsize
        Zone.Width += 10
        Zone.Height += 10

        'center text
        Zone.X = CInt(ElementZone.X + (ElementZone.Width - Zone.Width) / 2)
        Zone.Y = ElementZone.Y - Zone.Height

        'draw info zone
        gr.DrawGradientRoundedRectangleAlpha(Zone, Color.White, Color.LightGray, Color.Gray, New Size(10, 10), 230)

        gText.Location.X = Zone.X + 5
        gText.Location.Y = Zone.Y + 5
        gText.Render(gr)

    End Sub

    Public Overrides Sub Dispose()
        MyBase.Dispose()
        gText.Dispose()
    End Sub
End Class
