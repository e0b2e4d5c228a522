Public Class SettingsZone
	Inherits WindowZone
	
	Private WithEvents zList As New CfgListZone("cfglist")
	Private WithEvents zClose As New ButtonZone("close",Trans.general.labels.close)
	Private WithEvents zLanguages As New ButtonZone("langs",Trans.settings.language)
	
	''' <summary>
	''' Public option flags. Callers set them, updateControl shows them as checkboxes, and
	''' zList_BoxChanged writes toggles back into them.
	''' </summary>
	Public cDownloads As Boolean
	Public cGSM As Boolean
	Public cGPS As Boolean
	Public cMiles As Boolean
	Public cPedest As Boolean
	Public cZoom As Boolean
	Public cInfo As Boolean
	Public cSpeed As Boolean
	Public cFlight As Boolean
	
	Event CloseSettings(sender As SettingsZone)
	Event ShowLanguages(sender As SettingsZone)

	
	Public Sub New (n As String)
		MyBase.New(n,Trans.settings.settings)

		AddZone(zList)
		AddZone(zClose)
		AddZone(zLanguages)
	End Sub
	
	''' <summary>
	''' Setting the size also rebuilds the list from the current flags, so flags changed later are
	''' not shown until the size is set again.
	''' </summary>
	Public overrides Property GraphicsSize As Drawing.Size
		Get
			Return MyBase.GraphicsSize
		End Get
		Set (value as Drawing.Size)
			MyBase.GraphicsSize = value
			updateControl
		End Set
	End Property
	
	Public Overrides Sub Render (ByRef gr As Graphics,ByRef bmp As Bitmap)
		preRender(gr,bmp)

		' The window always takes the full height and is re-centred, as in the other window zones.
		Zone.Height = GraphicsSize.Height
		centerWindow()
		
		If lastHash <> ZoneHash Then

			windowRender(gr,bmp)
			
			zList.Zone.Y = gTitle.Location.Y + titleSize.Height + 5
			zList.Zone.X = Zone.Location.X+5
			zList.Zone.Width = Zone.Width - 10
			' Space is left under the list for one button row of title height plus 15px of gaps.
			' With Zone.Height 320, list Y 40 and title height 20, the list is 245 high, and the
			' buttons sit at Y 290 and end at 310.
			zList.Zone.Height = Zone.Height - zList.Zone.Y - titleSize.Height - 15
			
			' Two buttons split the list width minus a 5px gap; zClose takes zLanguages' zone and
			' is then moved to its right.
			zLanguages.Zone.Width = (zList.Zone.Width - 5) / 2
			zLanguages.Zone.Height = titleSize.Height
			zLanguages.Zone.Y = zList.Zone.Y + zList.Zone.Height + 5
			zLanguages.Zone.X = zList.Zone.X
			
			zClose.Zone = zLanguages.Zone
			zClose.Zone.X = zLanguages.Zone.X + zLanguages.Zone.Width + 5
			
			' Storing the hash skips this layout work until ZoneHash changes.
			lastHash = ZoneHash
		End If

		paintMemoryBitmap(gr)
		
		MyBase.Render(gr,bmp)			
		
	End Sub
	
	''' <summary>
	''' The pointer handlers forward to the base and always report the event as handled.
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
		MyBase.MouseUp(button,fingers)

		Return True
	End Function
	
	''' <summary>
	''' Double-clicks and keys are returned as handled without reaching the base.
	''' </summary>
	Public Overrides Function DoubleClick (button As Byte, fingers() As MouseState) As Boolean
		Return True
	End Function
	
	Public Overrides Function KeyDown (key As System.Windows.Forms.Keys) As Boolean
		Return True
	End Function
	
	''' <summary>
	''' The buttons only raise events; closing the window or showing the language choice is left to
	''' the listener.
	''' </summary>
	Private Sub zClose_Clicked (sender As ButtonZone) Handles zClose.Clicked
		RaiseEvent CloseSettings(me)	
	End Sub
	
	Private Sub zLanguages_Clicked (sender As ButtonZone) Handles zLanguages.Clicked
		RaiseEvent ShowLanguages(me)
	End Sub
	
	''' <summary>
	''' Sets the on-screen order of the options; each string key must match one tested in
	''' zList_BoxChanged.
	''' </summary>
	Private Sub updateControl()
		
		zList.Clear
		
		zList.Add(Trans.settings.downloads,cDownloads,"downloads")
		zList.Add(Trans.settings.gsm,cGSM,"gsm")
		zList.Add(Trans.settings.gps,cGPS,"gps")
		zList.Add(Trans.settings.miles,cmiles,"miles")
		zList.Add(Trans.settings.pedestrian,cPedest,"pedestrian")
		zList.Add(Trans.settings.flight,cFlight,"flight")
		zList.Add(Trans.settings.zoom,cZoom,"zoom")
		zList.Add(Trans.settings.info,cInfo,"info")
		zList.Add(Trans.settings.speed,cSpeed,"speed")

	End Sub
	
	''' <summary>
	''' entry is the key given in updateControl; a key matching none of the tests changes no flag.
	''' </summary>
	Private Sub zList_BoxChanged(entry As Object,isOn As Boolean) Handles zList.BoxChanged
		If entry = "downloads" Then cDownloads = isOn
		If entry = "gsm" Then cGSM = isOn
		If entry = "gps" Then cGPS = isOn
		If entry = "miles" Then cMiles = isOn
		If entry = "pedestrian" Then cPedest = isOn
		If entry = "zoom" Then cZoom = isOn
		If entry = "info" Then cInfo = isOn
		If entry = "flight" Then cFlight = isOn
		If entry = "speed" Then cSpeed = isOn
	End Sub
	
End Class
