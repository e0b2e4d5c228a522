Imports Microsoft.Drawing

''' <summary>
''' The class draws and reacts to input only while Visible; the frame and image are drawn into a
''' cached memory bitmap.
''' </summary>
Public Class FollowMeZone
    Inherits ButtonZone

    Public Visible As Boolean
    Private Image As IImage
    ''' <summary>
    ''' Correction shifts the image away from its centred position, and ImgSize is the size used to
    ''' centre it.
    ''' </summary>
    Private Correction As System.Drawing.Point
    Private ImgSize As Size

    ''' <summary>
    ''' A button without a title that shows the follow-me picture; the map lays it out and shows it
    ''' once the user leaves follow mode.
    ''' </summary>
    Public Sub New()
        MyBase.New("followme", "")
        Image = Helper.getPNGImage("followme.png")
        Dim info As ImageInfo
        Image.GetImageInfo(info)
        ImgSize = New Size(info.Width, info.Height)
    End Sub

    Public Overrides Sub Render(ByRef gr As System.Drawing.Graphics, ByRef bmp As System.Drawing.Bitmap)
        If Visible Then
            ' The cache is redrawn only when ZoneHash changes; useBackground is called before the
            ' semi-transparent frame is drawn.
            If lastHash <> ZoneHash Then
                recreateMemoryGraphics()
                useBackground(gr)

                'frame
                memGr.DrawGradientRoundedRectangleAlpha(Zone, _
                                                        Color.LightGray, _
                                                        Color.Gray, Color.Gray, New Size(10, 10), 150)
                ' The image is centred in the zone; for example, a zone 40 px wide and an image 24
                ' px wide give an offset of 8, and Correction is added on top of that.
                memGr.DrawImageAlphaChannel(Image, _
                                        CInt(Correction.X + Zone.X + (Zone.Width - ImgSize.Width) / 2), _
                                        CInt(Correction.Y + Zone.Y + (Zone.Height - ImgSize.Height) / 2))

                lastHash = ZoneHash
            End If
            ' The cached bitmap is painted on every frame while the button is visible, whether or
            ' not it was rebuilt.
            paintMemoryBitmap(gr)
        End If
    End Sub

    ''' <summary>
    ''' While hidden, every handler returns False, so input falls through to zones underneath; while
    ''' visible, a press is claimed without being passed to the base class, unlike move, release and
    ''' double click.
    ''' </summary>
    Public Overrides Function MouseDown(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        If Visible Then Return True Else Return False
    End Function

    Public Overrides Function MouseMove(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        If Visible Then Return MyBase.MouseMove(button, fingers) Else Return False
    End Function

    Public Overrides Function MouseUp(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        If Visible Then Return MyBase.MouseUp(button, fingers) Else Return False
    End Function

    Public Overrides Function DoubleClick(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        If Visible Then Return MyBase.DoubleClick(button, fingers) Else Return False
    End Function

    Public Overrides Property GraphicsSize() As System.Drawing.Size
        Get
            Return MyBase.GraphicsSize
        End Get
        Set(ByVal value As System.Drawing.Size)
            MyBase.GraphicsSize = value
        End Set
    End Property
End Class
