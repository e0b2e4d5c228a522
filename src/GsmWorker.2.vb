' A single shared worker that polls the phone's current cell tower on a background thread and,
' when the tower changes, asks the google object for a location, then raises gotLocation. The loop
' wakes every MIN_INTERVAL and runs a tick once iInterval has passed since lastTime. Each tick
' pauses polling until a result or error arrives, and ResumeAfterQuery turns polling back on
' unless Stopp was called in between. Staying on one tower doubles the interval up to
' MAX_INTERVAL, and a tower change resets it. Use GetSingleton, then Start, then Stopp or Dispose.
Imports ZenvoRo.Utilities

Public Class GsmWorker
    ' ###############################################################################
    ' ## Samples per call:
    Const MAX_INTERVAL As Integer = 60 * 1000 'every 60 seconds
    ''' <summary>
    ''' The loop also sleeps this long between checks, so every real wait is rounded up to a
    ''' multiple of it.
    ''' </summary>
    Const MIN_INTERVAL As Integer = 5 * 1000  'every 5 seconds
    ''' <summary>
    ''' Number of ticks in a row on the same tower before the interval doubles.
    ''' </summary>
    Const INTERVAL_DURATION As Integer = 5


    Private durationCounter As Integer = 0
    ''' <summary>
    ''' queryRunning is True between PauseForQuery and ResumeAfterQuery, and stopAfterQuery notes a
    ''' Stopp that came during that time.
    ''' </summary>
    Private queryRunning As Boolean = False
    Private stopAfterQuery As Boolean = False

    Private Shared thisInstance As GsmWorker

    ' Location data is irrelevant (not using GPS)
    ' instead use cell towers and Google geolocation
    Private lastTower As New CellTower

    Private WithEvents google As GoogleTowerLocationing = GoogleTowerLocationing.GetSingleton

    ' ###############################################################################
    Public Delegate Sub gotLocationEventHandler(ByVal c As Coordinates, ByVal distance As Integer)
    Public Event gotLocation As gotLocationEventHandler
    Public Delegate Sub gsmErrorEventHandler()
    Public Event gsmError As gsmErrorEventHandler

    ' ###############################################################################
    Private loopDispose As Boolean = False

    ''' <summary>
    ''' Setting it also resets lastTime, so each resume counts the interval from that moment, not
    ''' from the last tick.
    ''' </summary>
    Private Property iEnabled() As Boolean
        Get
            Return _iEnabled
        End Get
        Set(ByVal value As Boolean)
            _iEnabled = value
            lastTime = Now
        End Set
    End Property
    Private _iEnabled As Boolean = False
    Private iInterval As Long = 0
    Private lastTime As DateTime = Now()
    Private th As Threading.Thread

    ''' <summary>
    ''' Instances are made only through GetSingleton, which creates one on its first call.
    ''' </summary>
    Protected Sub New()
    End Sub

    Public Shared Function GetSingleton() As GsmWorker
        If thisInstance Is Nothing Then
            thisInstance = New GsmWorker
        End If
        Return thisInstance
    End Function

    Public ReadOnly Property dataSent()
        Get
            Return google.dataSent
        End Get
    End Property
    Public ReadOnly Property dataReceived()
        Get
            Return google.dataReceived
        End Get
    End Property

    ' ###############################################################################
    ' Thread stuff
    Public isRunning As Boolean = False

    Private Sub TimerLoop()
        lastTime = Now()
        isRunning = True
        Do
            If iEnabled Then
                If (Now() - lastTime).TotalMilliseconds >= iInterval Then
                    lastTime = Now()
                    intervalTimer_Tick()
                End If
            End If
            Threading.Thread.Sleep(MIN_INTERVAL)
        Loop Until loopDispose = True
        isRunning = False
    End Sub

    Public Sub Start()
        If isRunning Then Exit Sub

        Reset()
        ' The tick raises anything below MIN_INTERVAL to MIN_INTERVAL, so 500 only shortens the
        ' very first wait.
        iInterval = 500 'INIT, will be 5000 after first (successful) run
        iEnabled = True
        queryRunning = False
        stopAfterQuery = False
        th = New Threading.Thread(AddressOf TimerLoop)
        th.Start()
    End Sub

    Private Sub PauseForQuery()
        If iEnabled Then
            iEnabled = False
            queryRunning = True
        End If
    End Sub

    Private Sub ResumeAfterQuery()
        queryRunning = False
        If Not stopAfterQuery Then iEnabled = True
    End Sub

    Public Sub Stopp()
        iEnabled = False
        ' Keeps a pending query's result from turning polling back on.
        If queryRunning Then stopAfterQuery = True
    End Sub

    ''' <summary>
    ''' Waits in 1 s steps, about 7.5 s at most, for the loop to notice loopDispose during its 5 s
    ''' sleep, then aborts the thread if it is still running and ignores any error.
    ''' </summary>
    Public Sub Dispose()
        Stopp()

        loopDispose = True
        Dim starttime As DateTime = Now
        Dim runtime As TimeSpan
        Do
            Threading.Thread.Sleep(1000)
            runtime = Now - starttime
        Loop Until runtime.TotalMilliseconds > 7500 Or isRunning = False

        Try
            If isRunning Then th.Abort()
        Catch ex As Exception
        End Try
    End Sub

    Public Sub Reset()
        durationCounter = 0
        iInterval = MIN_INTERVAL
    End Sub

    ' ###############################################################################
    Private Sub intervalTimer_Tick()
        ' Monitor
        Helper.IdleTimerReset()

        If iInterval < MIN_INTERVAL Then iInterval = MIN_INTERVAL
        ' Pauses before querying, so the loop cannot start another tick while this one waits.
        PauseForQuery()

        Dim tower As CellTower
        Try

            tower = RilApi.GetCellTowerInfo()

            ' Starting from 5000 ms, the fifth same-tower tick makes it 10000; with the counter
            ' back at 1, four more ticks give 20000, then 40000, then 80000, which is capped to
            ' 60000.
            If lastTower.TowerId = tower.TowerId _
                    And lastTower.LocationAreaCode = tower.LocationAreaCode _
                    And lastTower.MobileNetworkCode = tower.MobileNetworkCode _
                    And lastTower.MobileCountryCode = tower.MobileCountryCode Then
                ' Same tower:

                ' Increment counter
                durationCounter += 1

                ' Decrease update time
                If durationCounter >= INTERVAL_DURATION Then
                    durationCounter = 1 'set to 1 to be able to count every call with the same cell
                    iInterval *= 2
                    If iInterval > MAX_INTERVAL Then iInterval = MAX_INTERVAL
                End If

                ' re-acitvate
                ResumeAfterQuery()
            Else
                ' One of the fields changed
                Reset()
                ' set last to current
                lastTower = tower
                ' do web request
                google.GetLocation(tower)
            End If

        Catch ex As Exception
            ' Runs on the loop thread and keeps lastTower, so the next tick compares against the
            ' last tower that was read successfully.
            ResumeAfterQuery()
            RaiseEvent gsmError()
        End Try
    End Sub

    Private Sub google_GoogleError() Handles google.GoogleError
        ' Replaces lastTower with a new CellTower, so the failed tower no longer counts as the
        ' last one seen.
        lastTower = New CellTower
        ResumeAfterQuery()
    End Sub

    Private Sub google_GoogleGotLocation(ByVal c As Coordinates, ByVal distance As Integer) Handles google.GoogleGotLocation
        ResumeAfterQuery()

        ' A positive timing advance replaces the given distance. For example, an advance of 2
        ' gives 2 × 550 + 550 = 1650.
        If lastTower.TimingAdvance > 0 Then distance = (lastTower.TimingAdvance * 550) + 550

        RaiseEvent gotLocation(c, distance)
    End Sub
End Class
