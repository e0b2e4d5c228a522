Imports System.Xml

Imports ZenvoRo.Utilities
Imports ZenvoRo.ORS.RS
Imports System.Drawing
Imports System.Collections.Generic
Imports System.Globalization

''' <summary>
''' Result of a lookup: distance in km, an optional bounding box and the route line.
''' </summary>
Public Class Route
    ''' <summary>
    ''' getFromXML leaves this 0 when the distance comes in a unit other than KM.
    ''' </summary>
    Public Distance As Double = 0
    ''' <summary>
    ''' Set only when an XML answer holds two bounding positions. KML answers never set it.
    ''' </summary>
    Public Bounding As BBox = Nothing
    Public Class BBox
        Public TopLeft As Coordinates
        Public BottomRight As Coordinates
    End Class
    ''' <summary>
    ''' Stays Nothing when the answer has no line points, and getPoints needs it set.
    ''' </summary>
    Public Line As List(Of Coordinates)
    ''' <summary>
    ''' Maps each point linearly into Zone, with latitude inverted so TopLeft lands on Zone.Y.
    ''' Example: Zone 0,0,240,320 with latitudes 50 to 49 gives 320 pixels per degree, so latitude
    ''' 49.5 maps to Y 160. Equal corner latitudes or longitudes divide by zero, and the conversion
    ''' to Integer then fails.
    ''' </summary>
    Public Function getPoints(ByVal viewCoords As BBox, ByVal Zone As Rectangle) As Point()
        Dim output As New List(Of Point)
        Dim i As Integer
        Dim buf As Point
        For i = 0 To Line.Count - 1
            buf = New Point()
            buf.Y = CInt(Zone.Y + Math.Round((Zone.Height / (viewCoords.TopLeft.Latitude - viewCoords.BottomRight.Latitude)) * (viewCoords.TopLeft.Latitude - Line(i).Latitude)))
            buf.X = CInt(Zone.X + Math.Round((Zone.Width / (viewCoords.BottomRight.Longitude - viewCoords.TopLeft.Longitude)) * (Line(i).Longitude - viewCoords.TopLeft.Longitude)))
            output.Add(buf)
        Next
        Return output.ToArray()
    End Function
    ''' <summary>
    ''' Returns the last Text entry parsed as GML, or Nothing when Text is empty.
    ''' </summary>
    Private Shared Function getCoords(ByVal p As DirectPositionType) As Coordinates
        Dim result As Coordinates = Nothing
        For i As Integer = 0 To p.Text.Count - 1
            result = Coordinates.ParseFromGML(p.Text(i))
        Next
        Return result
    End Function
    ''' <summary>
    ''' Reads the KML by string search, not XML parsing. Only the first distance and coordinates
    ''' elements count, and a missing tag makes Substring throw.
    ''' </summary>
    Public Shared Function getFromKML(ByVal kml As String) As Route
        Dim output As New Route
        Dim tags As String() = New String() {"<distance>", _
                                             "</distance>", _
                                             "<coordinates>", _
                                             "</coordinates>"}

        Dim tmp As String = kml.Substring(kml.IndexOf(tags(0)) + tags(0).Length, _
                                          kml.IndexOf(tags(1)) - kml.IndexOf(tags(0)) - tags(0).Length)
        ' "." becomes the culture's separator because Double.Parse uses the current culture.
        tmp = tmp.Replace(".", CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
        output.Distance = Double.Parse(tmp)
        ' Each whitespace-separated token is one "lon,lat" tuple, so "8.68,49.41 8.69,49.42" gives
        ' two points.
        Dim rawroute() As String = kml.Substring(kml.IndexOf(tags(2)) + tags(2).Length, _
                                                 kml.IndexOf(tags(3)) - kml.IndexOf(tags(2)) - tags(2).Length) _
                                                .Replace(" ", "|") _
                                                .Replace(Chr(13), "|") _
                                                .Replace(Chr(10), "|") _
                                                .Split("|")
        Dim coord As Coordinates
        Dim coord_lat As String
        Dim coord_lon As String
        output.Line = New List(Of Coordinates)
        For Each s As String In rawroute
            ' Consecutive separators leave empty entries.
            If s = "" Then Continue For
            coord_lon = s.Split(",")(0).Replace(".", Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
            coord_lat = s.Split(",")(1).Replace(".", Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
            coord = New Coordinates
            coord.Longitude = Double.Parse(coord_lon)
            coord.Latitude = Double.Parse(coord_lat)
            output.Line.Add(coord)
        Next
        Return output
    End Function
    ''' <summary>
    ''' Answers containing "&lt;kml" come from the GET service. All others are parsed as OpenLS XML.
    ''' </summary>
    Public Shared Function getFromXML(ByVal xml As String) As Route
        If xml.IndexOf("<kml") >= 0 Then Return getFromKML(xml)
        Dim result As New Route
        Dim xls As ORS.RS.XLSType = ORS.RS.XLSType.FromXml(xml)
        Dim head As ORS.RS.ResponseHeaderType = TryCast(xls.Item, ORS.RS.ResponseHeaderType)
        If Not head Is Nothing Then
            ' A header whose sessionID is "Error" reaches the caller as an exception.
            If head.sessionID = "Error" Then
                Throw New Exception("WebService Response: Error")
            End If
        End If
        Dim response As ORS.RS.ResponseType
        ' Each response with results overwrites the fields, so the last one wins.
        For i As Integer = 0 To xls.Items.Count - 1
            response = TryCast(xls.Items(i), ORS.RS.ResponseType)
            If Not response Is Nothing AndAlso Integer.Parse(response.numberOfResponses) > 0 Then
                'Summary
                Dim rs As ORS.RS.RouteSummaryType = response.Item.RouteSummary
                If rs.TotalDistance.uom = DistanceUnitType.KM Then
                    result.Distance = Convert.ToDouble(rs.TotalDistance.value)
                End If
                If rs.BoundingBox.pos.Count > 1 Then
                    result.Bounding = New Route.BBox
                    result.Bounding.TopLeft = getCoords(rs.BoundingBox.pos(0))
                    result.Bounding.BottomRight = getCoords(rs.BoundingBox.pos(1))
                End If

                'Line
                Dim rr As ORS.RS.RouteGeometryType = response.Item.RouteGeometry
                If rr.LineString.pos.Count > 0 Then
                    result.Line = New List(Of Coordinates)
                    For l As Integer = 0 To rr.LineString.pos.Count - 1
                        result.Line.Add(getCoords(rr.LineString.pos(l)))
                    Next
                End If
            End If
        Next
        Return result
    End Function
End Class
