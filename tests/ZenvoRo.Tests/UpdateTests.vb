Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Windows.Forms

''' <summary>
''' About's update job against the stub server, through the program's own zones and worker; every
''' message box is answered with its first button (Yes, OK), as a person would.
''' </summary>
Public Class UpdateTests

    <Fact>
    Public Sub NewerVersionIsDownloadedToTheCardAndTheProgramClosesForIt()
        Dim free As New TcpListener(IPAddress.Loopback, 0)
        free.Start()
        Dim port As Integer = CType(free.LocalEndpoint, IPEndPoint).Port
        free.Stop()
        Dim stub As Process = StartStub(port, "1.6.0.0")
        Dim proxy As IWebProxy = WebRequest.DefaultWebProxy
        Dim messages As New List(Of String)
        Dim answer As New Timer With {.Interval = 100}
        AddHandler answer.Tick, Sub()
                                    For Each f As Form In Application.OpenForms
                                        If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible Then
                                            messages.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
                                            CType(f.Controls(0), Button).PerformClick()
                                            Return
                                        End If
                                    Next
                                End Sub
        Dim map As MapZone = Nothing
        Try
            WebRequest.DefaultWebProxy = New WebProxy("127.0.0.1", port)
            TestSetup.Settings(New Coordinates(8.7007, 49.4), 15)
            ' The card as the splash sets it; its osmcache folder is made at the first start.
            Helper.Storage = TestSetup.Card
            Directory.CreateDirectory(Path.Combine(TestSetup.Card, "osmcache"))
            map = New MapZone("map")
            map.GraphicsSize = New Size(480, 640)
            map.processConfig()
            Dim closing As Boolean = False
            AddHandler map.ExitRequest, Sub() closing = True
            map.ShowAbout("1.5.0.0")
            Using screen As New Bitmap(480, 640), gr As Graphics = GraphicsExtension.FromImage(screen)
                map.Render(gr, screen)
            End Using
            Dim about As AboutZone = TestSetup.GetPrivate(map, "_zAbout")
            Dim fingers(3) As MouseState
            fingers(0).Position = New Point(about.zUpdate.Zone.X + 10, about.zUpdate.Zone.Y + 10)
            fingers(0).MouseDown = True
            answer.Start()
            map.MouseDown(0, fingers)
            map.MouseUp(0, fingers)
            Dim deadline As DateTime = DateTime.Now.AddSeconds(30)
            Do Until closing OrElse DateTime.Now > deadline
                Application.DoEvents()
                Threading.Thread.Sleep(20)
            Loop

            Assert.Equal({ZoneGUI.Trans.general.messages.downloads, ZoneGUI.Trans.about.newerversion & vbCrLf & vbCrLf & ZoneGUI.Trans.about.install}, messages)
            Assert.True(closing)
            Dim cab() As Byte = File.ReadAllBytes(Path.Combine(TestSetup.Card, "osmcache", "omm.cab"))
            Assert.Contains("version=1.6.0.0", Text.Encoding.UTF8.GetString(cab, 0, 100))
            Dim bar As ProgressZone = TestSetup.GetPrivate(about, "_zProgress")
            Assert.Equal(cab.Length, bar.Maximum)
            Assert.Equal(cab.Length, bar.Progress)
        Finally
            answer.Dispose()
            If map IsNot Nothing Then map.Dispose()
            WebRequest.DefaultWebProxy = proxy
            stub.Kill()
        End Try
    End Sub

    ''' <summary>
    ''' The stub server that the test project builds, offering the given version, with its state in
    ''' the test's card; returns once it takes connections.
    ''' </summary>
    Private Function StartStub(ByVal port As Integer, ByVal version As String) As Process
        Dim root As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until Directory.Exists(Path.Combine(root, "stubs"))
            root = Path.GetDirectoryName(root.TrimEnd(Path.DirectorySeparatorChar))
        Loop
        Dim info As New ProcessStartInfo("mono", """" & Path.Combine(root, "stubs", "StubServer", "bin", "Debug", "net48", "StubServer.exe") & """ " & port)
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        info.EnvironmentVariables("STUB_STATE") = Path.Combine(TestSetup.Card, "stub-state")
        info.EnvironmentVariables("STUB_VERSION") = version
        Dim stub As Process = Process.Start(info)
        stub.BeginOutputReadLine()
        Dim deadline As DateTime = DateTime.Now.AddSeconds(20)
        Do
            Try
                Using c As New TcpClient("127.0.0.1", port)
                End Using
                Return stub
            Catch ex As SocketException When DateTime.Now < deadline
                Threading.Thread.Sleep(100)
            End Try
        Loop
    End Function
End Class
