Imports ZenvoRo.OMMFriends
Imports ZenvoRo.NMEADecoder

''' <summary>
''' Sends feedback and anonymous usage data through the OMMFriends service and keeps rough traffic
''' totals.
''' </summary>
Public Class FeedbackWorker
    Public Event Log(ByVal str As String)
    Public Event GotFeedbackResponse(ByVal txt As String)


    Public Version As String = ""
    Public Coords As String = ""
    Public Latitude As Double = 0.0
    Public Longitude As Double = 0.0
    Public Gps As Boolean = False

    Public ReadOnly Property dataSent()
        Get
            Return myDataSent
        End Get
    End Property
    Public ReadOnly Property dataReceived()
        Get
            Return myDataReceived
        End Get
    End Property
    Public Sub SendFeedback(ByVal fb As String)
        Try
            Dim m As New OMMFriends.Main
            Dim res As String

            res = m.SendFeedback(fb, Helper.GetDeviceID, Version)

            ' An "ERROR" reply is handled like a network failure, and the counters are left
            ' unchanged.
            If res = "ERROR" Then Throw New Exception
            ' The totals are estimates: the character count of the text sent, plus 2 for the
            ' reply.
            myDataSent += fb.Length
            myDataReceived += 2

        Catch ex As Net.WebException
            MsgBox(ZoneGUI.Trans.general.messages.error)
        Catch ex As Exception
            MsgBox(ZoneGUI.Trans.general.messages.error)
        End Try
    End Sub
    Public Sub SendUsage()
        Try
            Dim usage As New OMMFriends.stat
            usage.phone_id = Helper.GetDeviceID
            usage.version = Me.Version
            usage.latitude = Me.Latitude
            usage.longitude = Me.Longitude
            Dim m As New OMMFriends.Main
            Dim res As String

            res = m.UpdateStats(usage)

            myDataReceived += res.Length

            Helper.IdleTimerReset()

            ' The counter cycles 1,2,3,4,0, so the register prompt appears on the 1st, 6th, 11th
            ' and later calls that get "REGISTER".
            usageCounter += 1
            If usageCounter >= 5 Then usageCounter = 0

            ' Handle Response
            If res = "REGISTER" Then
                If usageCounter = 1 Then MsgBox(ZoneGUI.Trans.general.messages.register, MsgBoxStyle.Exclamation, ZoneGUI.Trans.register.register)
            ElseIf Not res = "OK" And Not res = "ERROR" And Not res = "" Then
                RaiseEvent GotFeedbackResponse(res)
            End If


        Catch ex As Exception

        End Try
    End Sub

    Private running As Boolean = False

    Private size As Long = 100000
    Private myDataSent As Long = 0
    Private myDataReceived As Long = 0

    Private usageCounter As Integer = 0
End Class
