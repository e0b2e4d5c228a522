Imports System.IO

Public Class MapDrawTests

    <Fact>
    Public Sub MapShowsTheCachedTileAtItsPlace()
        ' A card of its own, so that no tile of another test stands in for a missing one.
        Dim card As String = Path.Combine(TestSetup.Card, "drawcard") & "/"
        TestSetup.Settings(New Coordinates(8.7007, 49.4), 15).Save("storage", card)
        Dim map As New MapZone("map")
        map.GraphicsSize = New Size(480, 640)
        Dim workerTile As Point = New TileWorker(map).WorldPosToTile(New Coordinates(8.7007, 49.4), 15)
        Dim dir As String = Path.Combine(card, "osmcache", "15", workerTile.X.ToString())
        Directory.CreateDirectory(dir)
        Using tile As New Bitmap(256, 256), gr As Graphics = Graphics.FromImage(tile)
            gr.Clear(Color.Magenta)
            tile.Save(Path.Combine(dir, workerTile.Y.ToString() & ".png"), Imaging.ImageFormat.Png)
        End Using
        map.processConfig()

        Using screen As Bitmap = TestSetup.Render(map)
            ' The view centre lies on the cached tile; the tile above it is not cached and shows the
            ' light gray of a missing tile.
            Assert.Equal(Color.Magenta.ToArgb(), screen.GetPixel(240, 320).ToArgb())
            Assert.Equal(Color.LightGray.ToArgb(), screen.GetPixel(240, 320 - 256).ToArgb())
        End Using
        map.Dispose()
    End Sub

End Class
