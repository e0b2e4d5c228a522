Option Strict On
Option Explicit On 
Option Infer Off

Imports System.Drawing.Imaging
Imports System.Xml.Serialization


Imports Microsoft.Drawing


Public Class CheckButtonZone
    Inherits CheckZone

    Public Sub New(ByVal n As String, ByVal title As String)
        MyBase.New(n, title)

        'redundant code (CheckZone and ButtonZone don't have any shared ancestor)
        gTitle.Dispose()
        gTitle = New GraphicText(New Point(0, 0), Color.Black, 8, FontStyle.Bold)
        gTitle.AddLine(title)

    End Sub

End Class
