' Stand-in for the Windows CE system calls of coredll.dll that the program makes (ShowWindow,
' GetDeviceUniqueID, SystemIdleTimerReset, GlobalMemoryStatus, GetSystemMemoryDivision). On Mono
' each native call throws DllNotFoundException; these do the same work with what this machine has.
Imports System.IO
Imports System.Security.Cryptography

Module CoreDll

    ''' <summary>
    ''' Only minimizing (6) is asked for.
    ''' </summary>
    Public Function ShowWindow(ByVal hWnd As IntPtr, ByVal nCmdShow As Integer) As Integer
        Dim f As Form = TryCast(Control.FromHandle(hWnd), Form)
        If f IsNot Nothing AndAlso nCmdShow = 6 Then f.WindowState = FormWindowState.Minimized
        Return 1
    End Function

    ''' <summary>
    ''' A stable ID for this machine and the application data handed in: the SHA-1 of the machine
    ''' id (or the machine name) followed by that data, as many bytes as the output holds (20).
    ''' </summary>
    Public Function GetDeviceUniqueID(ByVal appdata() As Byte, ByVal cbApplictionData As Integer, ByVal dwDeviceIDVersion As Integer, ByVal deviceIDOuput() As Byte, ByRef pcbDeviceIDOutput As UInteger) As Integer
        Dim machine As String = Environment.MachineName
        If File.Exists("/etc/machine-id") Then machine = File.ReadAllText("/etc/machine-id").Trim()
        Dim m() As Byte = Text.Encoding.UTF8.GetBytes(machine)
        Dim data(m.Length + cbApplictionData - 1) As Byte
        m.CopyTo(data, 0)
        Array.Copy(appdata, 0, data, m.Length, cbApplictionData)
        Dim hash() As Byte = SHA1.Create().ComputeHash(data)
        pcbDeviceIDOutput = CUInt(Math.Min(hash.Length, deviceIDOuput.Length))
        Array.Copy(hash, deviceIDOuput, pcbDeviceIDOutput)
        Return 0
    End Function

    ''' <summary>
    ''' A desktop does not suspend while the program draws, so there is no idle timer to reset.
    ''' </summary>
    Public Sub SystemIdleTimerReset()
    End Sub

    ''' <summary>
    ''' This machine's memory from /proc/meminfo; sizes above 4 GB are reported as 4 GB, as the
    ''' 32-bit structure allows.
    ''' </summary>
    Public Function GlobalMemoryStatus(ByRef ms As Memory.MEMORYSTATUS) As Integer
        Dim total As Long = MemInfo("MemTotal"), avail As Long = MemInfo("MemAvailable")
        Dim swapTotal As Long = MemInfo("SwapTotal"), swapFree As Long = MemInfo("SwapFree")
        ms.dwLength = 32
        ms.dwMemoryLoad = CUInt(If(total > 0, 100 - avail * 100 \ total, 0))
        ms.dwTotalPhys = Clamp(total)
        ms.dwAvailPhys = Clamp(avail)
        ms.dwTotalPageFile = Clamp(swapTotal)
        ms.dwAvailPageFile = Clamp(swapFree)
        ms.dwTotalVirtual = Clamp(total + swapTotal)
        ms.dwAvailVirtual = Clamp(avail + swapFree)
        Return 1
    End Function

    ''' <summary>
    ''' Windows CE divides its RAM into storage and program memory; here all of it is program memory.
    ''' </summary>
    Public Function GetSystemMemoryDivision(ByRef lpdwStorePages As UInteger, ByRef ldpwRamPages As UInteger, ByRef ldpwPageSize As UInteger) As Integer
        ldpwPageSize = CUInt(Environment.SystemPageSize)
        ldpwRamPages = Clamp(MemInfo("MemTotal") \ ldpwPageSize)
        lpdwStorePages = 0
        Return 1
    End Function

    ''' <summary>
    ''' A value of /proc/meminfo in bytes, 0 when it is not there.
    ''' </summary>
    Private Function MemInfo(ByVal key As String) As Long
        If Not File.Exists("/proc/meminfo") Then Return 0
        For Each line As String In File.ReadAllLines("/proc/meminfo")
            If line.StartsWith(key & ":") Then Return CLng(line.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)(1)) * 1024
        Next
        Return 0
    End Function

    Private Function Clamp(ByVal v As Long) As UInteger
        Return CUInt(Math.Min(v, UInteger.MaxValue))
    End Function

End Module
