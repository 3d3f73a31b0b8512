Imports Welbetor.BarcodeLabel
Namespace Global.Welbetor.Windows.Forms
Partial Class NumberBox

#Region " Windows Form Designer Generated Code "

    Private components As System.ComponentModel.IContainer

    'This call is required by the Windows Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
        Me.dataTextBoxField = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.SuspendLayout()
        '
        'dataTextBoxField
        '
        Me.dataTextBoxField.Location = New System.Drawing.Point(0, 0)
        Me.dataTextBoxField.Name = "dataTextBoxField"
        Me.dataTextBoxField.Size = New System.Drawing.Size(120, 20)
        Me.dataTextBoxField.TabIndex = 0
        Me.dataTextBoxField.Text = ""
        '
        'NumberBox
        '
        Me.Controls.Add(Me.dataTextBoxField)
        Me.Name = "NumberBox"
        Me.Size = New System.Drawing.Size(120, 20)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dataTextBoxField As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
#End Region

End Class
End Namespace
