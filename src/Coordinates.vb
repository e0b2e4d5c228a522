''' <summary>
''' Holds a position as longitude and latitude in decimal degrees; the get and set methods read and
''' write the same public fields.
''' </summary>
Public Class Coordinates
    Public Longitude As Double
    Public Latitude As Double

    Public Sub New()
        Me.Longitude = 0
        Me.Latitude = 0
    End Sub

    Public Sub New(ByVal longitude As Double, ByVal latitude As Double)
        Me.Longitude = longitude
        Me.Latitude = latitude
    End Sub

    ''' <summary>
    ''' Reads degrees plus decimal minutes, two degree digits for latitude and three for longitude:
    ''' latitude "4807.038" gives 48 + 7.038/60 = 48.1173, longitude "01131.000" gives 11 + 31/60 =
    ''' 11.5167. Each string needs a point, or Split(...)(1) throws.
    ''' </summary>
    Public Sub New(ByVal longitude As String, ByVal latitude As String)
        Dim lat As String = latitude.Split("."c)(0) & latitude.Split("."c)(1)
        Dim lon As String = longitude.Split("."c)(0) & longitude.Split("."c)(1)
        Me.Latitude = Val(lat.Substring(0, 2)) + (Val(latitude.Substring(2)) / 60)
        Me.Longitude = Val(lon.Substring(0, 3)) + (Val(longitude.Substring(3)) / 60)
    End Sub

    ''' <summary>
    ''' Reads "lon|lat" with a comma as decimal mark; text without a pipe after the first character
    ''' and a comma somewhere stays 0,0. Degrees go through Integer.Parse, which throws on
    ''' non-digits.
    ''' </summary>
    Public Sub New(ByVal str As String)
        Me.Longitude = 0
        Me.Latitude = 0
        If str = "" Then
            Exit Sub
        End If
        If str.IndexOf("|"c) > 0 AndAlso str.IndexOf(","c) > 0 Then
            Dim tmp() As String = str.Split("|"c)
            Dim lonPart As String = tmp(0), latPart As String = tmp(1)
            ' A part without a comma gets ",0", so its fraction is zero.
            If lonPart.IndexOf(",") < 0 Then
                lonPart &= ",0"
            End If
            If latPart.IndexOf(",") < 0 Then
                latPart &= ",0"
            End If
            Dim deg1 As Integer = Integer.Parse(lonPart.Split(","c)(0))
            Dim frac1 As String = lonPart.Split(","c)(1)
            Me.Longitude = Val(frac1)
            ' Dividing once per digit turns the digits after the comma into a fraction and keeps
            ' leading zeros: "11,05" gives 5/100 + 11 = 11.05.
            For i As Integer = 1 To frac1.Length
                Me.Longitude = Me.Longitude / 10
            Next
            ' A negative degree subtracts the fraction, so "-3,25" gives -3.25 and "-0,5" gives
            ' -0.5, since the sign is read from the text.
            If Not lonPart.TrimStart().StartsWith("-") Then
                Me.Longitude = Me.Longitude + deg1
            Else
                Me.Longitude = deg1 - Me.Longitude
            End If

            Dim deg2 As Integer = Integer.Parse(latPart.Split(","c)(0))
            Dim frac2 As String = latPart.Split(","c)(1)
            Me.Latitude = Val(frac2)
            For i As Integer = 1 To frac2.Length
                Me.Latitude = Me.Latitude / 10
            Next
            If Not latPart.TrimStart().StartsWith("-") Then
                Me.Latitude = Me.Latitude + deg2
            Else
                Me.Latitude = deg2 - Me.Latitude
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

    ''' <summary>
    ''' Both values are compared exactly; an object that is not a Coordinates makes DirectCast throw
    ''' instead of returning False.
    ''' </summary>
    Public Overrides Function Equals(ByVal obj As Object) As Boolean
        If obj Is Nothing Then
            Return False
        ElseIf obj Is Me Then
            Return True
        ElseIf DirectCast(obj, Coordinates).getLatitude = Me.Latitude AndAlso DirectCast(obj, Coordinates).getLongitude = Me.Longitude Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' c1 must not be Nothing, since Equals is called on it.
    ''' </summary>
    Public Shared Operator =(ByVal c1 As Coordinates, ByVal c2 As Coordinates) As Boolean
        Return c1.Equals(c2)
    End Operator

    Public Shared Operator <>(ByVal c1 As Coordinates, ByVal c2 As Coordinates) As Boolean
        Return Not (c1 = c2)
    End Operator

    ''' <summary>
    ''' Writes the comma and pipe form that the one-string constructor reads, so 11.5 and 48.25 give
    ''' "11,5|48,25".
    ''' </summary>
    Public Overrides Function ToString() As String
        Dim lon As String = Longitude.ToString.Replace(".", ",")
        Dim lat As String = Latitude.ToString.Replace(".", ",")
        Return lon & "|" & lat
    End Function

    Public Shared Function Parse(ByVal str As String) As Coordinates
        Return New Coordinates(str)
    End Function

    ''' <summary>
    ''' Turns GML "lon lat" text into the pipe form, so "11.5 48.25" becomes "11,5|48,25"; text
    ''' without a space after the first character or without a point gives 0,0. A third value
    ''' becomes an extra pipe part, which the constructor ignores.
    ''' </summary>
    Public Shared Function ParseFromGML(ByVal str As String) As Coordinates
        If str = "" Then
            Return New Coordinates
        Else
            If str.IndexOf(" "c) > 0 AndAlso str.IndexOf("."c) > 0 Then
                str = str.Replace(" ", "|").Replace(".", ",")
                Return New Coordinates(str)
            Else
                Return New Coordinates
            End If
        End If
    End Function

#Region "Properties"

    ''' <summary>
    ''' Text comes from Utilities.DegreesMinutesSeconds built on the value, as with LatitudeString.
    ''' </summary>
    Public ReadOnly Property LongitudeString() As String
        Get
            Return New Utilities.DegreesMinutesSeconds(Longitude).ToString
        End Get
    End Property

    Public ReadOnly Property LatitudeString() As String
        Get
            Return New Utilities.DegreesMinutesSeconds(Latitude).ToString
        End Get
    End Property

    Public ReadOnly Property DisplayString() As String
        Get
            Return "Lon: " & LongitudeString & " | Lat: " & LatitudeString
        End Get
    End Property

#End Region

End Class
