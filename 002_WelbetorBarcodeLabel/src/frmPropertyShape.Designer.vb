Partial Public Class frmPropertyShape
    Inherits frmPropertyBaseComponent

#Region " Component Designer generated code "

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.tpShapeOptions = New System.Windows.Forms.TabPage
        Me.grpFillColorOptions = New System.Windows.Forms.GroupBox
        Me.butShapeColor = New System.Windows.Forms.Button
        Me.ckTransparentFill = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.grpBorderOptions = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.nbBorderSize = New Welbetor.Windows.Forms.NumberBox
        Me.lblBorderSizeUnits = New System.Windows.Forms.Label
        Me.ckDisplayBorder = New System.Windows.Forms.CheckBox
        Me.lblBorderSize = New System.Windows.Forms.Label
        Me.butBorderColor = New System.Windows.Forms.Button
        Me.butShapeColor1 = New System.Windows.Forms.Button
        Me.butBorderColor2 = New System.Windows.Forms.Button
        Me.shapeRectangle = New System.Windows.Forms.PictureBox
        Me.shapeEllipse = New System.Windows.Forms.PictureBox
        Me.clrdlgShapeColor = New System.Windows.Forms.ColorDialog
        Me.clrdlgBorderColor = New System.Windows.Forms.ColorDialog
        Me.TabControl1.SuspendLayout()
        Me.tpShapeOptions.SuspendLayout()
        Me.grpFillColorOptions.SuspendLayout()
        Me.grpBorderOptions.SuspendLayout()
        Me.SuspendLayout()
        '
        'nbTop
        '
        Me.nbTop.Location = New System.Drawing.Point(120, 104)
        Me.nbTop.Name = "nbTop"
        Me.nbTop.Size = New System.Drawing.Size(134, 21)
        Me.ToolTip1.SetToolTip(Me.nbTop, "The top  position of the object")
        '
        'lblWidthUnits
        '
        Me.lblWidthUnits.Location = New System.Drawing.Point(272, 80)
        Me.lblWidthUnits.Name = "lblWidthUnits"
        Me.lblWidthUnits.Size = New System.Drawing.Size(57, 15)
        Me.ToolTip1.SetToolTip(Me.lblWidthUnits, "The width of the object")
        '
        'lblWidth
        '
        Me.lblWidth.Location = New System.Drawing.Point(56, 80)
        Me.lblWidth.Name = "lblWidth"
        Me.lblWidth.Size = New System.Drawing.Size(51, 19)
        Me.ToolTip1.SetToolTip(Me.lblWidth, "The width of the object")
        '
        'lblTopUnits
        '
        Me.lblTopUnits.Location = New System.Drawing.Point(272, 112)
        Me.lblTopUnits.Name = "lblTopUnits"
        Me.lblTopUnits.Size = New System.Drawing.Size(51, 15)
        Me.ToolTip1.SetToolTip(Me.lblTopUnits, "The top  position of the object")
        '
        'cmbAngle
        '
        Me.cmbAngle.ItemHeight = 12
        Me.cmbAngle.Location = New System.Drawing.Point(120, 160)
        Me.cmbAngle.Name = "cmbAngle"
        Me.cmbAngle.Size = New System.Drawing.Size(134, 20)
        Me.ToolTip1.SetToolTip(Me.cmbAngle, "Setting angle of the shape")
        '
        'lblTop
        '
        Me.lblTop.Location = New System.Drawing.Point(56, 112)
        Me.lblTop.Name = "lblTop"
        Me.lblTop.Size = New System.Drawing.Size(57, 19)
        Me.ToolTip1.SetToolTip(Me.lblTop, "The top  position of the object")
        '
        'lblLeftUnits
        '
        Me.lblLeftUnits.Location = New System.Drawing.Point(272, 56)
        Me.lblLeftUnits.Name = "lblLeftUnits"
        Me.lblLeftUnits.Size = New System.Drawing.Size(51, 16)
        Me.ToolTip1.SetToolTip(Me.lblLeftUnits, "The left  position of the object")
        '
        'lblLeft
        '
        Me.lblLeft.Location = New System.Drawing.Point(64, 56)
        Me.lblLeft.Name = "lblLeft"
        Me.lblLeft.Size = New System.Drawing.Size(46, 20)
        Me.ToolTip1.SetToolTip(Me.lblLeft, "The left  position of the object")
        '
        'butApply
        '
        Me.butApply.Location = New System.Drawing.Point(294, 338)
        Me.butApply.Name = "butApply"
        Me.butApply.Size = New System.Drawing.Size(93, 27)
        Me.ToolTip1.SetToolTip(Me.butApply, "Applies configuration changes")
        '
        'lblHeightUnits
        '
        Me.lblHeightUnits.Location = New System.Drawing.Point(272, 136)
        Me.lblHeightUnits.Name = "lblHeightUnits"
        Me.lblHeightUnits.Size = New System.Drawing.Size(42, 15)
        Me.ToolTip1.SetToolTip(Me.lblHeightUnits, "The height of the object")
        '
        'nbWidth
        '
        Me.nbWidth.Location = New System.Drawing.Point(120, 72)
        Me.nbWidth.Name = "nbWidth"
        Me.nbWidth.Size = New System.Drawing.Size(134, 21)
        Me.ToolTip1.SetToolTip(Me.nbWidth, "Setting width of the shape")
        '
        'lblHeight
        '
        Me.lblHeight.Location = New System.Drawing.Point(56, 136)
        Me.lblHeight.Name = "lblHeight"
        Me.lblHeight.Size = New System.Drawing.Size(57, 18)
        Me.ToolTip1.SetToolTip(Me.lblHeight, "The height of the object")
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tpShapeOptions)
        Me.TabControl1.ItemSize = New System.Drawing.Size(49, 18)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(408, 323)
        Me.TabControl1.Controls.SetChildIndex(Me.tpShapeOptions, 0)
        Me.TabControl1.Controls.SetChildIndex(Me.tpPosition, 0)
        '
        'tpPosition
        '
        Me.tpPosition.Location = New System.Drawing.Point(4, 22)
        Me.tpPosition.Name = "tpPosition"
        Me.tpPosition.Size = New System.Drawing.Size(400, 297)
        '
        'butCancel
        '
        Me.butCancel.Location = New System.Drawing.Point(200, 338)
        Me.butCancel.Name = "butCancel"
        Me.butCancel.Size = New System.Drawing.Size(92, 27)
        '
        'lblAngle
        '
        Me.lblAngle.Location = New System.Drawing.Point(72, 160)
        Me.lblAngle.Name = "lblAngle"
        Me.lblAngle.Size = New System.Drawing.Size(42, 19)
        '
        'butOK
        '
        Me.butOK.Location = New System.Drawing.Point(108, 338)
        Me.butOK.Name = "butOK"
        Me.butOK.Size = New System.Drawing.Size(91, 27)
        '
        'nbLeft
        '
        Me.nbLeft.Location = New System.Drawing.Point(120, 48)
        Me.nbLeft.Name = "nbLeft"
        Me.nbLeft.Size = New System.Drawing.Size(134, 21)
        Me.ToolTip1.SetToolTip(Me.nbLeft, "Setting left  position of the shape")
        '
        'nbHeight
        '
        Me.nbHeight.Location = New System.Drawing.Point(120, 128)
        Me.nbHeight.Name = "nbHeight"
        Me.nbHeight.Size = New System.Drawing.Size(133, 21)
        '
        'tpShapeOptions
        '
        Me.tpShapeOptions.Controls.Add(Me.grpFillColorOptions)
        Me.tpShapeOptions.Controls.Add(Me.grpBorderOptions)
        Me.tpShapeOptions.Location = New System.Drawing.Point(4, 21)
        Me.tpShapeOptions.Name = "tpShapeOptions"
        Me.tpShapeOptions.Size = New System.Drawing.Size(400, 228)
        Me.tpShapeOptions.TabIndex = 2
        Me.tpShapeOptions.Text = "Shape Options"
        '
        'grpFillColorOptions
        '
        Me.grpFillColorOptions.Controls.Add(Me.butShapeColor)
        Me.grpFillColorOptions.Controls.Add(Me.ckTransparentFill)
        Me.grpFillColorOptions.Controls.Add(Me.Label2)
        Me.grpFillColorOptions.Location = New System.Drawing.Point(34, 176)
        Me.grpFillColorOptions.Name = "grpFillColorOptions"
        Me.grpFillColorOptions.Size = New System.Drawing.Size(308, 80)
        Me.grpFillColorOptions.TabIndex = 9
        Me.grpFillColorOptions.TabStop = False
        Me.grpFillColorOptions.Text = "Filling"
        '
        'butShapeColor
        '
        Me.butShapeColor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butShapeColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butShapeColor.Location = New System.Drawing.Point(128, 40)
        Me.butShapeColor.Name = "butShapeColor"
        Me.butShapeColor.Size = New System.Drawing.Size(59, 35)
        Me.butShapeColor.TabIndex = 17
        Me.ToolTip1.SetToolTip(Me.butShapeColor, "Setting the color of the Filling")
        '
        'ckTransparentFill
        '
        Me.ckTransparentFill.Location = New System.Drawing.Point(19, 17)
        Me.ckTransparentFill.Name = "ckTransparentFill"
        Me.ckTransparentFill.Size = New System.Drawing.Size(125, 26)
        Me.ckTransparentFill.TabIndex = 11
        Me.ckTransparentFill.Text = "Transparent"
        Me.ToolTip1.SetToolTip(Me.ckTransparentFill, "Setting Transparent for the shape")
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 18)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Fill Color"
        Me.ToolTip1.SetToolTip(Me.Label2, "Setting size of the border")
        '
        'grpBorderOptions
        '
        Me.grpBorderOptions.Controls.Add(Me.Label1)
        Me.grpBorderOptions.Controls.Add(Me.nbBorderSize)
        Me.grpBorderOptions.Controls.Add(Me.lblBorderSizeUnits)
        Me.grpBorderOptions.Controls.Add(Me.ckDisplayBorder)
        Me.grpBorderOptions.Controls.Add(Me.lblBorderSize)
        Me.grpBorderOptions.Controls.Add(Me.butBorderColor)
        Me.grpBorderOptions.Location = New System.Drawing.Point(32, 24)
        Me.grpBorderOptions.Name = "grpBorderOptions"
        Me.grpBorderOptions.Size = New System.Drawing.Size(308, 128)
        Me.grpBorderOptions.TabIndex = 8
        Me.grpBorderOptions.TabStop = False
        Me.grpBorderOptions.Text = "Border"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(24, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 18)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Border Color"
        Me.ToolTip1.SetToolTip(Me.Label1, "Setting size of the border")
        '
        'nbBorderSize
        '
        Me.nbBorderSize.Location = New System.Drawing.Point(144, 96)
        Me.nbBorderSize.Name = "nbBorderSize"
        Me.nbBorderSize.numberOfDecimalPlaces = 3
        Me.nbBorderSize.positiveNumbersOnly = True
        Me.nbBorderSize.Size = New System.Drawing.Size(67, 21)
        Me.nbBorderSize.TabIndex = 14
        Me.ToolTip1.SetToolTip(Me.nbBorderSize, "Setting size of the border")
        '
        'lblBorderSizeUnits
        '
        Me.lblBorderSizeUnits.Location = New System.Drawing.Point(224, 104)
        Me.lblBorderSizeUnits.Name = "lblBorderSizeUnits"
        Me.lblBorderSizeUnits.Size = New System.Drawing.Size(39, 13)
        Me.lblBorderSizeUnits.TabIndex = 13
        Me.lblBorderSizeUnits.Text = "units"
        Me.ToolTip1.SetToolTip(Me.lblBorderSizeUnits, "Setting size of the border")
        '
        'ckDisplayBorder
        '
        Me.ckDisplayBorder.Location = New System.Drawing.Point(24, 32)
        Me.ckDisplayBorder.Name = "ckDisplayBorder"
        Me.ckDisplayBorder.Size = New System.Drawing.Size(117, 26)
        Me.ckDisplayBorder.TabIndex = 12
        Me.ckDisplayBorder.Text = "Display Border"
        Me.ToolTip1.SetToolTip(Me.ckDisplayBorder, "Setting display border")
        '
        'lblBorderSize
        '
        Me.lblBorderSize.Location = New System.Drawing.Point(24, 96)
        Me.lblBorderSize.Name = "lblBorderSize"
        Me.lblBorderSize.Size = New System.Drawing.Size(96, 18)
        Me.lblBorderSize.TabIndex = 10
        Me.lblBorderSize.Text = "Border Width"
        Me.ToolTip1.SetToolTip(Me.lblBorderSize, "Setting size of the border")
        '
        'butBorderColor
        '
        Me.butBorderColor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butBorderColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butBorderColor.Location = New System.Drawing.Point(144, 56)
        Me.butBorderColor.Name = "butBorderColor"
        Me.butBorderColor.Size = New System.Drawing.Size(56, 34)
        Me.butBorderColor.TabIndex = 18
        Me.ToolTip1.SetToolTip(Me.butBorderColor, "Setting  background color of the Shape")
        '
        'butShapeColor1
        '
        Me.butShapeColor1.Location = New System.Drawing.Point(16, 344)
        Me.butShapeColor1.Name = "butShapeColor1"
        Me.butShapeColor1.Size = New System.Drawing.Size(96, 26)
        Me.butShapeColor1.TabIndex = 7
        Me.butShapeColor1.Text = "Shape Color"
        Me.ToolTip1.SetToolTip(Me.butShapeColor1, "Setting the color for the  shape")
        Me.butShapeColor1.Visible = False
        '
        'butBorderColor2
        '
        Me.butBorderColor2.Location = New System.Drawing.Point(0, 344)
        Me.butBorderColor2.Name = "butBorderColor2"
        Me.butBorderColor2.Size = New System.Drawing.Size(96, 26)
        Me.butBorderColor2.TabIndex = 9
        Me.butBorderColor2.Text = "Border Color"
        Me.ToolTip1.SetToolTip(Me.butBorderColor2, "Setting the color for the border")
        Me.butBorderColor2.Visible = False
        '
        'shapeRectangle
        '
        Me.shapeRectangle.BackColor = System.Drawing.Color.Silver
        Me.shapeRectangle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.shapeRectangle.Location = New System.Drawing.Point(344, 304)
        Me.shapeRectangle.Name = "shapeRectangle"
        Me.shapeRectangle.Size = New System.Drawing.Size(87, 61)
        Me.shapeRectangle.TabIndex = 2
        Me.shapeRectangle.TabStop = False
        Me.ToolTip1.SetToolTip(Me.shapeRectangle, "Setting display  as shape  or rectangle")
        Me.shapeRectangle.Visible = False
        '
        'shapeEllipse
        '
        Me.shapeEllipse.BackColor = System.Drawing.Color.Silver
        Me.shapeEllipse.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.shapeEllipse.Location = New System.Drawing.Point(8, 312)
        Me.shapeEllipse.Name = "shapeEllipse"
        Me.shapeEllipse.Size = New System.Drawing.Size(86, 61)
        Me.shapeEllipse.TabIndex = 0
        Me.shapeEllipse.TabStop = False
        Me.ToolTip1.SetToolTip(Me.shapeEllipse, "Setting the shape to an ellipse")
        Me.shapeEllipse.Visible = False
        '
        'clrdlgShapeColor
        '
        Me.clrdlgShapeColor.AnyColor = True
        Me.clrdlgShapeColor.SolidColorOnly = True
        '
        'clrdlgBorderColor
        '
        Me.clrdlgBorderColor.AnyColor = True
        Me.clrdlgBorderColor.SolidColorOnly = True
        '
        'frmPropertyShape
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(422, 375)
        Me.Controls.Add(Me.shapeEllipse)
        Me.Controls.Add(Me.shapeRectangle)
        Me.Controls.Add(Me.butBorderColor2)
        Me.Controls.Add(Me.butShapeColor1)
        Me.Name = "frmPropertyShape"
        Me.Text = "Shape Properties"
        Me.Controls.SetChildIndex(Me.butShapeColor1, 0)
        Me.Controls.SetChildIndex(Me.butBorderColor2, 0)
        Me.Controls.SetChildIndex(Me.shapeRectangle, 0)
        Me.Controls.SetChildIndex(Me.shapeEllipse, 0)
        Me.Controls.SetChildIndex(Me.TabControl1, 0)
        Me.Controls.SetChildIndex(Me.butOK, 0)
        Me.Controls.SetChildIndex(Me.butCancel, 0)
        Me.Controls.SetChildIndex(Me.butApply, 0)
        Me.TabControl1.ResumeLayout(False)
        Me.tpShapeOptions.ResumeLayout(False)
        Me.grpFillColorOptions.ResumeLayout(False)
        Me.grpBorderOptions.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

    Friend WithEvents clrdlgShapeColor As System.Windows.Forms.ColorDialog
    Friend WithEvents clrdlgBorderColor As System.Windows.Forms.ColorDialog
    Friend WithEvents grpBorderOptions As System.Windows.Forms.GroupBox
    Friend WithEvents grpFillColorOptions As System.Windows.Forms.GroupBox
    Friend WithEvents ckTransparentFill As System.Windows.Forms.CheckBox
    Friend WithEvents lblBorderSize As System.Windows.Forms.Label
    Friend WithEvents butBorderColor2 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblBorderSizeUnits As System.Windows.Forms.Label
    Friend WithEvents nbBorderSize As Welbetor.Windows.Forms.NumberBox
    Friend WithEvents shapeEllipse As System.Windows.Forms.PictureBox
    Friend WithEvents shapeRectangle As System.Windows.Forms.PictureBox
    Friend WithEvents tpShapeOptions As System.Windows.Forms.TabPage
    Friend WithEvents ckDisplayBorder As System.Windows.Forms.CheckBox
    Friend WithEvents butBorderColor As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents butShapeColor As System.Windows.Forms.Button
    Friend WithEvents butShapeColor1 As System.Windows.Forms.Button

End Class
