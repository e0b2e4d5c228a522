Option Strict On
Option Explicit On 
Option Infer Off

Imports System.Drawing.Imaging
Imports System.Xml.Serialization


Imports Microsoft.Drawing


Public Class CheckZone
    Inherits ZoneGUI

    Protected gTitle As New GraphicText(New Point(0, 0), Color.Black, 8, FontStyle.Bold)

    Protected pw As New Pen(Color.White, 1)
    Protected pb As New Pen(Color.Black, 1)

    Private isChecked As Boolean = False

    Public Sub New(ByVal n As String, ByVal title As String)
        MyBase.New(n)
        gTitle.AddLine(title)
    End Sub

    ''' <summary>
    ''' Pressing does nothing; only the release counts as a click.
    ''' </summary>
    Public Overrides Function MouseDown(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Clicked does not toggle isChecked. The handler must set Checked itself for the mark to
    ''' change.
    ''' </summary>
    Public Overrides Function MouseUp(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        RaiseEvent Clicked(Me)
        Return True
    End Function

    Public Overrides Function MouseMove(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' The title and pens are Protected so derived classes can swap them, but this class always
    ''' disposes whatever it holds.
    ''' </summary>
    Public Overrides Sub Dispose()
        MyBase.Dispose()
        gTitle.Dispose()
        pw.Dispose()
        pb.Dispose()
    End Sub

    Public Property Checked() As Boolean
        Get
            Return isChecked
        End Get
        Set(ByVal value As Boolean)
            isChecked = value
            RedrawRequest()
        End Set
    End Property

    Public Event Clicked(ByVal sender As CheckZone)

End Class
