Imports System.IO

Public Class StartTests

    <Fact>
    Public Sub LoadWritesLanguageFileAndTheSavedStorageGoesStraightToTheMap()
        Dim cfg As FileAccess = TestSetup.Settings(New Coordinates(8.7007, 49.4), 15)
        Using f As New frmMain
            TestSetup.CallPrivate(f, "frmMain_Load", f, EventArgs.Empty)
            Assert.True(File.Exists(Path.Combine(Helper.ApplicationData, "languages", "default.xml")))
            Assert.Equal("1.5.0.0", cfg.Load("version"))

            Dim splash As New SplashZone("splash", "1.5.0.0")
            splash.card = TestSetup.Card
            TestSetup.CallPrivate(f, "zSplash_Timeout", splash)
            Dim map As MapZone = TestSetup.GetPrivate(f, "zMap")
            Assert.NotNull(map)
            Assert.Equal(TestSetup.Card, Helper.Storage)
            Assert.Equal(15, TestSetup.GetPrivate(map, "myZoom"))
            Assert.Equal(Path.Combine(TestSetup.Card, "osmcache\"), CType(TestSetup.GetPrivate(map, "cMaps"), Maps.maps).map(0).dir)
        End Using
    End Sub

End Class
