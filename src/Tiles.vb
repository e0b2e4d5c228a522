''' <summary>
''' Two tiles are equal when TileID and Zoom match. Location, Coords, Cutout and the neighbour
''' links are ignored.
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
       Public Cutout As Rectangle = New Rectangle
	Public viewLocation As Point
	Public CoordsBottom As Coordinates
	Public Invisible As Boolean = False

	Public Sub New()
		' Defaults are tile (0,0) at location (0,0) and zoom 1.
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

       Private Sub Init(ByVal tid As Point, ByVal loc As Point, ByVal z As Integer)
           TileID = tid
           Location = loc
           Zoom = z
           ' Coords is the tile's top-left corner. CoordsBottom comes from the diagonal neighbour
           ' (X+1, Y+1), whose top-left is this tile's bottom-right corner.
           Coords = Helper.TileToWorldPos(tid, z)
		CoordsBottom = Helper.TileToWorldPos(New Point(tid.X + 1, tid.Y + 1), z)
       End Sub

       Public Overrides Function Equals(ByVal [obj] As Object) As Boolean
           If [obj] Is Nothing Then
               Return False
           End If
           If [obj] Is Me Then
               Return True
           End If
           Dim otherTile As Tile = CType([obj], Tile)
           If otherTile.TileID.Equals(TileID) And otherTile.Zoom = Zoom Then
               Return True
           End If
           Return False
       End Function

       Public Shared Operator =(ByVal t1 As Tile, ByVal t2 As Tile) As Boolean
           If t1 Is Nothing Then Return t2 Is Nothing
           Return t1.Equals(t2)
       End Operator


       Public Shared Operator <>(ByVal t1 As Tile, ByVal t2 As Tile) As Boolean
           Return Not (t1 = t2)
       End Operator

	Public Function getCoords(ByVal pos As Point) As Coordinates
		' Linear interpolation over 256 pixels per side, with latitude falling as Y grows. For
		' example, pos (128, 64) gives the longitude halfway between the corners and the
		' latitude a quarter of the way down.
		Return New Coordinates(Coords.Longitude + ((CoordsBottom.Longitude - Coords.Longitude) / 256) * pos.X, Coords.Latitude - ((Coords.Latitude - CoordsBottom.Latitude) / 256) * pos.Y)
	End Function

End Class

Public Class TileBitmap
	Public Image As Bitmap
	Public Filename As String
	Public isDownloading As Boolean = False

	Public Sub New(ByVal filename As String)
		Me.Filename = filename
		' The file is read at once and decoded from memory, so it is not kept open; the path
		' may hold backslashes, which only the file API maps under Mono.
		Image = New Bitmap(New IO.MemoryStream(IO.File.ReadAllBytes(filename)))
       End Sub

       Public Sub New(ByVal filename As String, ByVal dontLoad As Boolean)
           Me.Filename = filename
           ' With dontLoad True, Image stays Nothing.
           If Not dontLoad Then Image = New Bitmap(New IO.MemoryStream(IO.File.ReadAllBytes(filename)))
       End Sub

       Public Overrides Function Equals(ByVal [obj] As Object) As Boolean
           If [obj] Is Nothing Then
               Return False
           End If
           If [obj] Is Me Then
               Return True
           End If
           Dim otherTileBitmap As TileBitmap = CType([obj], TileBitmap)
           ' Equality is by file name only, so two instances for the same file are equal whether
           ' or not their images are loaded.
           If otherTileBitmap.Filename = Filename Then
               Return True
           End If
           Return False
       End Function

       Public Shared Operator =(ByVal tb1 As TileBitmap, ByVal tb2 As TileBitmap) As Boolean
           If tb1 Is Nothing Then Return tb2 Is Nothing
           Return tb1.Equals(tb2)
       End Operator

       Public Shared Operator <>(ByVal tb1 As TileBitmap, ByVal tb2 As TileBitmap) As Boolean
           Return Not (tb1 = tb2)
       End Operator

       Public Sub Dispose()
           If Image IsNot Nothing Then Image.Dispose()
           ' Clearing Filename stops a disposed instance from matching live ones for the same
           ' file.
           Filename = ""
       End Sub
   End Class
