Imports System.Drawing
Imports System
Imports ZenvoRo.NMEADecoder

''' <summary>
''' Collects text entries in the order added, each with a flag for line entries and an optional
''' outline colour, using one brush and font set at construction.
''' </summary>
Public Class GraphicText
    Public Location As Point
    Private myBrush As New SolidBrush(Color.Black)
    Private myFont As New Font(FontFamily.GenericSansSerif, 8, FontStyle.Regular)
    Private tmpBr As New SolidBrush(Color.Black)

    Public Size As Size

    Private Structure text
        Dim str As String
        Dim line As Boolean
        Dim outline As Boolean
        Dim outColor As Color
    End Structure
    Private lines As New Generic.List(Of text)

    Public Sub New(ByVal pos As Point)
        ' Defaults are black, 8 point, regular sans serif.
        Init(pos, Color.Black, 8, FontStyle.Regular)
    End Sub
    Public Sub New(ByVal pos As Point, ByVal color As Color)
        Init(pos, color, 8, FontStyle.Regular)
    End Sub
    Public Sub New(ByVal pos As Point, ByVal color As Color, ByVal fontSize As Single)
        Init(pos, color, fontSize, FontStyle.Regular)
    End Sub
    Public Sub New(ByVal pos As Point, ByVal color As Color, ByVal fontSize As Single, ByVal fntStyle As FontStyle)
        Init(pos, color, fontSize, fntStyle)
    End Sub

    ''' <summary>
    ''' Every constructor comes through here, so the brush and font always reflect the arguments
    ''' given.
    ''' </summary>
    Private Sub Init(ByVal pos As Point, ByVal color As Color, ByVal fontSize As Single, ByVal fntStyle As FontStyle)
        Location = pos
        myBrush.Dispose()
        myBrush = New SolidBrush(color)
        myFont.Dispose()
        myFont = New Font(FontFamily.GenericSansSerif, fontSize, fntStyle)
    End Sub

    Public Sub Add(ByVal str As String)
        Dim t As text
        t.line = False
        t.str = str
        t.outline = False
        lines.Add(t)
    End Sub
    ''' <summary>
    ''' outColor is set only when outline is True; otherwise it keeps its default and should not be
    ''' read.
    ''' </summary>
    Public Sub Add(ByVal str As String, ByVal outlineColor As Color)
        Dim t As text
        t.line = False
        t.str = str
        t.outline = True
        t.outColor = outlineColor
        lines.Add(t)
    End Sub

    Public Sub AddLine(ByVal str As String)
        Dim l As text
        l.line = True
        l.str = str
        l.outline = False
        lines.Add(l)
    End Sub
    Public Sub AddLine(ByVal str As String, ByVal outlineColor As Color)
        Dim l As text
        l.line = True
        l.str = str
        l.outline = True
        l.outColor = outlineColor
        lines.Add(l)
    End Sub


    ''' <summary>
    ''' Only the entries are removed; brush, font and Location are kept for reuse.
    ''' </summary>
    Public Sub Clear()
        lines.Clear()
    End Sub

    ''' <summary>
    ''' Draws the entries from Location: Add continues the current line, AddLine ends it. An
    ''' outlined entry is first drawn one pixel around in its outline colour.
    ''' </summary>
    Public Sub Render(ByVal gr As Graphics)
        Layout(gr, True)
    End Sub

    ''' <summary>
    ''' The size the entries take when drawn: the widest line and the sum of the line heights. It is
    ''' also kept in Size.
    ''' </summary>
    Public Function getSize(ByVal gr As Graphics) As Size
        Size = Layout(gr, False)
        Return Size
    End Function

    ''' <summary>
    ''' Replaces the entries with text broken into lines no wider than width: each "~" starts a new
    ''' line, and words move to the next line where they would not fit.
    ''' </summary>
    Public Sub wordWrapText(ByVal gr As Graphics, ByVal text As String, ByVal width As Integer)
        Clear()
        For Each paragraph As String In text.Split("~"c)
            Dim line As String = ""
            For Each word As String In paragraph.Split(" "c)
                If line <> "" AndAlso gr.MeasureString(line & " " & word, myFont).Width > width Then
                    AddLine(line)
                    line = word
                Else
                    line = If(line = "", word, line & " " & word)
                End If
            Next
            AddLine(line)
        Next
    End Sub

    Private Function Layout(ByVal gr As Graphics, ByVal draw As Boolean) As Size
        Dim x As Single = 0, y As Single = 0, lineHeight As Single = 0, width As Single = 0
        For Each t As text In lines
            Dim s As SizeF = gr.MeasureString(t.str, myFont)
            If draw Then
                If t.outline Then
                    tmpBr.Color = t.outColor
                    For Each d As Point In New Point() {New Point(-1, -1), New Point(1, -1), New Point(-1, 1), New Point(1, 1)}
                        gr.DrawString(t.str, myFont, tmpBr, Location.X + x + d.X, Location.Y + y + d.Y)
                    Next
                End If
                gr.DrawString(t.str, myFont, myBrush, Location.X + x, Location.Y + y)
            End If
            x += s.Width
            lineHeight = Math.Max(lineHeight, s.Height)
            width = Math.Max(width, x)
            If t.line Then
                x = 0
                y += lineHeight
                lineHeight = 0
            End If
        Next
        Return New Size(CInt(Math.Ceiling(width)), CInt(Math.Ceiling(y + lineHeight)))
    End Function

    ''' <summary>
    ''' The class does not implement IDisposable, so Using cannot call this. The owner must call it
    ''' once the text is no longer drawn, and the instance must not be used afterwards.
    ''' </summary>
    Public Sub Dispose()
        lines.Clear()
        myBrush.Dispose()
        myFont.Dispose()
        tmpBr.Dispose()
    End Sub
End Class
