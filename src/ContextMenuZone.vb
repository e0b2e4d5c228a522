Imports Microsoft.Drawing

Public Class ContextMenuZone
    Inherits ZoneGUI
    ''' <summary>
    ''' menuList keeps the buttons in insertion order for layout; the same buttons are also handed
    ''' to AddZone, so the base class draws them and routes their input.
    ''' </summary>
    Private menuList As New List(Of ButtonZone)
    Public Event MenuClicked(ByVal id As String, ByVal owner As Object)
    ''' <summary>
    ''' Owner is never read here; it is passed back unchanged with every MenuClicked, so the
    ''' listener can tell which item the menu was opened for.
    ''' </summary>
    Public Owner As Object
    ''' <summary>
    ''' Zero means the button sizes have not been measured yet; once set, they are not measured
    ''' again, so buttons added after the first render reuse the earlier height.
    ''' </summary>
    Private maxW, maxH As Integer
    Private pg As New Pen(Color.Gray, 1)

    Public Sub New(ByVal n As Object)
        MyBase.New(n)
        DrawOnTop = True
        PrioritizeEvents = True
        pg.DashStyle = Drawing2D.DashStyle.Dot
    End Sub

    Public Sub AddMenu(ByVal id As String, ByVal title As String)

        Dim newBtn As New ButtonZone(id, title)
        newBtn.simpleDesign = True
        ' Every button shares one handler, and Clicked reports the button's Name, so buttons are
        ' told apart by name and not by handler.
        AddHandler newBtn.Clicked, AddressOf Clicked
        menuList.Add(newBtn)
        AddZone(newBtn)

    End Sub

    Private Sub Clicked(ByVal sender As ButtonZone)
        RaiseEvent MenuClicked(sender.Name, Owner)
    End Sub

    Public Overrides Sub Render(ByRef gr As System.Drawing.Graphics, ByRef bmp As System.Drawing.Bitmap)
        ' With no items, nothing is drawn at all, not even the dimmed background.
        If menuList.Count > 0 Then

            'Update max width/height button
            If maxW = 0 OrElse maxH = 0 Then
                ' Each button is rendered once into the off-screen memory graphics only so that it
                ' sizes its own Zone; the widest and tallest results are then read back.
                recreateMemoryGraphics()
                For i As Integer = 0 To menuList.Count - 1
                    menuList(i).Render(memGr, memBmp)
                    maxW = Math.Max(menuList(i).Zone.Width, maxW)
                    maxH = Math.Max(menuList(i).Zone.Height, maxH)
                Next
                ' The measured height is doubled to give each row, for example 15 px of text
                ' becomes a 30 px row, and the width is scaled by 1.5.
                maxH *= 2
                maxW = CInt(maxW * 1.5)
            End If

            'Darken the background
            gr.DrawRectangleAlpha(Color.Black, Color.Black, New Rectangle(0, 0, bmp.Width, bmp.Height), 200)

            ' The panel spans the screen with a 10 px margin on each side, and each row takes maxH
            ' plus a 1 px separator, plus 10 px padding; for example, 3 items with maxH 30 give
            ' 3*31+10 = 103.
            Zone.Width = bmp.Width - 20
            Zone.Height = (maxH + 1) * menuList.Count + 10

            ' Rows shrink to fit the bitmap: with a height of 300 and 12 items, maxH = CInt(290/12
            ' - 1) = 23 and the height is 24*12+10 = 298; the shrunken maxH stays stored for later
            ' renders.
            If Zone.Height > bmp.Height Then
                'Set max button height ( to fit screen height ) !!!
                maxH = CInt((bmp.Height - 10) / menuList.Count - 1)
                Zone.Height = (maxH + 1) * menuList.Count + 10
            End If

            Zone.X = 10
            Zone.Y = CInt((GraphicsSize.Height - Zone.Height) / 2)

            'Background
            gr.DrawRoundedRectangle(Color.Gray, Color.WhiteSmoke, Zone, New Size(20, 20))

            'Draw buttons
            For i As Integer = 0 To menuList.Count - 1
                ' Buttons sit 5 px inside the panel, and row i starts at Zone.Y+5+i*(maxH+1); the
                ' spare pixel above every row except the first holds the dotted separator.
                menuList(i).Zone.X = Zone.X + 5
                menuList(i).Zone.Width = Zone.Width - 10
                menuList(i).Zone.Height = maxH
                menuList(i).Zone.Y = i * (maxH + 1) + Zone.Y + 5
                If menuList.Count > 1 AndAlso i > 0 Then
                    gr.DrawLine(pg, Zone.X, menuList(i).Zone.Y - 1, Zone.X + Zone.Width, menuList(i).Zone.Y - 1)
                End If
            Next

            ' The base render comes last, so the child buttons are painted over the panel
            ' background and the separators.
            MyBase.Render(gr, bmp)
        End If
    End Sub

    Public Overrides Sub Dispose()
        MyBase.Dispose()
        For i As Integer = 0 To menuList.Count - 1
            menuList(i).Dispose()
        Next
        pg.Dispose()
    End Sub
End Class
