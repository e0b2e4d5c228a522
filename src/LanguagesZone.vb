Public Class LanguagesZone
    Inherits WindowZone

    ''' <summary>
    ''' Row items are keys: a full file path for an installed translation, or the name the service
    ''' returned for a server one. Keys containing SERVER: are treated as server entries.
    ''' </summary>
    Private WithEvents zList As New ListZone("llist")
    Private WithEvents zClose As New ButtonZone("lbtnclose", Trans.general.labels.close)
    Private WithEvents zUpdate As New ButtonZone("lbtnupdate", Trans.general.labels.update)
    ''' <summary>
    ''' lList holds the file paths found in the languages folder, and lngList holds the translations
    ''' parsed from them in the same order.
    ''' </summary>
    Private lList As String()
    Private lngList As New List(Of Translation.translation)
    Private selected As String = ""
    Private omm As New OMMFriends.Main
    ''' <summary>
    ''' loaded becomes True once the server list has been added, so later Update clicks do not add
    ''' it again.
    ''' </summary>
    Private loaded As Boolean = False
    ''' <summary>
    ''' updateControl rebuilds the rows from these two lists, with the local rows first.
    ''' </summary>
    Private localtl As New List(Of OMMFriends.TransList)
    Private servertl As New List(Of OMMFriends.TransList)

    Public Sub New(ByVal n As String)
        MyBase.New(n, Trans.languages.languages)

        ' Every file in the languages folder is parsed as a translation. Each row title is the
        ' language and version, with a comma decimal separator turned into a dot, so version 1,5
        ' shows as v1.5.
        Me.rescanLocal()
        Me.updateControl()

        Me.AddZone(Me.zList)
        Me.AddZone(Me.zClose)
        Me.AddZone(Me.zUpdate)
      
        Me.selected = Me.selected


    End Sub

    Public Overrides Property GraphicsSize() As System.Drawing.Size
        Get
            Return MyBase.GraphicsSize
        End Get
        Set(ByVal value As Drawing.Size)
            ' A size change rebuilds the list rows from localtl and servertl.
            MyBase.GraphicsSize = value
            Me.updateControl()
        End Set
    End Property

    Public Overrides Sub Render(ByRef gr As System.Drawing.Graphics, ByRef bmp As System.Drawing.Bitmap)
        Me.preRender(gr, bmp)
        Me.Zone.Height = Me.GraphicsSize.Height
        Me.centerWindow()
        ' Layout is recomputed only when the zone hash has changed since the last render.
        If (Me.lastHash <> Me.ZoneHash) Then

            Me.windowRender(gr, bmp)

            Me.zList.Zone.Y = Me.gTitle.Location.Y + Me.titleSize.Height + 5
            Me.zList.Zone.X = Me.Zone.Location.X + 5
            Me.zList.Zone.Width = Me.Zone.Width - 10
            ' The list fills the space below the title and leaves one title height plus margins at
            ' the bottom for the button row.
            Me.zList.Zone.Height = Me.Zone.Height - Me.zList.Zone.Y - Me.titleSize.Height - 15

            ' The two buttons share the list width. With a 200 pixel list each button is 95 wide,
            ' and Close starts 100 pixels right of Update.
            Me.zUpdate.Zone.Width = Me.zList.Zone.Width / 2 - 5
            Me.zUpdate.Zone.Height = Me.titleSize.Height
            Me.zUpdate.Zone.Y = Me.zList.Zone.Y + Me.zList.Zone.Height + 5
            Me.zUpdate.Zone.X = Me.zList.Zone.X

            ' Rectangle is a structure, so Close gets a copy of Update's zone and moving it leaves
            ' Update in place.
            Me.zClose.Zone = Me.zUpdate.Zone
            Me.zClose.Zone.X = Me.zUpdate.Zone.X + Me.zUpdate.Zone.Width + 5

            Me.lastHash = Me.ZoneHash
        End If

        Me.paintMemoryBitmap(gr)
        MyBase.Render(gr, bmp)
    End Sub

    Public Overrides Function MouseDown(ByVal button As Byte, ByVal fingers() As ZenvoRo.MouseState) As Boolean
        MyBase.MouseDown(button, fingers)
        Return True
    End Function
    Public Overrides Function MouseMove(ByVal button As Byte, ByVal fingers() As ZenvoRo.MouseState) As Boolean
        MyBase.MouseMove(button, fingers)
        Return True
    End Function

    Public Overrides Function MouseUp(ByVal button As Byte, ByVal fingers() As ZenvoRo.MouseState) As Boolean
        Dim context As ContextMenuZone = Me.GetZone("langscontext")
        ' A tap outside an open context menu, or one that no child zone handled, closes the menu.
        If Not context Is Nothing AndAlso Not context.Zone.Contains(fingers(button).Position) Then
            Me.hideContextMenu()
        End If
        If Not (MyBase.MouseUp(button, fingers)) Then
            Me.hideContextMenu()
        End If
        Return True
    End Function
    Public Overrides Function DoubleClick(ByVal button As Byte, ByVal fingers() As ZenvoRo.MouseState) As Boolean

        ' Double clicks and keys are reported as handled without any action.
        Return True
    End Function
    Public Overrides Function KeyDown(ByVal key As Windows.Forms.Keys) As Boolean
        Return True
    End Function


    Private Sub updateControl()
        Me.zList.Clear()
        For Each li In Me.localtl
            Me.zList.Add(li.title, li.text, False, li.filename)
        Next
        For Each li In Me.servertl
            Me.zList.Add(li.title, li.text, False, li.filename)
        Next
    End Sub

    Private Sub rescanLocal()
        Me.lList = IO.Directory.GetFiles(IO.Path.Combine(Helper.ApplicationData, "languages"))
        Me.localtl.Clear()
        Me.lngList.Clear()
        For Each l In Me.lList
            Dim tr As Translation.translation
            Using sr As New IO.StreamReader(l)
                tr = Translation.translation.FromXml(sr.ReadToEnd)
            End Using
            Me.lngList.Add(tr)
            Dim it As New OMMFriends.TransList
            it.title = tr.language + " v" + tr.version.ToString.Replace(",", ".")
            it.text = tr.author
            it.filename = l
            Me.localtl.Add(it)
        Next
    End Sub

    Private Sub hideContextMenu()
        Dim context As ContextMenuZone = Me.GetZone("langscontext")
        If Not context Is Nothing Then
            Me.RemoveZone(context.Name)
            Me.ImmediateRedrawRequest()
        End If
    End Sub
    ''' <summary>
    ''' Any open menu is replaced. Select is always offered, while Update is offered only for server
    ''' entries.
    ''' </summary>
    Private Sub showContextMenu(ByVal entry As String)
        Me.hideContextMenu()
        Dim context As New ContextMenuZone("langscontext")
        AddHandler context.MenuClicked, AddressOf menuClicked
        context.Owner = entry
        context.AddMenu("langssel", Trans.general.labels.select)
        If (entry.IndexOf("SERVER:") >= 0) Then
            context.AddMenu("langsupd", Trans.general.labels.update)
        End If
        Me.AddZone(context)
        Me.ImmediateRedrawRequest()
    End Sub

    Private Function downloadTranslation(ByVal entry As String) As Translation.translation

        Dim retdata = ""
        ' Marketplace builds use their own service call; both calls send the device ID.
        If Helper.isMarketPlace Then
            retdata = Me.omm.GetTranslationMP(Helper.GetDeviceID, entry)
        Else
            retdata = Me.omm.GetTranslation(Helper.GetDeviceID, entry)
        End If

        ' A REGISTER reply shows the registration message and then throws, so the caller's handler
        ' also shows its generic error.
        If retdata = "REGISTER" Then
            MsgBox(Trans.general.messages.register, MsgBoxStyle.Exclamation, Trans.languages.languages)
            Throw New IO.FileNotFoundException
        End If

        Dim lng As Translation.translation = Translation.translation.FromXml(retdata)
        ' The returned name must be non-empty and a bare file name with no folder part. Otherwise
        ' IOException is raised before anything is written, so the write stays inside the
        ' languages folder.
        If lng.filename Is Nothing OrElse lng.filename = "" OrElse lng.filename <> IO.Path.GetFileName(lng.filename) Then
            Throw New IO.IOException
        End If
        Dim fn As String = IO.Path.Combine(Helper.ApplicationData, IO.Path.Combine("languages", lng.filename + ".xml"))
        If IO.File.Exists(fn) Then IO.File.Delete(fn)
        Dim sw As New IO.StreamWriter(fn)
        sw.Write(lng.Xml)
        sw.Flush()
        sw.Close()


        ' The folder is rescanned so the new file appears among the installed rows. servertl is
        ' kept, so the server rows stay listed.
        Me.rescanLocal()


        Me.updateControl()
        Me.RedrawRequest()
        Return lng


    End Function
    Private Sub menuClicked(ByVal id As String, ByVal entry As String)
        If (id = "langssel") Then
            Dim newTrans As Translation.translation
            ' Server entries are downloaded first. A failed download shows an error and leaves
            ' newTrans Nothing, which skips the rest.
            If entry.IndexOf("SERVER:") >= 0 Then
                Try
                    newTrans = downloadTranslation(entry)
                Catch ex As Exception
                    MsgBox(Trans.general.messages.error, MsgBoxStyle.Critical, Trans.languages.languages)
                    newTrans = Nothing
                End Try
            Else
                Using sr As New IO.StreamReader(entry)
                    newTrans = Translation.translation.FromXml(sr.ReadToEnd)
                End Using
            End If
            ' Translations whose ommversion is below 1.5 are refused.
            If Not newTrans Is Nothing AndAlso (newTrans.ommversion < 1.5) Then
                newTrans = Nothing
                MsgBox(Trans.languages.messages.oldversion, MsgBoxStyle.Exclamation, Trans.languages.languages)
            End If
            If Not newTrans Is Nothing Then

                ' default.xml holds the active translation. If the current translation's named
                ' file already exists, default.xml is deleted; otherwise it is renamed to that
                ' name so it is kept. The chosen file then becomes default.xml. For example, if
                ' the current file name is english and german is chosen and english.xml exists,
                ' default.xml is deleted and german.xml is renamed to default.xml.
                Dim fnoldd As String = IO.Path.Combine(Helper.ApplicationData, IO.Path.Combine("languages", "default.xml"))
                Dim fnnewd As String = ""
                Dim fnoldu As String = IO.Path.Combine(Helper.ApplicationData, IO.Path.Combine("languages", Trans.filename + ".xml"))
                fnnewd = IO.Path.Combine(Helper.ApplicationData, IO.Path.Combine("languages", newTrans.filename + ".xml"))

                If IO.File.Exists(fnoldu) Then IO.File.Delete(fnoldd) Else IO.File.Move(fnoldd, fnoldu)
                IO.File.Move(fnnewd, fnoldd)
                Me.rescanLocal()
                Me.updateControl()
                Me.RedrawRequest()
                ' The new translation takes effect at once, so the restart message already uses
                ' its wording.
                Trans = newTrans


                MsgBox(Trans.languages.messages.restart, MsgBoxStyle.Information, Trans.languages.languages)
            End If
        End If
        ' Update only downloads the file and installs it under its own name; the active
        ' default.xml is left unchanged.
        If (id = "langsupd") Then
            Try
                downloadTranslation(entry)
            Catch ex As Exception
                MsgBox(Trans.general.messages.error, MsgBoxStyle.Critical, Trans.languages.languages)
            End Try
        End If
        Me.hideContextMenu()
    End Sub


    Private Sub zClose_Clicked(ByVal sender As ButtonZone) Handles zClose.Clicked
        ' Closing is left to whatever handles LanguagesClosed.
        RaiseEvent LanguagesClosed()
    End Sub

    Private Sub zList_Clicked(ByVal entry As Object) Handles zList.Clicked
        ' Clicking a row opens its context menu for the row's key; a missing or empty key does
        ' nothing.
        If Not entry Is Nothing Then
            Dim s As String = entry
            If (s <> "") Then
                Me.showContextMenu(s)
            End If
        End If
    End Sub


    Private Sub zUpdate_Clicked(ByVal sender As ButtonZone) Handles zUpdate.Clicked

        Dim transl As OMMFriends.TransList()
        Try
            If Helper.isMarketPlace Then
                transl = Me.omm.GetTranslationsMP(Helper.GetDeviceID)
            Else
                transl = Me.omm.GetTranslations(Helper.GetDeviceID)
            End If
            ' The service signals that registration is needed through a first entry titled
            ' REGISTER. Any exception from the call or from this check shows the generic error.
            If transl(0).title <> "REGISTER" Then
                If Not Me.loaded Then
                    For Each it In transl
                        Me.zList.Add(it.title, it.text, False, it.filename)
                        Me.servertl.Add(it)
                    Next
                    Me.loaded = True
                    Me.RedrawRequest()
                End If
            Else
                MsgBox(Trans.general.messages.register, MsgBoxStyle.Exclamation, Trans.languages.languages)
            End If
        Catch ex As Exception

            MsgBox(Trans.general.messages.error, MsgBoxStyle.Critical, Trans.languages.languages)
        End Try
    End Sub

    Public Event LanguagesClosed()
End Class
