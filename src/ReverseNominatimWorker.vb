Imports System.Net
Imports System.IO
Imports ZenvoRo.ReverseNominatim
Imports System.Web

''' <summary>
''' Turns a coordinate into a street address with a blocking web request to the reverse
''' geocoding endpoint. getLocation stores the coordinate, builds the query string into the
''' shared data field and resets url_counter. startRequest then sends the request, counts the
''' characters received, parses the XML into a reversegeocode object and converts its first
''' addressparts entry into a GeocodedAddress. Nothing is returned when the reply has no
''' addressparts, when reading or parsing fails, or when the request itself fails.
''' </summary>
Public Class ReverseNominatimWorker
    Private URL() As String = {"http://nominatim.openstreetmap.org/reverse"}
    Private url_counter As Integer = 0
    Private data As String
    Private dataSentCounter As Long = 0
    Private dataReceivedCounter As Long = 0
    Private c As Coordinates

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

    Public Function getLocation(ByVal c As Coordinates) As GeocodedAddress
        Me.c = c
        ' Resetting to 0 makes every lookup start at the first entry of URL, whatever entry
        ' the previous call reached.
        url_counter = 0
        ' Replacing commas with dots keeps the query in dot-decimal form on devices whose
        ' culture writes decimals with a comma, so a latitude that prints as "48,137" is sent
        ' as lat=48.137.
        data = "?lat=" + HttpUtility.UrlEncode(c.Latitude.ToString().Replace(",", ".")) + "&lon=" + HttpUtility.UrlEncode(c.Longitude.ToString().Replace(",", "."))
        Return startRequest()
    End Function

    Private Function startRequest() As GeocodedAddress
        Try
            Dim request As HttpWebRequest = CType(WebRequest.Create(URL(url_counter) & data), HttpWebRequest)
            ' GetResponse blocks the caller for up to 5000 ms while it waits for the reply.
            request.Timeout = 5000
            request.Method = "GET"
            request.UserAgent = "ZenvoRo/1.5 (contact omm@contact.example; http://omm.example)"
            Dim response As HttpWebResponse = CType(request.GetResponse(), HttpWebResponse)
            Dim dataStream As Stream = Nothing
            Dim too As StreamReader = Nothing
            ' The inner handler swallows exceptions from reading or parsing, so they never
            ' reach the outer retry, and the function falls through to Return Nothing.
            Try
                Call Helper.IdleTimerReset()
                dataStream = response.GetResponseStream()
                too = New StreamReader(dataStream)
                Dim responseFromServer As String = too.ReadToEnd()
                ' This adds the length of the decoded text, so it counts characters, not
                ' bytes.
                dataReceivedCounter += responseFromServer.Length
                Dim res As reversegeocode = reversegeocode.FromXml(responseFromServer)
                ' Only the first addressparts entry is used. Because addressparts is created
                ' on demand, a reply with none gives Count 0 rather than Nothing.
                If res.addressparts.Count > 0 Then
                    If response IsNot Nothing Then
                        response.Close()
                    End If
                    If dataStream IsNot Nothing Then
                        dataStream.Close()
                    End If
                    If too IsNot Nothing Then
                        too.Close()
                    End If
                    Return GeocodedAddress.createFromReverseNominatim(res.addressparts(0), c)
                End If
                Call Helper.IdleTimerReset()
            Catch ex As Exception
            Finally
                If response IsNot Nothing Then
                    response.Close()
                End If
                If dataStream IsNot Nothing Then
                    dataStream.Close()
                End If
                If too IsNot Nothing Then
                    too.Close()
                End If
            End Try
        Catch ex As Exception
            ' Only failures in creating the request or getting the response reach this point.
            ' URL has one entry, so url_counter becomes 1, which equals URL.Length, and no
            ' further attempt is made.
            url_counter += 1
            If url_counter <> URL.Length Then
                Call startRequest()
            End If
        End Try
        Return Nothing
    End Function

End Class
