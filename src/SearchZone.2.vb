Imports ZenvoRo.Utilities
Imports System.Collections.Generic
Imports Microsoft.WindowsCE.Forms
Imports ICSharpCode.SharpZipLib

''' <summary>
''' Window for searching addresses through OpenRouteService. A picked result can be shown on the map
''' or used as a route start or end, each reported through its own event.
''' </summary>
Public Class SearchZone
    Inherits WindowZone

    Event AddressSearchClosed()
    Event AddressSelected(ByVal adr As GeocodedAddress)
    Event RouteStart(ByVal adr As GeocodedAddress)
    Event RouteFinish(ByVal adr As GeocodedAddress)
    Event ClearRoute()
    Event GotLocations(ByVal al As AddressList)

    Private text As AutoTextZone
    Private gStatus As New GraphicText(New Point(0, 0), Color.Black, 8, FontStyle.Regular)
    Private WithEvents zList As New ListZone("slist")
    Private WithEvents zClose As New ButtonZone("sbtnclose", Trans.general.labels.close)
    Private WithEvents zSearch As New ButtonZone("sbtnsearch", Trans.general.labels.search)
    Public WithEvents ors As New OpenRouteService

    Private adrList As List(Of GeocodedAddress)

    Public ReadOnly Property dataSent() As Long
        Get
            Return CLng(ors.dataSent)
        End Get
    End Property

    Public ReadOnly Property dataReceived() As Long
        Get
            Return CLng(ors.dataReceived)
        End Get
    End Property

    Public Sub New(ByVal n As String)
        MyBase.New(n, Trans.search.search)
        ' The address history is moved out of the map cache, replacing one already in its new
        ' place, before the AutoTextZone is built, so the zone opens the file in its new place.
        If System.IO.File.Exists(System.IO.Path.Combine(Helper.Storage, System.IO.Path.Combine("osmcache", "addresses.txt"))) Then
            If System.IO.File.Exists(System.IO.Path.Combine(Helper.ApplicationData, "addresses.txt")) Then System.IO.File.Delete(System.IO.Path.Combine(Helper.ApplicationData, "addresses.txt"))
            System.IO.File.Move(System.IO.Path.Combine(Helper.Storage, System.IO.Path.Combine("osmcache", "addresses.txt")), System.IO.Path.Combine(Helper.ApplicationData, "addresses.txt"))
        End If
        text = New AutoTextZone("stext", System.IO.Path.Combine(Helper.ApplicationData, "addresses.txt"))
        AddZone(text)
        AddZone(zList)
        AddZone(zClose)
        AddZone(zSearch)
    End Sub

    Public Overrides Sub Render(ByRef gr As Graphics, ByRef bmp As Bitmap)
        preRender(gr, bmp)

        Zone.Height = GraphicsSize.Height

        centerWindow()

        ' Layout is recomputed only when ZoneHash changes; otherwise the cached window bitmap is
        ' reused.
        If lastHash <> ZoneHash Then

            ' test
            Dim gt As New GraphicText(New Point(0, 0), Color.Black, 8, FontStyle.Regular)
            ' Only this sample line's height is used, to reserve room for the status text between
            ' the buttons and the list.
            gt.Add("TEST")
            Dim t As Size = gt.getSize(gr)
            gt.Dispose()

            windowRender(gr, bmp)

            ' The text zone is rendered before the buttons are placed because its height sets
            ' their Y.
            text.Zone.Y = gTitle.Location.Y + titleSize.Height + 5
            text.Zone.Width = Zone.Width - 10
            text.Zone.X = Zone.Location.X + 5
            text.Render(gr, bmp)

            ' Search and close share the text width with a 5 px gap. For a width of 230, each
            ' button is 110, and close starts at X + 115.
            zSearch.Zone.Width = CInt(text.Zone.Width / 2 - 5)
            zSearch.Zone.Height = titleSize.Height
            zSearch.Zone.Y = text.Zone.Y + text.Zone.Height + 5
            zSearch.Zone.X = text.Zone.X

            zClose.Zone = zSearch.Zone
            zClose.Zone.X = zSearch.Zone.X + zSearch.Zone.Width + 5

            gStatus.Location.X = text.Zone.X
            gStatus.Location.Y = zClose.Zone.Y + zClose.Zone.Height + 5

            zList.Zone.Y = gStatus.Location.Y + t.Height + 5
            zList.Zone.X = text.Zone.X
            zList.Zone.Width = text.Zone.Width
            ' The list fills the rest of the window below the status line, leaving a 10 px margin.
            zList.Zone.Height = Zone.Height - gStatus.Location.Y - t.Height - 10

            lastHash = ZoneHash
        End If

        ' The status text is drawn after the cached bitmap because it changes without changing the
        ' layout hash.
        paintMemoryBitmap(gr)
        gStatus.Render(gr)

        MyBase.Render(gr, bmp)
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
        Dim cm As ContextMenuZone = GetZone("scontext")
        ' A release outside an open context menu closes it. A release that no child zone handles
        ' also closes it.
        If cm IsNot Nothing AndAlso Not cm.Zone.Contains(fingers(button).Position) Then
            hideContextMenu()
        End If

        If Not MyBase.MouseUp(button, fingers) Then
            hideContextMenu()
        End If

        ' Any release takes focus away from the search text.
        text.DeFocus()

        Return True
    End Function

    Public Overrides Function DoubleClick(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        Return True
    End Function

    Public Overrides Function KeyDown(ByVal key As Keys) As Boolean
        Return True
    End Function

    Private Sub zSearch_Clicked(ByVal sender As ZenvoRo.ButtonZone) Handles zSearch.Clicked
        ' The query is added to the history first. An empty query only clears the status and sends
        ' no request.
        text.AddEntry()
        If text.getText <> "" Then
            ors.getLocation(text.getText)
            gStatus.Clear()
            gStatus.Add(Trans.search.searching)
            ImmediateRedrawRequest()
        Else
            gStatus.Clear()
            ImmediateRedrawRequest()
        End If
    End Sub

    Private Sub zClose_Clicked(ByVal sender As ZenvoRo.ButtonZone) Handles zClose.Clicked
        RaiseEvent AddressSearchClosed()
    End Sub

    Public Overrides Sub Dispose()
        MyBase.Dispose()
        gStatus.Dispose()
    End Sub

    Private Sub showMessage(ByVal str As String)
        gStatus.Clear()
        gStatus.Add(str)
        ImmediateRedrawRequest()
    End Sub

    Private Sub ors_emptyAddress() Handles ors.emptyAddress
        showMessage(Trans.search.messages.empty)
    End Sub

    Private Sub ors_errorAddress() Handles ors.errorAddress
        showMessage(Trans.search.messages.error)
    End Sub

    Private Sub ors_gotLocations(ByVal al As ZenvoRo.AddressList) Handles ors.gotLocations
        ' Listeners get the raw result before the list is refilled.
        RaiseEvent GotLocations(al)
        updateControl(al)
    End Sub

    Private Sub updateControl(ByVal al As AddressList)
        zList.Clear()
        adrList = al.Addresses
        For k As Integer = 0 To al.Addresses.Count - 1
            Dim s As String = al.Addresses(k).ToString
            ' Text before the first comma becomes the main line. Everything after the comma and
            ' the next character becomes the second line, so "Main St 5, Berlin" gives "Main St 5"
            ' and "Berlin".
            If s.IndexOf(",") >= 0 Then
                zList.Add(s.Substring(0, s.IndexOf(",")), s.Substring(s.IndexOf(",") + 2), False, al.Addresses(k))
            Else
                zList.Add(s, "", False, al.Addresses(k))
            End If
        Next
        showMessage(Trans.search.found & " " & zList.Count.ToString)
    End Sub

    Private Sub zList_Clicked(ByVal entry As Object) Handles zList.Clicked
        If entry IsNot Nothing Then
            ' Entries that are Nothing or not a GeocodedAddress are ignored.
            Dim adr As GeocodedAddress = TryCast(entry, GeocodedAddress)
            If adr IsNot Nothing Then
                showContextMenu(adr)
            End If
        End If
    End Sub

    Private Sub hideContextMenu()
        Dim cm As ContextMenuZone = GetZone("scontext")
        If cm IsNot Nothing Then
            RemoveZone(cm.Name)
            ImmediateRedrawRequest()
        End If
    End Sub

    Private Sub showContextMenu(ByVal entry As GeocodedAddress)
        ' Only one menu named "scontext" exists at a time, so any old one is removed first.
        hideContextMenu()

        Dim cm As New ContextMenuZone("scontext")
        AddHandler cm.MenuClicked, AddressOf menuClicked
        cm.Owner = entry
        cm.AddMenu("scgoto", Trans.search.contextmenu.show)
        cm.AddMenu("scstart", Trans.search.contextmenu.start)
        cm.AddMenu("scfinish", Trans.search.contextmenu.finish)

        AddZone(cm)
        ImmediateRedrawRequest()
    End Sub

    ''' <summary>
    ''' The ids match those given to AddMenu in showContextMenu. The menu is closed after any
    ''' choice, even an unknown id.
    ''' </summary>
    Private Sub menuClicked(ByVal id As String, ByVal entry As GeocodedAddress)
        If id = "scgoto" Then
            RaiseEvent AddressSelected(entry)
        End If
        If id = "scstart" Then
            RaiseEvent RouteStart(entry)
        End If
        If id = "scfinish" Then
            RaiseEvent RouteFinish(entry)
        End If
        hideContextMenu()
    End Sub

End Class
