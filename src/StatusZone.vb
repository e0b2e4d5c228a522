Public Class StatusZone
	Inherits ZoneGUI
	
	Dim gText As New GraphicText(new Point(0,0),Color.White,8,FontStyle.Bold)
	''' <summary>
	''' Public text buffer; "~" separates display lines.
	''' </summary>
	Public Text As New System.Text.StringBuilder
	
	Public Sub New (n As String)
		MyBase.New(n)
	End Sub
	
	''' <summary>
	''' Rebuilds gText with one black line per "~" segment, so "GPS~12 km/h" gives two lines.
	''' </summary>
	Private Sub processText()
		gText.Clear()
		Dim t as String() = text.ToString.Split("~"c)
		Dim a As Integer
		For a = 0 To t.Count-1
			gText.AddLine(t(a),Color.Black)
		Next
	End Sub
	
	''' <summary>
	''' The text is appended to the base hash, so any change to the text changes ZoneHash.
	''' </summary>
	Public Overrides ReadOnly Property ZoneHash as String
		Get
			Return MyBase.ZoneHash & text.ToString 
		End Get
	End Property
	
	Public Overrides Sub Dispose()
		MyBase.Dispose()
		gText.Dispose()
		
	End Sub
	
	''' <summary>
	''' Draws the status lines, white with a black outline, from the zone's top left; the zone takes
	''' their size.
	''' </summary>
	Public Overrides Sub Render(ByRef gr As Graphics, ByRef bmp As Bitmap)
		processText()
		Zone.Size = gText.getSize(gr)
		gText.Location = Zone.Location
		gText.Render(gr)
	End Sub
	
End Class
