Imports System.Runtime.InteropServices

''' <summary>
''' Reads the device's memory figures through CoreDll platform calls and turns byte counts into
''' short readable strings. getMemory fills a MEMORYSTATUS structure, and showMemoryMessage puts the
''' caller's text in front of the available physical and virtual memory, each formatted by
''' MemoryToString, and shows the result in a message box.
''' </summary>
Module Memory

#Region " Structures, Variables, etc. "
    ''' <summary>
    ''' Fills the passed structure in place; getMemory does not check the returned value.
    ''' </summary>
    Public Declare Function GlobalMemoryStatus Lib "CoreDll.Dll" ( _
        ByRef ms As MEMORYSTATUS _
        ) As Integer

    Public Declare Function GetSystemMemoryDivision Lib "CoreDll.Dll" ( _
        ByRef lpdwStorePages As UInteger, _
        ByRef ldpwRamPages As UInteger, _
        ByRef ldpwPageSize As UInteger _
        ) As Integer

    ''' <summary>
    ''' Sequential layout keeps the fields in declaration order, so the native call can fill them as
    ''' one block of eight unsigned 32-bit values.
    ''' </summary>
    <StructLayoutAttribute(LayoutKind.Sequential)> _
    Public Structure MEMORYSTATUS
        Public dwLength As UInteger
        Public dwMemoryLoad As UInteger
        Public dwTotalPhys As UInteger
        Public dwAvailPhys As UInteger
        Public dwTotalPageFile As UInteger
        Public dwAvailPageFile As UInteger
        Public dwTotalVirtual As UInteger
        Public dwAvailVirtual As UInteger
    End Structure
#End Region

    Public Function getMemory() As MEMORYSTATUS
        Dim storePages As UInteger
        Dim ramPages As UInteger
        Dim pageSize As UInteger
        Dim rv As Integer
        rv = CoreDll.GetSystemMemoryDivision(storePages, ramPages, pageSize)

        ' Get the system's memory status
        Dim ms As New MEMORYSTATUS
        CoreDll.GlobalMemoryStatus(ms)
        Return ms
    End Function


    Public Sub showMemoryMessage(ByVal txt As String)
        Dim ms As MEMORYSTATUS
        ms = getMemory()
        ' For example, 5,242,880 bytes of free physical memory is shown as "5 MB", followed by " -
        ' " and the virtual figure.
        MsgBox(txt & MemoryToString(ms.dwAvailPhys) & " " & "-" & " " & MemoryToString(ms.dwAvailVirtual))
    End Sub
    ''' <summary>
    ''' Convert Memory from Bytes to KB,MB, GB or Terra!
    ''' </summary>
    ''' <param name="mem">memory in Byte</param>
    ''' <returns>memory in KB,MB, GB or Terra as String</returns>
    Public Function MemoryToString(ByVal mem As UInteger) As String
        ' Each step divides by 1024 with VB's "/" operator, which gives a Double that is rounded
        ' back to UInteger rather than cut off. For example, 1,572,864 bytes becomes 1536 KB, then
        ' 1.5 is rounded to 2, so the result is "2 MB".
        If mem < 1024 Then
            Return mem.ToString & " " & "Byte"
        Else
            mem /= 1024
            If mem < 1024 Then
                Return mem.ToString & " " & "KB"
            Else
                mem /= 1024
                If mem < 1024 Then
                    Return mem.ToString & " " & "MB"
                Else
                    mem /= 1024
                    If mem < 1024 Then
                        Return mem.ToString & " " & "GB"
                    Else
                        mem /= 1024
                        Return mem.ToString & " " & "TB"
                    End If
                End If
            End If

        End If

    End Function

End Module
