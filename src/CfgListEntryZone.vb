Public Class CfgListEntryZone
    Inherits ZoneGUI

    ''' <summary>
    ''' gTitle holds the row's text; the list measures a sample text in the same bold 8pt style to
    ''' size its rows.
    ''' </summary>
    Protected gTitle As GraphicText = New GraphicText(New Point(0, 0), Color.Black, 8.0!, FontStyle.Bold)
    Protected pw As Pen = New Pen(Color.White, 1.0!)
    Protected pb As Pen = New Pen(Color.Black, 1.0!)
    Protected pg As Pen = New Pen(Color.Gray, 1.0!)
    Protected by As SolidBrush = New SolidBrush(Color.Yellow)
    ''' <summary>
    ''' isOn is the checkbox state; the owning list toggles this field directly and reports the new
    ''' value in its own event.
    ''' </summary>
    Public isOn As Boolean = False
    Private isSelected As Boolean = False


    Public Sub New(ByVal n As String, ByVal title As String, ByVal boxOn As Boolean, ByVal selected As Boolean)
        MyBase.New(n)
        Me.isOn = boxOn
        Me.gTitle.Add(title)
        isSelected = selected

    End Sub
    Public Property Selected() As Boolean
        Get
            Return Me.isSelected
        End Get

        Set(ByVal val As Boolean)
            Me.isSelected = val
            ' Setting Selected asks for a redraw so the highlight follows at once; the
            ' constructors set the field without one.
            RedrawRequest()
        End Set
    End Property

    Public Sub New(ByVal n As String, ByVal title As String, ByVal boxOn As Boolean)
        MyBase.New(n)

        Me.isOn = boxOn
        Me.gTitle.Add(title)
    End Sub



    Public Sub New(ByVal n As String, ByVal title As String)
        MyBase.New(n)
        ' This overload uses AddLine instead of Add and leaves both isOn and the selection False.
        Me.gTitle.AddLine(title)
    End Sub

    Public Event Clicked(ByVal sender As CfgListEntryZone)
    Public Event BoxClicked(ByVal sender As CfgListEntryZone)

    Public Entry As Object
    Private rect As Rectangle
    ''' <summary>
    ''' A point inside rect raises BoxClicked and any other point raises Clicked, so each call fires
    ''' exactly one event.
    ''' </summary>
    Public Sub Click(ByVal x As Integer, ByVal y As Integer)
        If (Me.rect.Contains(x, y)) Then
            RaiseEvent BoxClicked(Me)
        Else
            RaiseEvent Clicked(Me)

        End If
    End Sub
    ''' <summary>
    ''' Releases the title text and the pens and brush created in the field initialisers.
    ''' </summary>
    Public Overrides Sub Dispose()
        MyBase.Dispose()
        Me.gTitle.Dispose()
        Me.pw.Dispose()
        Me.pb.Dispose()
        Me.pg.Dispose()
        Me.by.Dispose()
    End Sub
    ''' <summary>
    ''' Draws the row in the list's bitmap: the bold title, a sunken bevel while selected and a
    ''' gray line under it otherwise, and at the right end the box, filled yellow and crossed while
    ''' on; rect is where a tap toggles it.
    ''' </summary>
    Public Overrides Sub Render(ByRef gr As System.Drawing.Graphics, ByRef bmp As System.Drawing.Bitmap)
        gr.FillRectangle(Brushes.White, Zone)
        If isSelected Then
            DrawBevel(gr, Zone, pb, pw)
        Else
            gr.DrawLine(pg, Zone.X, Zone.Bottom - 1, Zone.Right - 1, Zone.Bottom - 1)
        End If
        rect = New Rectangle(Zone.Right - Zone.Height, Zone.Y, Zone.Height, Zone.Height)
        Dim box As Rectangle = Rectangle.Inflate(rect, -Zone.Height \ 4, -Zone.Height \ 4)
        If isOn Then
            gr.FillRectangle(by, box)
            gr.DrawLine(pb, box.X + 2, box.Y + 2, box.Right - 2, box.Bottom - 2)
            gr.DrawLine(pb, box.Right - 2, box.Y + 2, box.X + 2, box.Bottom - 2)
        End If
        gr.DrawRectangle(pb, box)
        Dim s As Size = gTitle.getSize(gr)
        gTitle.Location = New Point(Zone.X + 3, CInt(Zone.Y + (Zone.Height - s.Height) / 2))
        gTitle.Render(gr)
    End Sub

End Class
