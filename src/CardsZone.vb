#Region " Imports "

Imports System.Drawing

#End Region

''' <summary>
''' Offers one button per storage location and reports the chosen root as a path ending in a
''' backslash. Each button's name is the path itself, and the buttons are added in this order: every
''' storage card, then the device root, then the application folder.
''' </summary>
Public Class CardsZone
    Inherits WindowZone

#Region " Events "

    Public Event CardSelected(ByVal crd As String)
    Private buttons As New List(Of ButtonZone)

#End Region

#Region " Constructors "

    Public Sub New(ByVal n As String)
        MyBase.New(n, ZoneGUI.Trans.cards.select)

        Dim sz() As String = Helper.GetStorageCardNames()
        Dim bsi As ButtonZone
        For i As Integer = 0 To sz.Count - 1
            bsi = New ButtonZone("\" & sz(i) & "\", sz(i))
            AddHandler bsi.Clicked, AddressOf buttonClick
            buttons.Add(bsi)
            AddZone(bsi)
        Next
        bsi = New ButtonZone("\", ZoneGUI.Trans.cards.device)
        AddHandler bsi.Clicked, AddressOf buttonClick
        buttons.Add(bsi)
        AddZone(bsi)
        bsi = New ButtonZone(Helper.ApplicationPath, ZoneGUI.Trans.cards.application)
        AddHandler bsi.Clicked, AddressOf buttonClick
        buttons.Add(bsi)
        AddZone(bsi)
    End Sub

#End Region

#Region " Functions "

    Public Overrides Function MouseMove(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        MyBase.MouseMove(button, fingers)
        Return True
    End Function

#End Region

#Region " Methods "

    Private Sub buttonClick(ByVal sender As ButtonZone)
        ' Example: a name without a trailing backslash, such as the application path, gets one
        ' appended, while "\" and "\Card\" pass unchanged.
        If sender.Name.Substring(sender.Name.Length - 1) <> "\" Then
            RaiseEvent CardSelected(sender.Name & "\")
        Else
            RaiseEvent CardSelected(sender.Name)
        End If
    End Sub

#End Region

    ''' <summary>
    ''' A window as tall as its title and the storage buttons, which are stacked under the title
    ''' across its width, centred on the screen.
    ''' </summary>
    Public Overrides Sub Render(ByRef gr As System.Drawing.Graphics, ByRef bmp As System.Drawing.Bitmap)
        preRender(gr, bmp)
        Zone.Height = titleSize.Height + 10 + buttons.Count * (titleSize.Height + 5) + 5
        centerWindow()
        If lastHash <> ZoneHash Then
            windowRender(gr, bmp)
            For i As Integer = 0 To buttons.Count - 1
                buttons(i).Zone = New Rectangle(Zone.X + 5, gTitle.Location.Y + titleSize.Height + 5 + i * (titleSize.Height + 5), Zone.Width - 10, titleSize.Height)
            Next
            lastHash = ZoneHash
        End If
        paintMemoryBitmap(gr)
        MyBase.Render(gr, bmp)
    End Sub

End Class
