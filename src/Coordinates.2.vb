Public Class Coordinates
    Public Longitude As Double = 0
    Public Latitude As Double = 0
    Public Sub New()

    End Sub
    Public Sub New(ByVal longitude As Double, ByVal latitude As Double)
        Me.Longitude = longitude
        Me.Latitude = latitude
    End Sub
    ''' <summary>
    ''' Degrees and decimal minutes, e.g. latitude "4807.038" gives 48 + 7.038 / 60 = 48.1173.
    ''' Latitude uses two degree digits, longitude three. A dot is required or the split index
    ''' fails. Val always reads "." as the decimal point.
    ''' </summary>
    Public Sub New(ByVal longitude As String, ByVal latitude As String)
        Dim lat, lon As String
        lat = latitude.Split(".")(0) & latitude.Split(".")(1)
        lon = longitude.Split(".")(0) & longitude.Split(".")(1)
        Me.Latitude = Val(lat.Substring(0, 2)) + Val(latitude.Substring(2)) / 60
        Me.Longitude = Val(lon.Substring(0, 3)) + Val(longitude.Substring(3)) / 60
    End Sub
    ''' <summary>
    ''' Format "lon|lat" with comma decimals, as written by ToString. Without both "|" and ","
    ''' past index 0, the value stays 0,0.
    ''' </summary>
    Public Sub New(ByVal str As String)
        Me.Longitude = 0
        Me.Latitude = 0
        If str <> "" Then
            If str.IndexOf("|"c) > 0 And str.IndexOf(","c) > 0 Then
                Dim strs() As String = str.Split("|")
                Dim _Lat As String
                Dim _Lon As String
                Dim gLat As Integer
                Dim gLon As Integer
                Dim Nachkommastellen As String
                Dim i As Integer
                _Lon = strs(0)
                If _Lon.IndexOf(",") < 0 Then _Lon = _Lon & ",0"
                _Lat = strs(1)
                If _Lat.IndexOf(",") < 0 Then _Lat = _Lat & ",0"

                ' Integer.Parse throws if the whole-degree part is not an integer.
                gLon = Integer.Parse(_Lon.Split(",")(0))
                Nachkommastellen = _Lon.Split(",")(1)
                Me.Longitude = Val(Nachkommastellen)
                ' One division per digit keeps leading zeros, e.g. "05" gives 5 / 100 = 0.05.
                For i = 1 To Nachkommastellen.Length
                    Me.Longitude = Me.Longitude / 10
                Next
                ' The text is checked for "-" as well because "-0,5" parses as 0. E.g.
                ' "-47,25" gives -47 - 0.25 = -47.25.
                If gLon >= 0 And Not _Lon.Trim.StartsWith("-") Then Me.Longitude = Me.Longitude + gLon Else Me.Longitude = gLon - Me.Longitude

                gLat = Integer.Parse(_Lat.Split(",")(0))
                Nachkommastellen = _Lat.Split(",")(1)
                Me.Latitude = Val(Nachkommastellen)
                For i = 1 To Nachkommastellen.Length
                    Me.Latitude = Me.Latitude / 10
                Next
                If gLat >= 0 And Not _Lat.Trim.StartsWith("-") Then Me.Latitude = Me.Latitude + gLat Else Me.Latitude = gLat - Me.Latitude
            End If
        End If
    End Sub
    Public Sub New(ByVal coords As Coordinates)
        Me.Longitude = coords.getLongitude
        Me.Latitude = coords.getLatitude
    End Sub
    Public Function getLongitude() As Double
        Return Me.Longitude
    End Function
    Public Function getLatitude() As Double
        Return Me.Latitude
    End Function
    Public Sub setLongitude(ByVal longitude As Double)
        Me.Longitude = longitude
    End Sub
    Public Sub setLatitude(ByVal latitude As Double)
        Me.Latitude = latitude
    End Sub
    Public Overrides Function Equals(ByVal obj As Object) As Boolean
        If obj Is Nothing Then
            Return False
        Else
            If obj Is Me Then Return True
            ' Exact Double comparison. CType throws for objects that are not Coordinates.
            If ((CType(obj, Coordinates).getLatitude = Me.Latitude) And (CType(obj, Coordinates).getLongitude = Me.Longitude)) Then
                Return True
            Else
                Return False
            End If
        End If
    End Function
    Public Shared Operator =(ByVal c1 As Coordinates, ByVal c2 As Coordinates) As Boolean
        ' c1 must not be Nothing.
        Return c1.Equals(c2)
    End Operator
    Public Shared Operator <>(ByVal c1 As Coordinates, ByVal c2 As Coordinates) As Boolean
        Return Not (c1 = c2)
    End Operator

    Public Overrides Function ToString() As String
        Dim lon, lat As String
        ' Double.ToString follows the current culture. Swapping "." for "," yields the form
        ' the string constructor reads, e.g. 8.5 and -47.25 give "8,5|-47,25".
        lon = Me.Longitude.ToString.Replace(".", ",")
        lat = Me.Latitude.ToString.Replace(".", ",")
        Return lon & "|" & lat
    End Function
    Public Shared Function Parse(ByVal str As String) As Coordinates
        Return New Coordinates(str)
    End Function
    Public Shared Function ParseFromGML(ByVal str As String) As Coordinates
        If str <> "" Then
            ' GML "lon lat" with dots, e.g. "8.5 47.25" becomes "8,5|47,25". Anything else
            ' yields 0,0.
            If str.IndexOf(" "c) > 0 And str.IndexOf("."c) > 0 Then
                str = str.Replace(" ", "|").Replace(".", ",")
                Return New Coordinates(str)
            End If
        End If
        Return New Coordinates
    End Function

    ReadOnly Property LongitudeString() As String
        Get
            Return New ZenvoRo.Utilities.DegreesMinutesSeconds(Me.Longitude).ToString
        End Get
    End Property
    ReadOnly Property LatitudeString() As String
        Get
            Return New ZenvoRo.Utilities.DegreesMinutesSeconds(Me.Latitude).ToString
        End Get
    End Property
    ReadOnly Property DisplayString() As String
        Get
            Return "Lon: " & Me.LongitudeString & " | Lat: " & Me.LatitudeString
        End Get
    End Property

End Class
