Imports System.Globalization.NumberFormatInfo

''' <summary>
''' Identifies a map tile by TileID and Zoom, and also holds its two corner coordinates and its
''' links to neighbouring tiles.
''' </summary>
Public Class Tile

    Public Top As Tile
    Public Bottom As Tile
    Public Left As Tile
    Public Right As Tile

    Public TileID As Point
    Public Location As Point
    Public Coords As Coordinates
    Public Filename As String
    Public Zoom As Integer
    Public Cutout As New Rectangle
    Public viewLocation As Point

    Public CoordsBottom As Coordinates
    Public Invisible As Boolean = False

    Public Sub New()
        Init(New Point(0, 0), New Point(0, 0), 1)
    End Sub

    Public Sub New(ByVal tileid As Point)
        Init(tileid, New Point(0, 0), 1)
    End Sub

    Public Sub New(ByVal tileid As Point, ByVal location As Point)
        Init(tileid, location, 1)
    End Sub

    Public Sub New(ByVal tileid As Point, ByVal location As Point, ByVal zoom As Integer)
        Init(tileid, location, zoom)
    End Sub

    ''' <summary>
    ''' Every constructor goes through Init; omitted arguments default to location (0,0) and zoom 1.
    ''' Coords comes from this tile's id, and CoordsBottom from the id one step right and down at
    ''' the same zoom, giving the opposite corner.
    ''' </summary>
    Private Sub Init(ByVal tid As Point, ByVal loc As Point, ByVal z As Integer)
        TileID = tid
        Location = loc
        Zoom = z
        Coords = Helper.TileToWorldPos(tid, z)
        CoordsBottom = Helper.TileToWorldPos(New Point(tid.X + 1, tid.Y + 1), z)
    End Sub

    ''' <summary>
    ''' Two tiles are equal when TileID and Zoom match; Location, Filename and neighbour links are
    ''' ignored. obj must be a Tile, otherwise CType throws.
    ''' </summary>
    Public Overrides Function Equals(ByVal obj As Object) As Boolean
        If obj Is Nothing Then
            Return False
        End If
        If obj Is Me Then
            Return True
        End If
        Dim aObj As Tile
        aObj = CType(obj, Tile)
        If (aObj.TileID.Equals(TileID) AndAlso aObj.Zoom = Zoom) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Calls t1.Equals, so t1 must not be Nothing.
    ''' </summary>
    Public Shared Operator =(ByVal t1 As Tile, ByVal t2 As Tile) As Boolean
        Return t1.Equals(t2)
    End Operator
    Public Shared Operator <>(ByVal t1 As Tile, ByVal t2 As Tile) As Boolean
        Return Not (t1 = t2)
    End Operator

    ''' <summary>
    ''' Interpolates linearly across a 256-pixel tile. For example, pos (128,64) gives the longitude
    ''' halfway from Coords to CoordsBottom, and the latitude a quarter of the way down from Coords.
    ''' </summary>
    Public Function getCoords(ByVal pos As Point) As Coordinates
        Return New Coordinates(Coords.Longitude + ((CoordsBottom.Longitude - Coords.Longitude) / 256 * pos.X), Coords.Latitude - ((Coords.Latitude - CoordsBottom.Latitude) / 256 * pos.Y))
    End Function

End Class

Public Class TileBitmap
    Public Image As Bitmap
    Public Filename As String
    Public isDownloading As Boolean = False

    Public Sub New(ByVal filename As String)
        Me.Filename = filename
        Image = New Bitmap(filename)
    End Sub

    ''' <summary>
    ''' When dontLoad is True, Image stays Nothing until it is assigned later.
    ''' </summary>
    Public Sub New(ByVal filename As String, ByVal dontLoad As Boolean)
        Me.Filename = filename
        If dontLoad = False Then Image = New Bitmap(filename)
    End Sub

    ''' <summary>
    ''' Bitmaps are equal when their Filename strings match, whether or not the image is loaded.
    ''' </summary>
    Public Overrides Function Equals(ByVal obj As Object) As Boolean
        If obj Is Nothing Then
            Return False
        End If
        If obj Is Me Then
            Return True
        End If
        If CType(obj, TileBitmap).Filename = Filename Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Shared Operator =(ByVal tb1 As TileBitmap, ByVal tb2 As TileBitmap) As Boolean
        Return tb1.Equals(tb2)
    End Operator
    Public Shared Operator <>(ByVal tb1 As TileBitmap, ByVal tb2 As TileBitmap) As Boolean
        Return Not (tb1 = tb2)
    End Operator

    ''' <summary>
    ''' Image must already be loaded. Clearing Filename stops this bitmap from still equalling one
    ''' that has the old name.
    ''' </summary>
    Public Sub Dispose()
        Image.Dispose()
        Filename = ""
    End Sub
End Class
