Option Strict On
Option Explicit On 
Option Infer Off

Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports System.Xml.Serialization


Imports Microsoft.Drawing


''' <summary>
''' Movable zone. A drag only moves it while the whole zone stays inside Boundary.
''' </summary>
Public Class DragObject
    Inherits ZoneGUI

    Public Boundary As Rectangle

    Private viewDrag As Point
    Private dx, dy As Integer

    Public isDragged As Boolean
    Public LockY As Boolean
    Public LockX As Boolean

    Public Overrides Function MouseDown(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean
        ' When a child zone takes the press, no drag starts and the start point is not
        ' recorded.
        If MyBase.MouseDown(button, fingers) Then
        Else
            viewDrag = fingers(button).Position
            isDragged = True
            RedrawRequest()
        End If
        Return True
    End Function

    Public Overrides Function MouseMove(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean

        If MyBase.MouseMove(button, fingers) Then
            Return False
        Else

            ' Finger index 0 never drags, and the move is reported as unhandled.
            If button = 0 Then
                Return False
            Else

                isDragged = True

                dx = fingers(button).Position.X - viewDrag.X
                dy = fingers(button).Position.Y - viewDrag.Y

                ' The reference point advances even when the move is rejected below, so a
                ' rejected step's distance is lost.
                viewDrag = fingers(button).Position

                If LockX Then dx = 0
                If LockY Then dy = 0

                'intersection to see if the item is still in the canvas
                Dim bm As New Rectangle(Zone.X + dx, Zone.Y + dy, Zone.Width, Zone.Height)
                ' The move is applied only if the shifted rectangle lies fully inside
                ' Boundary, with no clamping. Example: Boundary 0,0,100,100 and zone
                ' 90,0,10,10 with dx 5 stays at X 90.
                If Rectangle.Intersect(Boundary, bm).Equals(bm) Then
                    Zone.X += dx
                    Zone.Y += dy
                End If

                'post redraw event
                RedrawRequest()

                Return True

            End If

        End If

    End Function

    Public Overrides Function MouseUp(ByVal button As Byte, ByVal fingers() As MouseState) As Boolean

        If MyBase.MouseUp(button, fingers) Then
        Else
        End If

        ' The drag ends on any release, whether or not the base handled it.
        isDragged = False

        Return True

    End Function

End Class
