' Stand-in for Microsoft.Drawing, the Windows CE imaging API (IImagingFactory, IImage) and the
' alpha and gradient drawing helpers the program was written with. Everything draws for real with
' System.Drawing. GDI+ cannot read pixels back from a Graphics, so CopyGraphics copies from the
' image that GraphicsExtension.FromImage paired with the source Graphics.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.IO
Imports System.Runtime.CompilerServices

Namespace Global.Microsoft.Drawing

    Public Structure ImageInfo
        Public Width As Integer
        Public Height As Integer
    End Structure

    Public Interface IImage
        Sub GetImageInfo(ByRef info As ImageInfo)
    End Interface

    Public Interface IImagingFactory
        Sub CreateImageFromFile(ByVal filename As String, ByRef image As IImage)
    End Interface

    Friend Class BitmapImage
        Implements IImage
        Public ReadOnly Bitmap As Bitmap

        Public Sub New(ByVal bmp As Bitmap)
            Bitmap = bmp
        End Sub

        Public Sub GetImageInfo(ByRef info As ImageInfo) Implements IImage.GetImageInfo
            info.Width = Bitmap.Width
            info.Height = Bitmap.Height
        End Sub
    End Class

    Public Class ImagingFactory
        Implements IImagingFactory

        Public Shared Function GetImaging() As IImagingFactory
            Return New ImagingFactory
        End Function

        ''' <summary>
        ''' Reads through a FileStream, so Mono's MONO_IOMAP applies to the path, and copies the
        ''' picture so that the file is not kept open.
        ''' </summary>
        Public Sub CreateImageFromFile(ByVal filename As String, ByRef image As IImage) Implements IImagingFactory.CreateImageFromFile
            Using fs As New FileStream(filename, FileMode.Open, IO.FileAccess.Read)
                Using loaded As Image = System.Drawing.Image.FromStream(fs)
                    image = New BitmapImage(New Bitmap(loaded))
                End Using
            End Using
        End Sub
    End Class

    Public Enum FillDirection
        ''' <summary>From the first colour at the top to the second at the bottom.</summary>
        HorizontalUp
        ''' <summary>Along the diagonal from top left to bottom right.</summary>
        FORWARDSLASH
    End Enum

    Public Module GraphicsExtension
        Public screenWidth As Integer
        Public screenHeight As Integer

        Private ReadOnly sources As New ConditionalWeakTable(Of Graphics, Image)

        ''' <summary>
        ''' Graphics.FromImage that remembers the image, so the Graphics can be a CopyGraphics source.
        ''' </summary>
        Public Function FromImage(ByVal img As Image) As Graphics
            Dim gr As Graphics = Graphics.FromImage(img)
            sources.Add(gr, img)
            Return gr
        End Function

        <Extension()> _
        Public Sub CopyGraphics(ByVal src As Graphics, ByVal dst As Graphics, ByVal width As Integer, ByVal height As Integer)
            Dim img As Image = Nothing
            If sources.TryGetValue(src, img) Then
                dst.DrawImage(img, New Rectangle(0, 0, width, height), New Rectangle(0, 0, width, height), GraphicsUnit.Pixel)
            End If
        End Sub

        <Extension()> _
        Public Sub DrawImageAlphaChannel(ByVal gr As Graphics, ByVal image As IImage, ByVal x As Integer, ByVal y As Integer)
            Dim bmp As Bitmap = CType(image, BitmapImage).Bitmap
            gr.DrawImage(bmp, x, y, bmp.Width, bmp.Height)
        End Sub

        <Extension()> _
        Public Sub FillGradientRectangle(ByVal gr As Graphics, ByVal rect As Rectangle, ByVal startColor As Color, ByVal endColor As Color, ByVal direction As FillDirection)
            If rect.Width <= 0 OrElse rect.Height <= 0 Then Return
            Dim mode As LinearGradientMode = LinearGradientMode.Vertical
            If direction = FillDirection.FORWARDSLASH Then mode = LinearGradientMode.ForwardDiagonal
            Using br As New LinearGradientBrush(rect, startColor, endColor, mode)
                gr.FillRectangle(br, rect)
            End Using
        End Sub

        <Extension()> _
        Public Sub DrawRectangleAlpha(ByVal gr As Graphics, ByVal borderColor As Color, ByVal fillColor As Color, ByVal rect As Rectangle, ByVal alpha As Byte)
            Using br As New SolidBrush(Color.FromArgb(alpha, fillColor)), pn As New Pen(Color.FromArgb(alpha, borderColor))
                gr.FillRectangle(br, rect)
                gr.DrawRectangle(pn, rect.X, rect.Y, rect.Width - 1, rect.Height - 1)
            End Using
        End Sub

        <Extension()> _
        Public Sub DrawRoundedRectangle(ByVal gr As Graphics, ByVal borderColor As Color, ByVal fillColor As Color, ByVal rect As Rectangle, ByVal corner As Size)
            Using path As GraphicsPath = RoundedPath(rect, corner), br As New SolidBrush(fillColor), pn As New Pen(borderColor)
                gr.FillPath(br, path)
                gr.DrawPath(pn, path)
            End Using
        End Sub

        <Extension()> _
        Public Sub DrawGradientRoundedRectangleAlpha(ByVal gr As Graphics, ByVal rect As Rectangle, ByVal startColor As Color, ByVal endColor As Color, ByVal borderColor As Color, ByVal corner As Size, ByVal alpha As Byte)
            If rect.Width <= 0 OrElse rect.Height <= 0 Then Return
            Using path As GraphicsPath = RoundedPath(rect, corner), _
                  br As New LinearGradientBrush(rect, Color.FromArgb(alpha, startColor), Color.FromArgb(alpha, endColor), LinearGradientMode.Vertical), _
                  pn As New Pen(Color.FromArgb(alpha, borderColor))
                gr.FillPath(br, path)
                gr.DrawPath(pn, path)
            End Using
        End Sub

        Private Function RoundedPath(ByVal r As Rectangle, ByVal corner As Size) As GraphicsPath
            Dim w As Integer = Math.Max(1, Math.Min(corner.Width, r.Width - 1)), h As Integer = Math.Max(1, Math.Min(corner.Height, r.Height - 1))
            Dim path As New GraphicsPath
            path.AddArc(r.Right - w - 1, r.Y, w, h, 270, 90)
            path.AddArc(r.Right - w - 1, r.Bottom - h - 1, w, h, 0, 90)
            path.AddArc(r.X, r.Bottom - h - 1, w, h, 90, 90)
            path.AddArc(r.X, r.Y, w, h, 180, 90)
            path.CloseFigure()
            Return path
        End Function
    End Module

End Namespace
