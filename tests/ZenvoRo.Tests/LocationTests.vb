Imports System.IO
Imports System.Threading
Imports System.Windows.Forms

''' <summary>
''' GPS positions from the Gps stand-in's file and GSM cells looked up at the stub server.
''' </summary>
Public Class LocationTests

    Private Shared Function WaitFor(ByVal condition As Func(Of Boolean), ByVal seconds As Integer) As Boolean
        Dim until As Date = Now.AddSeconds(seconds)
        Do Until condition() OrElse Now > until
            Application.DoEvents()
            Thread.Sleep(100)
        Loop
        Return condition()
    End Function

    <Fact>
    Public Sub GpsPositionsMoveTheMarkerAndTheMapFollows()
        Dim track As String = Path.Combine(TestSetup.Card, "track.txt")
        File.WriteAllText(track, "49.3946 8.6814 110 45 8 6 9" & vbLf & "49.4 8.701 117 30 6 8 11" & vbLf)
        Environment.SetEnvironmentVariable("ZENVORO_GPS", track)
        TestSetup.Settings(New Coordinates(8.69, 49.39), 15).Save("gps", True)
        Dim map As MapZone = TestSetup.NewMap()
        Assert.True(WaitFor(Function() CType(TestSetup.GetPrivate(map, "Coords"), Coordinates).Longitude = 8.701, 5))
        Assert.Equal(49.4, CType(TestSetup.GetPrivate(map, "Coords"), Coordinates).Latitude)
        ' A touch leaves follow mode; the map, here the touch's green cross, still moves under the
        ' follow-me button that the touch shows.
        Dim fingers(3) As MouseState
        fingers(0).Position = New Point(300, 200)
        map.MouseDown(0, fingers)
        TestSetup.Render(map)
        fingers(0).Position = New Point(200, 200)
        map.MouseMove(0, fingers)
        Using screen As Bitmap = TestSetup.Render(map)
            Assert.Equal(Color.Green.ToArgb(), screen.GetPixel(200, 200).ToArgb())
        End Using
        map.Dispose()
    End Sub

    <Fact>
    Public Sub GsmWorkerLooksUpTheCellAndAnUnknownCellIsAnError()
        TestSetup.UseStubServer()
        Dim cell As String = Path.Combine(TestSetup.Card, "cell.txt")
        File.WriteAllText(cell, "262 1 4711 20102")
        Environment.SetEnvironmentVariable("ZENVORO_CELL", cell)
        Dim found As Coordinates = Nothing, accuracy As Integer, failed As Boolean
        Dim gsm As GsmWorker = GsmWorker.GetSingleton()
        AddHandler gsm.gotLocation, Sub(c, d)
                                        found = c
                                        accuracy = d
                                    End Sub
        AddHandler gsm.gsmError, Sub() failed = True
        ' A map disposed by an earlier test has ended the worker's loop for good.
        GetType(GsmWorker).GetField("loopDispose", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(gsm, False)
        gsm.Start()
        Assert.True(WaitFor(Function() found IsNot Nothing, 15))
        Assert.Equal(8.711742, found.Longitude, 6)
        ' The 1234 m of the reply are rounded to steps of 50 m.
        Assert.Equal(1250, accuracy)
        File.WriteAllText(cell, "262 3 999 4242")
        Assert.True(WaitFor(Function() failed, 15))
        ' The map stops the worker on the error; GSM switched on again in the settings starts it.
        gsm.Stopp()
        found = Nothing
        File.WriteAllText(cell, "262 1 4711 20102")
        gsm.Start()
        Assert.True(WaitFor(Function() found IsNot Nothing, 15))
        gsm.Stopp()
    End Sub

    <Fact>
    Public Sub CellPacketCarriesTheCellBigEndian()
        Dim google As GoogleTowerLocationing = GoogleTowerLocationing.GetSingleton()
        Dim packet() As Byte = TestSetup.CallPrivate(google, "GetFormPostData", 1234567, 262, 7, 5120)
        Assert.Equal(55, packet.Length)
        ' A cell id above 65536 is a UMTS cell.
        Assert.Equal(5, packet(28))
        Assert.Equal(New Byte() {0, &H12, &HD6, &H87}, packet.Skip(31).Take(4).ToArray())
        Assert.Equal(New Byte() {0, 0, 1, 6}, packet.Skip(21).Take(4).ToArray())
        Assert.Equal(3, CType(TestSetup.CallPrivate(google, "GetFormPostData", 20101, 262, 1, 4711), Byte())(28))
    End Sub

End Class
