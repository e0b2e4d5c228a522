Imports System.IO
Imports System.Windows.Forms

''' <summary>
''' About's update job against the stub server, which offers version 1.6.0.0, through the program's
''' own zones and worker; every message box is answered with Yes (or OK), as a person would.
''' </summary>
Public Class UpdateTests

    <Fact>
    Public Sub NewerVersionIsDownloadedToTheCardAndTheProgramClosesForIt()
        TestSetup.UseStubServer()
        TestSetup.Settings(New Coordinates(8.7007, 49.4), 15)
        ' The card as the splash sets it; its osmcache folder is made at the first start.
        Helper.Storage = TestSetup.Card
        Directory.CreateDirectory(Path.Combine(TestSetup.Card, "osmcache"))
        Dim map As MapZone = TestSetup.NewMap()
        Dim closing As Boolean = False
        AddHandler map.ExitRequest, Sub() closing = True
        map.ShowAbout("1.5.0.0")
        TestSetup.Render(map)
        Dim about As AboutZone = TestSetup.GetPrivate(map, "_zAbout")
        Dim fingers(3) As MouseState
        fingers(0).Position = New Point(about.zUpdate.Zone.X + 10, about.zUpdate.Zone.Y + 10)
        fingers(0).MouseDown = True
        Using boxes As New MessageBoxAnswers(DialogResult.Yes)
            map.MouseDown(0, fingers)
            map.MouseUp(0, fingers)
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

End Class
