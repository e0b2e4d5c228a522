Imports System
Imports System.Drawing
Imports Microsoft.Drawing

''' <summary>
''' A search-result marker that draws its Image at the Zone's top-left and raises Clicked on press.
''' </summary>
Public Class SearchElement
    Inherits MapElementZone

    Public Event Clicked(ByVal sender As SearchElement)

    Public Sub New(ByVal n As String)
        MyBase.New(n)
        LoadImage("search.png")
    End Sub

    ''' <summary>
    ''' Set subtracts Correction, so Get returns the shifted top-left corner and not the value that
    ''' was set.
    ''' </summary>
    Public Property setLocation() As Point
        Set(ByVal value As Point)
            Me.Zone.Location = New Point(value.X - Me.Correction.X, value.Y - Me.Correction.Y)
        End Set
        Get
            Return Me.Zone.Location
        End Get
    End Property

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

    Public Overrides Sub Render(ByRef gr As System.Drawing.Graphics, ByRef bmp As System.Drawing.Bitmap)
        Me.Draw(gr)
    End Sub

    ''' <summary>
    ''' Fires on press, like the other map markers.
    ''' </summary>
    Public Overrides Function MouseDown(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        RaiseEvent Clicked(Me)
        Return False
    End Function
End Class
