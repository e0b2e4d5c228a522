''' <summary>
''' A class encapsulating the Google tower locationing API
''' </summary>
Public Class GoogleTowerLocationing
    ''' <summary>
    ''' The constructor is Protected, so instances come only from GetSingleton or a subclass.
    ''' </summary>
    Protected Sub New()
    End Sub

    ''' <summary>
    ''' Creates the instance on the first call and returns that same object afterwards, so event
    ''' handlers and byte counters are shared by all callers.
    ''' </summary>
    Public Shared Function GetSingleton() As GoogleTowerLocationing
        If thisinstance Is Nothing Then thisinstance = New GoogleTowerLocationing
        Return thisinstance
    End Function

    Private Shared thisinstance As GoogleTowerLocationing

    Private Const SERVICE_URI As String = "http://www.google.com/glm/mmap"
    ''' <summary>
    ''' Carries the parsed coordinates and the rounded accuracy value that ReadResponse has just
    ''' stored.
    ''' </summary>
    Public Delegate Sub GoogleGotLocationEventHandler(ByVal c As Coordinates, ByVal distance As Integer)
    Public Event GoogleGotLocation As GoogleGotLocationEventHandler

    Public Delegate Sub GoogleErrorEventHandler()
    Public Event GoogleError As GoogleErrorEventHandler

    ''' <summary>
    ''' Accuracy value from the most recent successful reply. Only a good reply overwrites it, so
    ''' other replies leave the earlier value in place, which is 0 before any reply.
    ''' </summary>
    Dim distance As Integer = 0

    ''' <summary>
    ''' Kicks of an async web request to Google and raises the GoogleGotLocation and GoogleError events when appropriate
    ''' </summary>        
    Public Sub GetLocation(ByVal tower As Utilities.CellTower)
        Try
            ' The packet is kept in a field because GetRequestStreamCallback, which runs later,
            ' writes it to the request stream. The field therefore holds the packet of the most
            ' recent call.
            formData = GetFormPostData(tower.TowerId, tower.MobileCountryCode, tower.MobileNetworkCode, tower.LocationAreaCode)

            Dim request As System.Net.HttpWebRequest = System.Net.WebRequest.Create(SERVICE_URI)

            request.Method = "POST"
            ' The packet is always 55 bytes, indexes 0 through 54.
            request.ContentLength = formData.Length
            request.ContentType = "application/binary"

            ' send the formdata, and get reponse
            request.BeginGetRequestStream(AddressOf GetRequestStreamCallback, request)
        Catch ex As Exception
            ' Any exception while building or starting the request is reported only through
            ' GoogleError and is never thrown to the caller.
            RaiseEvent GoogleError()
        End Try
    End Sub
    Private formData() As Byte
    ''' <summary>
    ''' Runs when the request stream is ready, possibly on another thread, so handlers of both
    ''' events may be called off the UI thread.
    ''' </summary>
    Private Sub GetRequestStreamCallback(ByVal result As IAsyncResult)
        Try
            Dim request As System.Net.HttpWebRequest = result.AsyncState
            Dim dataStream As System.IO.Stream = request.EndGetRequestStream(result)
            dataStream.Write(formData, 0, formData.Length)
            dataStream.Close()
            ' Counts only the packet bytes written, not HTTP headers.
            dataSentCounter = dataSentCounter + formData.Length
            request.BeginGetResponse(AddressOf GetResponseCallback, request)
        Catch ex As Exception
            RaiseEvent GoogleError()
        End Try
    End Sub

    Private Sub GetResponseCallback(ByVal result As IAsyncResult)
        Try
            Dim request As System.Net.HttpWebRequest = result.AsyncState

            'got response from web server (200 OK)
            Dim response As System.Net.HttpWebResponse = request.EndGetResponse(result)

            ' Arguments are evaluated left to right, so ReadResponse updates distance before
            ' distance is passed. An exception while reading, or one thrown by a GoogleGotLocation
            ' handler, raises GoogleError instead.
            Try
                RaiseEvent GoogleGotLocation(ReadResponse(response), distance)
            Finally
                response.Close()
            End Try
        Catch ex As Exception
            RaiseEvent GoogleError()
        End Try
    End Sub

    Private dataSentCounter As Long = 0
    Private dataReceivedCounter As Long = 0
    ''' <summary>
    ''' Returns the Long counter boxed as Object, with the result set by assigning to the property
    ''' name.
    ''' </summary>
    Public ReadOnly Property dataSent() As Object
        Get
            dataSent = dataSentCounter
        End Get
    End Property
    Public ReadOnly Property dataReceived() As Object
        Get
            dataReceived = dataReceivedCounter
        End Get
    End Property

    ''' <summary>
    ''' Try to read the response from the request
    ''' </summary>
    ''' <param name="response">The response to read</param>
    ''' <returns>A Coordinates object with the current coordinates, or an empty Coordinates object if no coordinates were received</returns>
    Private Function ReadResponse(ByVal response As System.Net.HttpWebResponse) As Coordinates


        'read all bytes from response stream
        Dim responseData() As Byte
        Dim bytesRead As Integer = 0
        If response.ContentLength >= 0 Then
            ReDim responseData(CInt(response.ContentLength - 1))
        Else
            ' No length was sent, so the stream is read to its end.
            Dim buffer As New System.IO.MemoryStream
            Dim chunk(1023) As Byte
            Dim count As Integer = response.GetResponseStream.Read(chunk, 0, chunk.Length)
            While count > 0
                buffer.Write(chunk, 0, count)
                count = response.GetResponseStream.Read(chunk, 0, chunk.Length)
            End While
            responseData = buffer.ToArray()
            bytesRead = responseData.Length
        End If
        ' Read may return fewer bytes than asked, so the loop keeps reading until the buffer sized
        ' from ContentLength is full, and stops with an exception if the stream ends first.
        While bytesRead < responseData.Length
            Dim readNow As Integer = response.GetResponseStream.Read(responseData, bytesRead, responseData.Length - bytesRead)
            If readNow = 0 Then Throw New System.IO.EndOfStreamException()
            bytesRead += readNow
        End While

        dataReceivedCounter = dataReceivedCounter + responseData.Length
        'check if Google found a location in its database
        If response.StatusCode = 200 Then 'Web found something
            ' The four bytes at offset 3 must be zero. Otherwise, as with a non-200 status, an
            ' empty Coordinates is returned.
            If Convert.ToInt32(GetCode(responseData, 3)) = 0 Then 'GLM Error-Code 

                'Get some kind of "precision". The result is rounded to the nearest 50
                Dim x As Double = GetCode(responseData, 15)
                ' Rounds to the nearest 50, with halves going up. For 1230 the remainder is 30,
                ' which falls in 25 to 74, giving 1250. For 1280 the remainder is 80, giving 1300.
                ' 1210 stays 1200.
                distance = Math.Floor(x / 100) * 100
                If x - distance >= 25 AndAlso x - distance < 75 Then
                    distance += 50
                ElseIf x - distance >= 75 Then
                    distance += 100
                End If

                ' Both values are signed big-endian integers divided by one million. The one at
                ' offset 11 is the first constructor argument and the one at offset 7 is the
                ' second.
                Return New Coordinates(GetSignedCode(responseData, 11) / 1000000.0, GetSignedCode(responseData, 7) / 1000000.0)
            End If
        End If
        Return New Coordinates
    End Function

    ''' <summary>
    ''' Generate a byteformpacket.
    ''' </summary>
    ''' <param name="cellTowerId">The id of the cell tower</param>
    ''' <param name="mobileCountryCode">The mobile country code</param>
    ''' <param name="mobileNetworkCode">The mobile network code</param>
    ''' <param name="locationAreaCode">The location area code</param>
    ''' <returns>A formdata packet ready to send</returns>
    Private Function GetFormPostData(ByVal cellTowerId As Integer, ByVal mobileCountryCode As Integer, ByVal mobileNetworkCode As Integer, _
    ByVal locationAreaCode As Integer) As Byte()

        Dim data(54) As Byte
        data(1) = 14
        data(16) = 27

        'probably one of Googles many support parameters
        data(47) = 255
        data(48) = 255
        data(49) = 255
        data(50) = 255

        ' Byte 28 gets one of two values, depending on whether the tower ID is above 65536.
        If cellTowerId > 65536 Then
            data(28) = 5
        Else
            data(28) = 3
        End If

        ' Each Shift fills a four-byte field. The network and country codes are each written
        ' twice, at offsets 17 and 21 and again at 39 and 43.
        Shift(data, 17, mobileNetworkCode)
        Shift(data, 21, mobileCountryCode)
        Shift(data, 31, cellTowerId)
        Shift(data, 35, locationAreaCode)
        Shift(data, 39, mobileNetworkCode)
        Shift(data, 43, mobileCountryCode)

        Return data
    End Function

    Private Function GetCode(ByVal data() As Byte, ByVal startIndex As Integer) As Double
        ' Reads four bytes as an unsigned big-endian number, so bytes 0, 0, 1, 2 give 256 + 2 =
        ' 258. The result is a Double so values above Integer.MaxValue stay positive.
        Return data(startIndex) * 16777216.0 + data(startIndex + 1) * 65536.0 + data(startIndex + 2) * 256.0 + data(startIndex + 3)
    End Function

    Private Function GetSignedCode(ByVal data() As Byte, ByVal startIndex As Integer) As Double
        ' Reads four bytes as a signed big-endian number in two's complement.
        Dim value As Double = GetCode(data, startIndex)
        If value >= 2147483648.0 Then value -= 4294967296.0
        Return value
    End Function

    Private Sub Shift(ByVal data() As Byte, ByVal startIndex As Integer, ByVal leftOperand As Integer)
        Dim rightOperand As Integer = 24
        For index As Integer = 0 To 3
            ' Shift amounts 24, 16, 8 and 0 write the most significant byte first, so 260 becomes
            ' 0, 0, 1, 4. And binds looser than >>, so each shifted value is masked to one byte.
            data(startIndex + index) = leftOperand >> rightOperand And 255
            rightOperand = rightOperand - 8
        Next
    End Sub


End Class
