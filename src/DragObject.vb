Public Class DragObject
    Inherits ZoneGUI
    ''' <summary>
    ''' A move is accepted only when the moved rectangle lies completely inside Boundary.
    ''' </summary>
    Public Boundary As Rectangle
    ''' <summary>
    ''' This holds the last pointer position seen, so every move is applied as an increment from the
    ''' previous event and not from where the drag started.
    ''' </summary>
    Private viewDrag As Point
    Private dx, dy As Integer
    Public isDragged As Boolean
    Public LockY As Boolean
    Public LockX As Boolean

    Public Sub New(ByVal n As String)
        MyBase.New(n)
    End Sub

    ''' <summary>
    ''' The press is always claimed by returning True; only when the base class does not handle it
    ''' does a drag start from the finger's position.
    ''' </summary>
    Public Overloads Overrides Function MouseDown(ByVal button As Byte, _
                                                      ByVal fingers() As MouseState) As Boolean
        If Not MyBase.MouseDown(button, fingers) Then
            viewDrag = fingers(button).Position
            isDragged = True
            RedrawRequest()
        End If

        Return True
    End Function

    Public Overrides Function MouseMove(ByVal button As Byte, _
                                        ByVal fingers() As MouseState) As Boolean
        If Not MyBase.MouseMove(button, fingers) Then
            ' Moves that arrive with button index 0 are not treated as drags and return False.
            If button <> 0 Then
                isDragged = True
                dx = fingers(button).Position.X - viewDrag.X
                dy = fingers(button).Position.Y - viewDrag.Y

                ' viewDrag is updated before the locks and the boundary test, so a rejected step
                ' is dropped rather than stored; when the pointer later moves back, the zone
                ' follows at once.
                viewDrag = fingers(button).Position

                If LockX Then
                    dx = 0
                End If
                If LockY Then
                    dy = 0
                End If

                Dim c As Rectangle = New Rectangle(Zone.X + dx, Zone.Y + dy, Zone.Width, Zone.Height)
                ' Intersect equals c only when c is fully inside Boundary, and the whole step is
                ' then rejected, including the axis that would fit; for example, a zone at the
                ' left edge dragged by (-3, +5) does not move at all.
                If Rectangle.Intersect(Boundary, c).Equals(c) Then

                    Zone.X += dx
                    Zone.Y += dy
                End If

                ' A redraw is requested even when the step was rejected.
                ImmediateRedrawRequest()

                Return True
            Else
                Return False
            End If


        End If
    End Function

    Public Overrides Function MouseUp(ByVal button As Byte, _
                                          ByVal fingers() As MouseState) As Boolean
        If Not MyBase.MouseUp(button, fingers) Then
        End If
        ' The drag ends on any release, whatever the base class returned.
        isDragged = False
        Return True

    End Function
End Class
