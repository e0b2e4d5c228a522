Imports System
Imports System.IO
Public Class DebugLog
    ''' <summary>
    ''' Write does nothing unless this is True, but Open still creates the file and writes the
    ''' header.
    ''' </summary>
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
        Opened = False
        Me.Open(filename)
    End Sub
    Public Sub Open(ByVal filename As String)
        ' Deleted so each run starts a fresh file. This sits outside the Try, so a failed
        ' delete propagates.
        If File.Exists(filename) Then File.Delete(filename)
        Try
            fn = filename
            sw = New StreamWriter(fn)
            sw.AutoFlush = True
            mem = Memory.getMemory
            ' Each line holds quoted, semicolon-separated fields: free physical memory, change
            ' since the previous line, message. The header's change is 0.
            sw.WriteLine("""" & mem.dwAvailPhys.ToString & """;""0"";""OMM Debugging Started...""")
            Opened = True
        Catch ex As Exception
            'No rights on storage card or other failure
            Opened = False
        End Try
    End Sub
    Public Sub Write(ByVal str As String)
        If DEBUG_LOG And Opened And sw IsNot Nothing Then
            mem2 = Memory.getMemory
            ' The change is relative to the previous line because mem is replaced after each
            ' write. Negative means free memory went down.
            sw.WriteLine("""" & mem2.dwAvailPhys.ToString & """;""" & (CInt(mem2.dwAvailPhys) - CInt(mem.dwAvailPhys)).ToString & """;""" & str & """")
            mem = mem2
        End If
    End Sub
    Public Sub Dispose()
        If (Not sw Is Nothing) Then
            sw.Flush()
            sw.Close()
            sw.Dispose()
        End If
        Opened = False
    End Sub
End Class
