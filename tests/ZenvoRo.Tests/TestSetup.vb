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

    ''' <summary>
    ''' Calls a private method of the program's object, as its events would.
    Private stub As Process

    ''' <summary>
    ''' Starts the stub server of stubs/StubServer once, with its state in Card, and sends every
    ''' request of the program there, as http_proxy does for the program.
    ''' </summary>
    Public Sub UseStubServer()
        If stub IsNot Nothing Then Return
        Dim root As String = Path.GetFullPath(Path.Combine(Path.GetDirectoryName(New Uri(GetType(TestSetup).Assembly.CodeBase).LocalPath), "../../../../.."))
        Dim info As New ProcessStartInfo("mono", Path.Combine(root, "stubs/StubServer/bin/Debug/net48/StubServer.exe") & " 3197")
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        info.EnvironmentVariables("STUB_STATE") = Path.Combine(Card, "stubstate")
        stub = Process.Start(info)
        stub.StandardOutput.ReadLine()
        stub.StandardOutput.ReadLine()
        AddHandler AppDomain.CurrentDomain.DomainUnload, Sub() stub.Kill()
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("127.0.0.1", 3197)
    End Sub

    ''' </summary>
    Public Function CallPrivate(ByVal obj As Object, ByVal name As String, ByVal ParamArray args() As Object) As Object
        Return obj.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(obj, args)
    End Function

    Public Function GetPrivate(ByVal obj As Object, ByVal name As String) As Object
        Return obj.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(obj)
    End Function
End Module

''' <summary>
''' Answers each message box the program shows while it lives, as a tap on the given button, and
''' keeps the boxes' captions.
''' </summary>
Public Class MessageBoxAnswers
    Implements IDisposable
    Public ReadOnly Captions As New List(Of String)
    Private ReadOnly answer As DialogResult
    Private WithEvents tick As New Timer With {.Interval = 100, .Enabled = True}

    Public Sub New(ByVal answer As DialogResult)
        Me.answer = answer
    End Sub

    Private Sub tick_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tick.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
            Captions.Add(f.Text)
            f.DialogResult = answer
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        tick.Dispose()
    End Sub
End Class
