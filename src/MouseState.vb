Imports System.Drawing

''' <summary>
''' A value type, so every copy holds its own Position and MouseDown. The defaults are point (0, 0)
''' and False.
''' </summary>
Public structure MouseState
    Public Position As point
    Public MouseDown As boolean
End structure
