' A labelled text box that completes input from a list of earlier entries kept in a cache file. A
' real TextBox is placed on MainForm over the zone, and Render keeps it lined up with the zone and
' the label drawn above it. Each user edit runs textChanged, then filter, then suggest, which
' writes the first completion after the typed text and selects it; Up and Down step through the
' other completions. AddEntry records the current text, and Dispose writes the list back to the
' file. An empty cache path turns off completion, loading and saving.
Imports System.IO

Public Class AutoTextZone
    Inherits ZoneGUI

    ' ###############################################################################
    Private cache As String = ""
    Private text As TextBox
    ''' <summary>
    ''' Stays False until MainForm exists; Render keeps retrying AddToForm until then.
    ''' </summary>
    Private added As Boolean = False
    Private addList As New List(Of String)
    ''' <summary>
    ''' Holds only the missing tails of matching entries, not whole entries, and filterPos indexes
    ''' into it.
    ''' </summary>
    Private filteredList As New List(Of String)
    Private filterPos As Integer = 0
    ''' <summary>
    ''' The text exactly as the user typed it, without any suggested tail.
    ''' </summary>
    Private otext As String = ""
    ''' <summary>
    ''' Set around every write to text.Text made by this code, so textChanged ignores those writes
    ''' and does not loop.
    ''' </summary>
    Private block As Boolean = False
    ''' <summary>
    ''' Goes False after control keys (below 32, 127, Delete), so Backspace or Delete does not bring
    ''' back the tail just removed.
    ''' </summary>
    Private lastKeyOk As Boolean = True

    Private gLabel As New GraphicText(New Point(0, 0), Color.Black, 8, FontStyle.Regular)
    Private _label As String = ""
    ''' <summary>
    ''' Only read by AddToForm, so setting it after the box is on the form has no effect.
    ''' </summary>
    Public defaultText As String = ""
    Public Property Label() As String
        Get
            Return _label
        End Get
        Set(ByVal Value As String)
            _label = Value
            gLabel.Clear()
            gLabel.AddLine(Value)
        End Set
    End Property

    ' ###############################################################################
    Sub New(ByVal n As String, ByVal cache As String)
        MyBase.New(n)

        Me.cache = cache

        text = New TextBox
        AddHandler text.GotFocus, AddressOf ShowInput
        AddHandler text.LostFocus, AddressOf HideInput
        AddHandler text.TextChanged, AddressOf textChanged
        AddHandler text.KeyDown, AddressOf textKeyDown
        AddToForm()

        ' Each line of the file becomes one entry, and a missing file leaves the list empty.
        If cache <> "" Then
            If File.Exists(cache) Then
                Dim f As New StreamReader(cache)
                While Not f.EndOfStream
                    addList.Add(f.ReadLine())
                End While
                f.Close()
            End If
        End If
    End Sub

    Private Sub AddToForm()
        If MainForm IsNot Nothing Then
            text.Text = defaultText
            MainForm.Controls.Add(text)
            added = True

            ' Without a label, the zone is exactly as tall as the text box.
            Zone.Height = text.Height
        End If
    End Sub

    Public Sub DeFocus()
        ' Removing the box and adding it back is how focus is taken off it.
        If text.Focused Then
            'Hack to "deactivate" text zonew
            MainForm.Controls.Remove(text)
            MainForm.Controls.Add(text)
        End If
    End Sub

    Public Overrides Sub Render(ByRef gr As System.Drawing.Graphics, ByRef bmp As System.Drawing.Bitmap)
        ' The hacking part...
        If Not added Then
            AddToForm()
            ImmediateRedrawRequest()
        End If

        ' The label sits at the zone origin and the box goes right below it, so the zone height
        ' becomes the label height plus the box height.
        If Label <> "" Then
            Dim s As Size = gLabel.getSize(gr)
            gLabel.Location.Y = Zone.Location.Y
            gLabel.Location.X = Zone.Location.X

            text.Top = gLabel.Location.Y + s.Height

            Zone.Height = s.Height + text.Height

            gLabel.Render(gr)
        Else
            text.Top = Zone.Location.Y
        End If

        text.Width = Zone.Width
        text.Left = Zone.Location.X

        MyBase.Render(gr, bmp)
    End Sub

    Public Overrides Sub Dispose()
        MyBase.Dispose()

        MainForm.Controls.Remove(text)
        ' Mono leaves the keys with the removed box; the form takes them back, as on the device.
        MainForm.Focus()
        HideInput()

        text.Dispose()
        gLabel.Dispose()

        ' The file is rewritten only when there are entries, so an empty list leaves any old file
        ' as it was.
        If cache <> "" Then
            If addList.Count > 0 Then
                ' Save
                Dim f As New StreamWriter(cache)
                Dim i As Integer
                For i = 0 To addList.Count - 1
                    f.WriteLine(addList(i))
                Next
                f.Flush()
                f.Close()
            End If
        End If
    End Sub

    ' ###############################################################################
    Private Sub filter()
        If cache <> "" Then
            filteredList.Clear()
            filterPos = 0

            ' Prefix match ignoring case. For "ho" with entries "Home", "ho" and "house", the
            ' tails are "me" and "use"; "ho" is dropped because nothing is left after the prefix.
            ' Empty text gives "" followed by every entry, so position 0 suggests nothing and Down
            ' walks through them.
            If text.Text <> "" Then
                Dim i As Integer
                For i = 0 To addList.Count - 1
                    If addList(i).ToLower.IndexOf(otext.ToLower) = 0 Then
                        If otext.Length < addList(i).Length Then
                            ' Match
                            filteredList.Add(addList(i).Substring(otext.Length))
                        End If
                    End If
                Next
            Else
                filteredList.Add("")
                filteredList.AddRange(addList)
            End If
        End If
    End Sub
    Private Sub suggest()
        If cache <> "" Then
            If filteredList.Count > 0 Then
                ' A "" tail means nothing to add, so the text is left untouched.
                If filteredList.Item(filterPos) <> "" Then

                    Dim ori As Integer = otext.Length
                    block = True
                    text.Text = otext & filteredList.Item(filterPos)
                    ' Selecting only the tail lets the next keystroke replace the suggestion.
                    text.Select(ori, filteredList.Item(filterPos).Length)
                    block = False
                End If
            End If
        End If
    End Sub
    Private Sub textKeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If cache <> "" Then
            If e.KeyValue >= 32 And e.KeyValue <> 127 And e.KeyCode <> Keys.Delete Then
                lastKeyOk = True
            Else
                lastKeyOk = False
            End If

            If e.KeyCode = Keys.Down Then
                ' Clamped to the last index, so Down on the final completion stays there.
                filterPos += 1
                If filterPos >= filteredList.Count Then
                    filterPos -= 1
                End If
                lastKeyOk = True

                block = True
                ' Resets the text under block, so suggest rebuilds it from otext plus the new
                ' tail.
                text.Text = "" ' trigger
                block = False
                suggest()
            End If
            If e.KeyCode = Keys.Up Then
                filterPos -= 1
                If filterPos < 0 Then
                    filterPos = 0
                End If
                lastKeyOk = True

                block = True
                text.Text = "" ' trigger
                block = False
                suggest()
            End If
        End If
    End Sub
    Private Sub textChanged()
        If cache <> "" Then
            If block Then Exit Sub
            otext = text.Text
            filter()

            ' Filtering runs on every change, but a completion is only offered after a printable
            ' key.
            If lastKeyOk Then _
                suggest()
        End If
    End Sub

    ' ###############################################################################
    Public Sub AddEntry()
        If cache <> "" Then
            Dim adda As Boolean = False
            Dim i As Integer
            For i = 0 To addList.Count - 1
                ' Case is ignored, so "Home" is not added when "home" is already there. An empty
                ' box adds an empty entry unless one exists.
                If addList(i).ToLower = text.Text.ToLower Then
                    adda = True
                End If
            Next
            If Not adda Then
                addList.Add(text.Text)
            End If
        End If
    End Sub

    Public ReadOnly Property getText() As String
        Get
            Return text.Text
        End Get
    End Property

    Public ReadOnly Property hasFocus() As Boolean
        Get
            Return text.Focused
        End Get
    End Property
End Class
