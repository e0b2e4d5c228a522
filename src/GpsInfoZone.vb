Imports Microsoft.Drawing

''' <summary>
''' The class draws four bars stacked from the bottom up: red outlines with no service, orange
''' outlines with no fix, and with a fix the lowest Quality bars filled green and the rest outlined
''' in gray.
''' </summary>
Public Class GpsInfoZone
    Inherits ZoneGUI
    Private Const LEVELS = 4

    ''' <summary>
    ''' Only GpsState decides whether anything is drawn, through Visible.
    ''' </summary>
    Public GpsState As Boolean = False
    Public ServiceState As Boolean = False
    Public Fix As Boolean = False

    'GPS quality
    Private Quality As Integer = 0
    ''' <summary>
    ''' The ratio is scaled to LEVELS and rounded by CInt to even: 5 of 8 gives 2.5, so 2, and 7 of
    ''' 8 gives 3.5, so 4; no visible satellites gives 0.
    ''' </summary>
    Public Sub SetSats(ByVal connected As Integer, ByVal visible As Integer)
        If visible = 0 Then
            Quality = 0
        Else
            Quality = CInt(connected / visible * LEVELS)
        End If
    End Sub

    Private pr As New Pen(Color.Red, 1)
    Private po As New Pen(Color.Orange, 1)
    Private pg As New Pen(Color.Gray)

    Private ReadOnly Property Visible() As Boolean
        Get
            Return GpsState
        End Get
    End Property

    Public Sub New(ByVal n As String)
        MyBase.New(n)
    End Sub

    Public Overrides Sub Render(ByRef gr As System.Drawing.Graphics, ByRef bmp As System.Drawing.Bitmap)
        If Not Visible Then Return

        Const STEPS As Integer = 11
        Const LEVELSTEP As Integer = 2

        ' Four bars of two steps each plus three one-step gaps make the 11 steps; a zone 44 px
        ' high gives 8 px bars placed every 12 px.
        Dim hstep As Double = Zone.Height / STEPS
        Dim hseg As Double = hstep * LEVELSTEP
        Dim lr As New Rectangle(Zone.X, CInt(Zone.Y + Zone.Height - hseg), Zone.Width, CInt(hseg))

        For i As Integer = 0 To LEVELS - 1
            ' Bar 0 is the lowest, and each next bar is placed above the previous one with a
            ' one-step gap.
            If i > 0 Then lr.Y = CInt(lr.Y - hstep - lr.Height)


            If Not ServiceState Then
                gr.DrawRectangle(pr, lr)
            Else
                If Not Fix Then
                    gr.DrawRectangle(po, lr)
                Else
                    ' Bar i is filled only when i is below Quality, so a Quality of 2 fills the
                    ' bottom two bars.
                    If i >= Quality Then
                        gr.DrawRectangle(pg, lr)
                    Else
                        gr.FillGradientRectangle(lr, Color.LightGreen, Color.Green, FillDirection.HorizontalUp)
                        gr.DrawRectangle(pg, lr)
                    End If

                End If
            End If
        Next

    End Sub

    Public Overrides Sub Dispose()
        MyBase.Dispose()
        pr.Dispose()
        po.Dispose()
        pg.Dispose()
    End Sub

End Class
