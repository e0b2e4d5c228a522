Option Strict On
Option Explicit On 


Public Class CardsZone
    Inherits WindowZone

    Public Sub New(ByVal n As String)
        MyBase.New(n, Trans.cards.select)

        ' With no storage cards, only the device-root and application buttons are created.
        Dim cards As String() = Helper.GetStorageCardNames()

        Dim cnt As Integer
        Dim btn As ButtonZone

        For cnt = 0 To cards.Count - 1
            ' Each button's name is the folder path, and buttonClick reports that name back.
            btn = New ButtonZone("\" + cards(cnt) + "\", cards(cnt))
            AddHandler btn.Clicked, AddressOf buttonClick
            AddZone(btn)
        Next

        'root folder
        btn = New ButtonZone("\", Trans.cards.device)
        AddHandler btn.Clicked, AddressOf buttonClick
        AddZone(btn)

        'add app folder
        btn = New ButtonZone(Helper.ApplicationPath, Trans.cards.application)
        AddHandler btn.Clicked, AddressOf buttonClick
        AddZone(btn)

    End Sub

    Public Overloads Overrides Function MouseMove(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        MyBase.MouseMove(button, fingers)
        Return True
    End Function

    ''' <summary>
    ''' CardSelected always ends with "\", e.g. "\SD Card\" or "\".
    ''' </summary>
    Private Sub buttonClick(ByVal sender As ButtonZone)
        If sender.Name.Substring(sender.Name.Length - 1) <> "\" Then
            RaiseEvent CardSelected(sender.Name + "\")
        Else
            RaiseEvent CardSelected(sender.Name)
        End If
    End Sub

    Public Event CardSelected(ByVal crd As String)
End Class
