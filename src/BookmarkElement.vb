Imports System
Imports System.Drawing

''' <summary>
''' A bookmark marker drawn as a yellow star with a gray outline, sized from the Zone width; a press
''' on it raises Clicked.
''' </summary>
Public Class BookmarkElement
    Inherits MapElementZone

    Private penGray As New Pen(Color.DarkGray, 2)
    Private brushYellow As New SolidBrush(Color.Yellow)
    Public Event Clicked(ByVal sender As BookmarkElement)

    ''' <summary>
    ''' The star is 16 px wide, centred on the bookmark's point.
    ''' </summary>
    Public Sub New(ByVal n As String)
        MyBase.New(n)
        Zone.Size = New Size(16, 16)
        Correction = New Point(8, 8)
    End Sub

    ''' <summary>
    ''' Set stores the map point shifted back by Correction so the Zone holds the top-left corner.
    ''' Get returns that shifted corner: setting (100,50) with Correction (8,8) reads back (92,42).
    ''' </summary>
    Public Property setLocation() As Point
        Set(ByVal value As Point)
            Me.Zone.Location = New Point(value.X - Me.Correction.X, value.Y - Me.Correction.Y)
        End Set
        Get
            Return Me.Zone.Location
        End Get
    End Property

    ''' <summary>
    ''' Same star geometry as in ListEntryZone, but the ten vertices are returned rather than kept
    ''' in a field, so each Draw builds a fresh array.
    ''' </summary>
    Private Function calcStar(ByVal r As Double, ByVal m As Point) As Point()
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

        Dim TopTopRight As Point = Me.getIntersection(Top, BottomRight, TopLeft, TopRight)
        Dim TopBottomRight As Point = Me.getIntersection(Top, BottomRight, BottomLeft, TopRight)

        Dim BottomTopRight As Point = Me.getIntersection(TopLeft, BottomRight, BottomLeft, TopRight)
        Dim BottomTop As Point = Me.getIntersection(TopLeft, BottomRight, BottomLeft, Top)
        Dim BottomBottom As Point = Me.getIntersection(TopLeft, TopRight, BottomLeft, Top)
        Return New Point() {Top, TopTopRight, TopRight, TopBottomRight, BottomRight, BottomTopRight, BottomLeft, BottomTop, TopLeft, BottomBottom}
    End Function

    ''' <summary>
    ''' Determinant line intersection; parallel lines make CInt throw, and the function then returns
    ''' the default Point (0,0).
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
    ''' Radius and both center offsets come from Width alone, so the star fits the square at the
    ''' Zone's top-left whatever its Height: Zone (92,42) with width 16 gives center (100,50) and
    ''' radius 8.
    ''' </summary>
    Protected Overrides Sub Draw(ByRef gr As System.Drawing.Graphics)
        If Me.Visible Then
            Dim star() As Point = calcStar(Me.Zone.Width / 2, New Point(Me.Zone.X + Me.Zone.Width / 2, Me.Zone.Y + Me.Zone.Width / 2))
            gr.FillPolygon(brushYellow, star)
            gr.DrawPolygon(penGray, star)
        End If
    End Sub

    Public Overrides Property GraphicsSize() As System.Drawing.Size
        Get
            Return MyBase.GraphicsSize()
        End Get
        Set(ByVal value As System.Drawing.Size)
            MyBase.GraphicsSize = value
        End Set
    End Property

    ''' <summary>
    ''' Draws straight onto gr; bmp is not used.
    ''' </summary>
    Public Overrides Sub Render(ByRef gr As System.Drawing.Graphics, ByRef bmp As System.Drawing.Bitmap)
        Me.Draw(gr)
    End Sub

    ''' <summary>
    ''' Clicked fires on press, not on release.
    ''' </summary>
    Public Overrides Function MouseDown(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        RaiseEvent Clicked(Me)
        Return False

    End Function


    ''' <summary>
    ''' The pen and brush owned here are released before the base cleanup.
    ''' </summary>
    Public Overrides Sub Dispose()
        Me.penGray.Dispose()
        Me.brushYellow.Dispose()
        MyBase.Dispose()
    End Sub
End Class
