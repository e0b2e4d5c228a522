#Region "MapsList"

''' <summary>
''' Lists the installed maps; tapping one opens a menu. Use, configure, remove, add and close are
''' only raised as events with the map id; this window does not change mList itself.
''' </summary>
Public Class MapsListZone
    Inherits WindowZone

#Region "variables"

    Private WithEvents zList As New ListZone("mapslist")
    Private WithEvents zClose As New ButtonZone("mbtnclose", Trans.general.labels.close)
    Private WithEvents zAdd As New ButtonZone("mbtnadd", Trans.general.labels.add)

    Private mList As maps.maps
    ''' <summary>
    ''' Id of the map shown preselected in the list.
    ''' </summary>
    Private selected As String = ""

#End Region

#Region "events"

    Public Event MapsClosed()
    Public Event MapSelected(ByVal id As String)
    Public Event MapsConfigure(ByVal id As String)
    Public Event MapsAdd()
    Public Event MapsDelete(ByVal id As String)

#End Region

#Region "constructor"

    Public Sub New(ByVal n As String, ByRef mps As maps.maps, ByVal selected As String)
        MyBase.New(n, Trans.maps.maps)
        Me.mList = mps
        Me.AddZone(Me.zList)
        Me.AddZone(Me.zClose)
        Me.AddZone(Me.zAdd)
        Me.selected = selected
    End Sub

#End Region

    ''' <summary>
    ''' The list is rebuilt from mList each time the size is assigned. Entries appear only after
    ''' that, and reflect mList as it was then.
    ''' </summary>
    Public Overrides Property GraphicsSize() As System.Drawing.Size
        Get
            Return MyBase.GraphicsSize
        End Get
        Set(ByVal value As System.Drawing.Size)
            MyBase.GraphicsSize = value
            updateControl()
        End Set
    End Property

    Private Sub updateControl()
        Me.zList.Clear()
        For i As Integer = 0 To mList.map.Count - 1
            If mList.map(i).id = selected Then
                Me.zList.Add(mList.map(i).name, mList.map(i).dir, False, mList.map(i), True)
            Else
                Me.zList.Add(mList.map(i).name, mList.map(i).dir, False, mList.map(i))
            End If
        Next
    End Sub

#Region "Render"

    Public Overrides Sub Render(ByRef gr As Graphics, ByRef bmp As Bitmap)
        preRender(gr, bmp)
        Zone.Height = GraphicsSize.Height
        centerWindow()
        ' Layout is only recomputed when ZoneHash changes.
        If lastHash <> ZoneHash Then
            windowRender(gr, bmp)
            Me.zList.Zone.Y = Me.gTitle.Location.Y + titleSize.Height + 5
            Me.zList.Zone.X = Me.Zone.Location.X + 5
            Me.zList.Zone.Width = Me.Zone.Width - 10
            ' Leaves one button row, title-high, below the list with 5-pixel gaps.
            Me.zList.Zone.Height = Me.Zone.Height - Me.zList.Zone.Y - titleSize.Height - 15
            ' The two buttons split the list width. For a 200-wide list, each button is 95 wide
            ' and Close starts 100 to the right of Add.
            Me.zAdd.Zone.Width = CInt(Me.zList.Zone.Width / 2 - 5)
            Me.zAdd.Zone.Height = titleSize.Height
            Me.zAdd.Zone.Y = Me.zList.Zone.Y + Me.zList.Zone.Height + 5
            Me.zAdd.Zone.X = Me.zList.Zone.X
            ' Rectangle is a structure, so Close gets a copy of Add's size and Y. Only its X is
            ' then moved.
            Me.zClose.Zone = Me.zAdd.Zone
            Me.zClose.Zone.X = Me.zAdd.Zone.X + Me.zAdd.Zone.Width + 5
            lastHash = ZoneHash
        End If
        paintMemoryBitmap(gr)
        MyBase.Render(gr, bmp)
    End Sub

#End Region
#Region "HandleInput"

    Public Overrides Function MouseDown(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        MyBase.MouseDown(button, fingers)
        Return True
    End Function

    Public Overrides Function MouseMove(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        MyBase.MouseMove(button, fingers)
        Return True
    End Function

    Public Overrides Function MouseUp(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        ' Hiding the menu before the base dispatch means a tap on another entry closes the old
        ' menu first, then opens a new one. The menu is also closed when no child took the tap.
        Dim cntx As ContextMenuZone = CType(GetZone("mapscontext"), ContextMenuZone)
        If (cntx IsNot Nothing) Then
            If Not (cntx.Zone.Contains(fingers(button).Position)) Then
                hideContextMenu()
            End If
        End If
        If Not (MyBase.MouseUp(button, fingers)) Then
            hideContextMenu()
        End If
        Return True
    End Function

    ''' <summary>
    ''' Double clicks and keys are swallowed by returning True.
    ''' </summary>
    Public Overrides Function DoubleClick(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        Return True
    End Function

    Public Overrides Function KeyDown(ByVal key As System.Windows.Forms.Keys) As Boolean
        Return True
    End Function

#End Region

#Region "context"

    ''' <summary>
    ''' Only one menu exists at a time, found by the fixed name "mapscontext".
    ''' </summary>
    Private Sub hideContextMenu()
        Dim cntx As ContextMenuZone = CType(GetZone("mapscontext"), ContextMenuZone)
        If Not (cntx Is Nothing) Then
            RemoveZone(cntx.Name)
            ImmediateRedrawRequest()
        End If
    End Sub

    Private Sub showContextMenu(ByVal entry As maps.mapsMap)
        hideContextMenu()
        Dim cntx As New ContextMenuZone("mapscontext")
        AddHandler cntx.MenuClicked, AddressOf menuClicked
        ' Owner holds the map this menu acts on.
        cntx.Owner = entry
        cntx.AddMenu("mapscuse", Trans.maps.contextmenu.usemap)
        cntx.AddMenu("mapsccfg", Trans.maps.contextmenu.configure)
        cntx.AddMenu("mapscdel", Trans.maps.contextmenu.remove)
        AddZone(cntx)
        ImmediateRedrawRequest()
    End Sub

    Private Sub menuClicked(ByVal id As String, ByVal entry As maps.mapsMap)
        If id = "mapscuse" Then
            RaiseEvent MapSelected(entry.id)
        End If
        If id = "mapsccfg" Then
            RaiseEvent MapsConfigure(entry.id)
        End If
        If id = "mapscdel" Then
            RaiseEvent MapsDelete(entry.id)
        End If
        ' The menu closes after any item, including unrecognised ids.
        hideContextMenu()
    End Sub

#End Region

#Region "zList"

    Private Sub zClose_Clicked(ByVal sender As ButtonZone) Handles zClose.Clicked
        RaiseEvent MapsClosed()
    End Sub

    Private Sub zList_Clicked(ByVal entry As Object) Handles zList.Clicked
        If Not (entry Is Nothing) Then
            ' Entries that are not a mapsMap are ignored.
            Dim hs As maps.mapsMap = TryCast(entry, maps.mapsMap)
            If Not (hs Is Nothing) Then
                showContextMenu(hs)
            End If
        End If

    End Sub

    Private Sub zAdd_Clicked(ByVal sender As ButtonZone) Handles zAdd.Clicked
        RaiseEvent MapsAdd()
    End Sub

#End Region

End Class

#End Region
