Imports Microsoft.Drawing

''' <summary>
''' The class draws a bubble centred above ElementZone, with an arrow pointing at the element's
''' centre; any press on it raises Clicked.
''' </summary>
Public Class ElementInfoZone
    Inherits ZoneGUI

    ''' <summary>
    ''' ElementZone is the element's screen rectangle, and the bubble's position is derived from it
    ''' on every render.
    ''' </summary>
    Public ElementZone As Rectangle
    Private gText As GraphicText

    Public Event Clicked(ByVal sender As ElementInfoZone)
    Private _text As String
    Public Property Text() As String
        Get
            Text = _text
        End Get
        Set(ByVal t As String)
            _text = t
            gText.Clear()
            ' Each "~" starts a new line, so "Name~Street" shows as two lines.
            Dim txt() As String = t.Split("~")
            For i As Integer = 0 To txt.Count - 1
                gText.AddLine(txt(i))
            Next
        End Set
    End Property

    Private penGray As Pen
    Private brushLightGray As SolidBrush
    Private penLightGray As Pen

    Public Overrides Sub Render(ByRef gr As System.Drawing.Graphics, ByRef bmp As System.Drawing.Bitmap)

        Dim size As Size

        ' The bubble takes the measured text size plus 5 px of padding on every side.
        size = gText.getSize(gr)
        Zone.Size = size
        Zone.Width += 10
        Zone.Height += 10


        ' The bubble is centred horizontally on the element, and its bottom edge rests on the
        ' element's top edge.
        Zone.X = CInt(ElementZone.X + (ElementZone.Width - Zone.Width) / 2)
        Zone.Y = ElementZone.Y - Zone.Height

        'Zone visible?
        If Zone.X + Zone.Width - GraphicsSize.Width >= 0.4 * Zone.Width Then Return
        If Zone.Y + Zone.Height - GraphicsSize.Height >= 0.4 * Zone.Height Then Return
        If Zone.X <= 0 AndAlso Zone.X * -1 >= Zone.Width * 0.4 Then Return
        If Zone.Y <= 0 AndAlso Zone.Y * -1 >= Zone.Height * 0.4 Then Return

        gr.DrawGradientRoundedRectangleAlpha(Zone, Color.White, Color.LightGray, Color.Gray, New Size(10, 10), 230)

        ' The arrow's base is 12 px wide and sits on the bubble's bottom edge at three quarters of
        ' its width; its tip is the element's centre.
        Dim maskY As Integer = Zone.Y + Zone.Height - 1
        Dim maskX As Integer = CInt(Zone.X + Zone.Width * 3 / 4)

        'Draw an arrow down
        Dim elem_my As Integer = CInt(ElementZone.Y + ElementZone.Height / 2)
        Dim elem_mx As Integer = CInt(ElementZone.X + ElementZone.Width / 2)

        Dim points() As Point = {New Point(maskX - 6, maskY), _
                                 New Point(maskX + 6, maskY), _
                                 New Point(elem_mx, elem_my)}

        gr.FillPolygon(brushLightGray, points)
        gr.DrawPolygon(penGray, points)
        ' This line, drawn in the fill colour, covers the outline along the arrow's base, so the
        ' arrow joins the bubble without a seam.
        gr.DrawLine(penLightGray, maskX - 5, maskY, maskX + 5, maskY)


        ' The text is inset by the same 5 px as the padding added to Zone.
        gText.Location.X = CInt(Zone.X + 5)
        gText.Location.Y = CInt(Zone.Y + 5)
        gText.Render(gr)
    End Sub


    Public Sub New(ByVal n As String)
        MyBase.New(n)
        gText = New GraphicText(New Point(0, 0), Color.Black, 9)

        Me.penGray = New Pen(Color.Gray, 1)
        Me.brushLightGray = New SolidBrush(Color.LightGray)
        Me.penLightGray = New Pen(Color.LightGray, 1)
    End Sub

    ''' <summary>
    ''' Any press raises Clicked and is consumed without being passed to the base class.
    ''' </summary>
    Public Overrides Function MouseDown(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        RaiseEvent Clicked(Me)
        Return True
    End Function

    Public Overrides Sub Dispose()
        MyBase.Dispose()
        gText.Dispose()
        brushLightGray.Dispose()
        penGray.Dispose()
        penLightGray.Dispose()
    End Sub

End Class
