#Region " Imports "

Imports System.Drawing

#End Region

''' <summary>
''' A labelled checkbox that raises Clicked on release but leaves its state to the caller. Setting
''' Checked stores the value and asks for a normal redraw, not an immediate one.
''' </summary>
Public Class CheckZone
    Inherits ZoneGUI

#Region " Events "

    Public Event Clicked(ByVal sender As CheckZone)

#End Region

#Region " Fields "

    ''' <summary>
    ''' Protected so subclasses such as CheckButtonZone can swap the title; Dispose frees whichever
    ''' instance is current.
    ''' </summary>
    Protected gTitle As New GraphicText(New Point(0, 0), Color.Black, 8, FontStyle.Bold)
    Protected pw As New Pen(Color.White, 1)
    Protected pb As New Pen(Color.Black, 1)
    Private isChecked As Boolean = False

#End Region

#Region " Constructors "

    Public Sub New(ByVal n As String, ByVal title As String)
        MyBase.New(n)
        gTitle.AddLine(title)
    End Sub

#End Region

#Region " Properties "

    Public Property Checked() As Boolean
        Get
            Return isChecked
        End Get
        Set(ByVal value As Boolean)
            isChecked = value
            MyBase.RedrawRequest()
        End Set
    End Property

#End Region

#Region " Functions "

    Public Overrides Function MouseDown(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        Return True
    End Function

    Public Overrides Function MouseUp(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        ' Releasing does not toggle isChecked, so a Clicked handler must set Checked for the mark
        ' to change.
        RaiseEvent Clicked(Me)
        Return True
    End Function

    Public Overrides Function MouseMove(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        Return True
    End Function

    Public Overrides Sub Dispose()
        MyBase.Dispose()
        gTitle.Dispose()
        pw.Dispose()
        pb.Dispose()
    End Sub

#End Region

End Class
