#Region " Imports "

Imports System.Drawing, ZenvoRo.Utilities

#End Region

''' <summary>
''' A form for editing a map source's name, address and folder, shown as a window with save and
''' cancel buttons. The constructor pre-fills the three text fields from the map at the given index
''' when that index is below the map count; otherwise they start empty. Render stacks the fields and
''' the button row under the title. Save raises MapSave with the index and the entered values, with
''' the folder forced to end in a backslash.
''' </summary>
Public Class ConfigureMapZone
    Inherits WindowZone

#Region " GUI "

    Private textName As AutoTextZone
    Private textUrl As AutoTextZone
    Private textDir As AutoTextZone
    Private WithEvents zCancel As ButtonZone, zSave As ButtonZone

#End Region

#Region " Events "

    Public Event ConfigureMapsCanceled()
    Public Event MapSave(ByVal id As Integer, ByVal name As String, ByVal url As String, ByVal dir As String)

#End Region

#Region " Fields "

    Private mList As Maps.maps
    ''' <summary>
    ''' The index is passed back unchanged in MapSave, so the receiver knows which map the values
    ''' belong to.
    ''' </summary>
    Private selected As Integer = -1

#End Region

#Region " Constructors "

    Public Sub New(ByVal n As String, ByRef mps As Maps.maps, ByVal selected As Integer)
        MyBase.New(n, ZoneGUI.Trans.mapconfigure.configure)
        zCancel = New ButtonZone("cmbtncancel", ZoneGUI.Trans.general.labels.cancel)
        zSave = New ButtonZone("cmbtnsave", ZoneGUI.Trans.general.labels.save)

        mList = mps

        textName = New AutoTextZone("cmname", "")
        textName.Label = ZoneGUI.Trans.mapconfigure.mapname
        If selected < mps.map.Count Then
            textName.defaultText = mps.map(selected).name
        End If
        MyBase.AddZone(textName)

        textUrl = New AutoTextZone("cmurl", "")
        textUrl.Label = ZoneGUI.Trans.mapconfigure.url
        If selected < mps.map.Count Then
            ' Only the first of the map's URLs is offered for editing.
            textUrl.defaultText = mps.map(selected).url(0)
        End If
        MyBase.AddZone(textUrl)

        textDir = New AutoTextZone("cmdir", "")
        textDir.Label = ZoneGUI.Trans.mapconfigure.directory
        If selected < mps.map.Count Then
            textDir.defaultText = mps.map(selected).dir
        End If
        MyBase.AddZone(textDir)


        MyBase.AddZone(zCancel)
        MyBase.AddZone(zSave)

        Me.selected = selected
    End Sub

#End Region

#Region " Functions "

    Public Overrides Sub Render(ByRef gr As System.Drawing.Graphics, ByRef bmp As System.Drawing.Bitmap)
        Me.preRender(gr, bmp)
        Zone.Height = GraphicsSize.Height
        Me.centerWindow()
        ' Layout is redone only when the zone hash has changed, and lastHash is stored afterwards
        ' so later frames skip it.
        If lastHash <> ZoneHash Then
            'title/close
            Me.windowRender(gr, bmp)

            'name
            textName.Zone.Y = gTitle.Location.Y + MyBase.titleSize.Height + 5
            textName.Zone.Width = Zone.Width - 10
            textName.Zone.X = Zone.Location.X + 5
            ' Each field is rendered before the next one is placed. The next field starts from
            ' this zone, moved down by its height plus 5.
            textName.Render(gr, bmp)

            'url
            textUrl.Zone = textName.Zone
            textUrl.Zone.Y += textName.Zone.Height + 5
            textUrl.Render(gr, bmp)

            'dir
            textDir.Zone = textUrl.Zone
            textDir.Zone.Y += textUrl.Zone.Height + 5
            textDir.Render(gr, bmp)

            'save/cancel
            zSave.Zone.Width = CInt((textDir.Zone.Width - 5) / 2)
            zSave.Zone.Height = titleSize.Height
            zSave.Zone.Y = textDir.Zone.Y + textDir.Zone.Height + 5
            zSave.Zone.X = textDir.Zone.X
            ' Save takes the left half and cancel the right, with the same size and row. With a
            ' field width of 230, each button is CInt(225 / 2) = 112 wide, and cancel starts 117
            ' px after save.
            zCancel.Zone = zSave.Zone
            zCancel.Zone.X = zSave.Zone.X + zSave.Zone.Width + 5

            Me.lastHash = ZoneHash
        End If

        'subzones
        Me.paintMemoryBitmap(gr)
        MyBase.Render(gr, bmp)
    End Sub

    Public Overrides Function MouseDown(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        MyBase.MouseDown(button, fingers)
        Return True
    End Function

    Public Overrides Function MouseMove(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        MyBase.MouseMove(button, fingers)
        Return True
    End Function

    Public Overrides Function MouseUp(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        ' Always True, so the window claims every release.
        MyBase.MouseUp(button, fingers)
        Return True
    End Function

    Public Overrides Function DoubleClick(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        Return True
    End Function

    Public Overrides Function KeyDown(ByVal key As System.Windows.Forms.Keys) As Boolean
        Return True
    End Function

#End Region

#Region " Methods "

    Private Sub zCancel_Clicked(ByVal sender As ButtonZone) Handles zCancel.Clicked
        RaiseEvent ConfigureMapsCanceled()
    End Sub

    Private Sub zSave_Clicked(ByVal sender As ButtonZone) Handles zSave.Clicked
        Dim str As String = textDir.getText
        ' Example: "\Maps\osm" becomes "\Maps\osm\", while a value that already ends in a
        ' backslash is kept as it is.
        If Not str.EndsWith("\") Then str += "\"
        RaiseEvent MapSave(selected, textName.getText, textUrl.getText, str)
    End Sub

#End Region

End Class
