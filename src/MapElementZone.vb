Imports Microsoft.Drawing

Public Class MapElementZone
    Inherits ZoneGUI
    Public Address As New GeocodedAddress
    Public Image As Microsoft.Drawing.IImage
    Public Correction As Point
Public Visible As Boolean

    Public Sub New()
    End Sub

    Public Sub New(ByVal n As String)
        MyBase.New(n)
    End Sub

    ''' <summary>
    ''' Loads the marker's picture from images\ and centres it on the marker's point: the zone
    ''' takes the picture's size and Correction is its middle.
    ''' </summary>
    Protected Sub LoadImage(ByVal filename As String)
        Image = Helper.getPNGImage(filename)
        Dim info As ImageInfo
        Image.GetImageInfo(info)
        Zone.Size = New Size(info.Width, info.Height)
        Correction = New Point(info.Width \ 2, info.Height \ 2)
    End Sub

    Protected Overridable Sub Draw(ByRef gr As Graphics)
        If Not Visible Then Exit Sub
        ' Draws the image with its top-left shifted back by Correction from the zone position,
        ' e.g. zone at (100,50) and Correction (8,16) draws at (92,34).
        gr.DrawImageAlphaChannel(Image, Zone.X - Correction.X, Zone.Y - Correction.Y)
    End Sub
End Class
