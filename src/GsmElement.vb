Imports System
Imports System.Drawing
Imports Microsoft.Drawing

''' <summary>
''' A cell-tower marker: its Image plus a blue ellipse of size Circle centered on the point passed
''' to setLocation.
''' </summary>
Public Class GsmElement
    Inherits MapElementZone

    ''' <summary>
    ''' Full width and height of the ellipse in pixels.
    ''' </summary>
    Public Circle As Size
    Public Distance As Long
    Private penBlue As New Pen(Color.Blue, 2)

    Public Event Clicked(ByVal sender As GsmElement)

    Public Sub New()
        LoadImage("gsm.png")
    End Sub

    Public Property setLocation() As Point
        Set(ByVal value As Point)
            ' The set point minus Correction is stored as the Zone's top-left; Get returns that
            ' corner.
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
            gr.DrawImageAlphaChannel(Me.Image, Me.Zone.X, Me.Zone.Y)
        End If
    End Sub

    Public Overrides Property GraphicsSize() As System.Drawing.Size
        Get
            Return MyBase.GraphicsSize
        End Get
        Set(ByVal value As System.Drawing.Size)
            MyBase.GraphicsSize = value
        End Set
    End Property

    ''' <summary>
    ''' Zone + Correction recovers the set point, and half of Circle is taken off it: Circle 200×100
    ''' at (150,120) draws in the box (50,70,200,100).
    ''' </summary>
    Public Overrides Sub Render(ByRef gr As System.Drawing.Graphics, ByRef bmp As System.Drawing.Bitmap)
        Me.Draw(gr)
        If Me.Visible = True Then
            gr.DrawEllipse(penBlue, CInt(Me.Zone.X + Me.Correction.X - Me.Circle.Width / 2), CInt(Me.Zone.Y + Me.Correction.Y - Me.Circle.Height / 2), Me.Circle.Width, Me.Circle.Height)
        End If
    End Sub
    Public Overrides Sub Dispose()
        MyBase.Dispose()
        Me.penBlue.Dispose()
    End Sub
End Class
