' Part of the stub server that stands in for the outside servers the program calls.
' This file: the SOAP 1.1 document/literal services (friends service Main.asmx and version.asmx)
' and the update download; their state lives in files under the state folder.
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
Imports System.Xml

Public Module Soap
    Private Const SoapNs As String = "http://schemas.xmlsoap.org/soap/envelope/"
    Private ReadOnly BookmarkFields As String() = {"id", "user_id", "longitude", "latitude", "house", "street", "city", "code", "country", "title", "subtitle", "timestamp"}
    Private ReadOnly StateLock As New Object

    ''' <summary>What an operation answers: Text, or Items each written as an ItemName element.</summary>
    Private Class Result
        Public Text As String
        Public ItemName As String
        Public Items As List(Of Dictionary(Of String, String))
    End Class

    Private Function StateFile(ParamArray parts As String()) As String
        Dim p = Path.Combine(Server.StateDir, Path.Combine(parts))
        Directory.CreateDirectory(Path.GetDirectoryName(p))
        Return p
    End Function

    Private Sub AppendLine(name As String, ParamArray fields As String())
        File.AppendAllText(StateFile(name), DateTime.Now.ToString("s") & vbTab & String.Join(vbTab, fields.Select(Function(f) If(f, "").Replace(vbCr, "").Replace(vbLf, "\n").Replace(vbTab, " "))) & vbLf, New UTF8Encoding(False))
    End Sub

    Private Function Hash(text As String) As String
        Using sha As SHA1 = SHA1.Create()
            Return BitConverter.ToString(sha.ComputeHash(Encoding.UTF8.GetBytes(text))).Replace("-", "").Substring(0, 12).ToLowerInvariant()
        End Using
    End Function

    ''' <summary>
    ''' The user number of a device whose donation is on record (1, 2, ... in the order of paid.txt,
    ''' one device id a line), 0 when none is. Nothing here writes paid.txt: registering never pays,
    ''' so only the tests mark a device as paid.
    ''' </summary>
    Private Function UserNumber(phone As String) As Integer
        Dim f = StateFile("paid.txt")
        If Not File.Exists(f) Then Return 0
        Return File.ReadAllLines(f).Select(Function(l) l.Trim()).Distinct().ToList().IndexOf(phone) + 1
    End Function

    ''' <summary>
    ''' The answer to the device's oldest unanswered feedback text (answers.txt keeps those given),
    ''' or Nothing when every text has its answer.
    ''' </summary>
    Private Function FeedbackAnswer(phone As String) As String
        Dim mine = Function(name As String) If(File.Exists(StateFile(name)), File.ReadAllLines(StateFile(name)).Select(Function(l) l.Split(ControlChars.Tab)).Where(Function(f) f(1) = phone).ToList(), New List(Of String()))
        Dim answered = mine("answers.txt").Count
        Dim texts = mine("feedback.txt")
        If texts.Count <= answered Then Return Nothing
        Dim answer = "Thank you for your feedback no. " & (answered + 1) & ": """ & texts(answered)(3) & """"
        AppendLine("answers.txt", phone, answer)
        Return answer
    End Function

    Public Function Handle(req As Request) As Reply
        Dim doc As New XmlDocument()
        doc.LoadXml(req.BodyText())
        Dim body = doc.DocumentElement.ChildNodes.OfType(Of XmlElement)().First(Function(e) e.LocalName = "Body")
        Dim op = body.ChildNodes.OfType(Of XmlElement)().First()
        Dim arg = Function(name As String) As String
                      Dim e = op.ChildNodes.OfType(Of XmlElement)().FirstOrDefault(Function(c) c.LocalName = name)
                      Return If(e Is Nothing, Nothing, e.InnerText)
                  End Function
        Dim ns = op.NamespaceURI
        Dim res As New Result
        SyncLock StateLock
            Select Case op.LocalName
                Case "Register"
                    ' No donation is on record for any address here, so registering is refused; the
                    ' request is kept.
                    AppendLine("registrations.txt", arg("phone"), arg("email"), arg("width"), arg("height"), arg("gps"), arg("version"))
                    res.Text = "ERROR"
                Case "SendFeedback"
                    If String.IsNullOrWhiteSpace(arg("text")) Then
                        res.Text = "ERROR"
                    Else
                        AppendLine("feedback.txt", arg("phone"), arg("version"), arg("text"))
                        res.Text = "OK"
                    End If
                Case "UpdateStats", "UpdateStatsMP"
                    Dim s = op.ChildNodes.OfType(Of XmlElement)().First(Function(c) c.LocalName = "s")
                    Dim sf = Function(name As String) s.ChildNodes.OfType(Of XmlElement)().Where(Function(c) c.LocalName = name).Select(Function(c) c.InnerText).FirstOrDefault()
                    AppendLine("stats.txt", op.LocalName, sf("phone_id"), sf("version"), sf("latitude"), sf("longitude"), req.Client)
                    res.Text = If(FeedbackAnswer(sf("phone_id")), If(UserNumber(sf("phone_id")) > 0, "OK", "REGISTER"))
                Case "SyncBookmarks"
                    res.ItemName = "bookmark"
                    res.Items = SyncBookmarks(arg("id"), op)
                Case "DeleteBookmark"
                    res.Text = DeleteBookmark(arg("id"), CLng(arg("bid")))
                Case "GetTranslations", "GetTranslationsMP"
                    res.ItemName = "TransList"
                    res.Items = If(UserNumber(arg("id")) > 0, Translations().Select(Function(t) t.Item1).ToList(), Status("REGISTER"))
                Case "GetTranslation", "GetTranslationMP"
                    Dim t = Translations().FirstOrDefault(Function(x) x.Item1("filename") = arg("filename") OrElse x.Item1("filename") = "SERVER:" & arg("filename"))
                    res.Text = If(UserNumber(arg("id")) = 0, "REGISTER", If(t Is Nothing, "ERROR", File.ReadAllText(t.Item2, Encoding.UTF8)))
                Case "getVersion"
                    Dim version = If(Environment.GetEnvironmentVariable("STUB_VERSION"), "0.0.0.1")
                    Dim ticket = version & "-" & Hash(arg("phone") & "|" & version)
                    If Not TicketVersion(ticket) = version Then AppendLine("tickets.txt", ticket, version, arg("phone"))
                    res.ItemName = "getVersionResult"
                    res.Items = New List(Of Dictionary(Of String, String)) From {
                        New Dictionary(Of String, String) From {{"version", version}, {"size", UpdateFile(ticket, version).Length.ToString()}, {"ticket", ticket}}}
                Case Else
                    Return Reply.Text(Envelope(Sub(w)
                                                   w.WriteStartElement("soap", "Fault", SoapNs)
                                                   w.WriteElementString("faultcode", "soap:Client")
                                                   w.WriteElementString("faultstring", "The stub server has no operation " & op.LocalName)
                                                   w.WriteEndElement()
                                               End Sub), "text/xml; charset=utf-8", 500, "SOAP fault: no operation " & op.LocalName)
            End Select
        End SyncLock
        Dim note = op.LocalName & " -> " & If(res.Text IsNot Nothing, If(res.Text.Length > 40, res.Text.Length & " chars", res.Text), res.Items.Count & " " & res.ItemName)
        Return Reply.Text(Envelope(Sub(w)
                                       w.WriteStartElement(op.LocalName & "Response", ns)
                                       If res.ItemName = "getVersionResult" Then
                                           WriteItem(w, "getVersionResult", res.Items(0))
                                       Else
                                           w.WriteStartElement(op.LocalName & "Result")
                                           If res.Text IsNot Nothing Then w.WriteString(res.Text)
                                           If res.Items IsNot Nothing Then res.Items.ForEach(Sub(it) WriteItem(w, res.ItemName, it))
                                           w.WriteEndElement()
                                       End If
                                       w.WriteEndElement()
                                   End Sub), "text/xml; charset=utf-8", note:=note)
    End Function

    Private Function Envelope(content As Action(Of XmlWriter)) As String
        Dim sb As New StringBuilder()
        Using w = XmlWriter.Create(sb, New XmlWriterSettings With {.OmitXmlDeclaration = True})
            w.WriteStartElement("soap", "Envelope", SoapNs)
            w.WriteAttributeString("xmlns", "xsi", Nothing, "http://www.w3.org/2001/XMLSchema-instance")
            w.WriteAttributeString("xmlns", "xsd", Nothing, "http://www.w3.org/2001/XMLSchema")
            w.WriteStartElement("soap", "Body", SoapNs)
            content(w)
            w.WriteEndElement()
            w.WriteEndElement()
        End Using
        Return "<?xml version=""1.0"" encoding=""utf-8""?>" & sb.ToString()
    End Function

    ''' <summary>One record as an element whose children are its fields, in the record's order.</summary>
    Private Sub WriteItem(w As XmlWriter, name As String, item As Dictionary(Of String, String))
        w.WriteStartElement(name)
        For Each kv In item
            w.WriteElementString(kv.Key, kv.Value)
        Next
        w.WriteEndElement()
    End Sub

    Private Function Status(text As String) As List(Of Dictionary(Of String, String))
        Return New List(Of Dictionary(Of String, String)) From {New Dictionary(Of String, String) From {{"title", text}}}
    End Function

#Region "Bookmarks"
    Private Function BookmarkFile(device As String) As String
        Dim safe = If(device <> "" AndAlso device.All(Function(c) Char.IsLetterOrDigit(c) OrElse c = "-"c OrElse c = "_"c), device, "id-" & Hash(If(device, "")))
        Return StateFile("bookmarks", safe & ".xml")
    End Function

    ''' <summary>Reads the stored bookmarks of a device; nextId is one above any id ever given.</summary>
    Private Function LoadBookmarks(device As String, ByRef nextId As Long) As List(Of Dictionary(Of String, String))
        Dim list As New List(Of Dictionary(Of String, String))
        nextId = 1
        Dim f = BookmarkFile(device)
        If File.Exists(f) Then
            Dim doc As New XmlDocument()
            doc.Load(f)
            nextId = CLng(doc.DocumentElement.GetAttribute("nextid"))
            For Each b As XmlElement In doc.DocumentElement.ChildNodes.OfType(Of XmlElement)()
                list.Add(ReadRecord(b))
            Next
        End If
        Return list
    End Function

    Private Function ReadRecord(e As XmlElement) As Dictionary(Of String, String)
        Dim rec As New Dictionary(Of String, String)
        For Each name In BookmarkFields
            Dim c = e.ChildNodes.OfType(Of XmlElement)().FirstOrDefault(Function(x) x.LocalName = name)
            If c IsNot Nothing Then rec(name) = c.InnerText
        Next
        Return rec
    End Function

    Private Sub SaveBookmarks(device As String, list As List(Of Dictionary(Of String, String)), nextId As Long)
        Using w = XmlWriter.Create(BookmarkFile(device), New XmlWriterSettings With {.Indent = True, .Encoding = New UTF8Encoding(False)})
            w.WriteStartElement("bookmarks")
            w.WriteAttributeString("device", device)
            w.WriteAttributeString("nextid", nextId.ToString())
            list.ForEach(Sub(b) WriteItem(w, "bookmark", b))
            w.WriteEndElement()
        End Using
    End Sub

    ''' <summary>
    ''' Merges the sent bookmarks into the stored ones and answers the stored list. A bookmark with
    ''' an id below 0 is new and gets the next id; one with a known id replaces the stored one unless
    ''' the stored one is newer (timestamp); an unknown id is added under that id.
    ''' </summary>
    Private Function SyncBookmarks(device As String, op As XmlElement) As List(Of Dictionary(Of String, String))
        Dim user = UserNumber(device)
        If user = 0 Then Return Status("REGISTER")
        Dim nextId As Long
        Dim stored = LoadBookmarks(device, nextId)
        Dim bks = op.ChildNodes.OfType(Of XmlElement)().FirstOrDefault(Function(c) c.LocalName = "bks")
        If bks IsNot Nothing Then
            For Each e In bks.ChildNodes.OfType(Of XmlElement)()
                Dim b = ReadRecord(e)
                Dim id As Long = If(b.ContainsKey("id"), CLng(b("id")), -1)
                b("user_id") = user.ToString()
                Dim old = stored.FirstOrDefault(Function(s) CLng(s("id")) = id)
                If id < 0 Then
                    id = nextId
                    stored.Add(b)
                ElseIf old Is Nothing Then
                    stored.Add(b)
                ElseIf Stamp(b) >= Stamp(old) Then
                    stored(stored.IndexOf(old)) = b
                End If
                b("id") = id.ToString()
                nextId = Math.Max(nextId, id + 1)
            Next
        End If
        ' Every answered record carries all fields in the proxy's order.
        stored = stored.Select(Function(b) BookmarkFields.ToDictionary(Function(k) k, Function(k) If(b.ContainsKey(k), b(k), If(k = "timestamp", "0001-01-01T00:00:00", If(k = "longitude" OrElse k = "latitude", "0", ""))))).ToList()
        SaveBookmarks(device, stored, nextId)
        Return stored
    End Function

    Private Function Stamp(b As Dictionary(Of String, String)) As DateTime
        Return If(b.ContainsKey("timestamp"), XmlConvert.ToDateTime(b("timestamp"), XmlDateTimeSerializationMode.Utc), DateTime.MinValue)
    End Function

    Private Function DeleteBookmark(device As String, id As Long) As String
        If UserNumber(device) = 0 Then Return "REGISTER"
        Dim nextId As Long
        Dim stored = LoadBookmarks(device, nextId)
        Dim n = stored.RemoveAll(Function(b) CLng(b("id")) = id)
        SaveBookmarks(device, stored, nextId)
        Return If(n > 0, "OK", "ERROR")
    End Function
#End Region

#Region "Translations and update"
    ''' <summary>
    ''' The translation files in data/translations, each with its list entry built from the root
    ''' element's attributes: title "language vVERSION", text = author, filename = "SERVER:name".
    ''' </summary>
    Private Function Translations() As List(Of Tuple(Of Dictionary(Of String, String), String))
        Dim list As New List(Of Tuple(Of Dictionary(Of String, String), String))
        Dim folder = Path.Combine(Server.BaseDir, "data", "translations")
        If Not Directory.Exists(folder) Then Return list
        For Each fileName In Directory.GetFiles(folder, "*.xml").OrderBy(Function(x) x)
            Dim root As XmlElement
            Try
                Dim doc As New XmlDocument()
                doc.Load(fileName)
                root = doc.DocumentElement
            Catch ex As XmlException
                Server.Log("skipping translation " & fileName & ": " & ex.Message)
                Continue For
            End Try
            Dim name = If(root.GetAttribute("filename") <> "", root.GetAttribute("filename"), Path.GetFileNameWithoutExtension(fileName))
            Dim language = If(root.GetAttribute("language") <> "", root.GetAttribute("language"), name)
            list.Add(Tuple.Create(New Dictionary(Of String, String) From {
                {"title", language & " v" & If(root.GetAttribute("version") <> "", root.GetAttribute("version"), "?")},
                {"text", root.GetAttribute("author")}, {"filename", "SERVER:" & name}}, fileName))
        Next
        Return list
    End Function

    ''' <summary>The version a ticket was given out for, or Nothing.</summary>
    Private Function TicketVersion(ticket As String) As String
        Dim f = StateFile("tickets.txt")
        If Not File.Exists(f) Then Return Nothing
        Return File.ReadAllLines(f).Select(Function(l) l.Split(ControlChars.Tab)).Where(Function(p) p(1) = ticket).Select(Function(p) p(2)).FirstOrDefault()
    End Function

    ''' <summary>
    ''' The generated update file for a ticket: its text, then zero bytes up to 256 KiB, so that its
    ''' paced download (UpdateDownload) shows on the progress bar.
    ''' </summary>
    Private Function UpdateFile(ticket As String, version As String) As Byte()
        Dim data(262143) As Byte
        Encoding.UTF8.GetBytes("ZenvoRo update package (generated by the stub server)" & vbCrLf & "version=" & version & vbCrLf & "ticket=" & ticket & vbCrLf).CopyTo(data, 0)
        Return data
    End Function

    Public Function UpdateDownload(ticket As String) As Reply
        Dim version As String
        SyncLock StateLock
            version = TicketVersion(ticket)
        End SyncLock
        If version Is Nothing Then Return Reply.Text("unknown ticket " & ticket, status:=404, note:="unknown update ticket")
        Return New Reply(200, "application/octet-stream", UpdateFile(ticket, version), "update " & version) With {.Pace = 8192}
    End Function
#End Region
End Module
