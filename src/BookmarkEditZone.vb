''' <summary>
''' A window for editing a bookmark's title and description (its subtitle), with save and cancel
''' buttons, laid out like ConfigureMapZone. Save raises BookmarkSave with the bookmark's index in
''' the list and the entered texts; an emptied title is filled from the address when the list
''' shows the bookmarks again.
''' </summary>
Public Class BookmarkEditZone
    Inherits WindowZone

    Private textTitle As AutoTextZone
    Private textSubtitle As AutoTextZone
    Private WithEvents zCancel As ButtonZone, zSave As ButtonZone
    Private id As Integer

    Public Event BookmarkEditCanceled()
    Public Event BookmarkSave(ByVal id As Integer, ByVal title As String, ByVal subtitle As String)

    Public Sub New(ByVal n As String, ByVal bookmarks As List(Of GeocodedAddress), ByVal id As Integer)
        MyBase.New(n, ZoneGUI.Trans.bookmarkedit.bookmarkedit)
        Me.id = id
        zCancel = New ButtonZone("bebtncancel", ZoneGUI.Trans.general.labels.cancel)
        zSave = New ButtonZone("bebtnsave", ZoneGUI.Trans.general.labels.save)

        textTitle = New AutoTextZone("betitle", "")
        textTitle.Label = ZoneGUI.Trans.bookmarkedit.title
        textTitle.defaultText = bookmarks(id).Title
        MyBase.AddZone(textTitle)

        textSubtitle = New AutoTextZone("besubtitle", "")
        textSubtitle.Label = ZoneGUI.Trans.bookmarkedit.description
        textSubtitle.defaultText = bookmarks(id).Subtitle
        MyBase.AddZone(textSubtitle)

        MyBase.AddZone(zCancel)
        MyBase.AddZone(zSave)
    End Sub

    Public Overrides Sub Render(ByRef gr As System.Drawing.Graphics, ByRef bmp As System.Drawing.Bitmap)
        Me.preRender(gr, bmp)
        Zone.Height = GraphicsSize.Height
        Me.centerWindow()
        If lastHash <> ZoneHash Then
            Me.windowRender(gr, bmp)

            textTitle.Zone.Y = gTitle.Location.Y + MyBase.titleSize.Height + 5
            textTitle.Zone.Width = Zone.Width - 10
            textTitle.Zone.X = Zone.Location.X + 5
            textTitle.Render(gr, bmp)

            textSubtitle.Zone = textTitle.Zone
            textSubtitle.Zone.Y += textTitle.Zone.Height + 5
            textSubtitle.Render(gr, bmp)

            ' Save on the left, cancel on the right, as in ConfigureMapZone.
            zSave.Zone.Width = CInt((textSubtitle.Zone.Width - 5) / 2)
            zSave.Zone.Height = titleSize.Height
            zSave.Zone.Y = textSubtitle.Zone.Y + textSubtitle.Zone.Height + 5
            zSave.Zone.X = textSubtitle.Zone.X
            zCancel.Zone = zSave.Zone
            zCancel.Zone.X = zSave.Zone.X + zSave.Zone.Width + 5

            Me.lastHash = ZoneHash
        End If

        Me.paintMemoryBitmap(gr)
        MyBase.Render(gr, bmp)
    End Sub

    ''' <summary>
    ''' The window claims every touch and key while it is open.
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

    Public Overrides Function DoubleClick(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        Return True
    End Function

    Public Overrides Function KeyDown(ByVal key As System.Windows.Forms.Keys) As Boolean
        Return True
    End Function

    Private Sub zCancel_Clicked(ByVal sender As ButtonZone) Handles zCancel.Clicked
        RaiseEvent BookmarkEditCanceled()
    End Sub

    Private Sub zSave_Clicked(ByVal sender As ButtonZone) Handles zSave.Clicked
        RaiseEvent BookmarkSave(id, textTitle.getText, textSubtitle.getText)
    End Sub

End Class
