Imports System.Windows.Forms

''' <summary>
''' Gestures as frmMain hands them to the map: slot 0 is the finger, slots 1 and 2 the pinch.
''' </summary>
Public Class GestureTests

    Private Function NewMap() As MapZone
        TestSetup.Settings(New Coordinates(8.7007, 49.4), 15)
        Dim map As MapZone = TestSetup.NewMap()
        TestSetup.Render(map)
        Return map
    End Function

    Private Function Finger(ByVal x As Integer, ByVal y As Integer, Optional ByVal slot As Integer = 0, Optional ByVal fingers() As MouseState = Nothing) As MouseState()
        If fingers Is Nothing Then fingers = New MouseState(3) {}
        fingers(slot).Position = New Point(x, y)
        fingers(slot).MouseDown = True
        Return fingers
    End Function

    Private Function Center(ByVal map As MapZone) As Coordinates
        Return TestSetup.GetPrivate(map, "viewCoordsCenter")
    End Function

    <Fact>
    Public Sub DragMovesTheMapWithTheFingerAndGlidesOn()
        Dim map As MapZone = NewMap()
        Dim before As Double = Center(map).Longitude
        map.MouseDown(0, Finger(240, 320))
        map.MouseMove(0, Finger(200, 320))
        map.MouseMove(0, Finger(140, 320))
        ' The finger went left, so the view shows what lies east.
        Assert.True(Center(map).Longitude > before)
        map.MouseUp(0, Finger(140, 320))
        Assert.True(CType(TestSetup.GetPrivate(map, "_dragTimer"), Timer).Enabled)
        map.Dispose()
    End Sub

    <Fact>
    Public Sub KeysStepTheZoom()
        Dim map As MapZone = NewMap()
        map.KeyDown(Keys.F2)
        Assert.Equal(16, TestSetup.GetPrivate(map, "myZoom"))
        TestSetup.Render(map)
        map.KeyDown(Keys.F1)
        Assert.Equal(15, TestSetup.GetPrivate(map, "myZoom"))
        map.Dispose()
    End Sub

    <Fact>
    Public Sub DoubleTapCentresAndTheMapTakesTouchesAgain()
        Dim map As MapZone = NewMap()
        Dim before As Double = Center(map).Longitude
        map.MouseDown(0, Finger(400, 320))
        map.DoubleClick(0, Finger(400, 320))
        map.MouseUp(0, Finger(400, 320))
        TestSetup.Render(map)
        Assert.True(Center(map).Longitude > before)
        Dim centred As Double = Center(map).Longitude
        map.MouseDown(0, Finger(240, 320))
        map.MouseMove(0, Finger(300, 320))
        Assert.True(Center(map).Longitude < centred)
        map.Dispose()
    End Sub

    <Fact>
    Public Sub PinchSnapsToWholeLevels()
        Dim map As MapZone = NewMap()
        ' Fingers 10 px apart, then 30: three times the size is one level up with 1.5 left over.
        Dim fingers() As MouseState = Finger(240, 320, 1)
        map.PinchEvent(1, fingers)
        map.PinchEvent(2, Finger(250, 320, 2, fingers))
        map.PinchEvent(2, Finger(270, 320, 2, fingers))
        map.PinchEventStopped(2, fingers)
        Assert.Equal(16, TestSetup.GetPrivate(map, "myZoom"))
        Assert.Equal(1.5, TestSetup.GetPrivate(map, "mPinchFactor"))
        ' Back to the first distance: a third of 1.5 is below one, so one level down and doubled.
        map.PinchEvent(1, fingers)
        map.PinchEvent(2, Finger(270, 320, 2, fingers))
        map.PinchEvent(2, Finger(250, 320, 2, fingers))
        map.PinchEventStopped(2, fingers)
        Assert.Equal(15, TestSetup.GetPrivate(map, "myZoom"))
        Assert.Equal(1.0, TestSetup.GetPrivate(map, "mPinchFactor"), 3)
        map.Dispose()
    End Sub

End Class
