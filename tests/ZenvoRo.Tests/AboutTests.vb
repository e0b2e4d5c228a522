Imports System.IO
Imports System.Windows.Forms

''' <summary>
''' About's jobs against the stub server, which offers version 1.6.0.0 and has no donation on
''' record, through the program's own zones and workers; every message box is answered with Yes
''' (or OK), as a person would.
''' </summary>
Public Class AboutTests

    Private Function OpenAbout() As MapZone
        TestSetup.UseStubServer()
        TestSetup.Settings(New Coordinates(8.7007, 49.4), 15)
        Dim map As MapZone = TestSetup.NewMap(New frmMain)
        map.ShowAbout("1.5.0.0")
        TestSetup.Render(map)
        Return map
    End Function

    ''' <summary>
    ''' A tap of the finger on a button of the map's open window.
    ''' </summary>
    Private Sub Tap(ByVal map As MapZone, ByVal button As ZoneGUI)
        Dim fingers(3) As MouseState
        fingers(0).Position = New Point(button.Zone.X + 10, button.Zone.Y + 10)
        fingers(0).MouseDown = True
        map.MouseDown(0, fingers)
        map.MouseUp(0, fingers)
        TestSetup.Render(map)
    End Sub

    <Fact>
    Public Sub NewerVersionIsDownloadedToTheCardAndTheProgramClosesForIt()
        ' The card as the splash sets it; its osmcache folder is made at the first start.
        Helper.Storage = TestSetup.Card
        Directory.CreateDirectory(Path.Combine(TestSetup.Card, "osmcache"))
        Dim map As MapZone = OpenAbout()
        Dim closing As Boolean = False
        AddHandler map.ExitRequest, Sub() closing = True
        Dim about As AboutZone = TestSetup.GetPrivate(map, "_zAbout")
        Using boxes As New MessageBoxAnswers(DialogResult.Yes)
            Tap(map, about.zUpdate)
            Dim deadline As DateTime = DateTime.Now.AddSeconds(30)
            Do Until closing OrElse DateTime.Now > deadline
                Application.DoEvents()
                Threading.Thread.Sleep(20)
            Loop
            Assert.Equal({ZoneGUI.Trans.general.messages.downloads, ZoneGUI.Trans.about.newerversion & vbCrLf & vbCrLf & ZoneGUI.Trans.about.install}, boxes.Texts)
        End Using

        Assert.True(closing)
        Dim cab() As Byte = File.ReadAllBytes(Path.Combine(TestSetup.Card, "osmcache", "omm.cab"))
        Assert.Contains("version=1.6.0.0", Text.Encoding.UTF8.GetString(cab, 0, 100))
        Dim bar As ProgressZone = TestSetup.GetPrivate(about, "_zProgress")
        Assert.Equal(cab.Length, bar.Maximum)
        Assert.Equal(cab.Length, bar.Progress)
        map.Dispose()
    End Sub

    <Fact>
    Public Sub FeedbackIsSentAndItsAnswerComesWithTheUsageStatistics()
        Dim map As MapZone = OpenAbout()
        Using boxes As New MessageBoxAnswers(DialogResult.Yes)
            Tap(map, TestSetup.GetPrivate(TestSetup.GetPrivate(map, "_zAbout"), "_zFeedback"))
            Dim window As FeedbackZone = TestSetup.GetPrivate(map, "_zFeedback")
            TestSetup.Type(window, "text", "The ferry to Ostrelingen is missing")
            Tap(map, TestSetup.GetPrivate(window, "_zSend"))
            ' The minute's usage statistics, whose reply is the answer to the text.
            TestSetup.CallPrivate(map, "fbTimer_Tick", Nothing, EventArgs.Empty)
            Assert.Equal(3, boxes.Texts.Count)
            Assert.Equal(ZoneGUI.Trans.map.messages.fbsent, boxes.Texts(1))
            Assert.StartsWith(ZoneGUI.Trans.map.messages.robert & vbCrLf, boxes.Texts(2))
            Assert.Contains("The ferry to Ostrelingen is missing", boxes.Texts(2))
        End Using
        map.Dispose()
    End Sub

    <Fact>
    Public Sub RegisterSendsOnlyAWellFormedAddressAndKeepsIt()
        Dim map As MapZone = OpenAbout()
        Dim registrations As String = Path.Combine(TestSetup.Card, "stubstate", "registrations.txt")
        Using boxes As New MessageBoxAnswers(DialogResult.Yes)
            Tap(map, CType(TestSetup.GetPrivate(map, "_zAbout"), AboutZone).zRegister)
            Dim window As RegisterZone = TestSetup.GetPrivate(map, "_zRegister")
            TestSetup.Type(window, "textEmail", "driver.ostrelingen@example")
            Tap(map, TestSetup.GetPrivate(window, "_zRegister"))
            Assert.False(File.Exists(registrations))
            TestSetup.Type(window, "textEmail", "driver@ostrelingen.example")
            Tap(map, TestSetup.GetPrivate(window, "_zRegister"))
            ' No donation is on record, so the server refuses; the window stays open.
            Assert.Equal({ZoneGUI.Trans.general.messages.downloads, ZoneGUI.Trans.register.messages.invalid, ZoneGUI.Trans.general.messages.error}, boxes.Texts)
            Assert.Contains(vbTab & "driver@ostrelingen.example" & vbTab, File.ReadAllText(registrations))
            Tap(map, TestSetup.GetPrivate(window, "_zClose"))
        End Using
        map.ShowRegister()
        Assert.Equal("driver@ostrelingen.example", CType(TestSetup.GetPrivate(TestSetup.GetPrivate(map, "_zRegister"), "textEmail"), AutoTextZone).defaultText)
        map.Dispose()
    End Sub

End Class
