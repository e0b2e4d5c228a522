Imports System.Text

''' <summary>
''' Status bar that shows Text as lines split at "~".
''' </summary>
Public Class StatusZone
    Inherits ZoneGUI

    Private gText As New GraphicText(New Point(0, 0), Color.White, 8, FontStyle.Bold)
    Public Text As New StringBuilder

    Public Sub New(ByVal n As String)
        MyBase.New(n)
    End Sub

    Private Sub processText()
        gText.Clear()
        ' "GPS~12 km" becomes two lines. Each line is drawn in black, whatever colour gText was
        ' created with.
        Dim tokens() As String = Text.ToString.Split(New Char() {"~"c})
        For k As Integer = 0 To tokens.Count - 1
            gText.AddLine(tokens(k), Color.Black)
        Next
    End Sub

    Public Overrides ReadOnly Property ZoneHash() As String
        Get
            ' Adding Text to the hash makes any change to the status text count as a layout
            ' change.
            Return MyBase.ZoneHash & Text.ToString
        End Get
    End Property

    Public Overrides Sub Dispose()
        MyBase.Dispose()
        gText.Dispose()
    End Sub

End Class
