Imports System.IO
Imports System.Windows.Forms

''' <summary>
''' The windows the map's menu opens (maps, settings, languages), used as a user taps them: the
''' tests raise the events the buttons, lists and context menus raise.
''' </summary>
Public Class MenuWindowTests

    Private Sub Menu(ByVal map As MapZone, ByVal button As String)
        TestSetup.CallPrivate(map, "zMenu_ButtonClicked", New ButtonZone(button, ""))
    End Sub

    ''' <summary>A tap on a button of the window: its Clicked handler runs.</summary>
    Private Sub Click(ByVal window As Object, ByVal handler As String)
        TestSetup.CallPrivate(window, handler, New Object() {Nothing})
    End Sub

    <Fact>
    Public Sub ChosenAddedAndRemovedMapsSwitchTheTilesAndRewriteMapsXml()
        TestSetup.Settings(New Coordinates(8.7007, 49.4), 15)
        Dim form As New frmMain
        Dim map As MapZone = TestSetup.NewMap(form)
        Dim maps As Maps.maps = TestSetup.GetPrivate(map, "cMaps")
        Menu(map, "mmaps")
        Click(TestSetup.GetPrivate(map, "_zMaps"), "zAdd_Clicked")
        Dim editor As ConfigureMapZone = TestSetup.GetPrivate(map, "_zConfigureMap")
        For Each field In New String() {"textName|Town", "textUrl|http://tiles.town.example/{z}/{x}/{y}.png", "textDir|osmcache\town"}
            TestSetup.Type(editor, field.Split("|"c)(0), field.Split("|"c)(1))
        Next
        Click(editor, "zSave_Clicked")
        Assert.Contains("http://tiles.town.example/", File.ReadAllText(Path.Combine(Helper.ApplicationData, "maps.xml")))

        ' The editor went back to the list; the new map is used and its tiles come from its folder.
        TestSetup.CallPrivate(TestSetup.GetPrivate(map, "_zMaps"), "menuClicked", "mapscuse", maps.map(5))
        Dim tiles As List(Of Tile) = TestSetup.GetPrivate(map, "TilesList")
        Assert.StartsWith(TestSetup.Card & "osmcache\town\", tiles(0).Filename)

        Directory.CreateDirectory(TestSetup.Card & "osmcache/town/15")
        Dim town As Maps.mapsMap = maps.map(5), neverShown As Maps.mapsMap = maps.map(3)
        Using boxes As New MessageBoxAnswers(DialogResult.Yes)
            Menu(map, "mmaps")
            TestSetup.CallPrivate(TestSetup.GetPrivate(map, "_zMaps"), "menuClicked", "mapscdel", town)
            TestSetup.CallPrivate(TestSetup.GetPrivate(map, "_zMaps"), "menuClicked", "mapscdel", neverShown)
            TestSetup.CallPrivate(TestSetup.GetPrivate(map, "_zMaps"), "menuClicked", "mapscdel", maps.map(0))
            Assert.Equal(5, boxes.Captions.Count)
        End Using
        ' The first map stays; the removed ones took their folders, if made, and the tiles are the
        ' first map's again.
        Assert.Equal(4, maps.map.Count)
        Assert.DoesNotContain("tiles.town.example", File.ReadAllText(Path.Combine(Helper.ApplicationData, "maps.xml")))
        Assert.DoesNotContain("oepnvmap", File.ReadAllText(Path.Combine(Helper.ApplicationData, "maps.xml")))
        Assert.False(Directory.Exists(TestSetup.Card & "osmcache/town"))
        Assert.StartsWith(maps.map(0).dir, tiles(0).Filename)
        map.Dispose()
        form.Dispose()
    End Sub

    <Fact>
    Public Sub ClosedSettingsApplyAndComeBackAtTheNextStart()
        Dim cfg As FileAccess = TestSetup.Settings(New Coordinates(8.7007, 49.4), 15)
        Dim map As MapZone = TestSetup.NewMap()
        Menu(map, "msettings")
        Dim settings As SettingsZone = TestSetup.GetPrivate(map, "_zSettings")
        TestSetup.CallPrivate(settings, "zList_BoxChanged", "miles", True)
        Click(settings, "zClose_Clicked")
        Assert.Null(TestSetup.GetPrivate(map, "_zSettings"))
        TestSetup.Render(map)
        Assert.True(CType(TestSetup.GetPrivate(map, "zScale"), ScaleZone).Miles)
        ' Leaving the program writes the settings file the next start reads.
        map.updateConfig()
        cfg.saveConfig()
        Assert.Contains("<miles>1</miles>", File.ReadAllText(Path.Combine(Helper.ApplicationData, "ommconfig.xml")))
        cfg.Save("miles", False)
        map.Dispose()
    End Sub

    ''' <summary>
    ''' The server's languages are for registered copies only: an unregistered device gets the register
    ''' message and no list.
    ''' </summary>
    <Fact>
    Public Sub ServerLanguagesAskAnUnregisteredCopyToRegister()
        TestSetup.Settings(New Coordinates(8.7007, 49.4), 15)
        TestSetup.UseStubServer()
        Directory.CreateDirectory(Path.Combine(Helper.ApplicationData, "languages"))
        Using boxes As New MessageBoxAnswers(DialogResult.OK)
            Dim map As MapZone = TestSetup.NewMap()
            Menu(map, "msettings")
            Click(TestSetup.GetPrivate(map, "_zSettings"), "zLanguages_Clicked")
            Dim langs As LanguagesZone = TestSetup.GetPrivate(map, "_zLanguages")
            Click(langs, "zUpdate_Clicked")
            Assert.Equal(New String() {ZoneGUI.Trans.languages.languages}, boxes.Captions.ToArray())
            Assert.Empty(CType(TestSetup.GetPrivate(langs, "servertl"), List(Of OMMFriends.TransList)))
            map.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' A chosen language becomes default.xml and the one it replaces keeps its own file, which its
    ''' row then names, so it can be chosen back.
    ''' </summary>
    <Fact>
    Public Sub ChosenLanguageBecomesTheDefaultAndTheOldOneCanBeChosenBack()
        TestSetup.Settings(New Coordinates(8.7007, 49.4), 15)
        Dim folder As String = Path.Combine(Helper.ApplicationData, "languages")
        Directory.CreateDirectory(folder)
        File.WriteAllText(Path.Combine(folder, "default.xml"), DefaultLanguages.createTranslation().Xml)
        Dim french As Translation.translation = DefaultLanguages.createTranslation()
        french.language = "Francais"
        french.filename = "francais"
        File.WriteAllText(Path.Combine(folder, "francais.xml"), french.Xml)
        Using boxes As New MessageBoxAnswers(DialogResult.OK)
            Dim map As MapZone = TestSetup.NewMap()
            Menu(map, "msettings")
            Click(TestSetup.GetPrivate(map, "_zSettings"), "zLanguages_Clicked")
            Dim langs As LanguagesZone = TestSetup.GetPrivate(map, "_zLanguages")
            Dim rows As List(Of OMMFriends.TransList) = TestSetup.GetPrivate(langs, "localtl")
            For Each language In New String() {"Francais", "English"}
                TestSetup.CallPrivate(langs, "menuClicked", "langssel", rows.First(Function(r) r.title.StartsWith(language)).filename)
                Assert.Equal(language, Translation.translation.FromXml(File.ReadAllText(Path.Combine(folder, "default.xml"))).language)
            Next
            map.Dispose()
        End Using
        ZoneGUI.Trans = DefaultLanguages.createTranslation()
    End Sub

End Class
