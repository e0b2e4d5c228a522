Option Strict On
Option Explicit On 

Imports System.Xml.XPath

Public Class FeedbackZone
	Inherits WindowZone

    Private text As TextZone
    Private gStatus As New GraphicText(New Point(0, 0), Color.Black, 8, FontStyle.Regular)
    Private WithEvents zClose As ButtonZone = New ButtonZone("fbtnclose", Trans.general.labels.close)
    Private WithEvents zSend As ButtonZone = New ButtonZone("fbtnsend", Trans.general.labels.send)

    Public Sub New(ByVal n As String)
        MyBase.New(n, Trans.feedback.feedback)
        text = New TextZone("ftext")

        ' A "~" in the translated information text separates its lines.
        Dim lines As String() = Trans.feedback.information.Split("~"c)
        Dim cnt As Integer
        For cnt = 0 To lines.Length - 1
            gStatus.AddLine(lines(cnt))
        Next

        AddZone(text)
        AddZone(zClose)
        AddZone(zSend)

    End Sub

    Public Overrides Sub Render(ByRef gr As System.Drawing.Graphics, ByRef bmp As System.Drawing.Bitmap)

        preRender(gr, bmp)

        ' The window always takes the full drawing height.
        Zone.Height = Me.GraphicsSize.Height
        centerWindow()

        ' Layout runs only when the window's size or position hash changes. Other frames reuse the
        ' cached bitmap.
        If lastHash <> Me.ZoneHash Then 'windows size/position has changed, recalculate

            windowRender(gr, bmp)

            'text ZoneGUI
            text.Zone.Y = gTitle.Location.Y + titleSize.Height + 5
            text.Zone.Width = Zone.Width - 10
            text.Zone.X = Zone.Location.X + 5
            text.Render(gr, bmp)

            'calculate button
            zSend.Zone.Width = CInt(text.Zone.Width / 2 - 5)
            zSend.Zone.Height = titleSize.Height
            zSend.Zone.Y = text.Zone.Y + text.Zone.Height + 5
            zSend.Zone.X = text.Zone.X
            zClose.Zone = zSend.Zone
            zClose.Zone.X = zSend.Zone.X + zSend.Zone.Width + 5

            'update status text location
            gStatus.Location.X = text.Zone.X
            gStatus.Location.Y = zClose.Zone.Y + zClose.Zone.Height + 5

            lastHash = Me.ZoneHash

        End If

        paintMemoryBitmap(gr)

        ' The status is drawn every frame after the cached bitmap is painted, so it always appears
        ' over it.
        gStatus.Render(gr)

        MyBase.Render(gr, bmp)

    End Sub

    ''' <summary>
    ''' Input is reported as handled whatever the base returns, so zones behind the window do not
    ''' react.
    ''' </summary>
    Public Overrides Function MouseDown(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        MyBase.MouseDown(button, fingers)
        Return True
    End Function

    Public Overrides Function MouseMove(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        MyBase.MouseMove(button, fingers)
        Return True
    End Function

    Public Overrides Function MouseUp(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        MyBase.MouseUp(button, fingers)
        ' Every release removes focus from the text box, after the base has handled the release.
        text.DeFocus()
        Return True
    End Function

    Public Overrides Function DoubleClick(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Keys are reported as handled without being acted on here.
    ''' </summary>
    Public Overrides Function KeyDown(ByVal key As System.Windows.Forms.Keys) As Boolean
        Return True
    End Function

    Private Sub zSend_Clicked(ByVal sender As ButtonZone) Handles zSend.Clicked

        ' Empty text raises nothing, so no empty feedback is sent.
        If text.getText <> "" Then
            RaiseEvent SendFeedback(text.getText)
        End If

    End Sub

    Private Sub zClose_Clicked(ByVal sender As ButtonZone) Handles zClose.Clicked
        RaiseEvent FeedbackClosed()
    End Sub

    ''' <summary>
    ''' gStatus is created by this window, so it is released here after the base cleanup.
    ''' </summary>
    Public Overrides Sub Dispose()
        MyBase.Dispose()
        gStatus.Dispose()
    End Sub

    Public Event SendFeedback(ByVal str As String)
    Public Event FeedbackClosed()

End Class
