Imports Microsoft.Drawing

Public Class GpsInfoZone
    Inherits ZoneGUI

    Public GpsState As Boolean = False
    Public ServiceState As Boolean = False
    Public Fix As Boolean = False
    Private Quality As Integer = 0
    Private pr As New Pen(Color.Red, 1)
    Private po As New Pen(Color.Orange, 1)
    Private pg As New Pen(Color.Gray)
    Private Const LEVELS As Integer = 4

    ''' <summary>
    ''' Quality is how many of the LEVELS bars get filled. The Double result is rounded on
    ''' assignment, so 3 of 5 satellites gives 0.6 * 4 = 2.4, which is 2 bars. With zero visible the
    ''' division would give Infinity, so that case is set to 0 here instead.
    ''' </summary>
    Public Sub SetSats(ByVal connected As Integer, ByVal visible As Integer)
        If (visible = 0) Then
            Quality = 0
        Else
            Quality = connected / visible * LEVELS
        End If
    End Sub

    Private ReadOnly Property Visible() As Boolean
        Get
            Return GpsState
        End Get
    End Property

    Public Sub New(n As String)
        MyBase.New(n)
    End Sub

    Public Overrides Sub Render(ByRef gr As Drawing.Graphics, ByRef bmp As Drawing.Bitmap)
        If Not Visible Then
            Return
        End If
        ' bars
        Dim Separator As Double = Zone.Height / 11
        Dim BarHeight As Double = Separator * 2
        Dim r As New Rectangle(Zone.X, Zone.Y + Zone.Height - BarHeight, Zone.Width, BarHeight)

        Dim i As Integer
        For i = 0 To LEVELS - 1
            If i > 0 Then
                r.Y -= Separator + r.Height
            End If
            ' Bars are drawn as red outlines with no service and orange outlines with no fix.
            ' Otherwise bars below Quality are filled green.
            If Not ServiceState Then
                gr.DrawRectangle(pr, r)
                Continue For
            End If
            If Not Fix Then
                gr.DrawRectangle(po, r)
                Continue For
            End If
            If i >= Quality Then
                gr.DrawRectangle(pg, r)
                Continue For
            End If
            gr.FillGradientRectangle(r, Color.LightGreen, Color.Green, FillDirection.TopToBottom)
            gr.DrawRectangle(pg, r)
        Next

    End Sub

    Public Overrides Sub Dispose()
        MyBase.Dispose()
        pr.Dispose()
        po.Dispose()
        pg.Dispose()
    End Sub
End Class
