Public Class MapsListZone
    Inherits WindowZone

#Region "Events"
    Public Event MapsClosed()
    Public Event MapSelected(ByVal id As String)
    Public Event MapsConfigure(ByVal id As String)
    Public Event MapsAdd()
    Public Event MapsDelete(ByVal id As String)
#End Region

#Region "Properties"
    Private WithEvents zList As ListZone
    Private WithEvents zClose As ButtonZone
    Private WithEvents zAdd As ButtonZone
#End Region

#Region "Private Members"
    ''' <summary>
    ''' Map collection held for the window's lifetime; list rows are rebuilt from it by
    ''' updateControl.
    ''' </summary>
    Private mList As Maps.maps
    ''' <summary>
    ''' Id of the current map; the row whose id matches gets the extra True argument in
    ''' updateControl.
    ''' </summary>
    Private selected As String = ""
#End Region

#Region "Public Interface"
#Region "Constructors"
    ''' <summary>
    ''' The list stays empty until GraphicsSize is set, because only that setter calls
    ''' updateControl.
    ''' </summary>
    Public Sub New(ByVal n As String, ByRef mps As Maps.maps, ByVal selected As String)
        MyBase.New(n, Trans.maps.maps)
        zList = New ListZone("mapslist")
        zClose = New ButtonZone("mbtnclose", Trans.general.labels.close)
        zAdd = New ButtonZone("mbtnadd", Trans.general.labels.add)

        mList = mps

        AddZone(zList)
        AddZone(zClose)
        AddZone(zAdd)

        Me.selected = selected

    End Sub
#End Region

    Public Overrides Property GraphicsSize() As System.Drawing.Size
        Get
            Return MyBase.GraphicsSize
        End Get
        Set(ByVal Value As System.Drawing.Size)
            MyBase.GraphicsSize = Value
            ' Each size change clears and refills every row from mList, so changes to the map
            ' collection show up here.
            updateControl()
        End Set
    End Property
    Public Overrides Sub Render(ByRef gr As Drawing.Graphics, ByRef bmp As Drawing.Bitmap)

        preRender(gr, bmp)
        ' The window always spans the full graphics height; width is left to the base window.
        Zone.Height = GraphicsSize.Height

        centerWindow()

        ' Layout is recomputed only when ZoneHash differs from the hash stored after the last
        ' layout.
        If lastHash = ZoneHash Then
            'nothing to do
        Else
            windowRender(gr, bmp)

            zList.Zone.Y = gTitle.Location.Y + titleSize.Height + 5
            zList.Zone.X = Zone.Location.X + 5
            zList.Zone.Width = Zone.Width - 10
            ' Leaves room below the list for the button row (its height titleSize.Height) plus
            ' gaps, e.g. window height 400, list Y 40, title height 20: list height 325, buttons
            ' at Y 370 ending at 390.
            zList.Zone.Height = Zone.Height - zList.Zone.Y - titleSize.Height - 15

            ' The two buttons share the list width minus a 5-pixel gap, e.g. list width 230 gives
            ' each button about 112.
            zAdd.Zone.Width = ((zList.Zone.Width - 5) / 2)
            zAdd.Zone.Height = titleSize.Height
            zAdd.Zone.Y = zList.Zone.Y + zList.Zone.Height + 5
            zAdd.Zone.X = zList.Zone.X
            ' zClose takes zAdd's size and row, then its X is moved past zAdd plus a 5-pixel gap.
            zClose.Zone = zAdd.Zone
            zClose.Zone.X = zAdd.Zone.X + zAdd.Zone.Width + 5

            lastHash = ZoneHash

        End If

        ' Painting happens on every render, even when layout was skipped.
        paintMemoryBitmap(gr)

        MyBase.Render(gr, bmp)
    End Sub
    ''' <summary>
    ''' Always returns True, whatever the base handler reports.
    ''' </summary>
    Public Overrides Function MouseDown(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        MyBase.MouseDown(button, fingers)

        Return True

    End Function
    Public Overrides Function MouseMove(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        MyBase.MouseMove(button, fingers)

        Return True
    End Function
    ''' <summary>
    ''' A release outside an open context menu closes it; so does any release the base handler
    ''' reports False for.
    ''' </summary>
    Public Overrides Function MouseUp(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        Dim z As ContextMenuZone = GetZone("mapscontext")
        ' The button value indexes the fingers array to pick the touch point.
        If z IsNot Nothing AndAlso Not z.Zone.Contains(fingers(button).Position) Then
            hideContextMenu()
        End If
        If Not MyBase.MouseUp(button, fingers) Then
            hideContextMenu()
        End If
        Return True
    End Function
    Public Overrides Function DoubleClick(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        Return True
    End Function
    Public Overrides Function KeyDown(ByVal key As System.Windows.Forms.Keys) As Boolean
        Return True
    End Function

#End Region

#Region "Private Helpers"
    Private Sub updateControl()
        zList.Clear()
        Dim i As Integer
        For i = 0 To mList.map.Count - 1
            If mList.map(i).id = selected Then
                zList.Add(mList.map(i).name, mList.map(i).dir, False, mList.map(i), True)
            Else
                zList.Add(mList.map(i).name, mList.map(i).dir, False, mList.map(i))
            End If
        Next

    End Sub
    ''' <summary>
    ''' A redraw is requested only when a menu was actually removed.
    ''' </summary>
    Private Sub hideContextMenu()
        Dim z As ContextMenuZone = GetZone("mapscontext")
        If z IsNot Nothing Then
            RemoveZone(z.Name)
            ImmediateRedrawRequest()
        End If
    End Sub
    Private Sub showContextMenu(ByVal entry As Maps.mapsMap)
        ' Removing any previous menu first keeps at most one "mapscontext" zone.
        hideContextMenu()

        Dim khz As New ContextMenuZone("mapscontext")
        AddHandler khz.MenuClicked, AddressOf menuClicked
        ' The entry is stored as Owner; menuClicked receives a mapsMap together with the chosen
        ' item id.
        khz.Owner = entry
        khz.AddMenu("mapscuse", Trans.maps.contextmenu.usemap)
        khz.AddMenu("mapsccfg", Trans.maps.contextmenu.configure)
        khz.AddMenu("mapscdel", Trans.maps.contextmenu.remove)
        AddZone(khz)

        ImmediateRedrawRequest()

    End Sub
    ''' <summary>
    ''' Each item id raises its matching event with the entry's id; any other id only closes the
    ''' menu.
    ''' </summary>
    Private Sub menuClicked(ByVal id As String, ByVal entry As Maps.mapsMap)
        If id = "mapscuse" Then
            RaiseEvent MapSelected(entry.id)

        End If
        If id = "mapsccfg" Then
            RaiseEvent MapsConfigure(entry.id)
        End If
        If id = "mapscdel" Then
            RaiseEvent MapsDelete(entry.id)
        End If
        hideContextMenu()
    End Sub

#Region "ZoneEvents"
    Private Sub zClose_Clicked(ByVal sender As ButtonZone) Handles zClose.Clicked
        RaiseEvent MapsClosed()
    End Sub
    Private Sub zList_Clicked(ByVal entry As Object) Handles zList.Clicked
        ' Rows whose data is not a mapsMap are ignored, so no menu opens for them.
        If entry Is Nothing Then Exit Sub
        Dim e As Maps.mapsMap = TryCast(entry, Maps.mapsMap)
        If e IsNot Nothing Then
            showContextMenu(e)
        End If
    End Sub
    Private Sub zAdd_Clicked(ByVal sender As ButtonZone) Handles zAdd.Clicked
        RaiseEvent MapsAdd()
    End Sub
#End Region
#End Region
End Class
