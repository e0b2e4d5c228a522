' Stand-in for the device power management that keeps the Windows Mobile backlight on while the
' program is in front. A desktop has no such backlight, so both calls do nothing.
Public Class PowerManagement

    Public Shared Sub DisablePowerManagement()
    End Sub

    Public Shared Sub EnablePowerManagement()
    End Sub

End Class
