' Polls the current cell tower on a background thread and turns tower changes into positions
' through the shared google lookup, reporting them through gotLocation or gsmError. One instance
' comes from GetSingleton; Start launches the loop thread, Stopp disables it and Dispose ends it.
' The loop calls the tick once the interval has passed, and the tick pauses the timer while a
' lookup is pending until the lookup's handlers resume it. The interval grows while the tower
' stays the same and returns to the minimum when it changes.
Imports ZenvoRo.Utilities
Imports System.Threading

Public Class GsmWorker

    Const MAX_INTERVAL As Integer = 60 * 1000
    Const MIN_INTERVAL As Integer = 5 * 1000
    Const INTERVAL_DURATION As Integer = 5
    ''' <summary>
    ''' Counts consecutive ticks that saw the same tower; it drives the backoff in
    ''' intervalTimer_Tick.
    ''' </summary>
    Dim durationCounter As Integer = 0
    Dim queryRunning As Boolean = False
    ''' <summary>
    ''' Set by Stopp so that a lookup finishing afterwards does not enable the timer again.
    ''' </summary>
    Dim stopAfterQuery As Boolean = False
    Private ReadOnly queryLock As New Object
    Dim Shared thisInstance As GsmWorker

    Dim lastTower As New CellTower

    Dim WithEvents google As GoogleTowerLocationing = GoogleTowerLocationing.GetSingleton

    Event gotLocation(ByVal c As Coordinates, ByVal distance As Integer)
    Event gsmError()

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

    Private loopDispose As Boolean = False
    Dim _iEnabled As Boolean = False
    ''' <summary>
    ''' Every change restarts the interval measurement, so enabling again waits a full interval
    ''' before the next tick.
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
    ''' <summary>
    ''' Checks only once per 5-second sleep, so ticks land on multiples of MIN_INTERVAL; the first
    ''' tick after Start comes about 5 seconds in, since 500 ms has passed by the first check after
    ''' sleeping.
    ''' </summary>
    Private Sub TimerLoop()
        lastTime = Now
        isRunning = True
        Do
            If iEnabled Then
                If (Now - lastTime).TotalMilliseconds >= iInterval Then
                    lastTime = Now
                    intervalTimer_Tick()
                End If
            End If
            System.Threading.Thread.Sleep(MIN_INTERVAL)
        Loop Until loopDispose
        isRunning = False
    End Sub
    Private iInterval As Long = 0
    Private lastTime As Date = Now
    Private th As Thread
    Public isRunning As Boolean = False
    Public Sub Start()
        ' A worker that was stopped keeps its loop running, so it is enabled again here.
        SyncLock queryLock
            stopAfterQuery = False
            If isRunning And Not queryRunning Then iEnabled = True
        End SyncLock
        If Not isRunning Then
            Reset()
            ' Reset has just set the minimum; 500 holds only until the first tick raises it back
            ' to MIN_INTERVAL.
            iInterval = 500
            iEnabled = True
            queryRunning = False
            th = New System.Threading.Thread(AddressOf TimerLoop)
            th.Start()
        End If
    End Sub
    ''' <summary>
    ''' queryRunning is set only when the timer was enabled, so a timer that Stopp already disabled
    ''' stays idle with no query marked.
    ''' </summary>
    Private Sub PauseForQuery()
        SyncLock queryLock
            If iEnabled Then
                iEnabled = False
                queryRunning = True
            End If
        End SyncLock
    End Sub
    Private Sub ResumeAfterQuery()
        SyncLock queryLock
            queryRunning = False
            If Not stopAfterQuery Then
                iEnabled = True
            End If
        End SyncLock
    End Sub
    Public Sub Stopp()
        SyncLock queryLock
            iEnabled = False
            stopAfterQuery = True
        End SyncLock
    End Sub
    ''' <summary>
    ''' Waits up to about 7.5 seconds, checking once a second, for the loop to see loopDispose, and
    ''' aborts the thread only if it is still running after that.
    ''' </summary>
    Public Sub Dispose()
        Stopp()
        loopDispose = True
        Dim t As Date = Now
        Do
            System.Threading.Thread.Sleep(1000)
        Loop Until (Now - t).TotalMilliseconds > 7500 Or Not isRunning
        Try
            If isRunning Then
                th.Abort()
            End If
        Catch ex As Exception
        End Try
    End Sub
    Public Sub Reset()
        durationCounter = 0
        iInterval = MIN_INTERVAL
    End Sub
    Private Sub intervalTimer_Tick()
        Helper.IdleTimerReset()
        If iInterval < MIN_INTERVAL Then
            iInterval = MIN_INTERVAL
        End If
        PauseForQuery()
        Try

            Dim nowTower As CellTower = RilApi.GetCellTowerInfo()
            ' Backoff example from a reset: ticks run every 5 s, and the fifth same-tower tick
            ' doubles to 10 s; the counter restarts at 1, so later doublings come every fourth
            ' tick, 20 s, 40 s, then capped at 60 s.
            If lastTower.TowerId = nowTower.TowerId AndAlso lastTower.LocationAreaCode = nowTower.LocationAreaCode AndAlso lastTower.MobileNetworkCode = nowTower.MobileNetworkCode AndAlso lastTower.MobileCountryCode = nowTower.MobileCountryCode Then
                durationCounter += 1
                If durationCounter >= INTERVAL_DURATION Then
                    durationCounter = 1
                    iInterval = iInterval * 2
                    If iInterval > MAX_INTERVAL Then
                        iInterval = MAX_INTERVAL
                    End If
                End If
                ' An unchanged tower needs no lookup, so the timer resumes now; for a new tower it
                ' stays paused until a google handler answers.
                ResumeAfterQuery()

            Else
                Reset()
                lastTower = nowTower
                google.GetLocation(nowTower)
            End If
        Catch ex As Exception
            ResumeAfterQuery()
            RaiseEvent gsmError()
        End Try
    End Sub
    ''' <summary>
    ''' Forgetting the tower makes the next tick compare against a blank tower instead of the one
    ''' whose lookup failed.
    ''' </summary>
    Private Sub google_GoogleError() Handles google.GoogleError
        lastTower = New CellTower
        ResumeAfterQuery()
    End Sub
    Private Sub google_GoogleGotLocation(ByVal c As Coordinates, ByVal distance As Integer) Handles google.GoogleGotLocation
        ResumeAfterQuery()
        ' A known timing advance replaces the lookup's distance with 550 per step plus 550, so an
        ' advance of 2 gives 1650.
        If lastTower.TimingAdvance > 0 Then
            distance = lastTower.TimingAdvance * 550 + 550
        End If
        ' An empty position is the lookup's answer for a cell it does not know.
        If c.Equals(New Coordinates) Then RaiseEvent gsmError() Else RaiseEvent gotLocation(c, distance)
    End Sub
End Class
