' Stand-in for SciLorsMultiTouch, which hooked the window procedure of HTC devices to receive the
' second finger. Here the form's middle and right mouse buttons stand for the second finger
' (frmMain.ButtonToID), so there is nothing to hook.
Public Class SciLorsMultiTouch

    Public Sub CatchWndProc(ByVal frm As Form, ByVal x As Integer, ByVal y As Integer)
    End Sub

    Public Sub RestoreWndProc()
    End Sub

End Class
