Public Class MessageZone 'more like a window
    Inherits WindowZone
    ''' <summary>
    ''' White is only the default colour; processText gives every line black.
    ''' </summary>
    Private gText As New GraphicText(New Point(0, 0), Color.White, 8)
    Public Event MessageClicked()

    Public Sub New(ByVal n As String, ByVal title As String, ByVal txt As String)
        MyBase.New(n, title)
        processText(txt, gText)
    End Sub

    Private Sub processText(ByVal txt As String, ByVal gt As GraphicText)
        ' A tilde marks a line break: "Hello~World" becomes two lines, and "a~~b" yields an
        ' empty middle line, because Split keeps empty entries.
        Dim txts As List(Of String) = txt.Split(New Char() {CChar("~")}).ToList
        Dim i As Integer
        For i = 0 To txts.Count - 1
            gt.AddLine(txts(i), Color.Black)
        Next
    End Sub

#Region "Mouse events"
    ''' <summary>
    ''' Each mouse handler lets the base window react first, then returns True so the event
    ''' counts as handled.
    ''' </summary>
    Public Overrides Function MouseDown(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        MyBase.MouseDown(button, fingers)
        Return True
    End Function

    Public Overrides Function MouseUp(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        MyBase.MouseUp(button, fingers)
        Return True
    End Function

    Public Overrides Function MouseMove(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        MyBase.MouseMove(button, fingers)
        Return True
    End Function
#End Region

#Region "Disposal"
    Public Overrides Sub Dispose()
        MyBase.Dispose()
        gText.Dispose()
        gTitle.Dispose()
    End Sub
#End Region

#Region "Drawing"
    ''' <summary>
    ''' A window as tall as its title and text lines, centred, with the lines under the title.
    ''' </summary>
    Public Overrides Sub Render(ByRef gr As System.Drawing.Graphics, ByRef bmp As System.Drawing.Bitmap)
        preRender(gr, bmp)
        Zone.Height = titleSize.Height + gText.getSize(gr).Height + 20
        centerWindow()
        If lastHash <> ZoneHash Then
            windowRender(gr, bmp)
            gText.Location = New Point(Zone.X + 5, gTitle.Location.Y + titleSize.Height + 5)
            gText.Render(memGr)
            lastHash = ZoneHash
        End If
        paintMemoryBitmap(gr)
        MyBase.Render(gr, bmp)
    End Sub
#End Region

End Class
