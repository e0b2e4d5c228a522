''' <summary>
''' A list row with a bold title, a regular text line and an optional favourite star.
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

    Public Entry As Object

    Private rect As Rectangle


    Public Sub New(n As String, title As String, text As String, star As Boolean)
        MyBase.New(n)
        showStar = star
        gTitle.Add(title)
        gText.Add(text)
    End Sub

    Public Sub New(n As String, title As String, text As String, star As Boolean, selected As Boolean)
        MyBase.New(n)
        showStar = star
        gTitle.Add(title)
        gText.Add(text)
        isSelected = selected
    End Sub


    Public Property Favorite() As Boolean
        Get
            Return isFavorite
        End Get
        Set(ByVal value As Boolean)
            isFavorite = value
        End Set
    End Property


    Public Property Selected() As Boolean
        Get
            Return isSelected
        End Get
        Set(ByVal value As Boolean)
            ' Only Selected requests a redraw; setting Favorite does not.
            isSelected = value
            RedrawRequest()
        End Set
    End Property


    Public Event Clicked(sender As ListEntryZone)
    Public Event FavoriteClicked(sender As ListEntryZone)

    ''' <summary>
    ''' This overload uses AddLine instead of Add and never shows a star.
    ''' </summary>
    Public Sub New(n As String, title As String)
        MyBase.New(n)
        gTitle.AddLine(title)
    End Sub

    '
    ' notwendig für favoriten-icon-zeichung
    '
    Private Star() As Point

    ''' <summary>
    ''' The outer points p1 to p5 lie on radius r around m, starting at the top and going clockwise.
    ''' The inner points are where the star's edges cross, and Star alternates outer and inner
    ''' points into a 10-point polygon. With r = 10, p2 is about (m.X + 9.5, m.Y - 3.1), rounded to
    ''' whole pixels.
    ''' </summary>
    Private Sub calcStar(ByVal r As Double, ByVal m As Point)

        Dim p1, p2, p3, p4, p5, pA, pB, pC, pD, pE As Point

        ' radius, radius * sin 18/54, etc...
        Dim r18Cos As Double = Math.Cos(Helper.toRad(18)) * r
        Dim r54Cos As Double = Math.Cos(Helper.toRad(54)) * r
        Dim r18Sin As Double = Math.Sin(Helper.toRad(18)) * r
        Dim r54Sin As Double = Math.Sin(Helper.toRad(54)) * r

        p1 = New Point(m.X, m.Y - r)
        p2 = New Point(m.X + r18Cos, m.Y - r18Sin)
        p3 = New Point(m.X + r54Cos, m.Y + r54Sin)
        p4 = New Point(m.X - r54Cos, m.Y + r54Sin)
        p5 = New Point(m.X - r18Cos, m.Y - r18Sin)

        pA = getIntersection(p1, p3, p5, p2)
        pB = getIntersection(p1, p3, p4, p2)
        pC = getIntersection(p5, p3, p4, p2)
        pD = getIntersection(p5, p3, p4, p1)
        pE = getIntersection(p5, p2, p4, p1)

        Star = New Point() {p1, pA, p2, pB, p3, pC, p4, pD, p5, pE}


    End Sub

    Private Function getIntersection(p1 As Point, p2 As Point, p3 As Point, p4 As Point) As Point
        Try
            ' This is the intersection of line p1-p2 with line p3-p4. Parallel lines make the
            ' denominator zero, the Integer conversion then throws, and Nothing returns Point(0,
            ' 0).
            Dim p As New Point((((p1.X * p2.Y - p1.Y * p2.X) * (p3.X - p4.X)) - ((p1.X - p2.X) * (p3.X * p4.Y - p3.Y * p4.X))) / ((p1.X - p2.X) * (p3.Y - p4.Y) - (p1.Y - p2.Y) * (p3.X - p4.X)), ((p1.X * p2.Y - p1.Y * p2.X) * (p3.Y - p4.Y) - (p1.Y - p2.Y) * (p3.X * p4.Y - p3.Y * p4.X)) / ((p1.X - p2.X) * (p3.Y - p4.Y) - (p1.Y - p2.Y) * (p3.X - p4.X)))
            Return p
        Catch ex As Exception
            Return Nothing
        End Try
    End Function


    Public Sub Click(ByVal x As Integer, ByVal y As Integer)
        ' With a star shown, a tap inside rect raises FavoriteClicked and any other tap raises
        ' Clicked.
        If showStar Then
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
        gTitle.Dispose()
        pw.Dispose()
        pb.Dispose()
        pg.Dispose()
        by.Dispose()
    End Sub
End Class
