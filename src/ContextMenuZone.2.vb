Option Strict On
Option Explicit On 
Option Infer Off

Imports System.Drawing.Imaging
Imports System.Xml.Serialization


Imports Microsoft.Drawing

Public Class ContextMenuZone
    Inherits ZoneGUI

    Private menuList As New List(Of ButtonZone)
    Public Owner As Object

    ''' <summary>
    ''' Takes an Object but needs a value CStr can turn into a string, since the name comes from
    ''' it.
    ''' </summary>
    Public Sub New(ByVal n As Object)
        MyBase.New(CStr(n))
        ' Drawn above other zones and given events first, so taps land on the menu rather than
        ' the map beneath.
        Me.DrawOnTop = True
        Me.PrioritizeEvents = True
    End Sub

    Public Sub AddMenu(ByVal id As String, ByVal title As String)
        Dim tmp As New ButtonZone(id, title)
        AddHandler tmp.Clicked, AddressOf Clicked
        menuList.Add(tmp)
        AddZone(tmp)
    End Sub

    Private Sub Clicked(ByVal sender As ButtonZone)
        RaiseEvent MenuClicked(sender.Name, Owner)
    End Sub

    Dim maxW As Integer = 0
    Dim maxH As Integer = 0

    Dim pg As New Pen(Color.Gray, 1)

    ''' <summary>
    ''' With no menu entries nothing is drawn or laid out.
    ''' </summary>
    Public Overrides Sub Render(ByRef gr As System.Drawing.Graphics, ByRef bmp As System.Drawing.Bitmap)

        If menuList.Count > 0 Then

            Dim cnt As Integer

            'calculate dimensions of the window, only when necessary
            If maxW = 0 Or maxH = 0 Then

                ' Titles are measured on the off-screen graphics so this measuring pass does
                ' not draw them on screen.
                recreateMemoryGraphics()

                'calculate max text height, max button width (longest title)
                For cnt = 0 To menuList.Count - 1
                    menuList(cnt).Render(memGr, memBmp)
                    maxW = Math.Max(menuList(cnt).Zone.Width, maxW)
                    maxH = Math.Max(menuList(cnt).Zone.Height, maxH)
                Next

                'button size should be bigger
                maxH = maxH * 2
                maxW = CInt(maxW * 1.5)

            End If

            Zone.Width = maxW + 2
            Zone.Height = maxH * menuList.Count + 2
            Zone.X = CInt((GraphicsSize.Width - Zone.Width) / 2)
            Zone.Y = CInt((GraphicsSize.Height - Zone.Height) / 2)

            gr.FillGradientRectangle(Zone, Color.LightGray, Color.WhiteSmoke, FillDirection.Vertical)
            gr.DrawRectangle(pg, Zone)

            For cnt = 0 To menuList.Count - 1
                menuList(cnt).Zone.X = Zone.X + 1
                menuList(cnt).Zone.Width = maxW
                menuList(cnt).Zone.Height = maxH
                ' Entries are stacked with no gap, in the order they were added.
                menuList(cnt).Zone.Y = cnt * maxH + Zone.Y
            Next

            MyBase.Render(gr, bmp)

        End If

    End Sub

    Public Overrides Sub Dispose()
        MyBase.Dispose()
        Dim cnt As Integer
        ' The menu owns its buttons and disposes them along with the gray pen.
        For cnt = 0 To menuList.Count - 1
            menuList(cnt).Dispose()
        Next
        pg.Dispose()
    End Sub

    Public Event MenuClicked(ByVal id As String, ByVal owner As Object)

End Class
