''' <summary>
''' Shows the about window: a block of text lines built from a tilde-separated string, plus buttons
''' that close the window, hand control to the owner through events, or start an update check. An
''' update check goes to the version worker, and its answer is compared with the running version. If
''' the user agrees, the download runs with a progress bar while pointer input is swallowed. When
''' the worker reports the package or an error, the text and layout go back to normal, and a
''' received package is started before CloseForUpdate is raised. Layout is recomputed only when the
''' zone hash, which includes the text, changes.
''' </summary>
Public Class AboutZone
    Inherits WindowZone

    Private WithEvents zFeedback As New ButtonZone("feedback", ZoneGUI.Trans.about.feedback)
    Private WithEvents zClose As New ButtonZone("close", ZoneGUI.Trans.general.labels.close)
    Public WithEvents zUpdate As New ButtonZone("update", ZoneGUI.Trans.about.updates)
    Public WithEvents zRegister As New ButtonZone("register", ZoneGUI.Trans.about.register)
    Public WithEvents myVersionWorker As New VersionWorker

    Event AllowDownloads(ByVal d As Boolean)
    Public Event CloseAbout(ByVal sender As AboutZone)
    Public Event CloseForFeedback()
    Public Event CloseForRegister()
    Public Event CloseForUpdate()
    Private gText As New GraphicText(New Point(0, 0), Color.Black, 8, FontStyle.Bold)
    Public Text As String = ""
    Dim version As String = ""

    ''' <summary>
    ''' True from the moment the user accepts an update until the worker reports the package or an
    ''' error; while set, pointer input is ignored and Render reserves a row for the progress bar.
    ''' </summary>
    Dim downloadingCab As Boolean = False
    ''' <summary>
    ''' Added under the name "download" when a download starts and removed by that name when it
    ''' ends.
    ''' </summary>
    Dim WithEvents zProgress As New ProgressZone("download")


    ''' <summary>
    ''' Whether network use is already allowed; once AskForInternet gets a yes it stays True for the
    ''' life of this window.
    ''' </summary>
    Private cfgDownloads As Boolean = True

    Public ReadOnly Property dataSent()
        Get
            Return myVersionWorker.dataSent
        End Get
    End Property
    Public ReadOnly Property dataReceived()
        Get
            Return myVersionWorker.dataReceived
        End Get
    End Property

    ''' <summary>
    ''' Returns True at once when downloads are allowed; otherwise it asks, and only a yes stores
    ''' the permission and raises AllowDownloads(True). A no returns False with no event, and
    ''' nothing here ever raises AllowDownloads(False).
    ''' </summary>
    Private Function AskForInternet()
        If cfgDownloads = True Then
            Return True
        End If
        If MsgBox(ZoneGUI.Trans.general.messages.downloads, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, ZoneGUI.Trans.general.messages.connection) = MsgBoxResult.Yes Then
            cfgDownloads = True
            RaiseEvent AllowDownloads(True)
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Rebuilds the graphic text from Text, one line per tilde-separated piece; for example "a~b~ "
    ''' gives three lines, the last holding a single space so it still takes up a row.
    ''' </summary>
    Private Sub processText()
        gText.Clear()
        Dim lines() = Text.Split("~")
        Dim i As Integer
        For i = 0 To lines.Count - 1
            gText.AddLine(lines(i))
        Next
    End Sub

    ''' <summary>
    ''' Appending Text means any change to the text gives a new hash, so Render lays the window out
    ''' again.
    ''' </summary>
    Public Overrides ReadOnly Property ZoneHash() As String
        Get
            Return MyBase.ZoneHash + Text
        End Get
    End Property

    ''' <summary>
    ''' Builds the tilde-separated text around the given version; marketplace builds stop after the
    ''' fixed first lines, others add the donate and website lines.
    ''' </summary>
    Private Function getAboutText() As String
        Dim _text As String = "ZenvoRo v" + version + "~Copyright (c)2010 Jan Novak~Multitouch API by TouchWorks~ "
        If Helper.isMarketPlace Then
            Return _text
        Else
            Return _text + "~" + ZoneGUI.Trans.about.donate + "~ ~" + ZoneGUI.Trans.about.website + ":~http:\\omm.example~ "
        End If
    End Function

    Public Sub New(ByVal n As String, ByVal vers As String, ByVal downloads As Boolean)
        MyBase.New(n, ZoneGUI.Trans.about.about)
        cfgDownloads = downloads
        version = vers
        Text = getAboutText()

        processText()

        AddZone(zFeedback)
        AddZone(zClose)
        ' Marketplace builds get only feedback and close; Render also skips placing the other two
        ' buttons there.
        If Not Helper.isMarketPlace Then
            AddZone(zUpdate)
            AddZone(zRegister)
        End If
    End Sub

    ''' <summary>
    ''' While a download runs, the press never reaches the base class or its buttons, yet True is
    ''' still returned so the event counts as handled; MouseMove and MouseUp follow the same rule.
    ''' </summary>
    Public Overrides Function MouseDown(ByVal button As Byte, ByVal fingers() As ZenvoRo.MouseState) As Boolean
        If Not downloadingCab Then
            MyBase.MouseDown(button, fingers)
        End If
        Return True
    End Function

    Public Overrides Function MouseMove(ByVal button As Byte, ByVal fingers() As ZenvoRo.MouseState) As Boolean
        If Not downloadingCab Then
            MyBase.MouseMove(button, fingers)
        End If
        Return True
    End Function

    Public Overrides Function MouseUp(ByVal button As Byte, ByVal fingers() As ZenvoRo.MouseState) As Boolean
        If Not downloadingCab Then
            MyBase.MouseUp(button, fingers)
        End If
        Return True
    End Function

    Public Overrides Sub Dispose()
        MyBase.Dispose()
        gText.Dispose()
    End Sub

    Private Sub zClose_Clicked(ByVal sender As ButtonZone) Handles zClose.Clicked
        RaiseEvent CloseAbout(Me)
    End Sub

    ''' <summary>
    ''' Restores the plain text and drops the progress bar so the window can be used again after a
    ''' failed download.
    ''' </summary>
    Private Sub myVersionWorker_DownloadError() Handles myVersionWorker.DownloadError
        MsgBox(ZoneGUI.Trans.about.error)
        downloadingCab = False
        Text = getAboutText()
        processText()
        RemoveZone("download")
    End Sub

    ''' <summary>
    ''' The flag is cleared and the bar removed before the package is started, so the window is back
    ''' in its normal state even if starting it fails.
    ''' </summary>
    Private Sub myVersionWorker_GotCab(ByVal file As String) Handles myVersionWorker.GotCab
        downloadingCab = False
        RemoveZone("download")
        Text = getAboutText()
        processText()
        Dim p As New System.Diagnostics.Process
        p.StartInfo.FileName = file
        Try
            p.Start()
        Catch ex As System.ComponentModel.Win32Exception
            ' Only Windows Mobile installs a .cab; where nothing opens it, the program still closes.
        End Try
        RaiseEvent CloseForUpdate()
    End Sub
    Private Function isFirstGreaterVersion(ByVal va As String, ByVal vb As String) As Boolean
        Dim sa() = va.Split(".")
        Dim sb() = vb.Split(".")
        If sa.Length = sb.Length AndAlso sa.Length = 4 Then
            If CInt(sa(0)) > CInt(sb(0)) Then
                Return True
            ElseIf CInt(sa(0)) < CInt(sb(0)) Then
                Return False
            ElseIf CInt(sa(0)) = CInt(sb(0)) Then
                If CInt(sa(1)) > CInt(sb(1)) Then
                    Return True
                ElseIf CInt(sa(1)) < CInt(sb(1)) Then
                    Return False
                ElseIf CInt(sa(1)) = CInt(sb(1)) Then
                    If CInt(sa(2)) > CInt(sb(2)) Then
                        Return True
                    ElseIf CInt(sa(2)) < CInt(sb(2)) Then
                        Return False
                    ElseIf CInt(sa(2)) = CInt(sb(2)) Then
                        If CInt(sa(3)) > CInt(sb(3)) Then
                            Return True
                        ElseIf CInt(sa(3)) <= CInt(sb(3)) Then
                            Return False
                        End If
                    End If
                End If
            End If
        Else
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' A newer server version asks the user; on yes the download line is appended, the bar is added
    ''' and reset with the reported size as its maximum, and the worker starts the download, whose
    ''' progress and end arrive through the handlers in this class.
    ''' </summary>
    Private Sub myVersionWorker_GotVersionResponse(ByVal vi As ZenvoRo.OMMUpdate.VersionInfo) Handles myVersionWorker.GotVersionResponse
        If isFirstGreaterVersion(vi.version, version) Then
            Dim r As MsgBoxResult
            r = MsgBox(ZoneGUI.Trans.about.newerversion + vbCrLf + vbCrLf + ZoneGUI.Trans.about.install, MsgBoxStyle.YesNo Or MsgBoxStyle.Question)

            If r = MsgBoxResult.Yes Then
                downloadingCab = True
                Text += "~" + ZoneGUI.Trans.about.download
                If zProgress Is Nothing Then
                    zProgress = New ProgressZone("download")
                End If
                AddZone(zProgress)
                processText()
                ' Clearing lastHash forces the next Render to lay out again, which now reserves
                ' the bar's row.
                lastHash = ""
                zProgress.Progress = 0
                zProgress.Maximum = vi.size
                myVersionWorker.DownloadStable(vi)
            End If
        Else
            MsgBox(ZoneGUI.Trans.about.nonewversion, MsgBoxStyle.Information)
        End If

    End Sub
    Private Sub zUpdate_Clicked(ByVal sender As ButtonZone) Handles zUpdate.Clicked
        If AskForInternet() Then
            myVersionWorker.checkVersion(version)
        End If
    End Sub
    ''' <summary>
    ''' Both progress handlers clear lastHash so the next Render redraws the bar with the new
    ''' values.
    ''' </summary>
    Private Sub myVersionWorker_ProgressMax(ByVal max As Long) Handles myVersionWorker.ProgressMax
        lastHash = ""
        zProgress.Maximum = max
    End Sub

    Private Sub myVersionWorker_UpdateProgress(ByVal bytesRead As Long) Handles myVersionWorker.UpdateProgress
        lastHash = ""
        zProgress.Progress = bytesRead
    End Sub

    Private Sub zFeedback_Clicked(ByVal sender As ButtonZone) Handles zFeedback.Clicked
        If AskForInternet() Then
            RaiseEvent CloseForFeedback()
        End If
    End Sub

    Private Sub zRegister_Clicked(ByVal sender As ButtonZone) Handles zRegister.Clicked
        If AskForInternet() Then
            RaiseEvent CloseForRegister()
        End If
    End Sub

    ''' <summary>
    ''' A window over the whole height: the text lines under the title, the download bar under them
    ''' while an update downloads, then the buttons two to a row, updates and register (where this
    ''' build has them) above feedback and close.
    ''' </summary>
    Public Overrides Sub Render(ByRef gr As System.Drawing.Graphics, ByRef bmp As System.Drawing.Bitmap)
        preRender(gr, bmp)
        Zone.Height = GraphicsSize.Height
        centerWindow()
        ' Layout and drawing into the memory bitmap run only when something changed; otherwise the
        ' cached bitmap is just painted.
        If lastHash <> ZoneHash Then
            windowRender(gr, bmp)
            gText.Location = New Point(Zone.X + 5, gTitle.Location.Y + titleSize.Height + 5)
            gText.Render(memGr)
            Dim y As Integer = gText.Location.Y + gText.getSize(gr).Height + 5
            ' Two buttons share a row with 5-pixel margins and a 5-pixel gap; a 200-pixel wide
            ' window gives CInt(92.5) = 92 each, and the right button starts at X+102.
            Dim w As Integer = CInt((Zone.Width - 15) / 2)
            zProgress.Zone = New Rectangle(Zone.X + 5, y, Zone.Width - 10, titleSize.Height \ 2)
            ' The bar's rectangle is always set, but the buttons move down below it only while a
            ' download runs.
            If downloadingCab Then y += zProgress.Zone.Height + 5
            If Not Helper.isMarketPlace Then
                zUpdate.Zone = New Rectangle(Zone.X + 5, y, w, titleSize.Height)
                zRegister.Zone = New Rectangle(Zone.X + 10 + w, y, w, titleSize.Height)
                y += titleSize.Height + 5
            End If
            zFeedback.Zone = New Rectangle(Zone.X + 5, y, w, titleSize.Height)
            zClose.Zone = New Rectangle(Zone.X + 10 + w, y, w, titleSize.Height)
            lastHash = ZoneHash
        End If
        paintMemoryBitmap(gr)
        MyBase.Render(gr, bmp)
    End Sub

End Class
