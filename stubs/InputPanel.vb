' Stand-in for Microsoft.WindowsCE.Forms.InputPanel, the soft keyboard of Windows Mobile. A
' desktop has its own keyboard, so the panel only keeps its Enabled state.
Imports System.ComponentModel

Namespace Global.Microsoft.WindowsCE.Forms

    Public Class InputPanel
        Inherits Component

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Property Enabled As Boolean
    End Class

End Namespace
