''' <summary>Makes a window with a message</summary>
Public Class MessageZone
    Inherits WindowZone

    ' Events

    Public Event MessageClicked()

    ''''''''''''''''''''''
    ' Private properties '
    ''''''''''''''''''''''
    Private gText As New GraphicText(New Point(0, 0), Color.White, 8)

    '''''''''''''''''''''''
    ' Public subs         '
    '''''''''''''''''''''''

    Public Sub New(ByVal n As String, ByVal title As String, ByVal txt As String)
        MyBase.New(n, title)
        processText(txt, gText)
    End Sub

    Private Sub processText(ByVal txt As String, ByVal gt As GraphicText)
        ' "~" separates lines, so "Saved~Tap to close" gives two black lines and text without "~"
        ' gives one.
        Dim lines() As String = txt.Split("~"c)
        Dim i As Integer
        For i = 0 To lines.Count - 1
            gt.AddLine(lines(i), Color.Black)
        Next
    End Sub

    ''' <summary>
    ''' Returning True marks every touch as handled, so none reaches the zones beneath the window.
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

    Public Overrides Sub Dispose()
        MyBase.Dispose()
        gText.Dispose()
        gTitle.Dispose()
    End Sub

End Class
