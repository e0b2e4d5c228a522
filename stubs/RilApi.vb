' Stand-in for the Windows Mobile radio interface layer (RIL) that reports the serving GSM cell.
' There is no radio here: the cell is read from the text file that the environment variable
' ZENVORO_CELL names, one line "MCC MNC LAC CellId", read again on each call.
Imports System.IO

Namespace Utilities

    Public Class CellTower
        Public TowerId As Integer
        Public LocationAreaCode As Integer
        Public MobileCountryCode As Integer
        Public MobileNetworkCode As Integer
        Public TimingAdvance As Integer
    End Class

    Public Class RilApi
        ''' <summary>
        ''' Throws when no cell is set, as the radio does without a network.
        ''' </summary>
        Public Shared Function GetCellTowerInfo() As CellTower
            Dim parts() As String = File.ReadAllText(Environment.GetEnvironmentVariable("ZENVORO_CELL")).Split(New Char() {" "c, ","c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
            Dim t As New CellTower
            t.MobileCountryCode = CInt(parts(0))
            t.MobileNetworkCode = CInt(parts(1))
            t.LocationAreaCode = CInt(parts(2))
            t.TowerId = CInt(parts(3))
            Return t
        End Function
    End Class

End Namespace
