Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' One storage card and application data folder for the whole run: FileAccess keeps the settings
''' file of the first folder it is asked for, and the zones take their texts from ZoneGUI.Trans.
''' </summary>
Module TestSetup
    Public ReadOnly Card As String = Path.Combine(Path.GetTempPath(), "zenvoro-tests-" & Process.GetCurrentProcess().Id.ToString()) & "/"

    Sub New()
        Helper.ApplicationData = Path.Combine(Card, "appdata")
        Directory.CreateDirectory(Helper.ApplicationData)
        ZoneGUI.Trans = DefaultLanguages.createTranslation()
    End Sub

    ''' <summary>
    ''' The settings after a first start on Card without downloads, with maps.xml as MapsFile
    ''' writes it and the view at the given place.
    ''' </summary>
    Public Function Settings(ByVal position As Coordinates, ByVal zoom As Integer) As FileAccess
        File.WriteAllText(Path.Combine(Helper.ApplicationData, "maps.xml"), MapsFile.createMapsFile().Xml)
        Dim cfg As FileAccess = FileAccess.getInstance()
        cfg.Save("storage", Card)
        cfg.Save("downloads", False)
        cfg.Save("map", "mapnik")
        cfg.Save("position", position)
        cfg.Save("zoom", zoom)
        cfg.Save("gps", False)
        cfg.Save("gsm", False)
        Return cfg
    End Function

    Private stub As Process

    ''' <summary>
    ''' Starts the stub server of stubs/StubServer once, with its state in Card and offering version
    ''' 1.6.0.0 to About's updates, and sends every request of the program there, as http_proxy
    ''' does for the program.
    ''' </summary>
    Public Sub UseStubServer()
        If stub IsNot Nothing Then Return
        Dim root As String = Path.GetFullPath(Path.Combine(Path.GetDirectoryName(New Uri(GetType(TestSetup).Assembly.CodeBase).LocalPath), "../../../../.."))
        Dim info As New ProcessStartInfo("mono", Path.Combine(root, "stubs/StubServer/bin/Debug/net48/StubServer.exe") & " 3197")
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        info.EnvironmentVariables("STUB_STATE") = Path.Combine(Card, "stubstate")
        info.EnvironmentVariables("STUB_VERSION") = "1.6.0.0"
        stub = Process.Start(info)
        stub.StandardOutput.ReadLine()
        stub.StandardOutput.ReadLine()
        AddHandler AppDomain.CurrentDomain.DomainUnload, Sub() stub.Kill()
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("127.0.0.1", 3197)
    End Sub

    ''' <summary>
    ''' A map zone as the form makes it, full screen, with the settings read.
    ''' </summary>
    Public Function NewMap(Optional ByVal form As frmMain = Nothing) As MapZone
        Dim map As New MapZone("map")
        map.MainForm = form
        map.GraphicsSize = New Size(480, 640)
        map.processConfig()
        Return map
    End Function

    ''' <summary>
    ''' One frame of the map, drawn as the form draws it.
    ''' </summary>
    Public Function Render(ByVal map As MapZone) As Bitmap
        Dim screen As New Bitmap(480, 640)
        Using gr As Graphics = GraphicsExtension.FromImage(screen)
            map.Render(gr, screen)
        End Using
        Return screen
    End Function

    ''' <summary>
    ''' Calls a private method of the program's object, as its events would.
    ''' </summary>
    Public Function CallPrivate(ByVal obj As Object, ByVal name As String, ByVal ParamArray args() As Object) As Object
        Return obj.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(obj, args)
    End Function

    ''' <summary>
    ''' Types a text into a text field of the program's window, as the keyboard would.
    ''' </summary>
    Public Sub Type(ByVal window As WindowZone, ByVal field As String, ByVal text As String)
        CType(GetPrivate(GetPrivate(window, field), "text"), TextBox).Text = text
    End Sub

    Public Function GetPrivate(ByVal obj As Object, ByVal name As String) As Object
        Return obj.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(obj)
    End Function
End Module

''' <summary>
''' Answers each message box the program shows while it lives, as a tap on the given button, and
''' keeps the boxes' captions and texts.
''' </summary>
Public Class MessageBoxAnswers
    Implements IDisposable
    Public ReadOnly Captions As New List(Of String)
    Public ReadOnly Texts As New List(Of String)
    Private ReadOnly answer As DialogResult
    Private WithEvents tick As New Timer With {.Interval = 100, .Enabled = True}

    Public Sub New(ByVal answer As DialogResult)
        Me.answer = answer
    End Sub

    Private Sub tick_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tick.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
            Captions.Add(f.Text)
            ' Mono's message box keeps its text in this field.
            Dim text As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            If text IsNot Nothing Then Texts.Add(CStr(text.GetValue(f)))
            f.DialogResult = answer
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        tick.Dispose()
    End Sub
End Class
