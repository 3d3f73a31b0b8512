Partial Class frmPropertyImage
    Inherits Welbetor.BarcodeLabel.frmPropertyBaseComponent

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    Me.Unique = New System.Windows.Forms.TabPage
    Me.lblImagePath = New System.Windows.Forms.Label
    Me.txImagePath = New System.Windows.Forms.TextBox
    Me.butImageBrowser = New System.Windows.Forms.Button
    Me.tpPosition.SuspendLayout()
    Me.TabControl1.SuspendLayout()
    Me.Unique.SuspendLayout()
    Me.SuspendLayout()
    '
    'tpPosition
    '
    Me.tpPosition.Location = New System.Drawing.Point(4, 22)
    Me.tpPosition.Name = "tpPosition"
    Me.tpPosition.Size = New System.Drawing.Size(362, 270)
    '
    'cmbAngle
    '
    Me.cmbAngle.Name = "cmbAngle"
    Me.cmbAngle.Size = New System.Drawing.Size(112, 20)
    Me.ToolTip1.SetToolTip(Me.cmbAngle, "The angle of the Image")
    '
    'nbWidth
    '
    Me.nbWidth.Name = "nbWidth"
    Me.ToolTip1.SetToolTip(Me.nbWidth, "The width of the Image")
    '
    'lblHeight
    '
    Me.lblHeight.Name = "lblHeight"
    '
    'nbLeft
    '
    Me.nbLeft.Name = "nbLeft"
    Me.ToolTip1.SetToolTip(Me.nbLeft, "The left most position of the Image")
    '
    'butOK
    '
    Me.butOK.Location = New System.Drawing.Point(144, 320)
    Me.butOK.Name = "butOK"
    '
    'lblHeightUnits
    '
    Me.lblHeightUnits.Name = "lblHeightUnits"
    '
    'lblAngle
    '
    Me.lblAngle.Name = "lblAngle"
    '
    'butCancel
    '
    Me.butCancel.Location = New System.Drawing.Point(232, 320)
    Me.butCancel.Name = "butCancel"
    '
    'nbTop
    '
    Me.nbTop.Name = "nbTop"
    '
    'lblLeft
    '
    Me.lblLeft.Name = "lblLeft"
    '
    'lblLeftUnits
    '
    Me.lblLeftUnits.Name = "lblLeftUnits"
    '
    'lblTop
    '
    Me.lblTop.Name = "lblTop"
    '
    'lblTopUnits
    '
    Me.lblTopUnits.Name = "lblTopUnits"
    '
    'lblWidth
    '
    Me.lblWidth.Name = "lblWidth"
    '
    'TabControl1
    '
    Me.TabControl1.Controls.Add(Me.Unique)
    Me.TabControl1.ItemSize = New System.Drawing.Size(49, 18)
    Me.TabControl1.Location = New System.Drawing.Point(12, 11)
    Me.TabControl1.Name = "TabControl1"
    Me.TabControl1.Size = New System.Drawing.Size(370, 296)
    Me.TabControl1.Controls.SetChildIndex(Me.tpPosition, 0)
    Me.TabControl1.Controls.SetChildIndex(Me.Unique, 0)
    '
    'butApply
    '
    Me.butApply.Location = New System.Drawing.Point(312, 320)
    Me.butApply.Name = "butApply"
    '
    'lblWidthUnits
    '
    Me.lblWidthUnits.Name = "lblWidthUnits"
    '
    'nbHeight
    '
    Me.nbHeight.Name = "nbHeight"
    '
    'Unique
    '
    Me.Unique.Controls.Add(Me.lblImagePath)
    Me.Unique.Controls.Add(Me.txImagePath)
    Me.Unique.Controls.Add(Me.butImageBrowser)
    Me.Unique.Location = New System.Drawing.Point(4, 21)
    Me.Unique.Name = "Unique"
    Me.Unique.Size = New System.Drawing.Size(300, 250)
    Me.Unique.TabIndex = 2
    Me.Unique.Text = "Image"
    '
    'lblImagePath
    '
    Me.lblImagePath.Location = New System.Drawing.Point(10, 52)
    Me.lblImagePath.Name = "lblImagePath"
    Me.lblImagePath.Size = New System.Drawing.Size(134, 24)
    Me.lblImagePath.TabIndex = 2
    Me.lblImagePath.Text = "Current Image Path"
    '
    'txImagePath
    '
    Me.txImagePath.Enabled = False
    Me.txImagePath.Location = New System.Drawing.Point(10, 78)
    Me.txImagePath.Name = "txImagePath"
    Me.txImagePath.Size = New System.Drawing.Size(374, 21)
    Me.txImagePath.TabIndex = 1
    Me.txImagePath.Text = ""
    Me.ToolTip1.SetToolTip(Me.txImagePath, "The location of the the image")
    '
    'butImageBrowser
    '
    Me.butImageBrowser.Location = New System.Drawing.Point(269, 112)
    Me.butImageBrowser.Name = "butImageBrowser"
    Me.butImageBrowser.Size = New System.Drawing.Size(90, 25)
    Me.butImageBrowser.TabIndex = 0
    Me.butImageBrowser.Text = "Browse"
    Me.ToolTip1.SetToolTip(Me.butImageBrowser, "Find an image to use")
    '
    'frmPropertyImage
    '
    Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
    Me.ClientSize = New System.Drawing.Size(422, 375)
    Me.Name = "frmPropertyImage"
    Me.Text = "Image Properties"
    Me.tpPosition.ResumeLayout(False)
    Me.TabControl1.ResumeLayout(False)
    Me.Unique.ResumeLayout(False)
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents butImageBrowser As System.Windows.Forms.Button
  Friend WithEvents lblImagePath As System.Windows.Forms.Label
  Friend Shared WithEvents OpenFileDialog1 As New OpenFileDialog()
  Friend WithEvents txImagePath As System.Windows.Forms.TextBox
  Friend WithEvents Unique As System.Windows.Forms.TabPage
End Class
