Imports System
Imports System.Drawing
Imports Microsoft.Drawing

''' <summary>
''' The GPS position marker: a heading arrow when Heading is known, and otherwise the element's
''' Image.
''' </summary>
Public Class GpsElement
    Inherits MapElementZone

    Public Sub New()
        LoadImage("gps.png")
    End Sub
    ''' <summary>
    ''' Degrees clockwise from north (sine gives X, cosine gives Y before the flip); 999 selects the
    ''' plain image.
    ''' </summary>
    Public Heading As Double
    Private pb As New Pen(Color.Black, 2)
    Private bb As New SolidBrush(Color.LightGreen)


    Public Event Clicked(ByVal sender As GpsElement)
    Public Property setLocation() As Point
        Set(ByVal value As Point)
            Me.Zone.Location = New Point(value.X - Me.Correction.X, value.Y - Me.Correction.Y)
        End Set
        Get
            Return Me.Zone.Location
        End Get
    End Property

    Public Overrides Function MouseDown(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        RaiseEvent Clicked(Me)
        Return False
    End Function

    Protected Overrides Sub Draw(ByRef gr As System.Drawing.Graphics)
        If Me.Visible = True Then
            If Me.Heading <> 999 Then
                ' The tip reaches 3/8 of the size along the heading and the two rear points 1/4 of
                ' it at +120° and +240°, with the center as the notch. Heading 0 in a 32×32 zone
                ' gives tip (0,12) and rear points (7,-4) and (-7,-4) before the flip.
                Dim n As New Point(3 * Me.Zone.Width / 8 * Math.Sin(Helper.toRad(Me.Heading)), 3 * Me.Zone.Height / 8 * Math.Cos(Helper.toRad(Me.Heading)))
                Dim w As New Point(0, 0)
                Dim e As New Point(Me.Zone.Width / 4 * Math.Sin(Helper.toRad(Me.Heading + 120)), Me.Zone.Height / 4 * Math.Cos(Helper.toRad(Me.Heading + 120)))
                Dim s As New Point(Me.Zone.Width / 4 * Math.Sin(Helper.toRad(Me.Heading + 240)), Me.Zone.Height / 4 * Math.Cos(Helper.toRad(Me.Heading + 240)))
                Dim pixels As Point()
                pixels = New Point() {n, e, w, s}
                For i As Integer = 0 To pixels.Length - 1
                    ' Screen Y grows downward, so the flip turns heading 0 into an arrow pointing
                    ' up.
                    pixels(i).Y *= -1
                    ' Adding Correction undoes the shift made by setLocation, so the arrow centers
                    ' on the point that was set.
                    pixels(i).X += (Me.Zone.X + Me.Correction.X)
                    pixels(i).Y += (Me.Zone.Y + Me.Correction.Y)
                Next
                gr.FillPolygon(bb, pixels)
                gr.DrawPolygon(pb, pixels)
            Else
                ' The image goes at the Zone's top-left, which is the set point minus Correction.
                gr.DrawImageAlphaChannel(Me.Image, Me.Zone.X, Me.Zone.Y)
            End If
        End If

    End Sub

    Public Overrides Property GraphicsSize() As System.Drawing.Size
        Get
            Return MyBase.GraphicsSize()
        End Get
        Set(ByVal value As System.Drawing.Size)
            MyBase.GraphicsSize = value
        End Set
    End Property

    Public Overrides Sub Render(ByRef gr As System.Drawing.Graphics, ByRef bmp As System.Drawing.Bitmap)

        Me.Draw(gr)
    End Sub

End Class
