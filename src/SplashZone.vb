Public Class SplashZone
	Inherits ZoneGUI
	
	Dim gTitle As New GraphicText(new Point(0,0),Color.Black,18,FontStyle.Bold)
	Dim gVersion As New GraphicText(new Point(0,0),Color.Black,8,FontStyle.Regular)
	''' <summary>
	''' Public, unlike the other texts, so code outside this class can change the status text.
	''' </summary>
	Public gStatus As New GraphicText(new Point(0,0),Color.Black,8,FontStyle.Regular)
	

	Event SplashTimeout (sender As SplashZone)
	
	''' <summary>
	''' Both logos are loaded from PNG files in New and released in Dispose by dropping the
	''' references.
	''' </summary>
	Dim osmlogo As Microsoft.Drawing.IImage
	Dim wmlogo As Microsoft.Drawing.IImage
	
	Private WithEvents cards As new CardsZone("cards")
	''' <summary>
	''' Stays empty until the cards zone raises CardSelected.
	''' </summary>
	Public card As String = ""
	
	Dim init As Boolean = True
	
	Public Sub New (n As String, version As String)
		MyBase.New(n)
		
		gVersion.AddLine(version)
		gTitle.AddLine("ZenvoRo")
		
		osmlogo = Helper.getPNGImage("osmlogo.png")
		wmlogo = Helper.getPNGImage("wmlogo.png")
	End Sub
	
	''' <summary>
	''' The pointer handlers forward to the base and always report the event as handled.
	''' </summary>
	Public Overrides Function MouseDown (button As Byte, fingers() As MouseState) As Boolean
		MyBase.MouseDown(button,fingers)
		Return True
	End Function
	
	Public Overrides Function MouseUp (button As Byte, fingers() As MouseState) As Boolean
		MyBase.MouseUp(button,fingers)
		Return True
	End Function
	
	Public Overrides Function MouseMove (button As Byte, fingers() As MouseState) As Boolean
		MyBase.MouseMove(button,fingers)

		Return True
	End Function
	
	
	Public Overrides Sub Dispose()
		MyBase.Dispose
		gTitle.Dispose
		gVersion.Dispose
		gStatus.Dispose

		osmlogo = Nothing
		wmlogo = Nothing
		' cards is Nothing once a card has been chosen, so the guard skips it then.
		If Not cards Is Nothing Then cards.Dispose()
	End Sub
	

	''' <summary>
	''' Choosing a card ends the splash: the name is stored, the cards zone is removed and released,
	''' and SplashTimeout is raised.
	''' </summary>
	Private Sub cards_CardSelected (crd As String) Handles cards.CardSelected
		card = crd
		RemoveZone(cards.Name)
		cards = Nothing
		RaiseEvent SplashTimeout(me)
	End Sub
	

	''' <summary>
	''' The setter is empty, so assigned sizes are ignored and the base size stays.
	''' </summary>
	Public overrides Property GraphicsSize As Size
		Get
			Return MyBase.GraphicsSize
		End Get
		Set (value as Size)
		End Set
	End Property
	
	
	''' <summary>
	''' The splash fills the bitmap it is drawn into: white, the title with the two logos side by
	''' side under it, the version and the status lines at the bottom, and over it the storage
	''' choice, which the first render adds.
	''' </summary>
	Public Overrides Sub Render(ByRef gr As Graphics, ByRef bmp As Bitmap)
		If MyBase.GraphicsSize <> bmp.Size Then MyBase.GraphicsSize = bmp.Size
		If init Then
			init = False
			AddZone(cards)
		End If
		Zone = New Rectangle(New Point(0, 0), bmp.Size)
		gr.Clear(Color.White)
		Dim ts As Size = gTitle.getSize(gr)
		gTitle.Location = New Point((bmp.Width - ts.Width) \ 2, 10)
		gTitle.Render(gr)
		Dim oi, wi As Microsoft.Drawing.ImageInfo
		osmlogo.GetImageInfo(oi)
		wmlogo.GetImageInfo(wi)
		Dim lx As Integer = (bmp.Width - oi.Width - wi.Width - 10) \ 2
		gr.DrawImageAlphaChannel(osmlogo, lx, ts.Height + 20)
		gr.DrawImageAlphaChannel(wmlogo, lx + oi.Width + 10, ts.Height + 20)
		Dim vs As Size = gVersion.getSize(gr), ss As Size = gStatus.getSize(gr)
		gVersion.Location = New Point((bmp.Width - vs.Width) \ 2, bmp.Height - vs.Height - ss.Height - 10)
		gVersion.Render(gr)
		gStatus.Location = New Point(5, bmp.Height - ss.Height - 5)
		gStatus.Render(gr)
		MyBase.Render(gr, bmp)
	End Sub
	
End Class
