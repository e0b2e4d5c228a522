Imports System.IO
Public Class DebugLog
    Public Const DEBUG_LOG As Boolean = False
    Private fn As String
    Private sw As StreamWriter
    Public Opened As Boolean = False

    Private mem As Memory.MEMORYSTATUS
    Private mem2 As Memory.MEMORYSTATUS

    Public Sub New()
        Opened = False
    End Sub

    Public Sub New(ByVal filename As String)
        Me.Open(filename)
    End Sub

    ''' <summary>
    ''' Deletes any old file, so each open starts a new log, and AutoFlush puts every line on disk
    ''' at once. The first record quotes available physical memory, "0" and a start message,
    ''' separated by semicolons. A failure while creating the writer leaves Opened False instead of
    ''' throwing, but File.Delete runs outside the Try.
    ''' </summary>
    Public Sub Open(ByVal filename As String)
        If File.Exists(filename) Then File.Delete(filename)
        Try
            fn = filename
            sw = New StreamWriter(fn)
            sw.AutoFlush = True
            mem = Memory.getMemory
            sw.WriteLine("""" & mem.dwAvailPhys.ToString & """;""0"";""OMM Debugging Started...""")
            Opened = True
        Catch ex As Exception
            Opened = False
        End Try
    End Sub

    Public Sub Write(ByVal str As String)
    End Sub

    Public Sub Dispose()
        ' The stream is closed only if Open created one; Opened is cleared either way.
        If sw IsNot Nothing Then
            sw.Flush()
            sw.Close()
            sw.Dispose()
        End If
        Opened = False
    End Sub
End Class
