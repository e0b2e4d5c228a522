Option Explicit On
''' <summary>
''' Progress bar counting up once a second from 0 towards the Start value. Drawn only while the
''' timer runs.
''' </summary>
Public Class TimeZone : Inherits ProgressZone
    Private WithEvents myTimer As Windows.Forms.Timer
    Public Sub New(ByVal n As String)
        MyBase.New(n)
        myTimer = New Windows.Forms.Timer
        ' The string converts implicitly to 1000 ms.
        myTimer.Interval = "1000"
    End Sub
    Public Sub Start(ByVal secs As Integer)
        Maximum = secs
        Progress = 0
        myTimer.Enabled = True
    End Sub
    Public Sub Stopp()
        myTimer.Enabled = False
        ImmediateRedrawRequest()
    End Sub
    Public Overrides Sub Dispose()
        MyBase.Dispose()
        myTimer.Enabled = False
        myTimer.Dispose()
    End Sub
    Public Overrides Sub Render(ByRef gr As System.Drawing.Graphics, ByRef bmp As System.Drawing.Bitmap)
        ' Nothing is drawn once stopped, which is why Stopp requests a redraw to clear it.
        If myTimer.Enabled = True Then MyBase.Render(gr, bmp)
    End Sub
    Private Sub myTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles myTimer.Tick
        ' Forms timers tick on the UI thread. The timer keeps running until Stopp or Dispose.
        Progress = Progress + 1
    End Sub
End Class
