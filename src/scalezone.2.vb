''' <summary>A zone that draws a map scale</summary>
Public Class ScaleZone
    Inherits ZoneGUI

    ''''''''''''''''''''''
    ' Private properties '
    ''''''''''''''''''''''
    Private _dist As Integer = 0
    Private _origdist As Double = 0
    Private _unit As String = Trans.general.units.m
    Private parts As Integer = 0
    Private pixelWidth As Integer = 0
    Private gText As GraphicText
    Private pb As New Pen(Color.Black, 1)
    Private bb As New SolidBrush(Color.Black)
    Private bw As New SolidBrush(Color.White)

    ''''''''''''''''''''''
    ' Public properties  '
    ''''''''''''''''''''''
    Public Visible As Boolean = True
    Public Miles As Boolean = False
    Public Property Distance() As Double
        Get
            Return _dist
        End Get
        Set(ByVal val As Double)
            ' The value is taken in metres. In metric mode 1000 or more becomes km. In miles mode
            ' 1609 or more becomes mi, and anything below becomes yards at 0.91440183 m each.
            ' _origdist keeps the unsnapped value in the chosen unit.
            If Miles = False Then
                If val >= 1000 Then
                    val = val / 1000
                    _origdist = val
                    _unit = Trans.general.units.km
                Else
                    _origdist = val
                    _unit = Trans.general.units.m
                End If
            Else
                If val >= 1609 Then
                    _unit = Trans.general.units.mi
                    val = val / 1609
                    _origdist = val
                Else
                    _unit = Trans.general.units.yd
                    val = val / 0.91440183
                    _origdist = val
                End If
            End If
            ' The value snaps down to the largest step below it, and anything above 5000 shows
            ' 5000. Steps of 5 and above get 5 parts, while 2 and 1 get 2. Values of 1 or less are
            ' left as they are and keep the previous part count.
            If val > 5000 Then
                val = 5000
                parts = 5
            ElseIf val > 2500 Then
                val = 2500
                parts = 5
            ElseIf val > 1000 Then
                val = 1000
                parts = 5
            ElseIf val > 500 Then
                val = 500
                parts = 5
            ElseIf val > 250 Then
                val = 250
                parts = 5
            ElseIf val > 100 Then
                val = 100
                parts = 5
            ElseIf val > 50 Then
                val = 50
                parts = 5
            ElseIf val > 25 Then
                val = 25
                parts = 5
            ElseIf val > 10 Then
                val = 10
                parts = 5
            ElseIf val > 5 Then
                val = 5
                parts = 5
            ElseIf val > 2 Then
                val = 2
                parts = 2
            ElseIf val > 1 Then
                val = 1
                parts = 2
            End If
            ' Zone.Width spans _origdist, so the bar is scaled to the snapped value. For example,
            ' 3700 m gives 3.7 km, snapped to 2 km, and a 100 px zone gives 100 / 3.7 * 2 ≈ 54 px.
            If _origdist = 0 Then
                pixelWidth = 0
            ElseIf Miles = False Then
                pixelWidth = Zone.Width / _origdist * val
            Else
                pixelWidth = Zone.Width / _origdist * val
            End If
            ' The getter returns this floored, snapped value, not the distance that was set. Below
            ' 1 unit it is 0.
            _dist = Math.Floor(val)
        End Set
    End Property

    Public Sub New(ByVal n As String)
        MyBase.New(n)
    End Sub


    ''''
    'Dispose
    Public Overrides Sub Dispose()
        'Release all resouces used by the zone
        MyBase.Dispose()
        pb.Dispose()
        bb.Dispose()
        bw.Dispose()
        gText.Dispose()
    End Sub

End Class
