Imports System
Imports System.Drawing

''' <summary>
''' A list row holding a bold title line and a regular text line; Click sends a tap to
''' FavoriteClicked only when showStar is set and the point lies inside rect, and to Clicked
''' otherwise.
''' </summary>
Public Class ListEntryZone
    Inherits ZoneGUI

    Protected gTitle As New GraphicText(New Point(0, 0), Color.Black, 8, FontStyle.Bold)
    Protected gText As New GraphicText(New Point(0, 0), Color.Black, 8, FontStyle.Regular)
    Protected pw As New Pen(Color.White, 1)
    Protected pb As New Pen(Color.Black, 1)
    Protected pg As New Pen(Color.Gray, 1)
    Protected by As New SolidBrush(Color.Yellow)
    Private isFavorite As Boolean = False
    Private isSelected As Boolean = False
    Private showStar As Boolean = False
    ''' <summary>
    ''' Caller payload for this row; ListZone stores the item given to Add here and hands it back in
    ''' its Clicked and FavoriteChanged events.
    ''' </summary>
    Public Entry As Object
    Private rect As Rectangle

    ''' <summary>
    ''' isSelected keeps its False default here; use the five-argument overload to create a row
    ''' already selected.
    ''' </summary>
    Public Sub New(ByVal n As String, ByVal title As String, ByVal text As String, ByVal star As Boolean)
        MyBase.New(n)
        showStar = star
        gTitle.Add(title)
        gText.Add(text)
    End Sub

    Public Sub New(ByVal n As String, ByVal title As String, ByVal text As String, ByVal star As Boolean, ByVal selected As Boolean)
        MyBase.New(n)
        showStar = star
        gTitle.Add(title)
        gText.Add(text)
        isSelected = selected
    End Sub

    ''' <summary>
    ''' Unlike Selected, setting Favorite requests no redraw, so ListZone.Entry_Favorite calls
    ''' Refresh itself after toggling it.
    ''' </summary>
    Public Property Favorite() As Boolean
        Set(ByVal value As Boolean)
            isFavorite = value
        End Set
        Get
            Return isFavorite
        End Get
    End Property
    ''' <summary>
    ''' Every set requests a redraw, even when the value is unchanged; ListZone.Entry_Clicked sets
    ''' this on every row per tap.
    ''' </summary>
    Public Property Selected() As Boolean
        Set(ByVal value As Boolean)
            isSelected = value
            Me.RedrawRequest()
        End Set
        Get
            Return Me.isSelected
        End Get
    End Property
    Public Event Clicked(ByVal sender As ListEntryZone)
    Public Event FavoriteClicked(ByVal sender As ListEntryZone)

    ''' <summary>
    ''' This overload puts the title in with AddLine, leaves gText empty and showStar False, so
    ''' Click always raises Clicked.
    ''' </summary>
    Public Sub New(ByVal n As String, ByVal title As String)
        MyBase.New(n)
        gTitle.AddLine(title)
    End Sub

    ''' <summary>
    ''' Ten star vertices filled by calcStar, alternating outer tip and inner corner.
    ''' </summary>
    Private Star() As System.Drawing.Point

    ''' <summary>
    ''' Outer tips lie on a circle of radius r around m: one straight up, two 18° above the
    ''' horizontal and two 54° below it. Example: r=10, m=(0,0) gives Top (0,-10), TopRight (10,-3),
    ''' BottomRight (6,8), TopLeft (-10,-3) and BottomLeft (-6,8), with the doubles rounded to
    ''' Integer by the Point constructor.
    ''' </summary>
    Private Sub calcStar(ByVal r As Double, ByVal m As Point)
        Dim radius As Double = r
        Dim center As Point
        center = m
        Dim r5x As Double = Math.Cos(Helper.toRad(18)) * radius
        Dim r5y As Double = Math.Sin(Helper.toRad(18)) * radius
        Dim p5x As Double = Math.Cos(Helper.toRad(54)) * radius
        Dim p5y As Double = Math.Sin(Helper.toRad(54)) * radius
        Dim Top As New Point(center.X, center.Y - radius)
        Dim TopRight As New Point(center.X + r5x, center.Y - r5y)
        Dim BottomRight As New Point(center.X + p5x, center.Y + p5y)
        Dim TopLeft As New Point(center.X - r5x, center.Y - r5y)
        Dim BottomLeft As New Point(center.X - p5x, center.Y + p5y)

        ' Each inner corner is where two star edges cross, each edge joining non-adjacent tips, so
        ' the corners are computed rather than placed on a smaller circle.
        Dim TopTopRight As Point = Me.getIntersection(Top, BottomRight, TopLeft, TopRight)
        Dim TopBottomRight As Point = Me.getIntersection(Top, BottomRight, BottomLeft, TopRight)

        Dim BottomTopRight As Point = Me.getIntersection(TopLeft, BottomRight, BottomLeft, TopRight)
        Dim BottomTop As Point = Me.getIntersection(TopLeft, BottomRight, BottomLeft, Top)
        Dim BottomBottom As Point = Me.getIntersection(TopLeft, TopRight, BottomLeft, Top)

        ' The order runs clockwise on screen from Top, tip then inner corner, so FillPolygon
        ' traces the star outline and not a crossed pentagram.
        Me.Star = New Point() {Top, TopTopRight, TopRight, TopBottomRight, BottomRight, BottomTopRight, BottomLeft, BottomTop, TopLeft, BottomBottom}
    End Sub

    ''' <summary>
    ''' Line–line intersection of p1p2 and p3p4 by the determinant formula. Parallel lines make the
    ''' divisor zero, so the Double result is NaN or Infinity and CInt throws; the Catch then falls
    ''' through and the function returns the default Point (0,0).
    ''' </summary>
    Private Function getIntersection(ByVal p1 As Point, ByVal p2 As Point, ByVal p3 As Point, ByVal p4 As Point) As Point
        Try
            Dim x = CInt(((p1.X * p2.Y - p1.Y * p2.X) * (p3.X - p4.X) - (p1.X - p2.X) * (p3.X * p4.Y - p3.Y * p4.X)) / ((p1.X - p2.X) * (p3.Y - p4.Y) - (p1.Y - p2.Y) * (p3.X - p4.X)))
            Dim y = CInt(((p1.X * p2.Y - p1.Y * p2.X) * (p3.Y - p4.Y) - (p1.Y - p2.Y) * (p3.X * p4.Y - p3.Y * p4.X)) / ((p1.X - p2.X) * (p3.Y - p4.Y) - (p1.Y - p2.Y) * (p3.X - p4.X)))
            Return New Point(x, y)
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' ListZone passes x and y in its bitmap coordinates, the same space as this row's Zone.
    ''' </summary>
    Public Sub Click(ByVal x As Integer, ByVal y As Integer)
        If showStar = True Then
            If rect.Contains(x, y) Then
                RaiseEvent FavoriteClicked(Me)
            Else
                RaiseEvent Clicked(Me)
            End If
        Else
            RaiseEvent Clicked(Me)
        End If
    End Sub

    Public Overrides Sub Dispose()
        MyBase.Dispose()
        Me.gTitle.Dispose()
        Me.gText.Dispose()
        Me.pw.Dispose()
        Me.pb.Dispose()
        Me.pg.Dispose()
        Me.by.Dispose()
    End Sub
    ''' <summary>
    ''' Draws the row in the list's bitmap: the bold title over the text line, a sunken bevel while
    ''' selected, a gray line under it otherwise, and, with showStar, a star at the right end that
    ''' is filled yellow for a favorite; rect is where a tap toggles it.
    ''' </summary>
    Public Overrides Sub Render(ByRef gr As System.Drawing.Graphics, ByRef bmp As System.Drawing.Bitmap)
        gr.FillRectangle(Brushes.White, Zone)
        If isSelected Then
            DrawBevel(gr, Zone, pb, pw)
        Else
            gr.DrawLine(pg, Zone.X, Zone.Bottom - 1, Zone.Right - 1, Zone.Bottom - 1)
        End If
        If showStar Then
            rect = New Rectangle(Zone.Right - Zone.Height, Zone.Y, Zone.Height, Zone.Height)
            calcStar(Zone.Height / 2 - 4, New Point(rect.X + rect.Width \ 2, rect.Y + rect.Height \ 2))
            If isFavorite Then gr.FillPolygon(by, Star)
            gr.DrawPolygon(pg, Star)
        End If
        gTitle.Location = New Point(Zone.X + 3, Zone.Y + 3)
        gTitle.Render(gr)
        gText.Location = New Point(Zone.X + 3, Zone.Y + 3 + gTitle.getSize(gr).Height)
        gText.Render(gr)
    End Sub

End Class
