Imports ZenvoRo.Utilities


Public Class SearchZone
	Inherits WindowZone
	
	''' <summary>
	''' Holds the search query; it is built in New with the addresses.txt path in ApplicationData,
	''' and every search calls AddEntry on it before reading its text.
	''' </summary>
	Dim text As AutoTextZone
	''' <summary>
	''' The status line sits between the buttons and the result list; showMessage and
	''' zSearch_Clicked change its text.
	''' </summary>
	Dim gStatus As New GraphicText(New Point(0,0),Color.Black,8,FontStyle.Regular)
	Private WithEvents zList As New ListZone("slist")
	Private WithEvents zClose As New ButtonZone("sbtnclose",trans.general.labels.close)
	Private WithEvents zSearch As New ButtonZone("sbtnsearch",trans.general.labels.search)
	Event AddressSearchClosed()
	Event AddressSelected(adr As GeocodedAddress)
	Event RouteStart(adr As GeocodedAddress)
	Event RouteFinish(adr As GeocodedAddress)
	Event ClearRoute()
	Event GotLocations(al As AddressList)
		
	''' <summary>
	''' The geocoding service: getLocation starts a lookup, and its emptyAddress, errorAddress and
	''' gotLocations events drive the status line and the list below.
	''' </summary>
	Public WithEvents ors As New OpenRouteService	

	''' <summary>
	''' Set by updateControl to the address list from the most recent gotLocations result.
	''' </summary>
	Dim adrList As List(Of GeocodedAddress)
	
	Public ReadOnly Property dataSent As Long
		Get
			Return CLng(ors.dataSent)
		End Get
	End Property
	
	Public ReadOnly Property dataReceived As Long
		Get
			Return CLng(ors.dataReceived)
		End Get
	End Property
	
	Public Sub New (n As String)
		MyBase.New(n,trans.Search.Search)
				
		' An addresses.txt left in Storage\osmcache is moved to ApplicationData, replacing one
		' already there, before the AutoTextZone is created, so the text zone opens the moved file.
		If System.IO.File.Exists(System.IO.Path.Combine(Helper.Storage,System.IO.Path.Combine("osmcache","addresses.txt"))) AndAlso System.IO.File.Exists(System.IO.Path.Combine(Helper.ApplicationData,"addresses.txt")) Then IO.File.Delete(System.IO.Path.Combine(Helper.ApplicationData,"addresses.txt"))
		If System.IO.File.Exists(System.IO.Path.Combine(Helper.Storage,System.IO.Path.Combine("osmcache","addresses.txt"))) Then IO.File.Move(System.IO.Path.Combine(Helper.Storage,System.IO.Path.Combine("osmcache","addresses.txt")),System.IO.Path.Combine(Helper.ApplicationData,"addresses.txt"))
		text = New AutoTextZone("stext",System.IO.Path.Combine(Helper.ApplicationData,"addresses.txt"))
		AddZone(text)
		AddZone(zList)
		AddZone(zClose)
		AddZone(zSearch)
	End Sub
	
	Public Overrides Sub Render (ByRef gr As Graphics,ByRef bmp As Bitmap)
		preRender(gr,bmp)

		' The window always takes the full drawing height and is re-centred on every render, even
		' when the layout is not recomputed.
		Zone.Height = GraphicsSize.Height
		centerWindow()
		
		' Layout is worked out again only when ZoneHash differs from lastHash; otherwise only the
		' cached bitmap and the overlays are painted.
		If lastHash <> ZoneHash Then
			
			' Measures a sample line in the status font to get one text-line height s, which
			' spaces the list below the status line.
			Dim s As Size
			Dim gLoad As New GraphicText(New Point(0,0),Color.Black,8,FontStyle.Regular)
			gLoad.Add("TEST")
			s = gLoad.getSize(gr)
			gLoad.Dispose()
			

			' windowRender draws the frame and title first; the positions below are measured from
			' gTitle and titleSize.
			windowRender(gr,bmp)
			
			text.Zone.Y = gTitle.Location.Y + titleSize.Height + 5
			text.Zone.Width = Zone.Width - 10
			text.Zone.X = Zone.Location.X+5
			text.Render(gr,bmp)
			
			
			' The two buttons split the text width minus a 5px gap. For a width of 230, (230-5)/2
			' = 112.5 becomes 112, and zClose starts at X+117.
			zSearch.Zone.Width = (text.Zone.Width - 5) / 2
			zSearch.Zone.Height = titleSize.Height
			zSearch.Zone.Y = text.Zone.Y + text.Zone.Height + 5
			zSearch.Zone.X = text.Zone.X
			
			' zClose takes zSearch's zone, then its X is moved one button width plus 5 to the
			' right.
			zClose.Zone = zSearch.Zone
			zClose.Zone.X = zSearch.Zone.X + zSearch.Zone.Width + 5
			
			
			gStatus.Location.X = text.Zone.X
			gStatus.Location.Y = zClose.Zone.Y + zClose.Zone.Height + 5

			zList.Zone.Y = gStatus.Location.Y + s.Height + 5
			zList.Zone.X = text.Zone.X
			zList.Zone.Width = text.Zone.Width
			' The list fills the space down to the bottom, less 10px. With Zone.Height 320, a
			' status Y of 100 and s.Height 12, the list is 198 high.
			zList.Zone.Height = Zone.Height - gStatus.Location.Y - s.Height - 10

			lastHash = ZoneHash
		End If

		' The order matters: the cached window comes first, then the status text over it, then
		' MyBase.Render draws the child zones on top.
		paintMemoryBitmap(gr)
		
		gStatus.Render(gr)
		
		MyBase.Render(gr,bmp)			
		
	End Sub
	
	''' <summary>
	''' Forwards the event to the base, then returns True whatever the base returned.
	''' </summary>
	Public Overrides Function MouseDown(button As Byte, fingers() As MouseState) As Boolean
		MyBase.MouseDown(button,fingers)
		Return true
	End Function
	
	Public Overrides Function MouseMove(button As Byte, fingers() As MouseState) As Boolean
		MyBase.MouseMove(button,fingers)
		
		Return True
	End Function

	Public Overrides Function MouseUp(button As Byte, fingers() As MouseState) As Boolean
		' A release outside an open context menu closes it, and so does a release the base does
		' not handle; the text field loses focus on every release.
		Dim cont As ContextMenuZone = GetZone("scontext")
		If Not cont Is Nothing Then
			If cont.zone.Contains(fingers(button).Position) = False Then hideContextMenu()
		End If
		If MyBase.MouseUp(button,fingers) = False Then hideContextMenu()
		text.DeFocus()
		Return True
	End Function
	
	''' <summary>
	''' Double-clicks and keys are returned as handled without being passed to the base.
	''' </summary>
	Public Overrides Function DoubleClick (button As Byte, fingers() As MouseState) As Boolean
		Return True
	End Function
	
	Public Overrides Function KeyDown (key As System.Windows.Forms.Keys) As Boolean
		Return True
	End Function
	
	
	Private Sub zSearch_Clicked (sender As ButtonZone) Handles zSearch.Clicked
		text.AddEntry
		' An empty query sends no request and only clears the status line; otherwise the lookup
		' starts and the status reads "searching" until an ors event replaces it.
		If text.getText <> "" Then
			ors.getLocation(text.getText)
			gStatus.Clear
			gStatus.Add(trans.search.searching)
			ImmediateRedrawRequest()
		Else
			gStatus.Clear
			ImmediateRedrawRequest()
		End If

	End Sub
	
	Private Sub zClose_Clicked (sender As ButtonZone) Handles zClose.Clicked
		RaiseEvent AddressSearchClosed()
	End Sub
	
	

	Public Overrides Sub Dispose()
		MyBase.Dispose()
		gStatus.Dispose()
		
	End Sub
	
	''' <summary>
	''' Replaces the whole status text with a single message and redraws at once.
	''' </summary>
	Private Sub showMessage(str As String)
		gStatus.Clear()
		gStatus.Add(str)
		ImmediateRedrawRequest()
	End Sub
	
	Private Sub ors_emptyAddress () Handles ors.emptyAddress
		showMessage(trans.search.messages.empty)
		
	End Sub
	
	Private Sub ors_errorAddress () Handles ors.errorAddress
		showMessage(trans.search.messages.error)
	End Sub
	
	''' <summary>
	''' Listeners get the raw AddressList first; the list is rebuilt after that.
	''' </summary>
	Private Sub ors_gotLocations (al As AddressList) Handles ors.gotLocations
		RaiseEvent GotLocations(al)
		updateControl(al)
	End Sub
	
	Private Sub updateControl(al As AddressList)
		zList.Clear()
		adrList = al.Addresses
		Dim a As Integer
		For a = 0 To al.Addresses.Count-1
			Dim entry as String = al.Addresses(a).ToString
			' Each address string is split at its first comma. The part after it skips the comma
			' and the character that follows, so "Main St 5, 12345 Town" gives "Main St 5" and
			' "12345 Town". Without a comma the second text is empty. Every entry carries its
			' GeocodedAddress, which comes back on click.
			If entry.IndexOf(",") >= 0 Then
				zList.Add(entry.Substring(0,entry.IndexOf(",")),entry.Substring(entry.IndexOf(",")+2),False,al.Addresses(a))
			Else
				zList.Add(entry,"",False,al.Addresses(a))
			End If
		Next
		' The status shows the found label followed by the number of entries added.
		showMessage(trans.Search.Found & " " & zList.Count.ToString)
	End Sub
	
	' ************************
	' Context Menu (ZoneList)		
	' ************************

	Private Sub zList_Clicked(entry As Object) Handles zList.Clicked
		' Only entries that are GeocodedAddress open the menu; Nothing and other objects are
		' ignored.
		If Not entry Is Nothing Then
			Dim adr as GeocodedAddress = TryCast(entry, GeocodedAddress)
			If Not adr Is Nothing Then
				showContextMenu(adr)
			End If
		End If
	End Sub
	
	''' <summary>
	''' Removes the zone named "scontext" and redraws; does nothing when no menu is open.
	''' </summary>
	Private Sub hideContextMenu ()
		' where not needed, will return NULL
		Dim cont As ContextMenuZone = GetZone("scontext")
		If Not cont Is Nothing Then
			RemoveZone(cont.Name)
			ImmediateRedrawRequest()
		End If
	End Sub
	
	Private Sub showContextMenu (entry As GeocodedAddress)
		' Any open menu is removed first, so at most one "scontext" zone exists.
		hideContextMenu
		
		Dim cont As New ContextMenuZone("scontext")
		AddHandler cont.MenuClicked,AddressOf menuClicked
		
		' Owner holds the address the menu acts on.
		cont.Owner = entry
		cont.AddMenu("scgoto",trans.search.contextmenu.show)
		cont.AddMenu("scstart",trans.search.contextmenu.start)
		cont.AddMenu("scfinish",trans.search.contextmenu.finish)

		
		AddZone(cont)
		ImmediateRedrawRequest()
	End Sub
	
	''' <summary>
	''' Each menu id raises its own event, and the menu is closed after any id, including ids that
	''' match none of them.
	''' </summary>
	Private Sub menuClicked (id As String, entry As GeocodedAddress)
		If id = "scgoto" Then
			RaiseEvent AddressSelected(entry)
		End If
		If id = "scstart" Then
			RaiseEvent RouteStart(entry)
		End If
		If id = "scfinish" Then
			RaiseEvent RouteFinish(entry)
		End If

		hideContextMenu
	End Sub
	

	
End Class
