Partial Public Class frmPropertyBarcode
	Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
	
	Private components As System.ComponentModel.IContainer
	
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub
	
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.tpPosition.SuspendLayout()
		Me.TabControl1.SuspendLayout()
		Me.SuspendLayout()
		'
		'nbHeight
		'
		Me.nbHeight.Enabled = False
		Me.nbHeight.Location = New System.Drawing.Point(114, 95)
		Me.nbHeight.Name = "nbHeight"
		Me.nbHeight.Size = New System.Drawing.Size(133, 21)
		Me.ToolTip1.SetToolTip(Me.nbHeight, "The height of the barcode")
		'
		'lblTopUnits
		'
		Me.lblTopUnits.Location = New System.Drawing.Point(262, 75)
		Me.lblTopUnits.Name = "lblTopUnits"
		Me.lblTopUnits.Size = New System.Drawing.Size(51, 15)
		Me.ToolTip1.SetToolTip(Me.lblTopUnits, "The top most position of the barcode")
		'
		'nbTop
		'
		Me.nbTop.Location = New System.Drawing.Point(114, 67)
		Me.nbTop.Name = "nbTop"
		Me.nbTop.Size = New System.Drawing.Size(134, 21)
		Me.ToolTip1.SetToolTip(Me.nbTop, "The top most position of the barcode")
		'
		'nbWidth
		'
		Me.nbWidth.Enabled = False
		Me.nbWidth.Location = New System.Drawing.Point(114, 39)
		Me.nbWidth.Name = "nbWidth"
		Me.nbWidth.Size = New System.Drawing.Size(134, 21)
		Me.ToolTip1.SetToolTip(Me.nbWidth, "The width of the barcode")
		'
		'butApply
		'
		Me.butApply.Location = New System.Drawing.Point(312, 288)
		Me.butApply.Name = "butApply"
		Me.butApply.Size = New System.Drawing.Size(92, 27)
		'
		'tpPosition
		'
		Me.tpPosition.Name = "tpPosition"
		Me.tpPosition.Size = New System.Drawing.Size(300, 247)
		'
		'butCancel
		'
		Me.butCancel.Location = New System.Drawing.Point(216, 288)
		Me.butCancel.Name = "butCancel"
		Me.butCancel.Size = New System.Drawing.Size(92, 27)
		'
		'lblLeft
		'
		Me.lblLeft.Location = New System.Drawing.Point(58, 17)
		Me.lblLeft.Name = "lblLeft"
		Me.lblLeft.Size = New System.Drawing.Size(46, 20)
		'
		'nbLeft
		'
		Me.nbLeft.Location = New System.Drawing.Point(114, 12)
		Me.nbLeft.Name = "nbLeft"
		Me.nbLeft.Size = New System.Drawing.Size(134, 21)
		Me.ToolTip1.SetToolTip(Me.nbLeft, "The left  position of the barcode")
		'
		'cmbAngle
		'
		Me.cmbAngle.Location = New System.Drawing.Point(114, 124)
		Me.cmbAngle.Name = "cmbAngle"
		Me.cmbAngle.Size = New System.Drawing.Size(134, 20)
		Me.ToolTip1.SetToolTip(Me.cmbAngle, "The angle of the barcode")
		'
		'lblAngle
		'
		Me.lblAngle.Location = New System.Drawing.Point(62, 125)
		Me.lblAngle.Name = "lblAngle"
		Me.lblAngle.Size = New System.Drawing.Size(42, 19)
		'
		'butOK
		'
		Me.butOK.Location = New System.Drawing.Point(120, 288)
		Me.butOK.Name = "butOK"
		Me.butOK.Size = New System.Drawing.Size(91, 27)
		'
		'TabControl1
		'
		Me.TabControl1.Name = "TabControl1"
		Me.TabControl1.Size = New System.Drawing.Size(308, 273)
		'
		'lblTop
		'
		Me.lblTop.Location = New System.Drawing.Point(47, 75)
		Me.lblTop.Name = "lblTop"
		Me.lblTop.Size = New System.Drawing.Size(57, 19)
		'
		'lblWidthUnits
		'
		Me.lblWidthUnits.Location = New System.Drawing.Point(262, 47)
		Me.lblWidthUnits.Name = "lblWidthUnits"
		Me.lblWidthUnits.Size = New System.Drawing.Size(57, 15)
		'
		'lblHeight
		'
		Me.lblHeight.Location = New System.Drawing.Point(47, 103)
		Me.lblHeight.Name = "lblHeight"
		Me.lblHeight.Size = New System.Drawing.Size(57, 18)
		'
		'lblHeightUnits
		'
		Me.lblHeightUnits.Location = New System.Drawing.Point(262, 103)
		Me.lblHeightUnits.Name = "lblHeightUnits"
		Me.lblHeightUnits.Size = New System.Drawing.Size(42, 15)
		'
		'lblWidth
		'
		Me.lblWidth.Location = New System.Drawing.Point(53, 42)
		Me.lblWidth.Name = "lblWidth"
		Me.lblWidth.Size = New System.Drawing.Size(51, 19)
		'
		'lblLeftUnits
		'
		Me.lblLeftUnits.Location = New System.Drawing.Point(262, 20)
		Me.lblLeftUnits.Name = "lblLeftUnits"
		Me.lblLeftUnits.Size = New System.Drawing.Size(51, 16)
		'
		'frmPropertyBarcode
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
		Me.ClientSize = New System.Drawing.Size(422, 375)
		Me.Name = "frmPropertyBarcode"
		Me.Text = "BarCode Properties"
		Me.tpPosition.ResumeLayout(False)
		Me.TabControl1.ResumeLayout(False)
		Me.ResumeLayout(False)
		
	End Sub
	
End Class
