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

    ''' <summary>
    ''' A raised panel like a button with a sunken box at its left, crossed while Checked, and the
    ''' title beside it. The zone grows to hold box and title with 5 px around them.
    ''' </summary>
    Public Overrides Sub Render(ByRef gr As System.Drawing.Graphics, ByRef bmp As System.Drawing.Bitmap)
        Dim s As Size = gTitle.getSize(gr)
        Zone.Width = Math.Max(Zone.Width, 2 * s.Height + s.Width + 10)
        Zone.Height = Math.Max(Zone.Height, s.Height + 10)
        gr.FillRectangle(Brushes.WhiteSmoke, Zone)
        DrawBevel(gr, Zone, pw, pb)
        Dim box As New Rectangle(Zone.X + 5, CInt(Zone.Y + (Zone.Height - s.Height) / 2), s.Height, s.Height)
        gr.FillRectangle(Brushes.White, box)
        gr.DrawRectangle(pb, box)
        If isChecked Then
            gr.DrawLine(pb, box.X + 2, box.Y + 2, box.Right - 2, box.Bottom - 2)
            gr.DrawLine(pb, box.Right - 2, box.Y + 2, box.X + 2, box.Bottom - 2)
        End If
        gTitle.Location = New Point(box.Right + CInt((Zone.Right - box.Right - s.Width) / 2), box.Y)
        gTitle.Render(gr)
        MyBase.Render(gr, bmp)
    End Sub

End Class
