''' <summary>
''' Checks for application updates and downloads an update cab file, reporting through events.
''' checkVersion calls a version service synchronously with the device ID and passes its answer to
''' GotVersionResponse. DownloadNightlyBuild and DownloadStable record an expected size and start an
''' async GET through downloadCab. Its callback, EndRequest, streams the body into omm.cab under the
''' osmcache folder, raising UpdateProgress as it goes and GotCab at the end. Failures raise
''' DownloadError, and most also raise Log.
''' </summary>
Public Class VersionWorker

    Event Log(ByVal str As String)
    Event GotVersionResponse(ByVal vi As OMMUpdate.VersionInfo)
    Event GotCab(ByVal file As String)
    Event UpdateProgress(ByVal bytesRead As Long)
    Event ProgressMax(ByVal max As Long)
    Event DownloadError()

    Private running As Boolean = False
    ''' <summary>
    ''' Expected download size, set by DownloadNightlyBuild or DownloadStable before each download.
    ''' </summary>
    Private size As Long = 100000
    Private myDataSent As Long = 0
    Private myDataReceived As Long = 0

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

    ''' <summary>
    ''' Blocks the calling thread until the service answers. A WebException shows a message and
    ''' raises DownloadError without logging; any other exception is also logged.
    ''' </summary>
    Public Sub checkVersion(ByVal version As String)

        Try
            RaiseEvent Log("creating HttpWebRequest() / checkVersion()")

            Dim Version_OMMated = New OMMUpdate.version
            Dim serverversion As OMMUpdate.VersionInfo
            serverversion = Version_OMMated.getVersion(Helper.GetDeviceID)

            RaiseEvent GotVersionResponse(serverversion)

        Catch ex As System.Net.WebException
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
        downloadCab("omm_nightly.cab")
    End Sub
    Public Sub DownloadStable(ByVal vi As OMMUpdate.VersionInfo)
        size = vi.size
        downloadCab(vi.ticket)
    End Sub

    Private Sub downloadCab(ByVal ticket As String)
        Try

            ' The ticket is appended to the query string; the response is handled in EndRequest.
            Dim w As System.Net.HttpWebRequest = System.Net.HttpWebRequest.Create("http://updates.example/Default.aspx?update=" & ticket)
            w.Method = "GET"
            Dim ar As IAsyncResult = w.BeginGetResponse(AddressOf EndRequest, w)

        Catch ex As Exception
            RaiseEvent Log(ex.ToString.Replace(vbCrLf, " | "))
            RaiseEvent DownloadError()
        End Try
    End Sub

    Private Sub EndRequest(ByVal result As IAsyncResult)
        Dim request As System.Net.HttpWebRequest = Nothing
        Dim response As System.Net.HttpWebResponse = Nothing

        Dim cachepath As String = System.IO.Path.Combine(Helper.Storage, "osmcache")

        Dim s As System.IO.Stream = Nothing
        Dim fs As System.IO.FileStream = Nothing
        Try
            request = DirectCast(result.AsyncState, System.Net.HttpWebRequest)
            Dim file As String = System.IO.Path.Combine(cachepath, "omm.cab")
            ' Any earlier omm.cab is deleted before the response is awaited, so a failed download
            ' leaves no file behind.
            If (System.IO.File.Exists(file)) Then
                System.IO.File.Delete(file)
            End If

            response = DirectCast(request.EndGetResponse(result), System.Net.HttpWebResponse)

            s = response.GetResponseStream()
            System.Windows.Forms.Application.DoEvents()

            fs = New System.IO.FileStream(file, IO.FileMode.OpenOrCreate, IO.FileAccess.Write)

            ' A VB array bound of 8192 allocates 8193 bytes.
            Dim buffer As Byte() = New Byte(8192) {}
            Dim totRead As Integer = 0
            Dim count As Integer = s.Read(buffer, 0, buffer.Length)

            ' Reads until Read returns 0. UpdateProgress receives the running total, e.g. reads of
            ' 8193 and 500 bytes report 8193 and then 8693.
            Do While count > 0
                fs.Write(buffer, 0, count)
                myDataReceived += count
                totRead += count
                RaiseEvent UpdateProgress(totRead)

                count = s.Read(buffer, 0, buffer.Length)
            Loop

            Helper.IdleTimerReset()

            ' Both streams are closed before GotCab, so the file is complete and released when the
            ' handler opens it.
            s.Close()

            fs.Flush()
            fs.Close()
            RaiseEvent GotCab(file)

        Catch ex As Exception
            RaiseEvent Log(ex.ToString.Replace(vbCrLf, " | "))
            RaiseEvent DownloadError()
        Finally
            ' Releases the response, stream and file if an exception interrupted the download.
            If (response IsNot Nothing) Then
                response.Close()
            End If
            If (s IsNot Nothing) Then
                s.Close()
            End If
            If (fs IsNot Nothing) Then
                fs.Close()
            End If
        End Try
    End Sub

End Class
