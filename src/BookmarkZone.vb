#Region " Imports "

Imports System.Drawing, ZenvoRo.Utilities

#End Region

''' <summary>
''' Shows the saved places as a list inside a window and turns taps into events for the host to
''' handle. The list is filled from the stored address list each time GraphicsSize is set, so
''' entries appear only after the host sizes the window. Tapping an entry builds a context menu zone
''' named "bcontext" tied to that address. Choosing a menu item raises the matching event and
''' removes the menu. The sync and close buttons raise their own events.
''' </summary>
Public Class BookmarkZone
    Inherits WindowZone

#Region " GUI "

    Private WithEvents zList As ListZone
    Private WithEvents zClose As ButtonZone
    Private WithEvents zSync As ButtonZone

#End Region

#Region " Events "

    Public Event BookmarksClosed()
    Public Event BookmarkSelected(ByVal adr As GeocodedAddress)
    Public Event RouteStart(ByVal adr As GeocodedAddress)
    Public Event RouteFinish(ByVal adr As GeocodedAddress)
    Public Event EditBookmark(ByVal id As Integer)
    Public Event RemoveBookmark(ByVal id As Integer)
    Public Event SyncBookmarks()

#End Region

#Region " Fields "

    ''' <summary>
    ''' The caller's list, kept by reference; updateControl reads whatever it holds at that moment.
    ''' </summary>
    Private bmList As List(Of GeocodedAddress)

#End Region

#Region " Constructors "

    Public Sub New(ByVal n As String, ByVal bmList As List(Of GeocodedAddress))
        MyBase.New(n, ZoneGUI.Trans.bookmarks.bookmarks)
        zList = New ListZone("blist")
        zClose = New ButtonZone("bbtnclose", ZoneGUI.Trans.general.labels.close)
        zSync = New ButtonZone("bbtnsync", ZoneGUI.Trans.general.labels.sync)
        AddZone(zList)
        AddZone(zClose)
        AddZone(zSync)
        Me.bmList = bmList

    End Sub

#End Region

#Region " Properties "

    Public Overrides Property GraphicsSize() As System.Drawing.Size
        Get
            Return MyBase.GraphicsSize
        End Get
        Set(ByVal value As System.Drawing.Size)
            MyBase.GraphicsSize = value
            ' The list shows bmList only after a size is assigned, because the constructor never
            ' fills it.
            Me.updateControl()
        End Set
    End Property

#End Region

#Region " Functions "

    Public Overrides Sub Render(ByRef gr As System.Drawing.Graphics, ByRef bmp As System.Drawing.Bitmap)
        Me.preRender(gr, bmp)
        Zone.Height = GraphicsSize.Height
        Me.centerWindow()
        ' Layout is recomputed only when the zone hash has changed. Storing lastHash at the end
        ' lets later frames go straight to painting.
        If lastHash <> ZoneHash Then
            'title/close
            Me.windowRender(gr, bmp)

            'list
            zList.Zone.Y = gTitle.Location.Y + MyBase.titleSize.Height + 5
            zList.Zone.X = Zone.Location.X + 5
            zList.Zone.Width = Zone.Width - 10
            ' Leaves room under the list for one title-high button row plus gaps. Example:
            ' Zone.Height 300, list Y 40 and title height 20 give 300 - 40 - 20 - 15 = 225, so the
            ' buttons sit at Y 270 and end at 290.
            zList.Zone.Height = Zone.Height - zList.Zone.Y - MyBase.titleSize.Height - 15

            'sync/close
            zSync.Zone.Width = CInt((zList.Zone.Width - 5) / 2)
            zSync.Zone.Height = MyBase.titleSize.Height
            zSync.Zone.Y = zList.Zone.Y + zList.Zone.Height + 5
            zSync.Zone.X = zList.Zone.X
            ' Close takes the sync button's size and row, then moves right by that width plus 5.
            ' Example: a list width of 230 gives CInt(225 / 2) = 112, because CInt rounds 112.5 to
            ' the even 112, and close starts 117 px right of sync.
            zClose.Zone = zSync.Zone
            zClose.Zone.X = zSync.Zone.X + zSync.Zone.Width + 5

            Me.lastHash = ZoneHash
        End If

        'subzones
        Me.paintMemoryBitmap(gr)
        MyBase.Render(gr, bmp)
    End Sub

    Public Overrides Function MouseDown(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        MyBase.MouseDown(button, fingers)
        Return True
    End Function

    Public Overrides Function MouseMove(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        MyBase.MouseMove(button, fingers)
        Return True
    End Function

    Public Overrides Function MouseUp(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        Dim ctx As ContextMenuZone = DirectCast(Me.GetZone("bcontext"), ContextMenuZone)
        If ctx IsNot Nothing Then
            ' A tap outside an open menu closes it before the tap reaches the subzones.
            If Not ctx.Zone.Contains(fingers(button).Position) Then
                Me.hideContextMenu()
            End If
        End If
        If Not MyBase.MouseUp(button, fingers) Then
            Me.hideContextMenu()
        End If

        ' Always True, so the window claims every release whether or not a subzone used it.
        Return True
    End Function

    Public Overrides Function DoubleClick(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        Return True
    End Function

    Public Overrides Function KeyDown(ByVal key As System.Windows.Forms.Keys) As Boolean
        Return True
    End Function

#End Region

#Region " Methods "

    Private Sub zClose_Clicked(ByVal sender As ButtonZone) Handles zClose.Clicked
        RaiseEvent BookmarksClosed()
    End Sub

    Private Sub updateControl()
        Me.zList.Clear()
        For i As Integer = 0 To bmList.Count - 1
            ' Each row carries the address object itself, so a click hands back the whole address
            ' rather than an index.
            zList.Add(bmList.Item(i).Title, bmList.Item(i).Subtitle, False, bmList.Item(i))
        Next
    End Sub

    Private Sub zList_Clicked(ByVal entry As Object) Handles zList.Clicked
        If entry IsNot Nothing Then
            Dim loc As GeocodedAddress = TryCast(entry, GeocodedAddress)
            If loc IsNot Nothing Then
                Me.showContextMenu(loc)
            End If
        End If
    End Sub

    Private Sub hideContextMenu()
        Dim ctx As ContextMenuZone = DirectCast(GetZone("bcontext"), ContextMenuZone)
        If ctx IsNot Nothing Then
            RemoveZone(ctx.Name)
            ImmediateRedrawRequest()
        End If
    End Sub

    Private Sub showContextMenu(ByVal entry As GeocodedAddress)
        ' Removing any old menu first keeps at most one "bcontext" zone, because the menu is
        ' always looked up by that name.
        Me.hideContextMenu()

        Dim ctx As New ContextMenuZone("bcontext")
        AddHandler ctx.MenuClicked, AddressOf Me.menuClicked
        ctx.Owner = entry
        ctx.AddMenu("bcgoto", ZoneGUI.Trans.bookmarks.contextmenu.show)
        ctx.AddMenu("bcstart", ZoneGUI.Trans.bookmarks.contextmenu.start)
        ctx.AddMenu("bcfinish", ZoneGUI.Trans.bookmarks.contextmenu.finish)
        ctx.AddMenu("bcedit", ZoneGUI.Trans.bookmarks.contextmenu.edit)
        ctx.AddMenu("bcremove", ZoneGUI.Trans.bookmarks.contextmenu.remove)
        MyBase.AddZone(ctx)
        ImmediateRedrawRequest()
    End Sub

    Private Sub menuClicked(ByVal id As String, ByVal entry As GeocodedAddress)
        If id = "bcgoto" Then
            RaiseEvent BookmarkSelected(entry)
        End If
        If id = "bcstart" Then
            RaiseEvent RouteStart(entry)
        End If
        If id = "bcfinish" Then
            RaiseEvent RouteFinish(entry)
        End If
        If id = "bcedit" Then
            ' Edit and remove pass the address's PrivateId as an Integer instead of the address.
            RaiseEvent EditBookmark(CType(entry.PrivateId, Integer))
        End If
        If id = "bcremove" Then
            RaiseEvent RemoveBookmark(CType(entry.PrivateId, Integer))
        End If

        ' The menu is removed after every choice, even an id that matches no branch.
        Me.hideContextMenu()
    End Sub

    Private Sub zSync_Clicked(ByVal sender As ButtonZone) Handles zSync.Clicked
        RaiseEvent SyncBookmarks()
    End Sub

#End Region

End Class
