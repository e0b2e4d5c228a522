' Checks for a newer build of the application and downloads its update cabinet over HTTP,
' reporting through events rather than return values. checkVersion asks OMMUpdate.version for
' version info for this device and raises GotVersionResponse. The caller then chooses
' DownloadStable or DownloadNightlyBuild, which record the expected size and start an asynchronous
' GET. EndRequest runs on the request callback, streams the body into omm.cab under the storage
' cache folder, raises UpdateProgress for each chunk and GotCab when finished, or raises Log and
' DownloadError on failure.
Imports System
Imports System.Net
Imports System.Windows.Forms
Imports System.Xml.Serialization
Imports System.IO
Imports ZenvoRo.CEUtils
Imports ZenvoRo.Utilities

Public Class VersionWorker
    Public Event Log(ByVal str As String)
    Public Event GotVersionResponse(ByVal vi As ZenvoRo.OMMUpdate.VersionInfo)
    Public Event GotCab(ByVal file As String)
    Public Event UpdateProgress(ByVal bytesRead As Long)
    Public Event ProgressMax(ByVal max As Long)
    Public Event DownloadError()

    Private running As Boolean = False

    ''' <summary>
    ''' This is the expected download size, replaced by each Download call before its request
    ''' starts.
    ''' </summary>
    Private size As Long = 100000
    Dim myDataSent As Long = 0
    Dim myDataReceived As Long = 0
    ''' <summary>
    ''' This returns a boxed Long. myDataSent is only read in the code shown, while myDataReceived
    ''' grows across every download without being reset.
    ''' </summary>
    Public ReadOnly Property dataSent As Object
        Get
            Return myDataSent
        End Get
    End Property
    Public ReadOnly Property dataReceived As Object
        Get
            Return myDataReceived
        End Get
    End Property

    Public Sub New()

    End Sub
    Public Sub checkVersion(ByVal version As String)
        Try
            RaiseEvent Log("creating HttpWebRequest() / checkVersion()")

            Dim v As New OMMUpdate.version

            Dim vi As OMMUpdate.VersionInfo = v.getVersion(Helper.GetDeviceID())

            RaiseEvent GotVersionResponse(vi)

        Catch wex As WebException
            ' WebException is caught first, so a network failure shows the message and raises
            ' DownloadError without writing the stack trace to Log.
            MsgBox(ZoneGUI.Trans.general.messages.error)
            RaiseEvent DownloadError()
        Catch ex As Exception
            MsgBox(ZoneGUI.Trans.general.messages.error)
            RaiseEvent Log(ex.ToString.Replace(vbCrLf, " | "))
            RaiseEvent DownloadError()
            running = False

        End Try
    End Sub
    Public Sub DownloadNightlyBuild(ByVal s As Long)
        size = s
        ' The fixed file name is passed as the ticket, so the nightly build comes from the same
        ' update query as a stable ticket.
        downloadCab("omm_nightly.cab")
    End Sub
    Public Sub DownloadStable(ByVal vi As OMMUpdate.VersionInfo)
        size = vi.size
        downloadCab(vi.ticket)
    End Sub
    Private Sub downloadCab(ByVal ticket As String)
        Try
            Dim request As HttpWebRequest = CType(HttpWebRequest.Create("http://maps.example/Default.aspx?update=" & ticket), HttpWebRequest)
            request.Method = "GET"
            ' This returns immediately; EndRequest runs later on a thread-pool thread, so every
            ' event raised from there fires off the UI thread.
            Dim result As IAsyncResult = request.BeginGetResponse(AddressOf EndRequest, request)
        Catch ex As Exception
            RaiseEvent Log(ex.ToString.Replace(vbCrLf, " | "))
            RaiseEvent DownloadError()

        End Try
    End Sub
    Private Sub EndRequest(ByVal result As IAsyncResult)
        Dim request As HttpWebRequest = Nothing
        Dim response As HttpWebResponse = Nothing
        Dim storage As String = IO.Path.Combine(Helper.Storage, "osmcache")
        Dim serverStream As IO.Stream = Nothing
        Dim readBytes As Int32
        Dim fileStream As IO.FileStream = Nothing

        Try

            Try
                request = CType(result.AsyncState, HttpWebRequest)
                Dim localfile As String = IO.Path.Combine(storage, "omm.cab")
                ' Any previous omm.cab is deleted before the response is awaited, so an old
                ' cabinet cannot be mistaken for the new one.
                If File.Exists(localfile) Then
                    File.Delete(localfile)
                End If
                response = CType(request.EndGetResponse(result), HttpWebResponse)
                serverStream = response.GetResponseStream()

                Application.DoEvents()

                fileStream = New IO.FileStream(localfile, IO.FileMode.OpenOrCreate, IO.FileAccess.Write)

                Dim byteBuffer() As Byte
                ' New Byte(8 * 1024) {} creates 8193 bytes, because a VB array size is given as
                ' its upper index.
                byteBuffer = New Byte(8 * 1024) {}

                Dim totBytes As Int32 = 0
                readBytes = serverStream.Read(byteBuffer, 0, byteBuffer.Length)
                Do While readBytes > 0
                    fileStream.Write(byteBuffer, 0, readBytes)
                    myDataReceived += readBytes
                    totBytes += readBytes
                    ' totBytes counts only this download; for example it reads 8193 and then 16386
                    ' after two full reads, unlike the running total in myDataReceived.
                    RaiseEvent UpdateProgress(totBytes)
                    readBytes = serverStream.Read(byteBuffer, 0, byteBuffer.Length)
                Loop
                Helper.IdleTimerReset()
                serverStream.Close()

                fileStream.Flush()
                fileStream.Close()
                RaiseEvent GotCab(localfile)
            Catch ex As Exception
                RaiseEvent Log(ex.ToString.Replace(vbCrLf, " | "))
                RaiseEvent DownloadError()
            End Try
        Finally
            ' This closes whatever was opened, even after an error; calling Close a second time on
            ' a stream already closed in the Try block has no effect.
            If Not response Is Nothing Then response.Close()
            If Not serverStream Is Nothing Then serverStream.Close()
            If Not fileStream Is Nothing Then fileStream.Close()
        End Try
    End Sub

End Class
