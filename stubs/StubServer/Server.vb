' Part of the stub server that stands in for the outside servers the program calls: map tiles,
' Nominatim, YOURS routing, the Google cell lookup and the SOAP services. The program reaches it
' through http_proxy=http://127.0.0.1:3128, so every request arrives here with its absolute URL.
' This file: the HTTP side (a small HTTP/1.1 server on a TcpListener) and the dispatch by host and path.
Imports System.Globalization
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

''' <summary>One HTTP request as read from the socket.</summary>
Public Class Request
    Public Method As String
    Public Url As Uri
    Public Headers As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Public Body As Byte() = New Byte() {}
    Public Client As String

    ''' <summary>A query parameter, decoded ("+" is a space, %XX is UTF-8); Nothing when absent.</summary>
    Public Function Query(name As String) As String
        For Each pair In Url.Query.TrimStart("?"c).Split("&"c)
            Dim kv = pair.Split(New Char() {"="c}, 2)
            If kv(0) = name Then Return If(kv.Length > 1, Uri.UnescapeDataString(kv(1).Replace("+", " ")), "")
        Next
        Return Nothing
    End Function

    Public Function QueryDouble(name As String) As Double
        Return Double.Parse(Query(name), CultureInfo.InvariantCulture)
    End Function

    Public Function BodyText() As String
        Return Encoding.UTF8.GetString(Body)
    End Function
End Class

''' <summary>One HTTP reply; Note is added to the log line.</summary>
Public Class Reply
    Public Status As Integer = 200
    Public ContentType As String = "text/plain; charset=utf-8"
    Public Body As Byte() = New Byte() {}
    Public Note As String = ""
    ''' <summary>Bytes written every 50 ms, like a phone's slow link; 0 writes the body at once.</summary>
    Public Pace As Integer = 0

    Public Sub New(status As Integer, contentType As String, body As Byte(), Optional note As String = "")
        Me.Status = status : Me.ContentType = contentType : Me.Body = body : Me.Note = note
    End Sub

    Public Shared Function Text(s As String, Optional contentType As String = "text/plain; charset=utf-8", Optional status As Integer = 200, Optional note As String = "") As Reply
        Return New Reply(status, contentType, Encoding.UTF8.GetBytes(s), note)
    End Function
End Class

Public Module Server
    ''' <summary>The folder holding data/ (stubs/StubServer), found upwards from the program.</summary>
    Public BaseDir As String
    ''' <summary>Where state is kept: STUB_STATE, or state/ beside data/.</summary>
    Public StateDir As String
    Private ReadOnly LogLock As New Object

    Public Sub Main(args As String())
        Dim port As Integer = If(args.Length > 0, Integer.Parse(args(0)), 3128)
        BaseDir = Path.GetDirectoryName(Path.GetFullPath(Reflection.Assembly.GetExecutingAssembly().Location))
        Do Until File.Exists(Path.Combine(BaseDir, "data", "map.txt")) OrElse Path.GetDirectoryName(BaseDir) Is Nothing
            BaseDir = Path.GetDirectoryName(BaseDir)
        Loop
        StateDir = If(Environment.GetEnvironmentVariable("STUB_STATE"), Path.Combine(BaseDir, "state"))
        Directory.CreateDirectory(StateDir)
        MapData.Load(Path.Combine(BaseDir, "data", "map.txt"))
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("stub server on 127.0.0.1:{0}, data {1}, state {2}", port, Path.Combine(BaseDir, "data"), StateDir)
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            Dim t As New Thread(Sub() Serve(client))
            t.IsBackground = True
            t.Start()
        Loop
    End Sub

    ''' <summary>Reads one request, answers it and closes the connection.</summary>
    Private Sub Serve(client As TcpClient)
        Using client
            Dim stream As NetworkStream = client.GetStream()
            stream.ReadTimeout = 30000
            Dim req As Request = Nothing
            Dim reply As Reply
            Try
                req = ReadRequest(stream)
                If req Is Nothing Then Return
                req.Client = CType(client.Client.RemoteEndPoint, IPEndPoint).Address.ToString()
                reply = Dispatch(req)
            Catch ex As Exception
                reply = Reply.Text("stub server error: " & ex.Message, status:=If(req Is Nothing, 400, 500), note:=ex.GetType().Name & ": " & ex.Message)
            End Try
            Try
                Dim head As New StringBuilder()
                head.AppendFormat("HTTP/1.1 {0} {1}" & vbCrLf, reply.Status, StatusText(reply.Status))
                head.Append("Content-Type: " & reply.ContentType & vbCrLf)
                head.Append("Content-Length: " & reply.Body.Length & vbCrLf)
                head.Append("Connection: close" & vbCrLf & vbCrLf)
                Dim headBytes = Encoding.ASCII.GetBytes(head.ToString())
                stream.Write(headBytes, 0, headBytes.Length)
                If req Is Nothing OrElse req.Method <> "HEAD" Then
                    Dim piece As Integer = If(reply.Pace > 0, reply.Pace, Math.Max(reply.Body.Length, 1))
                    For sent As Integer = 0 To reply.Body.Length - 1 Step piece
                        If sent > 0 Then Thread.Sleep(50)
                        stream.Write(reply.Body, sent, Math.Min(piece, reply.Body.Length - sent))
                    Next
                End If
                stream.Flush()
            Catch ex As IOException
                reply.Note &= " (client gone)"
            End Try
            Log(String.Format("{0} {1} -> {2} {3}b {4}", If(req Is Nothing, "?", req.Method), If(req Is Nothing, "(unreadable request)", req.Url.ToString()), reply.Status, reply.Body.Length, reply.Note))
        End Using
    End Sub

    Public Sub Log(line As String)
        SyncLock LogLock
            Console.WriteLine(DateTime.Now.ToString("HH:mm:ss.fff ") & line)
        End SyncLock
    End Sub

    Private Function StatusText(status As Integer) As String
        Select Case status
            Case 200 : Return "OK"
            Case 400 : Return "Bad Request"
            Case 404 : Return "Not Found"
            Case Else : Return "Internal Server Error"
        End Select
    End Function

    ''' <summary>A header or request line, read byte by byte up to LF (Latin-1); Nothing at end of stream.</summary>
    Private Function ReadLine(stream As Stream) As String
        Dim sb As New StringBuilder()
        Do
            Dim b As Integer = stream.ReadByte()
            If b < 0 Then Return If(sb.Length = 0, Nothing, sb.ToString())
            If b = 10 Then Return sb.ToString().TrimEnd(ControlChars.Cr)
            sb.Append(ChrW(b))
        Loop
    End Function

    Private Function ReadExactly(stream As Stream, count As Integer) As Byte()
        Dim buf(count - 1) As Byte
        Dim done As Integer = 0
        While done < count
            Dim n As Integer = stream.Read(buf, done, count - done)
            If n <= 0 Then Throw New IOException("body cut short")
            done += n
        End While
        Return buf
    End Function

    Private Function ReadRequest(stream As Stream) As Request
        Dim line As String = ReadLine(stream)
        If String.IsNullOrEmpty(line) Then Return Nothing
        Dim parts = line.Split(" "c)
        Dim req As New Request With {.Method = parts(0).ToUpperInvariant()}
        Do
            Dim h As String = ReadLine(stream)
            If String.IsNullOrEmpty(h) Then Exit Do
            Dim colon = h.IndexOf(":"c)
            If colon > 0 Then req.Headers(h.Substring(0, colon).Trim()) = h.Substring(colon + 1).Trim()
        Loop
        ' An absolute URL comes from a client that took us for its proxy; a plain path gets the Host header.
        Dim target As String = parts(1)
        req.Url = New Uri(If(target.StartsWith("/"), "http://" & If(req.Headers.ContainsKey("Host"), req.Headers("Host"), "localhost") & target, target))
        If req.Headers.ContainsKey("Expect") AndAlso req.Headers("Expect").ToLowerInvariant().Contains("100-continue") Then
            Dim cont = Encoding.ASCII.GetBytes("HTTP/1.1 100 Continue" & vbCrLf & vbCrLf)
            stream.Write(cont, 0, cont.Length)
        End If
        If req.Headers.ContainsKey("Content-Length") Then
            req.Body = ReadExactly(stream, Integer.Parse(req.Headers("Content-Length")))
        ElseIf req.Headers.ContainsKey("Transfer-Encoding") AndAlso req.Headers("Transfer-Encoding").ToLowerInvariant().Contains("chunked") Then
            Dim body As New MemoryStream()
            Do
                Dim size As Integer = Convert.ToInt32(ReadLine(stream).Split(";"c)(0).Trim(), 16)
                If size = 0 Then Exit Do
                body.Write(ReadExactly(stream, size), 0, size)
                ReadLine(stream)
            Loop
            Do While Not String.IsNullOrEmpty(ReadLine(stream)) : Loop
            req.Body = body.ToArray()
        End If
        Return req
    End Function

    ''' <summary>Picks the stand-in by host and path; anything unknown gets 404.</summary>
    Private Function Dispatch(req As Request) As Reply
        Dim host As String = req.Url.Host.ToLowerInvariant()
        Dim p As String = req.Url.AbsolutePath.ToLowerInvariant()
        Dim z, x, y As Integer
        If host.StartsWith("nominatim.") AndAlso p = "/search" Then
            Return Reply.Text(MapData.SearchXml(If(req.Query("q"), "")), "text/xml; charset=UTF-8")
        ElseIf host.StartsWith("nominatim.") AndAlso p = "/reverse" Then
            Return Reply.Text(MapData.ReverseXml(req.QueryDouble("lat"), req.QueryDouble("lon")), "text/xml; charset=UTF-8")
        ElseIf p.EndsWith("/gosmore.php") Then
            Dim note As String = ""
            Dim kml = MapData.RouteKml(req.QueryDouble("flat"), req.QueryDouble("flon"), req.QueryDouble("tlat"), req.QueryDouble("tlon"),
                                       If(req.Query("v"), "motorcar"), req.Query("fast") <> "0", note)
            ' A route that cannot be found is answered as a failed request, as an overloaded server would.
            Return Reply.Text(kml, "application/vnd.google-earth.kml+xml; charset=UTF-8", If(note = "no route", 500, 200), note)
        ElseIf p = "/glm/mmap" AndAlso req.Method = "POST" Then
            Dim note As String = ""
            Dim body = MapData.CellReply(req.Body, note)
            Return New Reply(200, "application/binary", body, note)
        ElseIf p.EndsWith(".asmx") AndAlso req.Method = "POST" Then
            Return Soap.Handle(req)
        ElseIf p = "/default.aspx" AndAlso req.Query("update") IsNot Nothing Then
            Return Soap.UpdateDownload(req.Query("update"))
        ElseIf (req.Method = "GET" OrElse req.Method = "HEAD") AndAlso Tiles.TryParse(req.Url, z, x, y) Then
            Return New Reply(200, "image/png", Tiles.Render(host, z, x, y), String.Format("tile {0}/{1}/{2} {3}", z, x, y, Tiles.SchemeName(host)))
        End If
        Return Reply.Text("not found: " & req.Url.ToString(), status:=404, note:="no stand-in for this URL")
    End Function
End Module
