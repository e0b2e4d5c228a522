Imports Microsoft.Drawing

Partial Public Class FollowMeZone
    Inherits ButtonZone

    Public Overrides Property GraphicsSize() As System.Drawing.Size
        Get
            Return MyBase.GraphicsSize
        End Get
        Set(ByVal value As System.Drawing.Size)
            MyBase.GraphicsSize = value
        End Set
    End Property

    ''' <summary>
    ''' The rounded box and centred image are drawn into the memory bitmap only when ZoneHash
    ''' changes; otherwise the cached bitmap is painted as it is. For example, a zone 40 wide with
    ''' an image 24 wide puts the image at Zone.X + 8 + Correction.X.
    ''' </summary>
    Public Overrides Sub Render(ByRef gr As System.Drawing.Graphics, ByRef bmp As System.Drawing.Bitmap)
        If Visible Then
            If lastHash <> ZoneHash Then
                recreateMemoryGraphics()
                useBackground(gr)
                memGr.DrawGradientRoundedRectangleAlpha(Zone, Color.LightGray, Color.Gray, Color.Gray, New Size(10, 10), 150)
                memGr.DrawImageAlphaChannel(Image, CInt(Correction.X + Zone.X + (Zone.Width - ImgSize.Width) / 2), CInt(Correction.Y + Zone.Y + (Zone.Height - ImgSize.Height) / 2))
                lastHash = ZoneHash
            End If
            paintMemoryBitmap(gr)
        End If
    End Sub

    ''' <summary>
    ''' When visible, a press is reported as handled without being passed to the base class. When
    ''' hidden, every mouse handler returns False and nothing is drawn.
    ''' </summary>
    Public Overrides Function MouseDown(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        If Visible Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Overrides Function MouseMove(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        If Visible Then
            Return MyBase.MouseMove(button, fingers)
        Else
            Return False
        End If
    End Function

    Public Overrides Function MouseUp(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        If Visible Then
            Return MyBase.MouseUp(button, fingers)
        Else
            Return False
        End If
    End Function

    Public Overrides Function DoubleClick(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        If Visible Then
            Return MyBase.DoubleClick(button, fingers)
        Else
            Return False
        End If
    End Function

End Class
