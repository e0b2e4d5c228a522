''' <summary>
''' Start-up screen. It ends once a map card is picked in the cards zone, and then raises
''' SplashTimeout.
''' </summary>
Public Class SplashZone
    Inherits ZoneGUI

    Private gTitle As New GraphicText(New Point(0, 0), Color.Black, 18, FontStyle.Bold)
    Private gVersion As New GraphicText(New Point(0, 0), Color.Black, 8, FontStyle.Regular)
    Public gStatus As New GraphicText(New Point(0, 0), Color.Black, 8, FontStyle.Regular)
    Private osmlogo As Microsoft.Drawing.IImage
    Private wmlogo As Microsoft.Drawing.IImage
    Event SplashTimeout(ByVal sender As SplashZone)

    Public Overrides Property GraphicsSize() As Size
        Get
            Return MyBase.GraphicsSize
        End Get
        Set(ByVal value As Size)
            MyBase.GraphicsSize = value
        End Set
    End Property

    Private WithEvents cards As New CardsZone("cards")
    ''' <summary>
    ''' This stays empty until a card is selected.
    ''' </summary>
    Public card As String = ""
    Private init As Boolean = True

    Public Sub New(ByVal n As String, ByVal version As String)
        MyBase.New(n)
        gVersion.AddLine(version)
        gTitle.AddLine("ZenvoRo")
        osmlogo = Helper.getPNGImage("osmlogo.png")
        wmlogo = Helper.getPNGImage("wmlogo.png")
    End Sub

    ''' <summary>
    ''' Returning True keeps input in the splash even when no child zone handles it.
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
        gTitle.Dispose()
        gVersion.Dispose()
        gStatus.Dispose()
        osmlogo = Nothing
        wmlogo = Nothing
        If cards IsNot Nothing Then
            cards.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' The card is stored before the event so handlers can read it. The cards zone is removed and
    ''' cleared, which is why Dispose checks it for Nothing.
    ''' </summary>
    Private Sub cards_CardSelected(ByVal crd As String) Handles cards.CardSelected
        card = crd
        RemoveZone(cards.Name)
        cards = Nothing
        RaiseEvent SplashTimeout(Me)
    End Sub

End Class
