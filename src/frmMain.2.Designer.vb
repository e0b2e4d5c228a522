<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents mainContext As System.Windows.Forms.ContextMenu
    Friend WithEvents cntRStart As System.Windows.Forms.MenuItem
    Friend WithEvents cntRFinish As System.Windows.Forms.MenuItem
    Friend WithEvents cntClear As System.Windows.Forms.MenuItem
    'Required by the Windows Form Designer

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.mainContext = New System.Windows.Forms.ContextMenu()
        Me.cntRStart = New System.Windows.Forms.MenuItem()
        Me.cntRFinish = New System.Windows.Forms.MenuItem()
        Me.cntClear = New System.Windows.Forms.MenuItem()
        Me.InputPanel1 = New Microsoft.WindowsCE.Forms.InputPanel(Me.components)
        Me.SuspendLayout()
        '
        'mainContext
        '
        Me.mainContext.MenuItems.Add(Me.cntRStart)
        Me.mainContext.MenuItems.Add(Me.cntRFinish)
        Me.mainContext.MenuItems.Add(Me.cntClear)
        '
        'cntRStart
        '
        Me.cntRStart.Text = "Set Start"
        '
        'cntRFinish
        '
        Me.cntRFinish.Text = "Set Finish"
        '
        'cntClear
        '
        Me.cntClear.Text = "Clear Route"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(240, 320)
        Me.ContextMenu = Me.mainContext
        Me.ControlBox = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(0, 0)
        Me.MinimizeBox = False
        Me.Name = "frmMain"
        Me.Text = "ZenvoRo"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)

    End Sub
    'InputPanel1

End Class
