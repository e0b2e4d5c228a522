Option Explicit On 

''' <summary>
''' Zone backed by a real TextBox on the main form. The zone only positions the box each frame,
''' and the control draws itself.
''' </summary>
Public Class TextZone : Inherits ZoneGUI
    Private text As New TextBox
    Private added As Boolean = False
    Public Sub New(ByVal n As String)
        MyBase.New(n)
        text.MaxLength = 255
        text.Multiline = True
        text.WordWrap = True
        AddHandler text.GotFocus, AddressOf ShowInput
        AddHandler text.LostFocus, AddressOf HideInput
        ' Without a MainForm yet, the box is added on the first Render instead.
        If Not (MainForm Is Nothing) Then
            addToMainForm()
        End If
    End Sub
    ''' <summary>
    ''' Acts only while the box has focus. The remove/re-add pair is what takes focus off it.
    ''' </summary>
    Public Sub DeFocus()
        If text.Focused Then
            MainForm.Controls.Remove(text)
            MainForm.Controls.Add(text)
        End If
    End Sub
    Private Sub addToMainForm()
        MainForm.Controls.Add(text)
        added = True
        ' Box is a third of the drawing height, e.g. 320 / 3 = 106.67, stored as 107. The zone
        ' height follows it so hit tests match the box.
        text.Height = GraphicsSize.Height / 3
        Me.Zone.Height = text.Height
    End Sub
    Public Overrides Sub Render(ByRef gr As System.Drawing.Graphics, ByRef bmp As System.Drawing.Bitmap)
        If Not added Then
            addToMainForm()
            ' Adding the box changed the zone height, so another frame is requested at once.
            ImmediateRedrawRequest()
        End If
        ' The control follows the zone every frame, since a parent may move the zone.
        text.Top = Me.Zone.Location.Y
        text.Width = Me.Zone.Width
        text.Left = Me.Zone.Location.X
        MyBase.Render(gr, bmp)
    End Sub
    Public Overrides Sub Dispose()
        MyBase.Dispose()
        MainForm.Controls.Remove(text)
        HideInput()
        text.Dispose()
    End Sub
    ReadOnly Property getText() As String
        Get
            Return text.Text
        End Get
    End Property
End Class
