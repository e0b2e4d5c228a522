''' <summary>
''' A window that shows the about text and buttons for feedback, close, update check and
''' registration. Feedback, registration and update each first call AskForInternet, which asks the
''' user only while downloads are off. An update check goes to myVersionWorker, whose version
''' response may start a download of the newer build, with progress events driving zProgress. When
''' the download arrives the file is launched and CloseForUpdate is raised; when it fails the text
''' is restored. While a download runs, the mouse overrides swallow all input.
''' </summary>
Public Class AboutZone
    Inherits WindowZone

    Private WithEvents zFeedback As New ButtonZone("feedback", Trans.about.feedback)
    Private WithEvents zClose As New ButtonZone("close", Trans.general.labels.close)
    Public WithEvents zUpdate As New ButtonZone("update", Trans.about.updates)
    Public WithEvents zRegister As New ButtonZone("register", Trans.about.register)
    Public WithEvents myVersionWorker As New VersionWorker
    
    ''' <summary>
    ''' Raised only when the user accepts the connection prompt, so the owner can learn that
    ''' downloads are now allowed.
    ''' </summary>
    Public Event AllowDownloads(ByVal d As Boolean)
    Public Event CloseAbout(ByVal sender As AboutZone)
    Public Event CloseForFeedback()
    Public Event CloseForRegister()
    Public Event CloseForUpdate()

    ''' <summary>
    ''' Holds one line per "~"-separated piece of Text and is rebuilt only by processText.
    ''' </summary>
    Private gText As New GraphicText(New Point(0, 0), Color.Black, 8, FontStyle.Bold)
    Public Text As String = ""
    Private version As String = ""

    ''' <summary>
    ''' True from the moment the user accepts an install until GotCab or DownloadError, and blocks
    ''' the base mouse handling for that whole time.
    ''' </summary>
    Private downloadingCab As Boolean = False
    ''' <summary>
    ''' Created up front but added to the window only when a download starts, and removed by its
    ''' zone name "download".
    ''' </summary>
    Private WithEvents zProgress As New ProgressZone("download")

    ' ###############################################################################
    Private cfgDownloads As Boolean = True

    ''' <summary>
    ''' Both counters pass straight through from the version worker and return Object, since they
    ''' declare no type.
    ''' </summary>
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
    ''' Returns True at once when downloads are allowed. Otherwise the user is asked, and a yes sets
    ''' cfgDownloads so later calls skip the prompt. The result is a boxed Boolean that callers test
    ''' with If.
    ''' </summary>
    Private Function AskForInternet() As Object
        If cfgDownloads Then Return True

        If MsgBox(Trans.general.messages.downloads, vbYesNo Or vbQuestion, Trans.general.messages.connection) = vbYes Then
            cfgDownloads = True
            RaiseEvent AllowDownloads(True)

            Return True
        End If

        Return False
    End Function

    ''' <summary>
    ''' Splits Text on "~" into lines, so "a~ ~b" gives three lines: "a", a single space that shows
    ''' as a blank line, and "b". An empty Text still gives one empty line.
    ''' </summary>
    Private Sub processText()
        gText.Clear()

        Dim i As Integer

        Dim t() As String
        t = Text.Split(New Char() {"~"c})

        For i = 0 To t.Count - 1
            gText.AddLine(t(i))
        Next
    End Sub

    ''' <summary>
    ''' Appends Text so the hash changes whenever the shown text changes.
    ''' </summary>
    Public Overrides ReadOnly Property ZoneHash() As String
        Get
            Return MyBase.ZoneHash() & Me.Text
        End Get
    End Property

    ''' <summary>
    ''' Each "~ ~" in the result makes a blank line between sections once processText splits it.
    ''' </summary>
    Private Function getAboutText() As String
        Return "ZenvoRo v" + version + "~" + _
            "Copyright (c)2010 Alex Sample~ ~" + _
            Trans.about.donate + "~ ~" + _
            Trans.about.website + ":~http:\\omm.example~ "
    End Function

    Sub New(ByVal n As String, ByVal vers As String, ByVal downloads As Boolean)
        MyBase.New(n, Trans.about.about)

        ' The version must be stored before getAboutText runs, because the text embeds it.
        cfgDownloads = downloads

        version = vers

        Text = getAboutText()
        processText()

        AddZone(zFeedback)
        AddZone(zClose)
        AddZone(zUpdate)
        AddZone(zRegister)
    End Sub

    ''' <summary>
    ''' Always returns True, so the event counts as handled even when a download has kept the base
    ''' class from seeing it.
    ''' </summary>
    Public Overrides Function MouseDown(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        If Not downloadingCab Then MyBase.MouseDown(button, fingers)

        Return True
    End Function

    Public Overrides Function MouseMove(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        If Not downloadingCab Then MyBase.MouseMove(button, fingers)
        Return True
    End Function

    Public Overrides Function MouseUp(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        If Not downloadingCab Then MyBase.MouseUp(button, fingers)
        Return True
    End Function

    Public Overrides Sub Dispose()
        MyBase.Dispose()

        gText.Dispose()
    End Sub

    ' ###############################################################################
    Private Sub zClose_Clicked(ByVal sender As ButtonZone) Handles zClose.Clicked
        RaiseEvent CloseAbout(Me)
    End Sub

    Private Sub myVersionWorker_DownloadError() Handles myVersionWorker.DownloadError
        MsgBox(Trans.about.error)
        downloadingCab = False

        ' Rebuilds the text from scratch, which drops the download line that was appended when the
        ' download started.
        Text = getAboutText()
        processText()

        RemoveZone("download")
    End Sub

    Private Sub myVersionWorker_GotCab(ByVal file As String) Handles myVersionWorker.GotCab
        downloadingCab = False

        RemoveZone("download")

        Text = getAboutText()
        processText()

        ' Opens the downloaded file by its path through Process, then asks the owner to close for
        ' the update.
        Dim p As New Process
        p.StartInfo.FileName = file
        p.Start()
        RaiseEvent CloseForUpdate()
    End Sub

    ''' <summary>
    ''' Compares the strings as System.Version values, so "1.2.10" is newer than "1.2.9". If either
    ''' fails to parse (a single part such as "3" throws), any difference counts as newer.
    ''' </summary>
    Private Function IsNewerVersion(ByVal remote As String, ByVal local As String) As Boolean
        Try
            Return New Version(remote).CompareTo(New Version(local)) > 0
        Catch
            Return remote <> local
        End Try
    End Function

    Private Sub myVersionWorker_GotVersionResponse(ByVal vi As ZenvoRo.OMMUpdate.VersionInfo) Handles myVersionWorker.GotVersionResponse
        If IsNewerVersion(vi.version, version) Then
            Dim r As MsgBoxResult = MsgBox("Newer version available!" + vbNewLine + vbNewLine + Trans.about.install, vbYesNo Or vbQuestion, "Stable Build")
            If r = vbYes Then
                ' Order matters: the flag blocks input, the appended line and the progress zone
                ' show the state, and only then does the download start with progress at 0 and the
                ' maximum taken from vi.size.
                downloadingCab = True

                Text += "~" + Trans.about.download

                If zProgress Is Nothing Then
                    zProgress = New ProgressZone("download")
                End If
                AddZone(zProgress)
                processText()

                lastHash = ""
                zProgress.Progress = 0
                zProgress.Maximum = vi.size

                myVersionWorker.DownloadStable(vi)
            End If
        Else
            MsgBox("You've got the latest version!", vbInformation)
        End If
    End Sub

    Private Sub zUpdate_Clicked(ByVal sender As ButtonZone) Handles zUpdate.Clicked
        If AskForInternet() Then
            myVersionWorker.checkVersion(version)
        End If
    End Sub

    ''' <summary>
    ''' The progress handlers assume zProgress exists, which holds because it is only ever replaced
    ''' when Nothing.
    ''' </summary>
    Private Sub myVersionWorker_ProgressMax(ByVal max As Long) Handles myVersionWorker.ProgressMax
        lastHash = ""
        zProgress.Maximum = max
    End Sub

    Private Sub myVersionWorker_UpdateProgress(ByVal bytesRead As Long) Handles myVersionWorker.UpdateProgress
        lastHash = ""
        zProgress.Progress = bytesRead
    End Sub

    ''' <summary>
    ''' Feedback and registration only raise their close events after the user has allowed
    ''' connections.
    ''' </summary>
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
End Class
