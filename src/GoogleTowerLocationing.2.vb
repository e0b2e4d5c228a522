Imports System
Imports System.IO
Imports System.Net
Imports ZenvoRo.Utilities

''' <summary>
''' Sends one cell tower's identifiers to an online location service and raises GoogleGotLocation or
''' GoogleError. Both events are raised from asynchronous callbacks, not the caller's thread, so
''' Windows Forms handlers must marshal back with Invoke.
''' </summary>
Public Class GoogleTowerLocationing
    Private Const SERVICE_URI As String = "http://www.google.com/glm/mmap"
    Public Event GoogleGotLocation(ByVal c As Coordinates, ByVal distance As Integer)
    Public Event GoogleError()
    Private Shared thisInstance As GoogleTowerLocationing
    ''' <summary>
    ''' Last accuracy radius, rounded to 50. A failed or unusable reply leaves it unchanged.
    ''' </summary>
    Private distance As Integer = 0
#Region "Data Traffic"
    ''' <summary>
    ''' The request body is shared by GetLocation and the stream callback, which sends whatever it
    ''' holds when it runs, so start one request at a time.
    ''' </summary>
    Private formData() As Byte
    Private dataSentCounter As Long = 0
    Private dataReceivedCounter As Long = 0
    ''' <summary>
    ''' Declared without a type, so the Long counter comes back as Object. It counts body bytes
    ''' only, not HTTP headers.
    ''' </summary>
    Public ReadOnly Property dataSent()
        Get
            Return dataSentCounter
        End Get
    End Property

    Public ReadOnly Property dataReceived()
        Get
            Return dataReceivedCounter
        End Get
    End Property
#End Region
    Protected Sub New()
        'Constructor is made protected for making the class singleton.
        'Use of singleton can be usseful when: heavy load class, unique instance must exist or for making all simultaneous uses share very few info.
        'See 'GetSingleton' method for referring to the only instance of the class.
    End Sub
    Public Shared Function GetSingleton() As GoogleTowerLocationing
        ' Created on the first call and reused afterwards.
        If thisInstance Is Nothing Then thisInstance = New GoogleTowerLocationing
        Return thisInstance
    End Function
    Public Sub GetLocation(ByVal tower As CellTower)
        'Google sends a lot of 302 responses when talking with this function
        Try

            formData = GetFormPostData(tower.TowerId, tower.MobileCountryCode, tower.MobileNetworkCode, tower.LocationAreaCode)
            Dim webReq As HttpWebRequest = DirectCast(HttpWebRequest.Create(SERVICE_URI), HttpWebRequest)
            webReq.Method = "POST"
            webReq.ContentLength = formData.Length
            webReq.ContentType = "application/binary"
            webReq.BeginGetRequestStream(New AsyncCallback(AddressOf GetRequestStreamCallback), webReq)
        Catch ex As Exception
            RaiseEvent GoogleError()
        End Try
    End Sub

    Private Sub GetRequestStreamCallback(ByVal result As IAsyncResult)
        Try
            Dim request As HttpWebRequest = DirectCast(result.AsyncState, HttpWebRequest)
            Dim requestStream As Stream = request.EndGetRequestStream(result)
            requestStream.Write(formData, 0, formData.Length)
            requestStream.Close()
            ' Counted only after the write succeeded.
            dataSentCounter += formData.Length
            request.BeginGetResponse(New AsyncCallback(AddressOf GetResponseCallback), request)
        Catch ex As Exception
            RaiseEvent GoogleError()
        End Try
    End Sub


    Private Sub GetResponseCallback(ByVal result As IAsyncResult)
        Try
            Dim request As HttpWebRequest = DirectCast(result.AsyncState, HttpWebRequest)
            Dim response As HttpWebResponse = DirectCast(request.EndGetResponse(result), HttpWebResponse)
            ' ReadResponse runs before distance is read as the second argument, so handlers get
            ' the radius from this reply. Handlers run before the response is closed.
            RaiseEvent GoogleGotLocation(ReadResponse(response), distance)
            response.Close()
        Catch ex As Exception
            RaiseEvent GoogleError()
        End Try
    End Sub
    Private Function ReadResponse(ByVal response As HttpWebResponse) As Coordinates
        Dim allChunk As Integer = 0
        ' Sized from Content-Length, so the reply must carry that header.
        Dim googleReply As Byte() = New Byte(CInt(response.ContentLength - 1)) {}
        ' One Read may return fewer bytes than asked, so loop until the buffer is full.
        While allChunk < googleReply.Length
            allChunk += response.GetResponseStream.Read(googleReply, allChunk, googleReply.Length - allChunk)
        End While
        dataReceivedCounter += googleReply.Length
        If response.StatusCode = 200 Then
            ' A reply shorter than the offsets read here throws, and GetResponseCallback reports
            ' that as GoogleError.
            Dim error_code As Integer = Convert.ToInt32(GetCode(googleReply, 3))
            If error_code = 0 Then
                Dim rawDistance As Double = GetCode(googleReply, 15)
                ' Rounds to the nearest 50. For example, 1234 gives 1200 + 50 = 1250, 1180 gives
                ' 1100 + 100 = 1200, and 1210 stays 1200.
                distance = CInt(Math.Floor(rawDistance / 100) * 100)
                If (rawDistance - distance >= 25 And rawDistance - distance < 75) Then
                    distance += 50
                ElseIf (rawDistance - distance >= 75) Then
                    distance += 100
                End If
                ' Both values are integers scaled by 1,000,000, so 52345678 becomes 52.345678.
                Return New Coordinates(GetCode(googleReply, 11) / 1000000, GetCode(googleReply, 7) / 1000000)
            End If
        End If
        ' A non-200 status or a non-zero code gives a default Coordinates, still raised through
        ' GoogleGotLocation with the previous distance.
        Return New Coordinates()
    End Function

    Private Function GetFormPostData(ByVal cellTowerId As Integer, ByVal mobileCountryCode As Integer, ByVal mobileNetworkCode As Integer, ByVal locationAreaCode As Integer) As Byte()
        ' Protocol:
        ' Packet format:
        ' Request:  B(x) = byte
        '           2B(x)2B2B1Bii1B1B1B8B3B(v) = WiFi in 2.x
        '           2B(x)2B2B1Bii1B1B1B8B      = Phone info
        '           2B(x)2B2B1Bii1B1B1B8BII(v) = Cell tower
        '
        'From:      Response:
        'Gears      B2700000100000000[len][MCC][MNC][LAC][CID]000000FFFFFFFFxxxxxxxxxxxxxxxx
        'Opera      B13CCxxxxx002714...... 12 bytes .......BAC
        '??         B13CCxxxxx002714000000000500000265000000010000001B00000000
        'IPhone     000e000000000000000000000016000003e800000ce400000065000000010000001b000000000000000000080100000000000000
        'Symbian    000e000000000000000000000016000003e8000000660000002e00000001002000000000
        '           00 0e 0000000000000000000000 16 000003e8 00000 066 0000002e 00000001 00 20 00000000

        Dim data(54) As Byte
        ' The buffer has 55 bytes, indices 0 to 54, and any byte not set stays zero.
        data(1) = 14
        data(16) = 27
        data(47) = 255
        data(48) = 255
        data(49) = 255
        data(50) = 255
        ' Depends only on whether the cell id exceeds 65536.
        data(28) = CByte(If(cellTowerId > 65536, 5, 3))
        ' Each Shift writes four bytes. The fields from 17 to 50 must not overlap each other or
        ' bytes 16 and 28.
        Shift(data, 17, mobileNetworkCode)  ' Set Mobile Operator ID
        Shift(data, 21, mobileCountryCode)  ' Set Mobile Country ID
        Shift(data, 31, cellTowerId)        ' Set Int32 Cell Id
        Shift(data, 35, locationAreaCode)   ' Set Int16 LAI LowOrder
        Shift(data, 39, mobileNetworkCode)  ' Set MNC
        Shift(data, 43, mobileCountryCode)  ' Set MCC
        Return data
    End Function

    Private Function GetCode(ByVal data() As Byte, ByVal startIndex As Integer) As Double
        ' Reads four bytes big-endian as an unsigned value, so 00 00 01 F4 gives 500.
        Return CDbl((data(startIndex) * (2 ^ 24)) + (data(startIndex + 1) * (2 ^ 16)) + (data(startIndex + 2) * (2 ^ 8)) + data(startIndex + 3))
    End Function

    Private Sub Shift(ByVal data() As Byte, ByVal startIndex As Integer, ByVal leftOperand As Integer)
        For i As Integer = 0 To 3
            Dim shiftFactor As Integer = 24 - (i * 8)
            ' Writes the most significant byte first, so 260 gives 00 00 01 04 and -1 gives FF FF
            ' FF FF.
            data(startIndex + i) = CByte((leftOperand >> shiftFactor) And 255)
        Next
    End Sub

End Class
