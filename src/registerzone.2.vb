''' <summary>A registration zone</summary>
Public Class RegisterZone
    Inherits WindowZone

    ''''''''''''''''''''''
    ' Private properties '
    ''''''''''''''''''''''
    Private textEmail As AutoTextZone
    Private WithEvents zClose As New ButtonZone("rbtnclose", Trans.general.labels.close)
    Private WithEvents zRegister As New ButtonZone("rbtnregister", Trans.register.register)
    Private gStatus As New GraphicText(New Point(0, 0), Color.Black, 8, FontStyle.Regular)
    Private omm As New ZenvoRo.OMMFriends.Main
    Private cfg As FileAccess = FileAccess.getInstance


    ''''''''''''''''''''''
    ' Public properties '
    ''''''''''''''''''''''
    Public gps As Boolean = False
    Public version As String = ""

    ''''''''''
    ' Events '
    ''''''''''
    Public Event RegisterClosed()

    Public Sub New(ByVal n As String)
        MyBase.New(n, Trans.register.register)
        Dim lines As String()
        ' "~" in the info text splits it into separate status lines.
        lines = Trans.register.info.Split("~"c)
        Dim i As Integer
        For i = 0 To lines.Length - 1
            gStatus.AddLine(lines(i))
        Next
        textEmail = New AutoTextZone("remail", "")
        textEmail.Label = Trans.register.email
        ' A previously saved address is offered as the default text.
        If cfg.Load("email") <> "" Then textEmail.defaultText = cfg.Load("email")
        AddZone(textEmail)
        AddZone(zClose)
        AddZone(zRegister)
    End Sub

    Public Overrides Sub Render(ByRef gr As System.Drawing.Graphics, ByRef bmp As System.Drawing.Bitmap)
        preRender(gr, bmp)

        ' The window takes the full drawing height and is then centred.
        Zone.Height = GraphicsSize.Height
        centerWindow()

        ' The layout is recomputed only when the zone hash changes. The memory bitmap and the
        ' status text are painted on every render.
        If lastHash <> ZoneHash Then
            windowRender(gr, bmp)
            textEmail.Zone.Y = gTitle.Location.Y + titleSize.Height + 5
            textEmail.Zone.Width = Zone.Width - 10
            textEmail.Zone.X = Zone.Location.X + 5
            textEmail.Render(gr, bmp)
            ' Register takes half the email field width less 5 px. Close gets the same size on the
            ' same row, shifted right by Register's width plus 5 px.
            zRegister.Zone.Width = (textEmail.Zone.Width / 2) - 5
            zRegister.Zone.Height = titleSize.Height
            zRegister.Zone.Y = textEmail.Zone.Y + textEmail.Zone.Height + 5
            zRegister.Zone.X = textEmail.Zone.X
            zClose.Zone = zRegister.Zone
            zClose.Zone.X = zRegister.Zone.X + zRegister.Zone.Width + 5
            gStatus.Location.X = textEmail.Zone.X
            gStatus.Location.Y = zClose.Zone.Y + zClose.Zone.Height + 5
            lastHash = ZoneHash
        End If
        paintMemoryBitmap(gr)
        gStatus.Render(gr)
        MyBase.Render(gr, bmp)
    End Sub
    Public Overrides Function MouseDown(ByVal button As System.Byte, ByVal fingers() As MouseState) As Boolean
        MyBase.MouseDown(button, fingers)
        Return True
    End Function
    Public Overrides Function MouseMove(ByVal button As System.Byte, ByVal fingers() As MouseState) As Boolean
        MyBase.MouseMove(button, fingers)
        Return True
    End Function
    Public Overrides Function MouseUp(ByVal button As System.Byte, ByVal fingers() As MouseState) As Boolean
        MyBase.MouseUp(button, fingers)
        Return True
    End Function
    ''' <summary>
    ''' Double taps are swallowed without reaching the base window.
    ''' </summary>
    Public Overrides Function DoubleClick(ByVal button As System.Byte, ByVal fingers() As MouseState) As Boolean
        Return True
    End Function
    Private Sub zClose_Clicked(ByVal sender As ButtonZone) Handles zClose.Clicked
        RaiseEvent RegisterClosed()
    End Sub
    Private Sub zRegister_Clicked(ByVal sender As ButtonZone) Handles zRegister.Clicked
        Dim email As String = textEmail.getText
        If email <> "" AndAlso email.IndexOf("@") > 0 AndAlso email.IndexOf(".", email.IndexOf("@")) > email.IndexOf("@") Then
            Try

                ' This sends the address, device ID, window bitmap size, GPS flag and version.
                ' Only the exact reply "OK" counts as success.
                If omm.Register(email, Helper.GetDeviceID(), memBmp.Width, memBmp.Height, gps, version) = "OK" Then
                    MsgBox(Trans.register.messages.thanks, MsgBoxStyle.Information, Trans.register.register)

                    ' RegisterClosed handlers run before the address is saved below.
                    RaiseEvent RegisterClosed()
                Else
                    MsgBox(Trans.general.messages.error, MsgBoxStyle.Critical, Trans.register.register)
                End If
                ' The address is saved after any reply, "OK" or not, but not when the call throws.
                cfg.Save("email", email)
            Catch ex As Exception
                MsgBox(Trans.general.messages.error, MsgBoxStyle.Critical, Trans.register.register)
            End Try
        Else
            MsgBox(Trans.register.messages.invalid, MsgBoxStyle.Critical, Trans.register.register)
        End If
    End Sub

    Public Overrides Sub Dispose()
        MyBase.Dispose()
        gStatus.Dispose()
    End Sub

End Class
