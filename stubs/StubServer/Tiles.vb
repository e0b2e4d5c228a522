' Part of the stub server that stands in for the outside servers the program calls.
' This file: map tiles. Each requested 256x256 tile (Web Mercator slippy-map numbering) is drawn
' from the map data with System.Drawing and sent as PNG; the colours depend on the host asked.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Text
Imports System.IO
Imports System.Text.RegularExpressions

Public Module Tiles
    ''' <summary>
    ''' Colour schemes: name, land, water, park, landuse, casing, motorway, primary, secondary,
    ''' tertiary, residential, footway, text, marker.
    ''' </summary>
    Private ReadOnly Schemes As String()() = {
        New String() {"classic", "F2EFE9", "AAD3DF", "C8FACC", "E3DDD5", "9A9A9A", "E892A2", "FCD6A4", "F7FABF", "FFFFFF", "FFFFFF", "FA8072", "333333", "8A5A2B"},
        New String() {"sand", "F5ECD7", "9CC3D5", "D5E6B0", "E6D8BE", "8C7B5E", "C0504D", "E0A050", "E8C870", "FFF8E8", "FFFFFF", "8C6A3E", "4A3A20", "6A4A9A"},
        New String() {"render", "F8F8F8", "B5D0D0", "CEEBA8", "DDDDDD", "707070", "809BC0", "7FC97F", "FDBF6F", "FEFECB", "FFFFFF", "707070", "222222", "B03030"},
        New String() {"cycle", "EEF0E6", "99C8E0", "B5DDA0", "E0E0D0", "606060", "9090D0", "E0A070", "E8D080", "F0F0F0", "FFFFFF", "3060D0", "303030", "2050A0"},
        New String() {"transit", "F4F4F4", "C0D8E8", "DDEBD0", "E8E8E8", "B0B0B0", "C8C8C8", "D8D8D8", "E0E0E0", "F8F8F8", "FFFFFF", "A0A0A0", "404040", "D02090"}}
    Private ReadOnly RenderLock As New Object

    ''' <summary>Finds z/x/y in ".../{z}/{x}/{y}.png", in "?x=..&amp;y=..&amp;z=.." or in a quadkey path ".../r{QUAD}.png".</summary>
    Public Function TryParse(url As Uri, ByRef z As Integer, ByRef x As Integer, ByRef y As Integer) As Boolean
        Dim m = Regex.Match(url.AbsolutePath, "/(\d{1,2})/(\d+)/(\d+)\.png$")
        If m.Success Then
            z = CInt(m.Groups(1).Value) : x = CInt(m.Groups(2).Value) : y = CInt(m.Groups(3).Value)
        Else
            Dim q = url.PathAndQuery.Replace("?", "&")
            Dim mx = Regex.Match(q, "&x=(\d+)"), my = Regex.Match(q, "&y=(\d+)"), mz = Regex.Match(q, "&z=(\d+)")
            m = Regex.Match(url.AbsolutePath, "/[a-z]([0-3]{1,20})\.png$")
            If mx.Success AndAlso my.Success AndAlso mz.Success Then
                z = CInt(mz.Groups(1).Value) : x = CInt(mx.Groups(1).Value) : y = CInt(my.Groups(1).Value)
            ElseIf m.Success Then
                Dim quad = m.Groups(1).Value
                z = quad.Length : x = 0 : y = 0
                For Each c In quad
                    x = x * 2 + (AscW(c) - 48) Mod 2
                    y = y * 2 + (AscW(c) - 48) \ 2
                Next
            Else
                Return False
            End If
        End If
        Return z <= 22 AndAlso x < (1 << z) AndAlso y < (1 << z)
    End Function

    ''' <summary>The scheme for a host: mirrors such as a.tah / b.tah or mt0 / mt1 share one.</summary>
    Private Function SchemeFor(host As String) As String()
        Dim labels = host.Split("."c)
        If labels.Length > 2 AndAlso (labels(0).Length = 1 OrElse Char.IsDigit(labels(0).Last())) Then host = String.Join(".", labels.Skip(1))
        Dim h As Integer = 231
        For Each c In host
            h = (h * 31 + AscW(c)) And &HFFFFFF
        Next
        Return Schemes(h Mod Schemes.Length)
    End Function

    Public Function SchemeName(host As String) As String
        Return SchemeFor(host)(0)
    End Function

    Private Function Col(hex As String, Optional alpha As Integer = 255) As Color
        Return Color.FromArgb(alpha, Convert.ToInt32(hex.Substring(0, 2), 16), Convert.ToInt32(hex.Substring(2, 2), 16), Convert.ToInt32(hex.Substring(4, 2), 16))
    End Function

    ''' <summary>World pixel of a longitude / latitude at a zoom (256 pixels per tile).</summary>
    Private Function WorldX(lon As Double, z As Integer) As Double
        Return (lon + 180.0) / 360.0 * 256.0 * (1 << z)
    End Function

    Private Function WorldY(lat As Double, z As Integer) As Double
        Dim r = lat * Math.PI / 180.0
        Return (1.0 - Math.Log(Math.Tan(r) + 1.0 / Math.Cos(r)) / Math.PI) / 2.0 * 256.0 * (1 << z)
    End Function

    Public Function Render(host As String, z As Integer, x As Integer, y As Integer) As Byte()
        Dim s = SchemeFor(host)
        SyncLock RenderLock
            Using bmp As New Bitmap(256, 256, PixelFormat.Format32bppArgb), g = Graphics.FromImage(bmp)
                g.SmoothingMode = SmoothingMode.AntiAlias
                g.TextRenderingHint = TextRenderingHint.AntiAlias
                g.Clear(Col(s(1)))
                ' Skip the data when the tile lies well away from it.
                Dim ox = x * 256.0, oy = y * 256.0
                If WorldX(MapData.MaxLon, z) + 300 > ox AndAlso WorldX(MapData.MinLon, z) - 300 < ox + 256 AndAlso
                   WorldY(MapData.MinLat, z) + 300 > oy AndAlso WorldY(MapData.MaxLat, z) - 300 < oy + 256 Then
                    DrawData(g, s, z, ox, oy)
                End If
                Using pen As New Pen(Col(s(12), 40)), f As New Font("DejaVu Sans", 7.0F, GraphicsUnit.Pixel), b As New SolidBrush(Col(s(12), 90))
                    g.DrawRectangle(pen, 0, 0, 255, 255)
                    g.DrawString(String.Format("{0}/{1}/{2} {3}", z, x, y, s(0)), f, b, 2, 2)
                End Using
                Using ms As New MemoryStream()
                    bmp.Save(ms, ImageFormat.Png)
                    Return ms.ToArray()
                End Using
            End Using
        End SyncLock
    End Function

    Private Function Pts(nodes As List(Of Integer), z As Integer, ox As Double, oy As Double) As PointF()
        Return nodes.Select(Function(n) New PointF(CSng(WorldX(MapData.Lons(n), z) - ox), CSng(WorldY(MapData.Lats(n), z) - oy))).ToArray()
    End Function

    Private Sub DrawData(g As Graphics, s As String(), z As Integer, ox As Double, oy As Double)
        Dim kinds = {"footway", "residential", "tertiary", "secondary", "primary", "motorway"}
        Dim baseWidth = {2.0, 8.0, 9.0, 10.0, 11.0, 13.0}
        Dim scale = Math.Pow(2, z - 16)
        For Each a In MapData.Areas
            Using b As New SolidBrush(Col(If(a.Kind = "water", s(2), If(a.Kind = "park", s(3), s(4)))))
                g.FillPolygon(b, Pts(a.Nodes, z, ox, oy))
            End Using
        Next
        ' Casings first, then the fills from minor to major roads, so crossings look joined.
        For pass = 0 To 1
            For k = 0 To kinds.Length - 1
                If (k = 0 AndAlso z < 13) OrElse (k = 1 AndAlso z < 12) OrElse (pass = 0 AndAlso (k = 0 OrElse z < 14)) Then Continue For
                Dim w = CSng(Math.Max(baseWidth(k) * scale, If(k = 0, 0.8, 1.2)) + If(pass = 0, 2, 0))
                Using pen As New Pen(Col(If(pass = 0, s(5), s(6 + kinds.Length - 1 - k))), w)
                    pen.StartCap = LineCap.Round : pen.EndCap = LineCap.Round : pen.LineJoin = LineJoin.Round
                    If k = 0 Then pen.DashStyle = DashStyle.Dash
                    Dim kind = kinds(k)
                    For Each r In MapData.Roads.Where(Function(rd) rd.Kind = kind OrElse (kind = "residential" AndAlso Not kinds.Contains(rd.Kind)))
                        g.DrawLines(pen, Pts(r.Nodes, z, ox, oy))
                    Next
                End Using
            Next
        Next
        Using text As New SolidBrush(Col(s(12))), marker As New SolidBrush(Col(s(13))), halo As New SolidBrush(Col(s(1), 170)),
              small As New Font("DejaVu Sans", 10.0F, GraphicsUnit.Pixel), italic As New Font("DejaVu Sans", 12.0F, FontStyle.Italic, GraphicsUnit.Pixel),
              bold As New Font("DejaVu Sans", 15.0F, FontStyle.Bold, GraphicsUnit.Pixel)
            ' Road names along their longest segment, from zoom 17 along every segment long enough.
            If z >= 15 Then
                For Each r In MapData.Roads
                    Dim p = Pts(r.Nodes, z, ox, oy)
                    ' Chosen by ground length, so that every tile picks the same segment.
                    Dim nodes = r.Nodes
                    Dim len = Function(i As Integer) MapData.Km(MapData.Lons(nodes(i)), MapData.Lats(nodes(i)), MapData.Lons(nodes(i + 1)), MapData.Lats(nodes(i + 1)))
                    Dim best = 0
                    For i = 1 To p.Length - 2
                        If len(i) > len(best) + 0.000001 Then best = i
                    Next
                    Dim size = g.MeasureString(r.Name, small)
                    For Each i In If(z >= 17, Enumerable.Range(0, p.Length - 1), {best})
                        Dim segment = Dist(p(i), p(i + 1))
                        If size.Width > segment Then Continue For
                        Dim angle = Math.Atan2(p(i + 1).Y - p(i).Y, p(i + 1).X - p(i).X) * 180 / Math.PI
                        If angle > 90 Then angle -= 180
                        If angle < -90 Then angle += 180
                        ' One label at the middle, or from zoom 17 one every 300 pixels.
                        Dim count = If(z >= 17, Math.Max(1, CInt(Math.Floor(segment / 300))), 1)
                        For k = 0 To count - 1
                            Dim t = CSng((k + 0.5) / count)
                            Dim st = g.Save()
                            g.TranslateTransform(p(i).X + (p(i + 1).X - p(i).X) * t, p(i).Y + (p(i + 1).Y - p(i).Y) * t)
                            g.RotateTransform(CSng(angle))
                            g.DrawString(r.Name, small, text, -size.Width / 2, -size.Height / 2)
                            g.Restore(st)
                        Next
                    Next
                Next
            End If
            ' Places: the town from zoom 10 to 14, suburbs from 13 to 16, points of interest from 15.
            For Each pl In MapData.Places
                Dim px = CSng(WorldX(pl.Lon, z) - ox), py = CSng(WorldY(pl.Lat, z) - oy)
                If pl.Kind = "town" AndAlso z >= 10 AndAlso z <= 14 Then
                    Label(g, pl.Name, bold, text, halo, px, py, True)
                ElseIf pl.Kind = "suburb" AndAlso z >= 13 AndAlso z <= 16 Then
                    Label(g, pl.Name, italic, text, halo, px, py, True)
                ElseIf pl.Kind <> "town" AndAlso pl.Kind <> "suburb" AndAlso z >= 15 Then
                    g.FillEllipse(marker, px - 4, py - 4, 8, 8)
                    If z >= 16 Then Label(g, pl.Name, small, marker, halo, px + 6, py, False)
                End If
            Next
        End Using
    End Sub

    Private Function Dist(a As PointF, b As PointF) As Double
        Return Math.Sqrt((a.X - b.X) ^ 2 + (a.Y - b.Y) ^ 2)
    End Function

    ''' <summary>Text on a pale box, centred on the point or starting right of it.</summary>
    Private Sub Label(g As Graphics, text As String, font As Font, brush As Brush, halo As Brush, x As Single, y As Single, centred As Boolean)
        Dim size = g.MeasureString(text, font)
        Dim left = If(centred, x - size.Width / 2, x)
        g.FillRectangle(halo, left, y - size.Height / 2, size.Width, size.Height)
        g.DrawString(text, font, brush, left, y - size.Height / 2)
    End Sub
End Module
