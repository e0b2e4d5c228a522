Imports ZenvoRo.Utilities
Imports System.Runtime.InteropServices
Imports System.IO
Imports ICSharpCode.SharpZipLib.Zip
Imports System.Xml.Serialization


Partial Public Class frmMain
  ' MainForm
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Hosts a full-screen map UI whose drawing and input are handled by the ZoneGUI instance zGUI.
  ''' The splash zone's timeout does first-run setup when the storage card differs from the saved
  ''' one, then removes the splash. Each paint renders zGUI into the off-screen memBmp and copies
  ''' that to the window, so memBmp must already exist (switchOrientation creates it) before the
  ''' first paint. Mouse events are tracked per button slot in Fingers and passed on either as pinch
  ''' events or as single-pointer events. The backlight flag pairs DisablePowerManagement on restore
  ''' with EnablePowerManagement on minimize and close.
  ''' </summary>
  Private WithEvents zGUI As New ZoneGUI("main")
  ''' <summary>
  ''' Overlay text at the top-left corner, drawn only when Helper.isBETA is true.
  ''' </summary>
  Private gText As New GraphicText(New Point(0, 0), Color.Red, 12, FontStyle.Regular)

  Private version As System.Version
  Private dbg As New DebugLog
  ''' <summary>
  ''' Gates switchOrientation; while it is False, resizes only update zGUI.GraphicsSize and memBmp
  ''' is neither created nor resized.
  ''' </summary>
  Dim frmResizeAllowed As Boolean = False
  ''' <summary>
  ''' Shared configuration store used with the keys "storage", "downloads" and "map", and written
  ''' out by saveConfig when the form closes.
  ''' </summary>
  Dim cfg As FileAccess = FileAccess.getInstance()

  'Double buffer
  Private memBmp As Bitmap
  ''' <summary>
  ''' A new Graphics is taken from memBmp on each paint and disposed after the copy, so it never
  ''' outlives one paint.
  ''' </summary>
  Private memGr As Graphics


  ' Maps
  Private zMap As MapZone

  'MultiTouch
  Private myMultiTouch As New SciLorsMultiTouch
  ''' <summary>
  ''' True while myMultiTouch has hooked the window procedure, so hooking and unhooking stay paired
  ''' between Minimize and RestoreAfterMinimize.
  ''' </summary>
  Private multiTouchRunning As Boolean = False

  ''' <summary>
  ''' Last slot seen by a mouse handler; DoubleClick reuses it because its event carries no button.
  ''' </summary>
  Private ButtonID As Byte
  ''' <summary>
  ''' One position and down-state per ButtonToID slot (0, 1 or 2); slots 1 and 2 being down is what
  ''' marks a pinch.
  ''' </summary>
  Private Fingers(3) As MouseState
  ''' <summary>
  ''' Where the last mouse event was. Mono raises a move after each button change even when the
  ''' pointer stands still, which would put the held slot on the released one's point.
  ''' </summary>
  Private lastMouse As Point
  ''' <summary>
  ''' True only while this form has disabled power management, so Enable is called at most once per
  ''' Disable.
  ''' </summary>
  Dim BACKLIGHT As Boolean = False
  Private Const SW_MINIMIZED As Integer = 6
  Private pcount As Integer = 0

  Public Sub New()
    MyBase.New()

    'This call is required by the Windows Form Designer.
    InitializeComponent()

    'Add any initialization after the InitializeComponent() call
    AddHandler MyBase.Load, AddressOf frmMain_Load
  End Sub

  ''' <summary>
  ''' Needed because the form has no border or minimize box while full-screen, so Minimize sets the
  ''' window state directly.
  ''' </summary>
  <DllImport("coredll.dll", EntryPoint:="ShowWindow")> _
  Private Shared Function ShowWindow(ByVal hWnd As IntPtr, ByVal nCmdShow As Integer) As Integer
  End Function

  Public Shared Sub Main()
    Application.Run(My.Forms.frmMain)
  End Sub

  ''' <summary>
  ''' Left empty so the background is never erased before Paint copies the full buffered frame,
  ''' which avoids flicker.
  ''' </summary>
  Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
  End Sub

  ''' <summary>
  ''' Maps a button to a Fingers slot, for example Left or None to 0, Middle to 1, and Right or any
  ''' other button to 2.
  ''' </summary>
  Private Function ButtonToID(ByVal MouseButton As MouseButtons) As Byte
    If MouseButton = Windows.Forms.MouseButtons.None Or MouseButton = MouseButtons.Left Then
      Return 0
    ElseIf MouseButton = Windows.Forms.MouseButtons.Middle Then
      Return 1
    Else
      Return 2
    End If
  End Function

  ''' <summary>
  ''' Unhooks multi-touch first, then gives the form a border and boxes so it can be minimized and
  ''' later restored, and re-enables power management.
  ''' </summary>
  Sub Minimize()
    myMultiTouch.RestoreWndProc()
    multiTouchRunning = False
    Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedDialog
    Me.WindowState = FormWindowState.Normal

    Me.ControlBox = True
    Me.MinimizeBox = True
    Me.MaximizeBox = True
    CoreDll.ShowWindow(Me.Handle, SW_MINIMIZED)
    If BACKLIGHT Then
      PowerManagement.EnablePowerManagement()
      BACKLIGHT = False
    End If

  End Sub

  ''' <summary>
  ''' Runs on every MouseDown and only changes what differs from full-screen; multi-touch is
  ''' re-hooked only when something actually changed, so an already full-screen form is not hooked
  ''' here.
  ''' </summary>
  Private Sub RestoreAfterMinimize()
    Dim change As Boolean = False
    If ControlBox Then
      change = True
      ControlBox = False
    End If
    If Me.FormBorderStyle <> Windows.Forms.FormBorderStyle.None Then
      Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
      ' Mono keeps the fixed size of the dialog border for the window manager; a maximum size of
      ' the whole screen lets the window be maximized again.
      Me.MaximumSize = Screen.PrimaryScreen.Bounds.Size
      change = True
    End If
    If Me.MinimizeBox Then
      MinimizeBox = False
      change = True
    End If
    If Me.WindowState <> FormWindowState.Maximized Then
      Me.WindowState = FormWindowState.Maximized
      change = True
    End If
    If Not multiTouchRunning Then
      If change Then
        myMultiTouch.CatchWndProc(Me, 0, 0)
        multiTouchRunning = True
      End If
    End If
    If Not BACKLIGHT Then
      PowerManagement.DisablePowerManagement()
      BACKLIGHT = True
    End If

  End Sub

  ''' <summary>
  ''' Writes the built-in translation to languages\default.xml under ApplicationData; the
  ''' StreamWriter throws if that folder is missing.
  ''' </summary>
  Private Sub generateDefaultTranslationFile()
    ZoneGUI.Trans = DefaultLanguages.createTranslation
    Dim tw As New StreamWriter(Path.Combine(Helper.ApplicationData, Path.Combine("languages", "default.xml")))
    tw.Write(ZoneGUI.Trans.Xml)
    tw.Flush()
    tw.Close()
  End Sub

  Private Sub loadDefaultTranslationFile()
    Using tr As New StreamReader(Path.Combine(Helper.ApplicationData, Path.Combine("languages", "default.xml")))
      ZoneGUI.Trans = Translation.translation.FromXml(tr.ReadToEnd)
    End Using
  End Sub

  ''' <summary>
  ''' Returns at once, so every Log call and every zGUI.Logging event produces no output.
  ''' </summary>
  Private Sub Log(ByVal str As String)
    Return
  End Sub

  Private Sub zSplash_Timeout(ByVal sender As SplashZone)
    Log("splashTimer_Tick()")

    sender.gStatus.Clear()

    ' Setup runs only when the card differs from the saved "storage" value. Yes stores False under
    ' "downloads" and No stores True.
    If sender.card <> cfg.Load("storage") Then
      Dim answer As MsgBoxResult = MsgBox(ZoneGUI.Trans.mainform.messages.internet, CType(MsgBoxStyle.YesNo + MsgBoxStyle.Question, MsgBoxStyle), ZoneGUI.Trans.general.messages.connection)
      If answer = MsgBoxResult.Yes Then
        cfg.Save("downloads", False)
      Else
        cfg.Save("downloads", True)
      End If
      cfg.Save("storage", sender.card)

      If Not Directory.Exists(Path.Combine(sender.card, "osmcache")) Then
        sender.gStatus.Add(ZoneGUI.Trans.mainform.messages.osmcache)
        sender.lastHash = ""
        ' Refresh paints synchronously, so status lines appear even while the UI thread is blocked
        ' by the directory creation and zip extraction.
        immediateRefreshForm()
        Directory.CreateDirectory(Path.Combine(sender.card, "osmcache"))
        sender.gStatus.AddLine(ZoneGUI.Trans.mainform.messages.ok)
        sender.lastHash = ""
        immediateRefreshForm()

        If File.Exists(Path.Combine(Helper.ApplicationPath, "osmcache.zip")) Then
          sender.gStatus.Add(ZoneGUI.Trans.mainform.messages.unpacking)
          sender.lastHash = ""
          immediateRefreshForm()
          Dim z As New FastZip
          z.CreateEmptyDirectories = True
          ' Unpacks the whole archive, empty filter included, into card\osmcache\, and keeps empty
          ' folders.
          z.ExtractZip(Path.Combine(Helper.ApplicationPath, "osmcache.zip"), Path.Combine(sender.card, "osmcache\"), "")
          sender.gStatus.AddLine(ZoneGUI.Trans.mainform.messages.ok)
          sender.lastHash = ""
          immediateRefreshForm()
        End If
        cfg.Save("map", "mapnik")

      End If

      If File.Exists(Path.Combine(sender.card, Path.Combine("osmcache", "omm.cab"))) Then File.Delete(Path.Combine(sender.card, Path.Combine("osmcache", "omm.cab")))

      If File.Exists(Path.Combine(sender.card, Path.Combine("osmcache", "maps.xml"))) Then
        If File.Exists(Path.Combine(Helper.ApplicationData, "maps.xml")) Then File.Delete(Path.Combine(Helper.ApplicationData, "maps.xml"))
        File.Move(Path.Combine(sender.card, Path.Combine("osmcache", "maps.xml")), Path.Combine(Helper.ApplicationData, "maps.xml"))
      End If


      If Not File.Exists(Path.Combine(Helper.ApplicationData, "maps.xml")) Then
        sender.gStatus.Add(ZoneGUI.Trans.mainform.messages.maps)
        sender.lastHash = ""
        immediateRefreshForm()
        ' Prefixes card-relative dirs and ensures a trailing backslash. For example, card
        ' "\Storage Card\" and dir "osmcache\mapnik" give "\Storage Card\osmcache\mapnik\". Plain
        ' concatenation means card must end with a separator, and an empty dir would make
        ' Substring throw.
        Dim mapsData As Maps.maps = MapsFile.createMapsFile
        For i As Integer = 0 To mapsData.map.Count - 1
          ' fix cache path.
          If mapsData.map(i).dir.IndexOf("osmcache") = 0 Then
            mapsData.map(i).dir = sender.card + mapsData.map(i).dir
          End If
          ' append '\'
          If mapsData.map(i).dir.Substring(mapsData.map(i).dir.Length - 1) <> "\" Then
            mapsData.map(i).dir &= "\"
          End If
        Next
        Dim tw As New StreamWriter(Path.Combine(Helper.ApplicationData, "maps.xml"))
        tw.Write(mapsData.Xml)
        tw.Flush()
        tw.Close()
        sender.gStatus.AddLine(ZoneGUI.Trans.mainform.messages.ok)
        sender.lastHash = ""
        immediateRefreshForm()
        cfg.Save("map", "mapnik")
      End If
    End If

    ' The chosen card is where the program keeps its files from now on (the update's omm.cab).
    Helper.Storage = sender.card

    ' Uses the asynchronous refresh here because setup is done; the splash zone is then removed
    ' from zGUI and hidden.
    sender.gStatus.Add(ZoneGUI.Trans.mainform.messages.loading)
    sender.lastHash = ""
    refreshForm()

    zGUI.RemoveZone(sender.Name)
    hideSplash()
    Log("startTimer_Tick() Leaving...")
  End Sub

  ''' <summary>
  ''' Reallocates memBmp only when the form size differs from it, updates the screen size in
  ''' GraphicsExtension, and has zMap recompute its tiles for the new borders.
  ''' </summary>
  Private Sub switchOrientation()

    If frmResizeAllowed Then

      ' Create missing Bitmaps
      If Not memBmp Is Nothing Then
        If memBmp.Width <> Me.Width Or memBmp.Height <> Me.Height Then
          ' Resolution changed
          Log("switchOrientation(): changing memBmp resolution.")
          memBmp.Dispose()
          memBmp = New Bitmap(Me.Width, Me.Height)
        End If
      Else
        Log("switchOrientation(): creating memBmp!")
        memBmp = New Bitmap(Me.Width, Me.Height)
      End If

      ' Set new screenWidth and screenHeight in Microsoft.Drawing.GraphicsExtension
      Microsoft.Drawing.GraphicsExtension.screenWidth = Me.Width
      Microsoft.Drawing.GraphicsExtension.screenHeight = Me.Height

      ' Recalculate map borders and tilenums
      If Not zMap Is Nothing Then
        zMap.getTiles()
      End If


      Log("switchOrientation() Leaving...")
      Me.Invalidate()
    End If
  End Sub

  Private Sub frmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
    zGUI.GraphicsSize = New Size(Me.Width, Me.Height)
    switchOrientation()
  End Sub

  Private Delegate Sub hideSplashDelegate()

  ''' <summary>
  ''' Loads languages\default.xml, writing it from the built-in translation when it is missing or
  ''' unreadable, sets the version (also as the config key "version" that the map reads), shows the
  ''' splash and then allows resizing, so that memBmp exists before the first paint.
  ''' </summary>
  Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs)
    Directory.CreateDirectory(Path.Combine(Helper.ApplicationData, "languages"))
    Try
      loadDefaultTranslationFile()
    Catch ex As Exception
      generateDefaultTranslationFile()
    End Try

    version = System.Reflection.Assembly.GetExecutingAssembly().GetName().Version
    cfg.Save("version", version.ToString())
    gText.AddLine("BETA " & version.ToString())

    zGUI.MainForm = Me
    Dim zSplash As New SplashZone("splash", version.ToString())
    AddHandler zSplash.SplashTimeout, AddressOf zSplash_Timeout
    zGUI.AddZone(zSplash)

    frmResizeAllowed = True
    zGUI.GraphicsSize = New Size(Me.Width, Me.Height)
    switchOrientation()
  End Sub

  ''' <summary>
  ''' Replaces the splash by the map. The map is created only now, after the translation is loaded,
  ''' because its zones take their texts from it; processConfig then reads the settings and loads
  ''' the tiles.
  ''' </summary>
  Private Sub hideSplash()
    If InvokeRequired Then
      BeginInvoke(New hideSplashDelegate(AddressOf hideSplash))
    Else
      zMap = New MapZone("map")
      AddHandler zMap.ExitRequest, AddressOf shutdownApp
      zGUI.AddZone(zMap)
      zMap.processConfig()
      refreshForm()
    End If
  End Sub

  Private Delegate Sub shutdownAppDelegate()
  ''' <summary>
  ''' Re-posts itself to the UI thread when called from another thread; DoEvents flushes pending
  ''' messages before Close.
  ''' </summary>
  Private Sub shutdownApp()
    If InvokeRequired Then
      BeginInvoke(New shutdownAppDelegate(AddressOf shutdownApp))
    Else
      Application.DoEvents()
      Me.Close()
    End If
  End Sub

  ''' <summary>
  ''' Order matters: map config is updated before the GUI is disposed, and the config is saved last,
  ''' after resources are released.
  ''' </summary>
  Private Sub frmMain_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
    Log("frmClose: closing app.")

    ' Stop Map and update Config
    If Not zMap Is Nothing Then zMap.updateConfig()

    ' Release GUI
    zGUI.Dispose()
    Application.DoEvents()

    Log("Disposing the rest...Bye!")

    ' Release resources
    memBmp.Dispose()
    dbg.Dispose()

    ' Save config
    cfg.saveConfig()

    ' Restore backlight
    If BACKLIGHT Then
      PowerManagement.EnablePowerManagement()
      BACKLIGHT = False
    End If

  End Sub

  Private Delegate Sub refreshFormDelegate()
  ''' <summary>
  ''' Invalidate only queues a paint, unlike immediateRefreshForm, which paints before returning.
  ''' </summary>
  Private Sub refreshForm()
    If InvokeRequired Then
      BeginInvoke(New refreshFormDelegate(AddressOf refreshForm))
    Else
      Me.Invalidate()
    End If
  End Sub

  Private Delegate Sub immediateRefreshFormDelegate()
  Private Sub immediateRefreshForm()
    If InvokeRequired Then
      BeginInvoke(New immediateRefreshFormDelegate(AddressOf immediateRefreshForm))
    Else
      Me.Refresh()
    End If
  End Sub


  ''' <summary>
  ''' Out-of-memory during render shows a message and rethrows. Other render errors are logged, and
  ''' the buffer is still copied. Copy errors are swallowed; memGr is disposed in every case.
  ''' </summary>
  Private Sub frmMain_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
    Log("frmPaint: IdleTimerReset()")
    Helper.IdleTimerReset()

    ' Switch memGr to Bitmap
    memGr = GraphicsExtension.FromImage(memBmp)

    Try
      zGUI.Render(memGr, memBmp)
      If Helper.isBETA Then gText.Render(memGr)
    Catch ex As System.OutOfMemoryException
      Memory.showMemoryMessage(ZoneGUI.Trans.mainform.messages.memory)
      Log("There is not enough memory to start this application.")
      memGr.Dispose()
      Throw New System.OutOfMemoryException
    Catch ex As Exception
      Log("Render-Exception: " + ex.ToString)
    End Try


    ' Copy output to main Window
    Try
      Microsoft.Drawing.GraphicsExtension.CopyGraphics(memGr, e.Graphics, Me.Width, Me.Height)

      Log("...Leaving outer Paint()")
    Catch ex As Exception
    Finally
      ' Release resources
      memGr.Dispose()
    End Try
  End Sub


  ''' <summary>
  ''' A pinch is reported while slot 1 or 2 is down. Otherwise any pinch is stopped, and only slot 0
  ''' acts as a normal press, so a right press alone does nothing beyond PinchEventStopped.
  ''' </summary>
  Private Sub frmMain_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
    lastMouse = e.Location
    RestoreAfterMinimize()
    ButtonID = ButtonToID(e.Button)
    Fingers(ButtonID).Position.X = e.X
    Fingers(ButtonID).Position.Y = e.Y
    Fingers(ButtonID).MouseDown = True
    If Fingers(1).MouseDown OrElse Fingers(2).MouseDown Then
      zGUI.PinchEvent(ButtonID, Fingers)
    Else
      zGUI.PinchEventStopped(ButtonID, Fingers)
      If ButtonID = 0 Then zGUI.MouseDown(ButtonID, Fingers)
    End If
  End Sub

  ''' <summary>
  ''' Move also marks its slot down, so a move with no button counts as slot 0 held.
  ''' </summary>
  Private Sub frmMain_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
    If e.Location = lastMouse Then Return
    lastMouse = e.Location
    ButtonID = ButtonToID(e.Button)
    Fingers(ButtonID).Position.X = e.X
    Fingers(ButtonID).Position.Y = e.Y
    Fingers(ButtonID).MouseDown = True
    If Fingers(1).MouseDown OrElse Fingers(2).MouseDown Then
      zGUI.PinchEvent(ButtonID, Fingers)
    Else
      zGUI.PinchEventStopped(ButtonID, Fingers)
      If ButtonID = 0 Then zGUI.MouseMove(ButtonID, Fingers)
    End If
  End Sub

  ''' <summary>
  ''' Clears only this slot; lifting slot 0 while slot 1 is still down keeps reporting PinchEvent.
  ''' </summary>
  Private Sub frmMain_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp
    lastMouse = e.Location
    ButtonID = ButtonToID(e.Button)
    Fingers(ButtonID).Position.X = e.X
    Fingers(ButtonID).Position.Y = e.Y
    Fingers(ButtonID).MouseDown = False
    If Fingers(1).MouseDown OrElse Fingers(2).MouseDown Then
      zGUI.PinchEvent(ButtonID, Fingers)
    Else
      zGUI.PinchEventStopped(ButtonID, Fingers)
      If ButtonID = 0 Then zGUI.MouseUp(ButtonID, Fingers)
    End If
  End Sub

  Private Sub frmMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
    zGUI.KeyDown(e.KeyCode)
  End Sub

  Private Sub frmMain_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.DoubleClick
    zGUI.DoubleClick(ButtonID, Fingers)
  End Sub

  ''' <summary>
  ''' ImmediateRedraw paints synchronously through Refresh, while Redraw below only invalidates.
  ''' </summary>
  Private Sub zGUI_ImmediateRedraw() Handles zGUI.ImmediateRedraw
    immediateRefreshForm()
  End Sub

  Private Sub zGUI_Logging(ByVal str As String) Handles zGUI.Logging
    Log(str)
  End Sub

  Private Sub zGUI_Redraw() Handles zGUI.Redraw
    refreshForm()
  End Sub

End Class
