Imports System.IO

Public Class BookmarkTests

    Private Function NewMap(ByVal form As frmMain) As MapZone
        Dim map As MapZone = TestSetup.NewMap(form)
        TestSetup.Render(map)
        Return map
    End Function

    ''' <summary>
    ''' A long-pressed point becomes a bookmark named by its coordinates (no downloads), an edit
    ''' keeps its texts through bookmarks.xml to the next start, and removing the last one removes
    ''' the file.
    ''' </summary>
    <Fact>
    Public Sub BookmarkIsAddedEditedKeptAndRemoved()
        TestSetup.Settings(New Coordinates(8.7007, 49.4), 15)
        Dim file As String = Path.Combine(Helper.ApplicationData, "bookmarks.xml")
        Dim form As New frmMain
        Dim map As MapZone = NewMap(form)
        Dim fingers(3) As MouseState
        fingers(0).Position = New Point(240, 320)
        map.MouseDown(0, fingers)
        map.MouseUp(0, fingers)
        TestSetup.CallPrivate(map, "addBookmark")
        TestSetup.CallPrivate(map, "ShowBookmarks")
        TestSetup.CallPrivate(map, "zBookmarks_EditBookmark", 0)
        TestSetup.CallPrivate(map, "zBookmarkEdit_BookmarkSave", 0, "Meeting point", "at the old church")
        map.Dispose()

        map = NewMap(form)
        Dim bookmarks As List(Of GeocodedAddress) = TestSetup.GetPrivate(map, "Bookmarks")
        Assert.Equal("Meeting point", bookmarks.Single().Title)
        Assert.Equal("at the old church", bookmarks.Single().Subtitle)
        Assert.Equal(8.7007, bookmarks.Single().Coords.Longitude, 4)
        TestSetup.CallPrivate(map, "ShowBookmarks")
        TestSetup.CallPrivate(map, "zBookmarks_RemoveBookmark", CInt(bookmarks.Single().PrivateId))
        Assert.False(IO.File.Exists(file))
        map.Dispose()
        form.Dispose()
    End Sub

    ''' <summary>
    ''' Sync is for registered copies: unregistered, the list stays as it is; once the test marks the
    ''' device as paid at the stub, a sync gives the bookmark its server id and a removal deletes it there.
    ''' </summary>
    <Fact>
    Public Sub SyncNeedsARegisteredCopyAndThenKeepsTheBookmarksAtTheServer()
        TestSetup.Settings(New Coordinates(8.7007, 49.4), 15).Save("downloads", True)
        TestSetup.UseStubServer()
        Dim form As New frmMain
        Dim map As MapZone = NewMap(form)
        TestSetup.CallPrivate(map, "addBookmark")
        Dim bookmarks As List(Of GeocodedAddress) = TestSetup.GetPrivate(map, "Bookmarks")
        Dim paid As String = Path.Combine(TestSetup.Card, "stubstate", "paid.txt")
        Using boxes As New MessageBoxAnswers(Windows.Forms.DialogResult.OK)
            TestSetup.CallPrivate(map, "ShowBookmarks")
            TestSetup.CallPrivate(map, "zBookmarks_SyncBookmarks")
            Assert.True(bookmarks.Single().Id < 0)
            IO.File.WriteAllText(paid, Helper.GetDeviceID() & vbLf)
            TestSetup.CallPrivate(map, "zBookmarks_SyncBookmarks")
            bookmarks = TestSetup.GetPrivate(map, "Bookmarks")
            Assert.True(bookmarks.Single().Id > 0)
            TestSetup.CallPrivate(map, "zBookmarks_RemoveBookmark", CInt(bookmarks.Single().PrivateId))
            TestSetup.CallPrivate(map, "zBookmarks_SyncBookmarks")
            Assert.Empty(CType(TestSetup.GetPrivate(map, "Bookmarks"), List(Of GeocodedAddress)))
        End Using
        IO.File.Delete(paid)
        map.Dispose()
        form.Dispose()
    End Sub

End Class
