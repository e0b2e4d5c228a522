' Stand-in for the GPS intermediate driver API of Windows Mobile (Gps, GpsPosition,
' GpsDeviceState and their events). There is no GPS device here: once opened, Gps reports the
' device as on and then replays the positions of the text file that the environment variable
' ZENVORO_GPS names, one a second, on the thread that opened it. Each line holds "latitude
' longitude" and optionally altitude in metres, heading in degrees, speed in knots, satellites
' used and satellites in view; a missing value is reported as not valid. Lines starting with #
' are skipped.
Imports System.Globalization
Imports System.IO
Imports System.Threading

Namespace Utilities

    Public Class GpsPosition
        Public Latitude, Longitude, SeaLevelAltitude, Heading, Speed As Double
        Public SatelliteCount, SatellitesInViewCount As Integer
        Public Time As DateTime
        Public Property LatitudeValid As Boolean
        Public Property LongitudeValid As Boolean
        Public Property SeaLevelAltitudeValid As Boolean
        Public Property HeadingValid As Boolean
        Public Property SpeedValid As Boolean
        Public Property SatelliteCountValid As Boolean
        Public Property SatellitesInViewCountValid As Boolean
        Public Property TimeValid As Boolean

        Public ReadOnly Property LatitudeInDegreesMinutesSeconds As DegreesMinutesSeconds
            Get
                Return New DegreesMinutesSeconds(Latitude)
            End Get
        End Property

        Public ReadOnly Property LongitudeInDegreesMinutesSeconds As DegreesMinutesSeconds
            Get
                Return New DegreesMinutesSeconds(Longitude)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' States as the driver reports them; 1 means on.
    ''' </summary>
    Public Class GpsDeviceState
        Public DeviceState As Integer
        Public ServiceState As Integer
    End Class

    Public Class LocationChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Position As GpsPosition

        Public Sub New(ByVal p As GpsPosition)
            Position = p
        End Sub
    End Class

    Public Class DeviceStateChangedEventArgs
        Inherits EventArgs
        Public ReadOnly DeviceState As GpsDeviceState

        Public Sub New(ByVal s As GpsDeviceState)
            DeviceState = s
        End Sub
    End Class

    Public Class Gps
        Public Event LocationChanged(ByVal sender As Object, ByVal args As LocationChangedEventArgs)
        Public Event DeviceStateChanged(ByVal sender As Object, ByVal args As DeviceStateChangedEventArgs)

        Private _opened As Boolean
        Private ctx As SynchronizationContext

        Public ReadOnly Property Opened As Boolean
            Get
                Return _opened
            End Get
        End Property

        Public Sub Open()
            If _opened Then Return
            _opened = True
            ctx = SynchronizationContext.Current
            Dim th As New Thread(AddressOf Replay)
            th.IsBackground = True
            th.Start()
        End Sub

        Public Sub Close()
            _opened = False
        End Sub

        Private Sub Replay()
            Dim state As New GpsDeviceState
            state.DeviceState = 1
            state.ServiceState = 1
            Raise(Sub() RaiseEvent DeviceStateChanged(Me, New DeviceStateChangedEventArgs(state)))
            Dim file As String = Environment.GetEnvironmentVariable("ZENVORO_GPS")
            If String.IsNullOrEmpty(file) OrElse Not IO.File.Exists(file) Then Return
            For Each line As String In IO.File.ReadAllLines(file)
                If Not _opened Then Return
                Dim v() As String = line.Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
                If v.Length < 2 OrElse v(0).StartsWith("#") Then Continue For
                Dim args As New LocationChangedEventArgs(ParsePosition(v))
                Raise(Sub() RaiseEvent LocationChanged(Me, args))
                Thread.Sleep(1000)
            Next
        End Sub

        ''' <summary>
        ''' The events reach the thread that opened the device (the form's), as the program's handlers
        ''' touch its zones.
        ''' </summary>
        Private Sub Raise(ByVal a As Action)
            If ctx Is Nothing Then a() Else ctx.Post(Sub(o) a(), Nothing)
        End Sub

        Private Shared Function ParsePosition(ByVal v() As String) As GpsPosition
            Dim p As New GpsPosition
            p.Time = DateTime.UtcNow
            p.TimeValid = True
            p.LatitudeValid = Double.TryParse(v(0), NumberStyles.Float, CultureInfo.InvariantCulture, p.Latitude)
            p.LongitudeValid = Double.TryParse(v(1), NumberStyles.Float, CultureInfo.InvariantCulture, p.Longitude)
            p.SeaLevelAltitudeValid = v.Length > 2 AndAlso Double.TryParse(v(2), NumberStyles.Float, CultureInfo.InvariantCulture, p.SeaLevelAltitude)
            p.HeadingValid = v.Length > 3 AndAlso Double.TryParse(v(3), NumberStyles.Float, CultureInfo.InvariantCulture, p.Heading)
            p.SpeedValid = v.Length > 4 AndAlso Double.TryParse(v(4), NumberStyles.Float, CultureInfo.InvariantCulture, p.Speed)
            p.SatelliteCountValid = v.Length > 5 AndAlso Integer.TryParse(v(5), p.SatelliteCount)
            p.SatellitesInViewCountValid = v.Length > 6 AndAlso Integer.TryParse(v(6), p.SatellitesInViewCount)
            Return p
        End Function
    End Class

    ''' <summary>
    ''' Decimal degrees as degrees, minutes and seconds, e.g. 49.5125 gives 49°30'45".
    ''' </summary>
    Public Class DegreesMinutesSeconds
        Private ReadOnly value As Double

        Public Sub New(ByVal decimalDegrees As Double)
            value = decimalDegrees
        End Sub

        Public Overrides Function ToString() As String
            Dim s As Double = Math.Round(Math.Abs(value) * 3600, 1)
            Dim d As Integer = CInt(Math.Floor(s / 3600)), m As Integer = CInt(Math.Floor((s - d * 3600) / 60))
            Return If(value < 0, "-", "") & d & "°" & m & "'" & Math.Round(s - d * 3600 - m * 60, 1).ToString(CultureInfo.InvariantCulture) & """"
        End Function
    End Class

End Namespace
