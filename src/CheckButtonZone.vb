''' <summary>
''' A check zone whose title is rebuilt as bold 8-point text, with the base's title disposed before
''' it is replaced.
''' </summary>
Public Class CheckButtonZone
    Inherits CheckZone

#Region " Constructors "

    Public Sub New(ByVal n As String, ByVal title As String)
        MyBase.New(n, title)
        MyBase.gTitle.Dispose()
        MyBase.gTitle = New GraphicText(New Point(0, 0), Color.Black, 8, FontStyle.Bold)
        MyBase.gTitle.AddLine(title)
    End Sub

#End Region

End Class
