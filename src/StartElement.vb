Imports System
Imports System.Drawing

''' <summary>
''' A start marker that draws through the base Draw, ignoring bmp; it has no state or events of its
''' own.
''' </summary>
Public Class StartElement
    Inherits MapElementZone

    Public Sub New()
        LoadImage("start.png")
    End Sub

    Public Overrides Property GraphicsSize() As System.Drawing.Size
        Get
            Return MyBase.GraphicsSize()
        End Get
        Set(ByVal value As System.Drawing.Size)
            MyBase.GraphicsSize = value
        End Set
    End Property


    Public Overrides Sub Render(ByRef gr As System.Drawing.Graphics, ByRef bmp As System.Drawing.Bitmap)
        Me.Draw(gr)
    End Sub
End Class
