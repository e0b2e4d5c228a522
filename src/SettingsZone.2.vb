''' <summary>
''' Settings window. Close and language requests are passed to the owner, and the option check boxes
''' are public so the owner can read their state.
''' </summary>
Public Class SettingsZone
    Inherits WindowZone

    Event CloseSettings(ByVal sender As SettingsZone)
    Event ShowLanguages(ByVal sender As SettingsZone)

    Private WithEvents zClose As New ButtonZone("close", Trans.general.labels.close)
    Private WithEvents zLanguages As New ButtonZone("langs", Trans.settings.language)
    ''' <summary>
    ''' These are public and declared WithEvents so code outside this class can read Checked and
    ''' also handle Clicked.
    ''' </summary>
    Public WithEvents cDownloads As New CheckZone("downloads", Trans.settings.downloads)
    Public WithEvents cGSM As New CheckZone("gsm", Trans.settings.gsm)
    Public WithEvents cGPS As New CheckZone("gps", Trans.settings.gps)
    Public WithEvents cMiles As New CheckZone("miles", Trans.settings.miles)
    Public WithEvents cPedest As New CheckZone("pedestrian", Trans.settings.pedestrian)

    Public Sub New(ByVal n As String)
        MyBase.New(n, Trans.settings.settings)
        AddZone(zClose)
        AddZone(zLanguages)
        AddZone(cDownloads)
        AddZone(cGSM)
        AddZone(cGPS)
        AddZone(cMiles)
        AddZone(cPedest)
    End Sub

    ''' <summary>
    ''' Returning True keeps input in this window even when no child zone handles it.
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
        MyBase.MouseUp(button, fingers)

        Return True
    End Function

    Private Sub zClose_Clicked(ByVal sender As ButtonZone) Handles zClose.Clicked
        RaiseEvent CloseSettings(Me)
    End Sub

    ''' <summary>
    ''' The check state is flipped here on each click. Anything else that flips Checked on the same
    ''' click would undo it.
    ''' </summary>
    Private Sub cGPS_Clicked(ByVal sender As CheckZone) Handles cGPS.Clicked
        If sender.Checked Then
            sender.Checked = False
        Else
            sender.Checked = True
        End If
    End Sub

    Private Sub cGSM_Clicked(ByVal sender As CheckZone) Handles cGSM.Clicked
        If sender.Checked Then
            sender.Checked = False
        Else
            sender.Checked = True
        End If
    End Sub

    Private Sub cMiles_Clicked(ByVal sender As CheckZone) Handles cMiles.Clicked
        If sender.Checked Then
            sender.Checked = False
        Else
            sender.Checked = True
        End If
    End Sub

    Private Sub cPedest_Clicked(ByVal sender As CheckZone) Handles cPedest.Clicked
        If sender.Checked Then
            sender.Checked = False
        Else
            sender.Checked = True
        End If
    End Sub

    Private Sub cDownloads_Clicked(ByVal sender As CheckZone) Handles cDownloads.Clicked
        If sender.Checked Then
            sender.Checked = False
        Else
            sender.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Language choice is left to whoever handles ShowLanguages.
    ''' </summary>
    Private Sub zLanguages_Clicked(ByVal sender As ButtonZone) Handles zLanguages.Clicked
        RaiseEvent ShowLanguages(Me)
    End Sub
End Class
