Imports System.IO
Imports System.Windows.Forms

Public Class StartTests

    <Fact>
    Public Sub FirstStartSetsUpTheCardAndTheMapZoomsFromZeroWithTheKeys()
        ' A first start: no settings and no maps.xml yet, and a card without its osmcache folder.
        Dim card As String = Path.Combine(TestSetup.Card, "firstcard") & "/"
        Dim cfg As FileAccess = FileAccess.getInstance()
        CType(TestSetup.GetPrivate(cfg, "cfg"), Hashtable).Clear()
        File.Delete(Path.Combine(Helper.ApplicationData, "maps.xml"))
        Using f As New frmMain, answers As New MessageBoxAnswers(DialogResult.Yes)
            TestSetup.CallPrivate(f, "frmMain_Load", f, EventArgs.Empty)
            Assert.True(File.Exists(Path.Combine(Helper.ApplicationData, "languages", "default.xml")))
            Assert.Equal("1.5.0.0", cfg.Load("version"))

            Dim splash As New SplashZone("splash", "1.5.0.0")
            splash.card = card
            TestSetup.CallPrivate(f, "zSplash_Timeout", splash)
            Assert.Equal(card, cfg.Load("storage"))
            Assert.False(cfg.LoadBool("downloads"))
            Assert.True(Directory.Exists(Path.Combine(card, "osmcache")))
            Assert.Equal(card, Helper.Storage)

            ' The map opens at 0,0 and zoom 0; each frame draws the uncached tiles.
            Dim map As MapZone = TestSetup.GetPrivate(f, "zMap")
            Dim logs As New List(Of String)
            AddHandler map.Logging, AddressOf logs.Add
            Assert.Equal(0, TestSetup.GetPrivate(map, "myZoom"))
            Assert.Equal(card & "osmcache\", CType(TestSetup.GetPrivate(map, "cMaps"), Maps.maps).map(0).dir)
            For Each key As Keys In {Keys.F2, Keys.F2, Keys.F2, Keys.F1, Keys.F1, Keys.F1}
                TestSetup.Render(map)
                map.KeyDown(key)
            Next
            Assert.Equal(1, TestSetup.GetPrivate(map, "myZoom"))
            Assert.DoesNotContain(logs, Function(l) l.Contains("Exception"))
        End Using
    End Sub

End Class
