Imports System.Net
Imports System.IO
Imports ZenvoRo.Utilities

Public Class NominatimWorker
    Private URL() As String = {"http://nominatim.openstreetmap.org/search"}
    Private url_counter As Integer = 0
    Public Event gotLocations(ByVal al As ZenvoRo.AddressList)
    Public Event emptyAddress()
    Public Event errorAddress()
    Private data As String
    Private dataSentCounter As Long = 0
    Private dataReceivedCounter As Long = 0
    Private ffa As String = ""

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

    ''' <summary>
    ''' StartGeocoding
    ''' </summary>
    ''' <param name="freeFormAddress"></param>
    ''' <remarks></remarks>
    Public Sub getLocation(ByVal freeFormAddress As String)
        ffa = freeFormAddress

        ' In VB, Nothing compares equal to "", so a null address also raises emptyAddress and
        ' sends no request.
        If freeFormAddress = "" Then
            RaiseEvent emptyAddress()
            Exit Sub
        End If
        ' Each lookup starts again at the first URL.
        url_counter = 0

        data = "?q=" & System.Web.HttpUtility.UrlEncode(freeFormAddress)
        data = data & "&format=xml&addressdetails=1"
        startRequest()
    End Sub

    Private Sub startRequest()
        Try
            Dim myRequest As HttpWebRequest = WebRequest.Create(URL(url_counter) & data)
            myRequest.Timeout = 30000
            myRequest.Method = "GET"
            myRequest.UserAgent = "ZenvoRo/1.3 (contact omm@mail.example; http://omm.example)"

            myRequest.BeginGetResponse(New AsyncCallback(AddressOf EndRequestLocation), myRequest)
            dataSentCounter += (URL(url_counter) & data).Length

        Catch ex As Exception
            ' Only failures thrown while creating or starting the request move on to the next
            ' URL; after the last one errorAddress is raised.
            url_counter += 1
            If url_counter = URL.Length Then
                RaiseEvent errorAddress()
            Else
                startRequest()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Runs on a thread-pool thread, so the events raised below fire off the UI thread.
    ''' </summary>
    Private Sub EndRequestLocation(ByVal result As IAsyncResult)
        Dim myRequest As HttpWebRequest = Nothing
        Dim myResponse As HttpWebResponse = Nothing
        Dim myStream As Stream = Nothing
        Dim myReader As StreamReader = Nothing

        Try
            Helper.IdleTimerReset()
            myRequest = CType(result.AsyncState, HttpWebRequest)
            myResponse = CType(myRequest.EndGetResponse(result), HttpWebResponse)
            myStream = myResponse.GetResponseStream()
            myReader = New StreamReader(myStream)

            Dim xml As String = myReader.ReadToEnd()
            ' Counts characters of the decoded text, not bytes received.
            dataReceivedCounter += xml.Length

            Dim result_xml As Nominatim.searchresults = Nominatim.searchresults.FromXml(xml)
            Dim counter As Integer
            Dim al As New ZenvoRo.AddressList
            ' place is created on first read, so a reply with no results gives an empty list
            ' and still raises gotLocations.
            For counter = 0 To result_xml.place.Count - 1

                Dim address As ZenvoRo.GeocodedAddress = GeocodedAddress.createFromNominatim(result_xml.place(counter))
                al.Addresses.Add(address)
            Next
            Helper.IdleTimerReset()
            RaiseEvent gotLocations(al)

        Catch ex As Exception
            ' Any failure here, including an HTTP error status or malformed XML, raises
            ' errorAddress without trying the remaining URLs.
            RaiseEvent errorAddress()
        Finally
            'streams
            If myResponse Is Nothing = False Then myResponse.Close()
            If myStream Is Nothing = False Then myStream.Close()
            If myReader Is Nothing = False Then myReader.Close()
        End Try
    End Sub

End Class
