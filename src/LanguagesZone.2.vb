Imports ZenvoRo.Translation
Imports ZenvoRo.OMMFriends

''' <summary>
''' This window lists the translation files in the languages folder and, after Update, the server's
''' translations. A chosen entry becomes languages/default.xml.
''' </summary>
Public Class LanguagesZone
    Inherits WindowZone

    Private WithEvents zList As New ListZone("llist")
    Private WithEvents zClose As New ButtonZone("lbtnclose", ZoneGUI.Trans.general.labels.close)
    Private WithEvents zUpdate As New ButtonZone("lbtnupdate", ZoneGUI.Trans.general.labels.update)

    Private lngList As New List(Of translation)
    Private lList As String()
    Private selected As String = ""

    Public Event LanguagesClosed()

    Public Sub New(n As String)
        MyBase.New(n, ZoneGUI.Trans.languages.languages)

        ' Every file in the languages folder is parsed as translation XML. The version's comma is
        ' replaced by a dot, so the title reads like "English v1.2" whatever the decimal
        ' separator.
        lList = IO.Directory.GetFiles(IO.Path.Combine(Helper.ApplicationData, "languages"))
        For Each Filename As String In lList
            Dim t As translation
            Using reader As New IO.StreamReader(Filename)
                t = translation.FromXml(reader.ReadToEnd)
            End Using
            lngList.Add(t)
            Dim tl As New TransList
            tl.title = t.language & " v" & t.version.ToString.Replace(",", ".")
            tl.text = t.author
            tl.filename = Filename
            zList.Add(tl.title, tl.text, False, tl.filename)
            localtl.Add(tl)
        Next

        AddZone(zList)
        AddZone(zClose)
        AddZone(zUpdate)

        selected = selected
    End Sub

    Public Overrides Property GraphicsSize() As System.Drawing.Size
        Get
            Return MyBase.GraphicsSize
        End Get
        Set(ByVal value As System.Drawing.Size)
            MyBase.GraphicsSize = value
            ' Resizing rebuilds the list from localtl and then servertl.
            updateControl()
        End Set
    End Property

    Public Overrides Sub Render(ByRef gr As System.Drawing.Graphics, ByRef bmp As System.Drawing.Bitmap)
        preRender(gr, bmp)
        Zone.Height = GraphicsSize.Height

        centerWindow()

        If lastHash <> ZoneHash Then
            windowRender(gr, bmp)

            zList.Zone.Y = gTitle.Location.Y + titleSize.Height + 5
            zList.Zone.X = Zone.Location.X + 5
            zList.Zone.Width = Zone.Width - 10
            ' The list leaves room below it for one row of buttons of title height: Update in the
            ' left half, Close in the right half.
            zList.Zone.Height = Zone.Height - zList.Zone.Y - titleSize.Height - 15

            zUpdate.Zone.Width = zList.Zone.Width / 2 - 5
            zUpdate.Zone.Height = titleSize.Height
            zUpdate.Zone.Y = zList.Zone.Y + zList.Zone.Height + 5
            zUpdate.Zone.X = zList.Zone.X

            ' Rectangle is a structure, so this copies it, and moving zClose does not move
            ' zUpdate.
            zClose.Zone = zUpdate.Zone
            zClose.Zone.X = zUpdate.Zone.X + zUpdate.Zone.Width + 5

            lastHash = ZoneHash
        End If

        paintMemoryBitmap(gr)

        MyBase.Render(gr, bmp)
    End Sub

    ''' <summary>
    ''' Every input handler returns True, so input stops at this window.
    ''' </summary>
    Public Overrides Function MouseDown(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        MyBase.MouseDown(button, fingers)
        Return True
    End Function

    Public Overrides Function MouseMove(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        MyBase.MouseMove(button, fingers)
        Return True
    End Function

    Public Overrides Function MouseUp(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean

        ' A tap outside the context menu, or one the base class did not handle, closes the menu.
        Dim c As ContextMenuZone = GetZone("langscontext")
        If Not c Is Nothing Then
            If Not c.Zone.Contains(fingers(button).Position) Then
                hideContextMenu()
            End If
        End If

        If Not MyBase.MouseUp(button, fingers) Then
            hideContextMenu()
        End If

        Return True
    End Function

    Public Overrides Function DoubleClick(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        Return True
    End Function

    Public Overrides Function KeyDown(key As System.Windows.Forms.Keys) As Boolean
        Return True
    End Function

    Private Sub updateControl()
        zList.Clear()
        For Each t In localtl
            zList.Add(t.title, t.text, False, t.filename)
        Next

        For Each t In servertl
            zList.Add(t.title, t.text, False, t.filename)
        Next

    End Sub

    Private Sub hideContextMenu()
        Dim c As ContextMenuZone = GetZone("langscontext")
        If Not c Is Nothing Then
            RemoveZone(c.Name)
            ImmediateRedrawRequest()
        End If
    End Sub

    Private Sub showContextMenu(entry As String)
        hideContextMenu()
        Dim c As New ContextMenuZone("langscontext")
        AddHandler c.MenuClicked, AddressOf menuClicked

        c.Owner = entry
        c.AddMenu("langssel", ZoneGUI.Trans.general.labels.select)
        ' Entries containing "SERVER:" come from the server list and also get an Update item.
        ' Other entries are local file paths.
        If entry.IndexOf("SERVER:") >= 0 Then
            c.AddMenu("langsupd", ZoneGUI.Trans.general.labels.update)
        End If

        AddZone(c)
        ImmediateRedrawRequest()
    End Sub

    Private Function downloadTranslation(entry As String) As translation
        Dim xml As String = omm.GetTranslation(Helper.GetDeviceID, entry)
        ' The exception is caught by the callers, which then show the error box as well. The user
        ' therefore sees both messages.
        If xml = "REGISTER" Then
            MsgBox(ZoneGUI.Trans.general.messages.register, MsgBoxStyle.Exclamation, ZoneGUI.Trans.languages.languages)
            Throw New IO.FileNotFoundException
        End If

        Dim t As translation = translation.FromXml(xml)
        Dim Filename As String = languageFile(t.filename)

        ' The download replaces any file of the same name. The local list is then reloaded from
        ' disk.
        If IO.File.Exists(Filename) Then
            IO.File.Delete(Filename)
        End If

        Dim writer As New IO.StreamWriter(Filename)
        writer.Write(t.Xml)
        writer.Flush()
        writer.Close()

        lList = IO.Directory.GetFiles(IO.Path.Combine(Helper.ApplicationData, "languages"))

        localtl.Clear()
        lngList.Clear()

        For Each Filename In lList
            Dim trans As translation
            Using reader As New IO.StreamReader(Filename)
                trans = translation.FromXml(reader.ReadToEnd)
            End Using
            lngList.Add(trans)
            Dim tl As New TransList
            tl.title = trans.language & " v" & trans.version.ToString.Replace(",", ".")
            tl.text = trans.author
            tl.filename = Filename
            localtl.Add(tl)
        Next

        updateControl()
        RedrawRequest()

        Return t
    End Function

    Private Sub menuClicked(id As String, entry As String)
        If id = "langssel" Then
            Dim t As translation
            If entry.IndexOf("SERVER:") >= 0 Then

                Try
                    t = downloadTranslation(entry)
                Catch ex As Exception
                    MsgBox(ZoneGUI.Trans.general.messages.error, MsgBoxStyle.Critical, ZoneGUI.Trans.languages.languages)
                    t = Nothing
                End Try

            Else

                Dim reader As New IO.StreamReader(entry)
                t = translation.FromXml(reader.ReadToEnd)
                reader.Close()

            End If

            If Not t Is Nothing Then

                Dim Origin As String
                Dim SaveAsDefault As String
                Dim NewTodefault As String

                ' The active translation lives in default.xml. It is moved back to its own file
                ' name unless that file already exists, in which case default.xml is deleted.
                ' default.xml must be vacated before the chosen file is moved onto it. The chosen
                ' file then leaves its own name, and the change needs a restart.
                Origin = IO.Path.Combine(Helper.ApplicationData, IO.Path.Combine("languages", "default.xml"))
                SaveAsDefault = languageFile(ZoneGUI.Trans.filename)
                NewTodefault = languageFile(t.filename)
                If IO.File.Exists(SaveAsDefault) Then
                    IO.File.Delete(Origin)
                Else
                    IO.File.Move(Origin, SaveAsDefault)
                End If

                IO.File.Move(NewTodefault, Origin)

                Trans = t

                MsgBox(Trans.languages.messages.restart, MsgBoxStyle.Information, ZoneGUI.Trans.languages.languages)
            End If
        End If

        If id = "langsupd" Then
            Try
                downloadTranslation(entry)
            Catch ex As Exception
                MsgBox(ZoneGUI.Trans.general.messages.error, MsgBoxStyle.Critical, ZoneGUI.Trans.languages.languages)
            End Try
        End If

        hideContextMenu()
    End Sub

    Private Function languageFile(ByVal name As String) As String
        ' GetFileName keeps only the last path part, so the file always lands in the languages
        ' folder with ".xml" appended.
        Return IO.Path.Combine(Helper.ApplicationData, IO.Path.Combine("languages", IO.Path.GetFileName(name) & ".xml"))
    End Function

    Private Sub zClose_Clicked(ByVal sender As ButtonZone) Handles zClose.Clicked
        RaiseEvent LanguagesClosed()
    End Sub

    Private Sub zList_Clicked(ByVal entry As Object) Handles zList.Clicked
        ' The entry tag is a file path or a server entry; empty tags open no menu.
        If entry Is Nothing Then
            Return
        End If

        Dim e As String = CType(entry, String)
        If e = "" Then
            Return
        End If

        showContextMenu(e)
    End Sub

    Private omm As New OMMFriends.Main()
    Private loaded As Boolean = False
    Private localtl As New List(Of TransList)
    Private servertl As New List(Of TransList)

    Private Sub zUpdate_Clicked(ByVal sender As ButtonZone) Handles zUpdate.Clicked
        Dim tl As TransList()
        Dim t As TransList

        Try
            tl = omm.GetTranslations(Helper.GetDeviceID())
            ' An empty server reply fails on tl(0) and ends in the error box. Server entries are
            ' added once per window; later Update clicks change nothing.
            If tl(0).title <> "REGISTER" Then
                If Not loaded Then
                    For Each t In tl
                        zList.Add(t.title, t.text, False, t.filename)
                        servertl.Add(t)
                    Next
                    loaded = True
                    RedrawRequest()
                End If
            Else
                MsgBox(ZoneGUI.Trans.general.messages.register, MsgBoxStyle.Exclamation, ZoneGUI.Trans.languages.languages)
            End If
        Catch ex As Exception
            MsgBox(ZoneGUI.Trans.general.messages.error, MsgBoxStyle.Critical, ZoneGUI.Trans.languages.languages)
        End Try
    End Sub

End Class
