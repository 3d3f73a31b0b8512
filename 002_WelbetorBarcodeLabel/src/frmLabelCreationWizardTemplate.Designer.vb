<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLabelCreationWizardTemplate
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.butNext = New System.Windows.Forms.Button
        Me.butCancel = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        Me.butNext.Location = New System.Drawing.Point(317, 362)
        Me.butNext.Name = "butNext"
        Me.butNext.Size = New System.Drawing.Size(77, 26)
        Me.butNext.TabIndex = 9
        Me.butNext.Text = "Next"
        Me.butCancel.Location = New System.Drawing.Point(403, 362)
        Me.butCancel.Name = "butCancel"
        Me.butCancel.Size = New System.Drawing.Size(77, 26)
        Me.butCancel.TabIndex = 10
        Me.butCancel.Text = "Cancel"
        Me.Panel2.Controls.Add(Me.butNext)
        Me.Panel2.Controls.Add(Me.butCancel)
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(499, 402)
        Me.Panel2.TabIndex = 11
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(499, 401)
        Me.Controls.Add(Me.Panel2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLabelCreationWizardTemplate"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "New Label Wizard"
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Protected WithEvents butNext As System.Windows.Forms.Button
    Protected WithEvents butCancel As System.Windows.Forms.Button
    Protected WithEvents Panel2 As System.Windows.Forms.Panel
End Class
