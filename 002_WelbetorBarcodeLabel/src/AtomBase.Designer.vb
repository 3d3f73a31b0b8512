Partial Public Class AtomBase
    Inherits System.Windows.Forms.UserControl

    Private components As System.ComponentModel.IContainer
    Protected WithEvents ToolTip1 As System.Windows.Forms.ToolTip

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip1.AutomaticDelay = 1500
        '
        'AtomBase
        '
        Me.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.Name = "AtomBase"
        Me.Size = New System.Drawing.Size(128, 64)

    End Sub

End Class
