''' <summary>
''' Holds one geocoded location with its coordinates, street, postal code, city and country, and
''' formats it as display text. It is filled either from an OpenLS GML geocode response or from a
''' Nominatim search result, and both factory methods write the same fields. ToString picks
''' separators according to which fields are non-empty. ToInfoString reworks that text, and the
''' string Equals overload compares against it.
''' </summary>
Public Class GeocodedAddress
    Public Coords As Coordinates = Nothing
    Public Street As String = ""
    Public City As String = ""
    Public Code As String = ""
    Public Country As String = ""

    Public Shared Function createFromGML(ByVal gcait As ORS.LUS.GeocodedAddressType) As GeocodedAddress
        Dim ga As New GeocodedAddress()

        ' Each position text overwrites Coords, so only the last one is kept. If there are none,
        ' Coords stays Nothing.
        For i As Integer = 0 To gcait.Point.pos.Text.Count - 1
            ga.Coords = Coordinates.ParseFromGML(gcait.Point.pos.Text(i))
        Next
        ga.Country = gcait.Address.countryCode
        ' Items and ItemsElementName are parallel arrays: ItemsElementName(j) says what kind of
        ' value Items(j) holds. A later item of the same kind overwrites an earlier one.
        For j As Integer = 0 To gcait.Address.Items.Count - 1
            If gcait.Address.ItemsElementName(j) = ORS.LUS.ItemsChoiceType.PostalCode Then
                ga.Code = CType(gcait.Address.Items(j), String)
            End If
            If gcait.Address.ItemsElementName(j) = ORS.LUS.ItemsChoiceType.StreetAddress Then
                Dim sat As ORS.LUS.StreetAddressType = TryCast(gcait.Address.Items(j), ORS.LUS.StreetAddressType)
                If sat IsNot Nothing Then
                    ' Only the officialName of the last street in the list survives.
                    For k As Integer = 0 To sat.Street.Count - 1
                        ga.Street = sat.Street(k).officialName
                    Next
                End If
            End If
            If gcait.Address.ItemsElementName(j) = ORS.LUS.ItemsChoiceType.Place Then
                Dim npt As ORS.LUS.NamedPlaceType = TryCast(gcait.Address.Items(j), ORS.LUS.NamedPlaceType)
                If npt IsNot Nothing Then
                    ' City is taken only from places classified as a municipality; places of any
                    ' other classification are ignored.
                    If npt.type = ORS.LUS.NamedPlaceClassification.Municipality Then
                        ga.City = npt.Value
                    End If
                End If
            End If
        Next

        Return ga
    End Function

    Public Shared Function createFromNominatim(ByVal place As Nominatim.searchresultsPlace) As GeocodedAddress
        Dim ga As New GeocodedAddress()

        ' Builds a "lon|lat" string with dots turned into commas, e.g. lon 8.68 and lat 49.41
        ' become "8,68|49,41", and hands it to the Coordinates constructor.
        ga.Coords = New Coordinates((place.lon & "|" & place.lat).Replace(".", ","))
        ga.Country = place.country
        ga.Code = place.postcode
        ga.Street = place.road
        ' City falls back in the order city, village, town, residential, suburb. In VB a Nothing
        ' string compares equal to "", so missing fields are skipped as well. If all are empty,
        ' City stays "".
        If (place.city <> "") Then
            ga.City = place.city
        ElseIf (place.village <> "") Then
            ga.City = place.village
        ElseIf (place.town <> "") Then
            ga.City = place.town
        ElseIf (place.residential <> "") Then
            ga.City = place.residential
        ElseIf (place.suburb <> "") Then
            ga.City = place.suburb
        End If

        Return ga
    End Function

    ''' <summary>
    ''' Replaces the first comma and the character after it with "~", e.g. "Hauptstr. 1, 53111 Bonn,
    ''' DE" becomes "Hauptstr. 1~53111 Bonn, DE". The first comma may lie inside Street itself.
    ''' </summary>
    Public Function ToInfoString() As String
        Dim ret As String = ToString()
        If (ret.IndexOf(",") >= 0) Then
            ret = ret.Substring(0, ret.IndexOf(",")) & "~" & ret.Substring(ret.IndexOf(",") + 2)
        End If
        Return ret
    End Function

    ''' <summary>
    ''' Street is followed by ", " and Code, Code by " " and City, and any earlier part by ", " and
    ''' the upper-cased Country. Coords.DisplayString is used only when all four text fields are
    ''' empty. Example: Street "Hauptstr. 1", Code "", City "Bonn", Country "de" gives "Hauptstr. 1,
    ''' Bonn, DE"; Code "53111" and Country "de" alone give "53111, DE".
    ''' </summary>
    Public Overrides Function ToString() As String
        Dim sb As New System.Text.StringBuilder()

        If (Street <> "") Then
            sb.Append(Street)
            If (Code <> "") Then
                sb.Append(", " & Code)
                If (City <> "") Then
                    sb.Append(" " & City)
                    If (Country <> "") Then
                        sb.Append(", " & Country.ToUpper())
                    End If
                Else
                    If (Country <> "") Then
                        sb.Append(", " & Country.ToUpper())
                    End If
                End If
            Else
                If (City <> "") Then
                    sb.Append(", " & City)
                    If (Country <> "") Then
                        sb.Append(", " & Country.ToUpper())
                    End If
                Else
                    If (Country <> "") Then
                        sb.Append(", " & Country.ToUpper())
                    End If
                End If
            End If
        Else
            If (Code <> "") Then
                sb.Append(Code)
                If (City <> "") Then
                    sb.Append(" " & City)
                    If (Country <> "") Then
                        sb.Append(", " & Country.ToUpper())
                    End If
                Else
                    If (Country <> "") Then
                        sb.Append(", " & Country.ToUpper())
                    End If
                End If
            Else
                If (City <> "") Then
                    sb.Append(City)
                    If (Country <> "") Then
                        sb.Append(", " & Country.ToUpper())
                    End If
                Else
                    If (Country <> "") Then
                        sb.Append(Country.ToUpper())
                    Else
                        If (Coords IsNot Nothing) Then
                            sb.Append(Coords.DisplayString)
                        End If
                    End If
                End If
            End If
        End If

        Return sb.ToString()
    End Function

    ''' <summary>
    ''' Overloads rather than overrides Object.Equals: two addresses match a string only when their
    ''' formatted text is identical.
    ''' </summary>
    Public Overloads Function Equals(ByVal str As String) As Boolean
        Return (Me.ToString() = str)
    End Function

End Class
