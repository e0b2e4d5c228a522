Option Strict On
Option Explicit On 
Option Infer Off

Imports System.Drawing.Imaging
Imports System.Xml.Serialization


Imports Microsoft.Drawing


Public Class ButtonZone
    Inherits ZoneGUI

    Protected gTitle As New GraphicText(New Point(0, 0), Color.Black, 8, FontStyle.Bold)

    Private pw As New Pen(Color.White, 1)
    Private pb As New Pen(Color.Black, 1)

    Public pushed As Boolean = False

    Public Sub New(ByVal n As String, ByVal title As String)
        MyBase.New(n)
        gTitle.AddLine(title)
    End Sub

    Public Overrides Function MouseDown(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        pushed = True
        ImmediateRedrawRequest()
        Return True
    End Function

    Public Overrides Function MouseUp(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        pushed = False
        ImmediateRedrawRequest()
        ' Clicked is raised on every release. This class does not check whether the finger is
        ' still over the button.
        RaiseEvent Clicked(Me)
        Return True
    End Function

    ''' <summary>
    ''' Reports moves as handled, so a drag that starts on the button stays with it.
    ''' </summary>
    Public Overloads Overrides Function MouseMove(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        Return True
    End Function


    ''' <summary>
    ''' The title text and both pens belong to this button and are released with it.
    ''' </summary>
    Public Overrides Sub Dispose()
        MyBase.Dispose()
        gTitle.Dispose()
        pw.Dispose()
        pb.Dispose()
    End Sub

    Public Event Clicked(ByVal sender As ButtonZone)

End Class
