Module Memory

    Public Structure MEMORYSTATUS
        Public dwLength As UInt32
        Public dwMemoryLoad As UInt32
        Public dwTotalPhys As UInt32
        Public dwAvailPhys As UInt32
        Public dwTotalPageFile As UInt32
        Public dwAvailPageFile As UInt32
        Public dwTotalVirtual As UInt32
        Public dwAvailVirtual As UInt32
    End Structure

    Public Declare Function GlobalMemoryStatus Lib "CoreDll.Dll" (ByRef ms As MEMORYSTATUS) As Integer

    Public Declare Function GetSystemMemoryDivision Lib "CoreDll.Dll" (ByRef lpdwStorePages As UInt32, ByRef ldpwRamPages As UInt32, ByRef ldpwPageSize As UInt32) As Integer

    Public Function getMemory() As MEMORYSTATUS
        Dim tt As Integer
        Dim ret As MEMORYSTATUS

        Dim ldpwPageSize As UInt32
        Dim ldpwRamPages As UInt32
        Dim lpdwStorePages As UInt32
        tt = GetSystemMemoryDivision(lpdwStorePages, ldpwRamPages, ldpwPageSize)

        ret = New MEMORYSTATUS()
        GlobalMemoryStatus(ret)

        Return ret
    End Function


    Public Sub showMemoryMessage(ByVal txt As String)
        Dim ms As MEMORYSTATUS = getMemory()
        ' txt is prepended with no separator. The two figures are available physical memory
        ' and available virtual memory.
        MsgBox(txt & MemoryToString(ms.dwAvailPhys) & " - " + MemoryToString(ms.dwAvailVirtual))
    End Sub

    Public Function MemoryToString(ByVal mem As UInt32) As String
        If (mem < 1024) Then
            Return (mem.ToString + " Byte")
        End If

        ' / is floating-point division, and CUInt rounds to nearest with ties to even. For
        ' example, 1536 bytes gives 2 KB, 2560 gives 2 KB, and 1048064 gives 1024 KB, which
        ' then falls through to 1 MB.
        mem = CUInt(mem / 1024)
        If (mem < 1024) Then
            Return (mem.ToString + " KB")
        End If

        mem = CUInt(mem / 1024)
        If (mem < 1024) Then
            Return (mem.ToString + " MB")
        End If

        ' The largest UInt32, 4294967295, becomes 4194304 KB, then 4096 MB, then 4 GB here.
        mem = CUInt(mem / 1024)
        If (mem < 1024) Then
            Return (mem.ToString + " GB")
        End If

        mem = CUInt(mem / 1024)
        Return (mem.ToString + " TB")

    End Function
End Module
