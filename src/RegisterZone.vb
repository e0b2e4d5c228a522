Public Class RegisterZone
    Inherits WindowZone
    Private textEmail As AutoTextZone
    Private WithEvents zClose As New ButtonZone("rbtnclose", Trans.general.labels.close)
    Private WithEvents zRegister As New ButtonZone("rbtnregister", Trans.register.register)
    Private gStatus As New GraphicText(New Point(0, 0), Color.Black, 8, FontStyle.Regular)
    Public Event RegisterClosed()
    ''' <summary>
    ''' Client for the online service. Its Register reply is compared with "OK" in
    ''' zRegister_Clicked.
    ''' </summary>
    Private omm As New OMMFriends.Main
    ''' <summary>
    ''' Both gps and version are sent unchanged in the register request.
    ''' </summary>
    Public gps As Boolean = False
    Public version As String = ""
    ''' <summary>
    ''' Settings store used to prefill the address field and to save the address after a reply.
    ''' </summary>
    Private cfg As FileAccess = FileAccess.getInstance

    Public Sub New(ByVal n As String)
        MyBase.New(n, Trans.register.register)

        textEmail = New AutoTextZone("remail", "")
        textEmail.Label = Trans.register.email

        ' A saved address becomes the field's default text; with none saved, the field starts
        ' empty.
        If cfg.Load("email") <> "" Then
            textEmail.defaultText = cfg.Load("email")
        End If

        AddZone(textEmail)
        AddZone(zClose)
        AddZone(zRegister)
    End Sub

    Public Overrides Sub Render(ByRef gr As System.Drawing.Graphics, ByRef bmp As System.Drawing.Bitmap)
        preRender(gr, bmp)
        Zone.Height = GraphicsSize.Height
        centerWindow()
        ' Layout is recomputed only when the zone hash changed since the last pass, while the
        ' saved window image and status text are painted every time.
        If lastHash <> ZoneHash Then
            windowRender(gr, bmp)
            textEmail.Zone.Y = gTitle.Location.Y + titleSize.Height + 5
            textEmail.Zone.Width = Zone.Width - 10
            textEmail.Zone.X = Zone.Location.X + 5
            textEmail.Render(gr, bmp)
            ' The two buttons split the field width with a 5-pixel gap: a 205-pixel field
            ' gives two 100-pixel buttons, with Close starting 105 pixels to the right of
            ' Register.
            zRegister.Zone.Width = CInt((textEmail.Zone.Width - 5) / 2)
            zRegister.Zone.Height = titleSize.Height
            zRegister.Zone.Y = textEmail.Zone.Y + textEmail.Zone.Height + 5
            zRegister.Zone.X = textEmail.Zone.X
            ' Rectangle is a structure, so this copies Register's bounds, and moving X
            ' afterwards leaves Register in place.
            zClose.Zone = zRegister.Zone
            zClose.Zone.X = zRegister.Zone.X + zRegister.Zone.Width + 5
            gStatus.Location.X = textEmail.Zone.X
            gStatus.Location.Y = zClose.Zone.Y + zClose.Zone.Height + 5
            ' The information text is wrapped to the field width below the buttons. gStatus is
            ' drawn after the memory bitmap, so it sits on top.
            gStatus.wordWrapText(gr, Trans.register.newinfo, textEmail.Zone.Width)
            lastHash = ZoneHash
        End If
        paintMemoryBitmap(gr)
        gStatus.Render(gr)
        MyBase.Render(gr, bmp)
    End Sub

#Region "Mouse events"
    Public Overrides Function MouseDown(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        MyBase.MouseDown(button, fingers)
        Return True
    End Function
    Public Overrides Function MouseMove(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        MyBase.MouseMove(button, fingers)
        Return True
    End Function
    Public Overrides Function MouseUp(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        MyBase.MouseUp(button, fingers)
        Return True
    End Function
    ''' <summary>
    ''' Keys and double clicks are swallowed without reaching the base window.
    ''' </summary>
    Public Overrides Function KeyDown(ByVal key As System.Windows.Forms.Keys) As Boolean
        Return True
    End Function
    Public Overrides Function DoubleClick(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        Return True
    End Function
#End Region

#Region "ButtonEvents"
    Private Sub zClose_Clicked(ByVal sender As ButtonZone) Handles zClose.Clicked
        RaiseEvent RegisterClosed()
    End Sub
    Private Sub zRegister_Clicked(ByVal sender As ButtonZone) Handles zRegister.Clicked
        Dim email As String = textEmail.getText
        If email <> "" AndAlso email.IndexOf("@") > 0 AndAlso email.IndexOf(".", email.IndexOf("@")) > email.IndexOf("@") Then
            Try
                ' The device ID and the window bitmap size go with the request. Only an exact
                ' "OK" reply thanks the user and closes the window; any other reply keeps it
                ' open with an error.
                If omm.Register(email, Helper.GetDeviceID, memBmp.Width, memBmp.Height, gps, version) = "OK" Then
                    MsgBox(Trans.register.messages.thanks, MsgBoxStyle.Information, Trans.register.register)
                    RaiseEvent RegisterClosed()
                Else
                    MsgBox(Trans.general.messages.error, MsgBoxStyle.Critical, Trans.register.register)
                End If
                ' The address is saved after any reply, but not when the request throws,
                ' because the exception skips this line.
                cfg.Save("email", email)
            Catch ex As Exception
                MsgBox(Trans.general.messages.error, MsgBoxStyle.Critical, Trans.register.register)
            End Try
        Else
            MsgBox(Trans.register.messages.invalid, MsgBoxStyle.Critical, Trans.register.register)
        End If
    End Sub

#End Region

#Region "Disposal"
    Public Overrides Sub Dispose()
        MyBase.Dispose()
        gStatus.Dispose()
    End Sub
#End Region

End Class
