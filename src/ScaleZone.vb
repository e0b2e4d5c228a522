Public Class ScaleZone
    Inherits ZoneGUI
    Private _dist As Integer = 0
    Private _origdist As Double = 0 'original dist (distance hold in meters/kilometers/miles/yards - must not be an integer)
    Private _unit As String = Trans.general.units.m
    ''' <summary>
    ''' Number of segments the bar is split into: 5 for steps of 5 and up, 2 for steps of 1 and
    ''' 2.
    ''' </summary>
    Private parts As Integer = 0
    ''' <summary>
    ''' Length in pixels of the bar for the rounded distance.
    ''' </summary>
    Private pixelWidth As Integer = 0
    Private gText As GraphicText
    Public Visible As Boolean = True
    ''' <summary>
    ''' Chooses miles and yards over kilometres and metres. The Distance setter reads it, so it
    ''' must be set before Distance.
    ''' </summary>
    Public Miles As Boolean = False
    Private pb As System.Drawing.Pen
    Private bb As System.Drawing.SolidBrush
    Private bw As System.Drawing.SolidBrush

    Public Property Distance() As Double
        Get
            Return _dist
        End Get
        Set(ByVal value As Double)
            ' The input is in metres. Without Miles, 1000 and above becomes kilometres; with
            ' Miles, 1609 and above becomes miles and anything less becomes yards.
            If Not Miles Then
                If value >= 1000 Then
                    value = (value / 1000)
                    _origdist = value
                    _unit = Trans.general.units.km
                Else
                    _origdist = value
                    _unit = Trans.general.units.m
                End If
            Else
                If value >= 1609 Then
                    _unit = Trans.general.units.mi
                    value = value / 1609
                    _origdist = value
                Else
                    _unit = Trans.general.units.yd
                    value = value / 0.91440183
                    _origdist = value
                End If
            End If


            ' The converted value is rounded down to the next step of 1, 2, 5, 10, 25, 50,
            ' 100, 250, 500, 1000, 2500 or 5000. Values of 1 or less stay as they are and keep
            ' the previous parts.
            If value > 5000 Then
                value = 5000
                parts = 5
            ElseIf value > 2500 Then
                value = 2500
                parts = 5
            ElseIf value > 1000 Then
                value = 1000
                parts = 5
            ElseIf value > 500 Then
                value = 500
                parts = 5
            ElseIf value > 250 Then
                value = 250
                parts = 5
            ElseIf value > 100 Then
                value = 100
                parts = 5
            ElseIf value > 50 Then
                value = 50
                parts = 5
            ElseIf value > 25 Then
                value = 25
                parts = 5
            ElseIf value > 10 Then
                value = 10
                parts = 5
            ElseIf value > 5 Then
                value = 5
                parts = 5
            ElseIf value > 2 Then
                value = 2
                parts = 2
            ElseIf value > 1 Then
                value = 1
                parts = 2
            End If

            If _origdist = 0 Then
                pixelWidth = 0
            ElseIf Not Miles Then
                ' The bar is shortened in proportion: 3700 m is 3.7 km, which rounds down to
                ' 2, so a 100-pixel zone gives 100 / 3.7 * 2, about 54 pixels. The same
                ' formula serves both unit systems.
                pixelWidth = (Zone.Width / _origdist * value)
            Else
                pixelWidth = (Zone.Width / _origdist * value)
            End If

            ' The getter returns this rounded whole number, not the distance that was set.
            _dist = Math.Floor(value)
        End Set
    End Property

    Public Sub New(ByVal n As String)
        MyBase.New(n)
        pb = New System.Drawing.Pen(Color.Black, 1)
        bb = New System.Drawing.SolidBrush(Color.Black)
        bw = New System.Drawing.SolidBrush(Color.White)
        gText = New GraphicText(New Point(0, 0), Color.Black, 8, FontStyle.Bold)
    End Sub

    Public Overrides Sub Dispose()
        MyBase.Dispose()
        pb.Dispose()
        bb.Dispose()
        bw.Dispose()
        gText.Dispose()
    End Sub

    ''' <summary>
    ''' While Visible: the bar pixelWidth long at the bottom of the zone, split into parts segments
    ''' alternately black and white, and above it the rounded distance with its unit.
    ''' </summary>
    Public Overrides Sub Render(ByRef gr As System.Drawing.Graphics, ByRef bmp As System.Drawing.Bitmap)
        If Not Visible OrElse parts = 0 Then Return
        gText.Clear()
        gText.AddLine(_dist.ToString() & " " & _unit, Color.White)
        Dim s As Size = gText.getSize(gr)
        gText.Location = Zone.Location
        gText.Render(gr)
        Dim bar As New Rectangle(Zone.X, Zone.Y + s.Height, pixelWidth, Math.Max(4, Zone.Height - s.Height))
        For i As Integer = 0 To parts - 1
            Dim x As Integer = bar.X + CInt(i * bar.Width / parts)
            gr.FillRectangle(If(i Mod 2 = 0, bb, bw), x, bar.Y, bar.X + CInt((i + 1) * bar.Width / parts) - x, bar.Height)
        Next
        gr.DrawRectangle(pb, bar)
    End Sub

End Class
