Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Security.Cryptography
Imports System.IO
Imports System.Drawing

Module Helper
    ''' <summary>
    ''' Folder of the running assembly, taken from its CodeBase; getFile and getImage resolve
    ''' relative to it.
    ''' </summary>
    Public ApplicationPath As String = Path.GetDirectoryName(New Uri(System.Reflection.Assembly.GetExecutingAssembly.GetName.CodeBase).LocalPath)
    Public Storage As String = "\"
    Public AppData As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
    Public ApplicationData As String = Path.Combine(AppData, "ZenvoRo")


    <DllImport("coredll.dll", EntryPoint:="GetDeviceUniqueID")> _
    Private Function GetDeviceUniqueID(<[In](), Out()> ByVal appdata() As Byte, ByVal cbApplictionData As Integer, ByVal dwDeviceIDVersion As Integer, <[In](), Out()> ByVal deviceIDOuput() As Byte, ByRef pcbDeviceIDOutput As UInteger) As Integer
    End Function
    ''' <summary>
    ''' GetDeviceUniqueID mixes the given application data into the result, so this ID stays the
    ''' same on one device for this identifier but differs from IDs other applications get.
    ''' </summary>
    Public Function GetDeviceID() As String
        Const asi_ApplicationIdentifier As String = "ZenvoRo"

        Dim AppData() As Byte = System.Text.Encoding.Unicode.GetBytes(asi_ApplicationIdentifier)
        Dim AppDataSize As Integer = AppData.Length
        ' Twenty output bytes give a 40-character hex string.
        Const DEVICEOUTPUTSIZE As Integer = 20
        Dim DeviceOutput(DEVICEOUTPUTSIZE - 1) As Byte
        Dim OutputSize As UInteger = DEVICEOUTPUTSIZE
        CoreDll.GetDeviceUniqueID(AppData, AppDataSize, 1, DeviceOutput, OutputSize)

        Dim DeviceId As String = ""
        Dim tmp As String = ""
        For i As Integer = 0 To DeviceOutput.Length - 1
            tmp = Hex(DeviceOutput(i))
            ' Hex drops the leading zero, so byte 10 gives "A"; padding to "0A" keeps every byte
            ' at two characters and the ID at a fixed length.
            If tmp.Length < 2 Then tmp = "0" & tmp
            DeviceId &= tmp

        Next
        Return DeviceId

    End Function

    Public Function toRad(ByVal deg As Double) As Double
        Return deg * Math.PI / 180.0
    End Function

    ''' <summary>
    ''' This is the build for the program's own website, with updates, registration and donations;
    ''' the Windows Marketplace build, which leaves them out, sets this to True.
    ''' </summary>
    Public Const isMarketPlace As Boolean = False

    ''' <summary>
    ''' A beta build shows a red note in the top left corner of the screen.
    ''' </summary>
    Public Const isBETA As Boolean = False

    ''' <summary>
    ''' Great-circle distance in km (haversine, mean earth radius 6371 km); one degree of latitude
    ''' gives about 111.2 km.
    ''' </summary>
    Public Function getDistance(ByVal posa As Coordinates, ByVal posb As Coordinates) As Double
        Dim dLat As Double = toRad(posb.Latitude) - toRad(posa.Latitude)
        Dim dLon As Double = toRad(posb.Longitude) - toRad(posa.Longitude)
        Dim a As Double = Math.Sin(dLat / 2) ^ 2 + Math.Cos(toRad(posa.Latitude)) * Math.Cos(toRad(posb.Latitude)) * Math.Sin(dLon / 2) ^ 2
        Return 6371 * 2 * Math.Atan2(Math.Sqrt(a), Math.Sqrt(1 - a))
    End Function

    ''' <summary>
    ''' Writes obj to the file as XML (XmlSerializer), replacing what the file held.
    ''' </summary>
    Public Sub ObjectToXml(ByVal obj As Object, ByVal filename As String)
        Using sw As New StreamWriter(filename, False, Encoding.UTF8)
            Dim ser As New Xml.Serialization.XmlSerializer(obj.GetType())
            ser.Serialize(sw, obj)
        End Using
    End Sub

    ''' <summary>
    ''' Reads an object of the given type back from a file that ObjectToXml wrote.
    ''' </summary>
    Public Function ObjectFromXml(ByVal filename As String, ByVal type As Type) As Object
        Using sr As New StreamReader(filename, Encoding.UTF8)
            Dim ser As New Xml.Serialization.XmlSerializer(type)
            Return ser.Deserialize(sr)
        End Using
    End Function


    Public Function GetStorageCardNames() As String()
        Dim names As New Generic.List(Of String)
        Dim dir = New DirectoryInfo("\")
        For Each sub_dir In dir.GetDirectories()
            ' Root folders flagged Temporary are taken as storage cards; other root folders are
            ' skipped.
            If (sub_dir.Attributes And FileAttributes.Temporary) = FileAttributes.Temporary Then
                names.Add(sub_dir.Name)
            End If
        Next
        Return names.ToArray
    End Function


    ''' <summary>
    ''' Converts a tile corner at the given zoom to longitude and latitude in degrees using Web
    ''' Mercator tiling. For example, at zoom 1, tile (1,1) gives longitude 1/2*360-180 = 0 and g =
    ''' 0, so latitude atan(sinh 0) = 0.
    ''' </summary>
    Public Function TileToWorldPos(ByVal p As Point, ByVal zoom As Integer) As Coordinates
        Dim g As Double = Math.PI - 2.0 * Math.PI * p.Y / Math.Pow(2.0, zoom)
        ' 57.29577951308232 is 180/pi and turns the radian result of Atan into degrees.
        Return New Coordinates(p.X / Math.Pow(2.0, zoom) * 360.0 - 180, 57.29577951308232 * Math.Atan(Math.Sinh(g)))
    End Function


    Public Function getImage(ByVal filename As String) As String
        Return Helper.getFile("images\" + filename)
    End Function

    Public Function getFile(ByVal filename As String) As String
        Return Path.Combine(Helper.ApplicationPath, filename)
    End Function
    Public Function getPNGImage(ByVal filename As String) As Microsoft.Drawing.IImage
        Dim factory As Microsoft.Drawing.IImagingFactory = Microsoft.Drawing.ImagingFactory.GetImaging()
        Dim image As Microsoft.Drawing.IImage = Nothing
        factory.CreateImageFromFile(Helper.getImage(filename), image)
        Return image
    End Function

    ''' <summary>
    ''' Each step divides only when the value is strictly above 1024, so 1024 stays "1024 Byte",
    ''' while 1536 gives "1.5 KB". Results are rounded to two decimals, and ToString uses the
    ''' current culture's decimal separator.
    ''' </summary>
    Public Function getReadableData(ByVal d As Long) As String
        Dim data As Double = d
        If data > 1024 Then
            data /= 1024 ' kb
            If data > 1024 Then
                data /= 1024 ' mb
                If data > 1024 Then
                    data /= 1024 'gb
                    data = Math.Round(data * 100) / 100
                    Return data.ToString + " GB"
                Else
                    data = Math.Round(data * 100) / 100
                    Return data.ToString + " MB"
                End If
            Else
                data = Math.Round(data * 100) / 100
                Return data.ToString + " KB"
            End If
        Else
            Return d.ToString + " Byte"
        End If

    End Function

    ''' <summary>
    ''' Field order and types must match the native structure, because it is passed by reference to
    ''' ShellExecuteEx.
    ''' </summary>
    Public Structure SHELLEXECUTEINFO
        Public cbSize As Int32
        Public fMask As Int32
        Public hwnd As IntPtr
        <MarshalAs(UnmanagedType.LPWStr)> Public lpVerb As String
        <MarshalAs(UnmanagedType.LPWStr)> Public lpFile As String
        <MarshalAs(UnmanagedType.LPWStr)> Public lpParameters As String
        <MarshalAs(UnmanagedType.LPWStr)> Public lpDirectory As String
        Public nShow As Int32
        Public hInstApp As IntPtr
        Public lpIDList As IntPtr
        <MarshalAs(UnmanagedType.LPWStr)> Public lpClass As String
        Public hkeyClass As IntPtr
        Public dwHotKey As Int32
        Public hIcon As IntPtr
        Public hProcess As IntPtr
    End Structure

    ''' <summary>
    ''' Resets the system idle timer, which keeps the device from suspending during activity.
    ''' </summary>
    Public Sub IdleTimerReset()
        CoreDll.SystemIdleTimerReset()
    End Sub

    Public Declare Auto Function ShellExecuteEx Lib "Shell32" (ByRef lpExecInfo As SHELLEXECUTEINFO) As Boolean

End Module
