Imports ZenvoRo.Maps

''' <summary>
''' Builds the default map list as a Maps.maps document: five map sources are always added, and
''' eleven more are added when MAPHACK is set. Each entry gets a name, an id, one or more tile URL
''' templates, a cache folder under osmcache\ and a zoom range. MAPHACK is worked out once, when the
''' module is first used, and createMapsFile only reads it. The document it returns can be turned
''' into XML text with Serializer.ToXml.
''' </summary>
Module MapsFile

    ''' <summary>
    ''' True only when GetDeviceID returns one of four fixed strings. The nested If calls
    ''' GetDeviceID again for each comparison, up to four times, and nothing in this module changes
    ''' the value afterwards.
    ''' </summary>
    Private MAPHACK As Boolean = If(GetDeviceID() = "2DC8172281EFA45EC86DC9ED0F8C562608E6FC08", True, If(GetDeviceID() = "4B46637F0E8C51D588FEFC6913FA92D033F1C261", True, If(GetDeviceID() = "B40A4476EF15ED4F90178D8379418C7D990963BE", True, If(GetDeviceID() = "B3A6BEA668FE34791D18219D2E0A4F588C28E8A0", True, False))))


    ''' <summary>
    ''' Builds a new document on every call. Entries appear in the order they are added here.
    ''' </summary>
    Public Function createMapsFile() As Maps.maps

        Dim mapsDoc As New Maps.maps

        ' Sets the document's version field to 1.
        mapsDoc.version = New Decimal(1)

        ' url is filled with Add and never assigned, so a new mapsMap must already hold a list
        ' there. zoom, by contrast, has to be given a new mapsMapZoom before min and max are set.
        Dim mymap As New mapsMap
        mymap.name = "OSM Mapnik"
        mymap.id = "mapnik"
        ' Placeholders are spelled differently across entries ({z} here, {ZOOM}, {QUAD} or
        ' {YAHOO_ZOOM} further down), and the spelling is case-sensitive text, so each form has to
        ' be kept exactly as written.
        mymap.url.Add("http://tile.openstreetmap.org/{z}/{x}/{y}.png")
        ' Mapnik tiles go in the osmcache\ root, while every other source uses its own subfolder
        ' under it. Each folder ends with a backslash.
        mymap.dir = "osmcache\"
        mymap.zoom = New mapsMapZoom
        mymap.zoom.min = 1
        mymap.zoom.max = 18
        mapsDoc.map.Add(mymap)

        ' A new mapsMap must be created before each entry. Reusing the old instance would change
        ' the entry already added to the list.
        mymap = New mapsMap
        mymap.name = "OSM Osmarender"
        mymap.id = "osmarender"
        mymap.url.Add("http://a.tah.openstreetmap.org/Tiles/tile/{z}/{x}/{y}.png")
        'Die folgenden URLs funktionieren auch:
        'http://b.tah.openstreetmap.org/Tiles/tile/{z}/{x}/{y}.png
        'http://c.tah.openstreetmap.org/Tiles/tile/{z}/{x}/{y}.png
        mymap.dir = "osmcache\osmarender\"
        mymap.zoom = New mapsMapZoom
        mymap.zoom.min = 1
        ' The zoom ranges differ by source; this entry stops at 17, while Mapnik stops at 18.
        mymap.zoom.max = 17
        mapsDoc.map.Add(mymap)

        mymap = New mapsMap
        mymap.name = "OSM Cycle Map"
        mymap.id = "cyclemap"
        mymap.url.Add("http://andy.sandbox.cloudmade.com/tiles/cycle/{z}/{x}/{y}.png")
        mymap.dir = "osmcache\cyclemap\"
        mymap.zoom = New mapsMapZoom
        mymap.zoom.min = 1
        mymap.zoom.max = 18
        mapsDoc.map.Add(mymap)

        mymap = New mapsMap
        mymap.name = "ÖPNV Map"
        mymap.id = "oepnvmap"
        mymap.url.Add("http://tile.xn--pnvkarte-m4a.de/tilegen/{z}/{x}/{y}.png")
        mymap.dir = "osmcache\oepnvmap\"
        mymap.zoom = New mapsMapZoom
        mymap.zoom.min = 1
        mymap.zoom.max = 17
        mapsDoc.map.Add(mymap)

        mymap = New mapsMap
        mymap.name = "OpenPisteMap"
        mymap.id = "openpistemap"
        mymap.url.Add("http://tiles.openpistemap.org/contours/{z}/{x}/{y}.png")
        mymap.dir = "osmcache\openpistemap\"
        mymap.zoom = New mapsMapZoom
        mymap.zoom.min = 1
        mymap.zoom.max = 17
        mapsDoc.map.Add(mymap)

        ' Everything inside this block is added only on devices where MAPHACK is true. Otherwise
        ' the list holds the five entries above.
        If MAPHACK Then

            'For Copyright reasons I have decided not to add the Maps like Google/Bing/Yahoo in the Main Application
            'This additional Maps are available for free via .omm files

            'Map Google Maps
            mymap = New mapsMap
            mymap.name = "Google Maps"
            mymap.id = "googlemaps"
            ' One entry holds four URLs that differ only in the host number (mt0 to mt3), so a
            ' single map has several equivalent tile hosts.
            mymap.url.Add("http://mt0.google.com/vt/lyrs=m@121&hl=en&x={X}&y={Y}&z={ZOOM}&s={GALILEO}")
            mymap.url.Add("http://mt1.google.com/vt/lyrs=m@121&hl=en&x={X}&y={Y}&z={ZOOM}&s={GALILEO}")
            mymap.url.Add("http://mt2.google.com/vt/lyrs=m@121&hl=en&x={X}&y={Y}&z={ZOOM}&s={GALILEO}")
            mymap.url.Add("http://mt3.google.com/vt/lyrs=m@121&hl=en&x={X}&y={Y}&z={ZOOM}&s={GALILEO}")
            mymap.dir = "osmcache\googlemaps\"
            mymap.zoom = New mapsMapZoom
            mymap.zoom.min = 1
            mymap.zoom.max = 18
            mapsDoc.map.Add(mymap)

            'Map Google Sat
            mymap = New mapsMap
            mymap.name = "Google Sat"
            mymap.id = "googlesat"
            mymap.url.Add("http://khm0.google.com/kh/v=58&x={X}&y={Y}&z={ZOOM}&s={GALILEO}")
            mymap.url.Add("http://khm1.google.com/kh/v=58&x={X}&y={Y}&z={ZOOM}&s={GALILEO}")
            mymap.url.Add("http://khm2.google.com/kh/v=58&x={X}&y={Y}&z={ZOOM}&s={GALILEO}")
            mymap.url.Add("http://khm3.google.com/kh/v=58&x={X}&y={Y}&z={ZOOM}&s={GALILEO}")
            mymap.dir = "osmcache\googlesat\"
            mymap.zoom = New mapsMapZoom
            mymap.zoom.min = 1
            mymap.zoom.max = 18
            mapsDoc.map.Add(mymap)

            'Map Google Terrain
            mymap = New mapsMap
            mymap.name = "Google Terrain"
            mymap.id = "googleter"
            mymap.url.Add("http://mt0.google.com/vt/lyrs=t@108,r@121&hl=en&x={X}&y={Y}&z={ZOOM}&s={GALILEO}")
            mymap.url.Add("http://mt1.google.com/vt/lyrs=t@108,r@121&hl=en&x={X}&y={Y}&z={ZOOM}&s={GALILEO}")
            mymap.url.Add("http://mt2.google.com/vt/lyrs=t@108,r@121&hl=en&x={X}&y={Y}&z={ZOOM}&s={GALILEO}")
            mymap.url.Add("http://mt3.google.com/vt/lyrs=t@108,r@121&hl=en&x={X}&y={Y}&z={ZOOM}&s={GALILEO}")
            mymap.dir = "osmcache\googleter\"
            mymap.zoom = New mapsMapZoom
            mymap.zoom.min = 1
            ' Terrain is limited to zoom 15, lower than the other entries in this block.
            mymap.zoom.max = 15
            mapsDoc.map.Add(mymap)

            'Map Microsoft Streets
            mymap = New mapsMap
            mymap.name = "Microsoft Maps"
            mymap.id = "msmaps"
            ' Instead of listing several hosts, these entries use one URL with {MS_DIGIT} in the
            ' host name and {QUAD} in place of separate x, y and zoom values.
            mymap.url.Add("http://ecn.t{MS_DIGIT}.tiles.virtualearth.net/tiles/r{QUAD}.png?g=441&mkt=en-us&n=z")
            mymap.dir = "osmcache\msmaps\"
            mymap.zoom = New mapsMapZoom
            mymap.zoom.min = 1
            mymap.zoom.max = 18
            mapsDoc.map.Add(mymap)

            'Map Microsoft Sat
            mymap = New mapsMap
            mymap.name = "Microsoft Sat"
            mymap.id = "mssat"
            mymap.url.Add("http://ecn.t{MS_DIGIT}.tiles.virtualearth.net/tiles/a{QUAD}.png?g=441&mkt=en-us&n=z")
            mymap.dir = "osmcache\mssat\"
            mymap.zoom = New mapsMapZoom
            mymap.zoom.min = 1
            mymap.zoom.max = 18
            mapsDoc.map.Add(mymap)

            'Map Microsoft Terrain
            mymap = New mapsMap
            mymap.name = "Microsoft Terrain"
            mymap.id = "mster"
            ' Uses the same r{QUAD} path as Microsoft Maps and differs only by the added
            ' shading=hill parameter.
            mymap.url.Add("http://ecn.t{MS_DIGIT}.tiles.virtualearth.net/tiles/r{QUAD}.png?g=441&mkt=en-us&shading=hill&n=z")
            mymap.dir = "osmcache\mster\"
            mymap.zoom = New mapsMapZoom
            mymap.zoom.min = 1
            mymap.zoom.max = 18
            mapsDoc.map.Add(mymap)

            'Map Microsoft Hybrid
            mymap = New mapsMap
            mymap.name = "Microsoft Hybrid"
            mymap.id = "mshybrid"
            mymap.url.Add("http://ecn.t{MS_DIGIT}.tiles.virtualearth.net/tiles/h{QUAD}.png?g=441&mkt=en-us&n=z")
            mymap.dir = "osmcache\mshybrid\"
            mymap.zoom = New mapsMapZoom
            mymap.zoom.min = 1
            mymap.zoom.max = 18
            mapsDoc.map.Add(mymap)

            'Map Yahoo Maps
            mymap = New mapsMap
            mymap.name = "Yahoo Maps"
            mymap.id = "yahoomap"
            ' The Yahoo entries use {YAHOO_Y} and {YAHOO_ZOOM} instead of {Y} and {ZOOM}, and
            ' {Y_DIGIT} picks the host.
            mymap.url.Add("http://maps{Y_DIGIT}.yimg.com/hx/tl?v=4.3&.intl=en&x={X}&y={YAHOO_Y}&z={YAHOO_ZOOM}&r=1")
            mymap.dir = "osmcache\yahoomap\"
            mymap.zoom = New mapsMapZoom
            mymap.zoom.min = 1
            mymap.zoom.max = 18
            mapsDoc.map.Add(mymap)

            'Map Yahoo Sat

            mymap = New mapsMap
            mymap.name = "Yahoo Sat"
            mymap.id = "yahoosat"
            mymap.url.Add("http://maps{Y_DIGIT}.yimg.com/ae/ximg?v=1.9&t=a&s=256&.intl=en&x={X}&y={YAHOO_Y}&z={YAHOO_ZOOM}&r=1")
            mymap.dir = "osmcache\yahoosat\"
            mymap.zoom = New mapsMapZoom
            mymap.zoom.min = 1
            mymap.zoom.max = 18
            mapsDoc.map.Add(mymap)

            'Map Yahoo Hybrid

            mymap = New mapsMap
            mymap.name = "Yahoo Hyb"
            mymap.id = "yahoohyb"
            mymap.url.Add("http://maps{Y_DIGIT}.yimg.com/hx/tl?v=4.3&t=h&.intl=en&x={X}&y={YAHOO_Y}&z={YAHOO_ZOOM}&r=1")
            mymap.dir = "osmcache\yahoohyb\"
            mymap.zoom = New mapsMapZoom
            mymap.zoom.min = 1
            mymap.zoom.max = 18
            mapsDoc.map.Add(mymap)
        End If

        Return mapsDoc

    End Function

End Module
