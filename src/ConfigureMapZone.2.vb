Option Strict On
Option Explicit On 

Imports ZenvoRo.Maps
Imports Microsoft.Drawing

Public Class ConfigureMapZone
	Inherits WindowZone

    Private textName As AutoTextZone
    Private textUrl As AutoTextZone
    Private textDir As AutoTextZone
    Private WithEvents zCancel As ButtonZone = New ButtonZone("cmbtncancel", Trans.general.labels.cancel)
    Private WithEvents zSave As ButtonZone = New ButtonZone("cmbtnsave", Trans.general.labels.save)

    Private mList As Maps.maps
    Private selected As Integer = -1

    ''' <summary>
    ''' A selected index at or past the end of the list leaves all three fields blank.
    ''' </summary>
    Public Sub New(ByVal n As String, ByRef mps As Maps.maps, ByVal selected As Integer)
        MyBase.New(n, Trans.mapconfigure.configure)
        mList = mps

        textName = New AutoTextZone("cmname", "")
        textName.Label = Trans.mapconfigure.mapname
        If selected < mps.map.Count Then textName.defaultText = mps.map(selected).name
        AddZone(textName)

        textUrl = New AutoTextZone("cmurl", "")
        textUrl.Label = Trans.mapconfigure.url
        ' Only the first tile address is shown and edited.
        If selected < mps.map.Count Then textUrl.defaultText = mps.map(selected).url(0)
        AddZone(textUrl)

        textDir = New AutoTextZone("cmdir", "")
        textDir.Label = Trans.mapconfigure.directory
        If selected < mps.map.Count Then textDir.defaultText = mps.map(selected).dir
        AddZone(textDir)

        AddZone(zCancel)
        AddZone(zSave)

        Me.selected = selected

    End Sub

    ''' <summary>
    ''' Layout runs only when the window's size or position hash changes. Every other frame repaints
    ''' the cached bitmap.
    ''' </summary>
    Public Overrides Sub Render(ByRef gr As System.Drawing.Graphics, ByRef bmp As System.Drawing.Bitmap)

        preRender(gr, bmp)

        ' The window always takes the full drawing height.
        Zone.Height = Me.GraphicsSize.Height
        centerWindow()

        If lastHash <> Me.ZoneHash Then 'windows size/position has changed, recalculate

            windowRender(gr, bmp)

            'text ZoneGUI
            textName.Zone.Y = gTitle.Location.Y + titleSize.Height + 5
            textName.Zone.Width = Zone.Width - 10
            textName.Zone.X = Zone.Location.X + 5
            textName.Render(gr, bmp)

            ' Each field starts from the previous field's rectangle and moves down by its height
            ' plus a 5 px gap.
            textUrl.Zone = textName.Zone
            textUrl.Zone.Y += textName.Zone.Height + 5
            textUrl.Render(gr, bmp)

            textDir.Zone = textUrl.Zone
            textDir.Zone.Y += textUrl.Zone.Height + 5
            textDir.Render(gr, bmp)

            'calculate button
            zSave.Zone.Width = CInt(textDir.Zone.Width / 2 - 5)
            zSave.Zone.Height = titleSize.Height
            zSave.Zone.Y = textDir.Zone.Y + textDir.Zone.Height + 5
            zSave.Zone.X = textDir.Zone.X
            zCancel.Zone = zSave.Zone
            zCancel.Zone.X = zSave.Zone.X + zSave.Zone.Width + 5

            lastHash = Me.ZoneHash

        End If

        paintMemoryBitmap(gr)

        MyBase.Render(gr, bmp)

    End Sub

    ''' <summary>
    ''' Input is reported as handled whatever the base returns, so nothing behind the window reacts.
    ''' </summary>
    Public Overrides Function MouseDown(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        MyBase.MouseDown(button, fingers)
        Return True
    End Function

    Public Overrides Function MouseMove(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        MyBase.MouseMove(button, fingers)
        Return True
    End Function

    Public Overrides Function MouseUp(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        MyBase.MouseUp(button, fingers)
        Return True
    End Function

    ''' <summary>
    ''' Double taps are swallowed entirely.
    ''' </summary>
    Public Overrides Function DoubleClick(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        Return True
    End Function

    Private Sub zCancel_Clicked(ByVal sender As ButtonZone) Handles zCancel.Clicked
        RaiseEvent ConfigureMapsCanceled()
    End Sub

    ''' <summary>
    ''' A trailing backslash is added to the folder if missing. The index is passed back exactly as
    ''' given to the constructor.
    ''' </summary>
    Private Sub zSave_Clicked(ByVal sender As ButtonZone) Handles zSave.Clicked
        Dim dir As String = textDir.getText
        If Not dir.EndsWith("\") Then
            dir = dir + "\"
        End If
        RaiseEvent MapSave(selected, textName.getText, textUrl.getText, dir)
    End Sub

    Public Event ConfigureMapsCanceled()
    Public Event MapSave(ByVal id As Integer, ByVal name As String, ByVal url As String, ByVal dir As String)

End Class
