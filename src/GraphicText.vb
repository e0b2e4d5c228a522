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
        myBrush = New SolidBrush(color)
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
