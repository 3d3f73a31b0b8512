Partial Public Class frmPropertyLine
    Inherits frmPropertyBaseComponent

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents butLineColor As System.Windows.Forms.Button
    Friend WithEvents nbEndX As Welbetor.Windows.Forms.NumberBox
    Friend WithEvents nbEndY As Welbetor.Windows.Forms.NumberBox
    Friend WithEvents rbVertical As System.Windows.Forms.RadioButton
    Friend WithEvents grpLineOptions As System.Windows.Forms.GroupBox
    Protected WithEvents lblAngle0 As System.Windows.Forms.Label
    Friend WithEvents clrdlgLineColor As System.Windows.Forms.ColorDialog
    Friend WithEvents tpLineOptions As System.Windows.Forms.TabPage
    Protected WithEvents lblAngle270 As System.Windows.Forms.Label
    Protected WithEvents lblAngle90 As System.Windows.Forms.Label
    Protected WithEvents lblBottomUnits As System.Windows.Forms.Label
    Protected WithEvents lblLeft2 As System.Windows.Forms.Label
    Protected WithEvents lblLength As System.Windows.Forms.Label
    Protected WithEvents lblLengthUnits As System.Windows.Forms.Label
    Protected WithEvents lblLineAngle As System.Windows.Forms.Label
    Friend WithEvents lblLineThickness As System.Windows.Forms.Label
    Friend WithEvents lblLineThicknessUnits As System.Windows.Forms.Label
    Protected WithEvents lblRightunits As System.Windows.Forms.Label
    Friend WithEvents rbHorizontal As System.Windows.Forms.RadioButton
    Protected WithEvents nbDx As Welbetor.Windows.Forms.NumberBox
    Protected WithEvents nbDY As Welbetor.Windows.Forms.NumberBox
    Protected WithEvents nbStartY As Welbetor.Windows.Forms.NumberBox
    Protected WithEvents nbStartX As Welbetor.Windows.Forms.NumberBox

    Protected WithEvents nbLength As Welbetor.Windows.Forms.NumberBox
    Protected WithEvents nbLineAngle As Welbetor.Windows.Forms.NumberBox
    Friend WithEvents nbLineThickness As Welbetor.Windows.Forms.NumberBox
    Protected WithEvents Label3 As System.Windows.Forms.Label
    Protected WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox

#Region " Windows Form Designer generated code "

    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.tpLineOptions = New System.Windows.Forms.TabPage
        Me.grpLineOptions = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.butLineColor = New System.Windows.Forms.Button
        Me.nbLineThickness = New Welbetor.Windows.Forms.NumberBox
        Me.lblLineThicknessUnits = New System.Windows.Forms.Label
        Me.lblLineThickness = New System.Windows.Forms.Label
        Me.clrdlgLineColor = New System.Windows.Forms.ColorDialog
        Me.lblBottomUnits = New System.Windows.Forms.Label
        Me.lblRightunits = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblLeft2 = New System.Windows.Forms.Label
        Me.nbLineAngle = New Welbetor.Windows.Forms.NumberBox
        Me.lblLineAngle = New System.Windows.Forms.Label
        Me.nbLength = New Welbetor.Windows.Forms.NumberBox
        Me.lblLengthUnits = New System.Windows.Forms.Label
        Me.lblLength = New System.Windows.Forms.Label
        Me.rbHorizontal = New System.Windows.Forms.RadioButton
        Me.rbVertical = New System.Windows.Forms.RadioButton
        Me.nbDx = New Welbetor.Windows.Forms.NumberBox
        Me.nbDY = New Welbetor.Windows.Forms.NumberBox
        Me.nbStartY = New Welbetor.Windows.Forms.NumberBox
        Me.nbStartX = New Welbetor.Windows.Forms.NumberBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.lblAngle0 = New System.Windows.Forms.Label
        Me.lblAngle270 = New System.Windows.Forms.Label
        Me.lblAngle90 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.nbEndX = New Welbetor.Windows.Forms.NumberBox
        Me.nbEndY = New Welbetor.Windows.Forms.NumberBox
        Me.TabControl1.SuspendLayout()
        Me.tpPosition.SuspendLayout()
        Me.tpLineOptions.SuspendLayout()
        Me.grpLineOptions.SuspendLayout()
        Me.lblHeight.Location = New System.Drawing.Point(32, 168)
        Me.lblHeight.Name = "lblHeight"
        Me.lblHeight.Size = New System.Drawing.Size(57, 17)
        Me.lblHeight.Text = "rise (dy)"
        Me.ToolTip1.SetToolTip(Me.lblHeight, "The height of the line")
        Me.lblHeight.Visible = False
        Me.lblLeft.Anchor = ((System.Windows.Forms.AnchorStyles.Top _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right)
        Me.lblLeft.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblLeft.Location = New System.Drawing.Point(88, 48)
        Me.lblLeft.Name = "lblLeft"
        Me.lblLeft.Size = New System.Drawing.Size(16, 17)
        Me.lblLeft.Text = "X1"
        Me.ToolTip1.SetToolTip(Me.lblLeft, "The left  position of the object")
        Me.lblLeftUnits.Location = New System.Drawing.Point(208, 48)
        Me.lblLeftUnits.Name = "lblLeftUnits"
        Me.lblLeftUnits.Size = New System.Drawing.Size(51, 15)
        Me.ToolTip1.SetToolTip(Me.lblLeftUnits, "The left  position of the object")
        Me.lblTop.Anchor = ((System.Windows.Forms.AnchorStyles.Top _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right)
        Me.lblTop.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblTop.Location = New System.Drawing.Point(88, 72)
        Me.lblTop.Name = "lblTop"
        Me.lblTop.Size = New System.Drawing.Size(24, 18)
        Me.lblTop.Text = "Y1"
        Me.ToolTip1.SetToolTip(Me.lblTop, "The top  position of the object")
        Me.lblTopUnits.Location = New System.Drawing.Point(208, 72)
        Me.lblTopUnits.Name = "lblTopUnits"
        Me.lblTopUnits.Size = New System.Drawing.Size(48, 14)
        Me.ToolTip1.SetToolTip(Me.lblTopUnits, "The top  position of the object")
        Me.lblAngle.Location = New System.Drawing.Point(80, 232)
        Me.lblAngle.Name = "lblAngle"
        Me.lblAngle.Size = New System.Drawing.Size(42, 19)
        Me.ToolTip1.SetToolTip(Me.lblAngle, "The angle of the object")
        Me.lblAngle.Visible = False
        Me.lblWidth.Location = New System.Drawing.Point(16, 176)
        Me.lblWidth.Name = "lblWidth"
        Me.lblWidth.Size = New System.Drawing.Size(57, 17)
        Me.lblWidth.Text = "run (dx)"
        Me.ToolTip1.SetToolTip(Me.lblWidth, "The width of the object")
        Me.lblWidth.Visible = False
        Me.butOK.Location = New System.Drawing.Point(104, 312)
        Me.butOK.Name = "butOK"
        Me.butOK.Size = New System.Drawing.Size(91, 27)
        Me.ToolTip1.SetToolTip(Me.butOK, "Applies and Closes")
        Me.nbLeft.Location = New System.Drawing.Point(224, 216)
        Me.nbLeft.Name = "nbLeft"
        Me.nbLeft.Size = New System.Drawing.Size(135, 21)
        Me.ToolTip1.SetToolTip(Me.nbLeft, "The left  position of the line")
        Me.nbLeft.Visible = False
        Me.lblWidthUnits.Location = New System.Drawing.Point(144, 160)
        Me.lblWidthUnits.Name = "lblWidthUnits"
        Me.lblWidthUnits.Size = New System.Drawing.Size(57, 15)
        Me.ToolTip1.SetToolTip(Me.lblWidthUnits, "The width of the object")
        Me.lblWidthUnits.Visible = False
        Me.nbHeight.Location = New System.Drawing.Point(56, 184)
        Me.nbHeight.Name = "nbHeight"
        Me.nbHeight.Size = New System.Drawing.Size(133, 21)
        Me.ToolTip1.SetToolTip(Me.nbHeight, "The heigth  of the line")
        Me.nbHeight.Visible = False
        Me.nbTop.Location = New System.Drawing.Point(232, 248)
        Me.nbTop.Name = "nbTop"
        Me.nbTop.Size = New System.Drawing.Size(135, 21)
        Me.ToolTip1.SetToolTip(Me.nbTop, "The top  position of the object")
        Me.nbTop.Visible = False
        Me.nbWidth.Location = New System.Drawing.Point(32, 168)
        Me.nbWidth.Name = "nbWidth"
        Me.nbWidth.Size = New System.Drawing.Size(135, 21)
        Me.ToolTip1.SetToolTip(Me.nbWidth, "The width of the line")
        Me.nbWidth.Visible = False
        Me.TabControl1.Controls.Add(Me.tpLineOptions)
        Me.TabControl1.ItemSize = New System.Drawing.Size(49, 18)
        Me.TabControl1.Location = New System.Drawing.Point(12, 11)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(370, 296)
        Me.TabControl1.Controls.SetChildIndex(Me.tpPosition, 0)
        Me.TabControl1.Controls.SetChildIndex(Me.tpLineOptions, 0)
        Me.butCancel.Location = New System.Drawing.Point(195, 312)
        Me.butCancel.Name = "butCancel"
        Me.butCancel.Size = New System.Drawing.Size(92, 27)
        Me.ToolTip1.SetToolTip(Me.butCancel, "Cancels configuration changes")
        Me.tpPosition.Controls.Add(Me.nbEndY)
        Me.tpPosition.Controls.Add(Me.nbEndX)
        Me.tpPosition.Controls.Add(Me.Label2)
        Me.tpPosition.Controls.Add(Me.lblAngle90)
        Me.tpPosition.Controls.Add(Me.lblAngle270)
        Me.tpPosition.Controls.Add(Me.lblAngle0)
        Me.tpPosition.Controls.Add(Me.PictureBox2)
        Me.tpPosition.Controls.Add(Me.nbStartY)
        Me.tpPosition.Controls.Add(Me.nbStartX)
        Me.tpPosition.Controls.Add(Me.nbDY)
        Me.tpPosition.Controls.Add(Me.nbDx)
        Me.tpPosition.Controls.Add(Me.rbVertical)
        Me.tpPosition.Controls.Add(Me.rbHorizontal)
        Me.tpPosition.Controls.Add(Me.nbLength)
        Me.tpPosition.Controls.Add(Me.lblLengthUnits)
        Me.tpPosition.Controls.Add(Me.lblLength)
        Me.tpPosition.Controls.Add(Me.nbLineAngle)
        Me.tpPosition.Controls.Add(Me.lblLineAngle)
        Me.tpPosition.Controls.Add(Me.lblBottomUnits)
        Me.tpPosition.Controls.Add(Me.lblRightunits)
        Me.tpPosition.Controls.Add(Me.Label3)
        Me.tpPosition.Controls.Add(Me.lblLeft2)
        Me.tpPosition.Location = New System.Drawing.Point(4, 22)
        Me.tpPosition.Name = "tpPosition"
        Me.tpPosition.Size = New System.Drawing.Size(362, 270)
        Me.tpPosition.Controls.SetChildIndex(Me.nbTop, 0)
        Me.tpPosition.Controls.SetChildIndex(Me.nbLeft, 0)
        Me.tpPosition.Controls.SetChildIndex(Me.lblLeft, 0)
        Me.tpPosition.Controls.SetChildIndex(Me.lblTop, 0)
        Me.tpPosition.Controls.SetChildIndex(Me.cmbAngle, 0)
        Me.tpPosition.Controls.SetChildIndex(Me.lblAngle, 0)
        Me.tpPosition.Controls.SetChildIndex(Me.lblLeftUnits, 0)
        Me.tpPosition.Controls.SetChildIndex(Me.lblTopUnits, 0)
        Me.tpPosition.Controls.SetChildIndex(Me.nbWidth, 0)
        Me.tpPosition.Controls.SetChildIndex(Me.nbHeight, 0)
        Me.tpPosition.Controls.SetChildIndex(Me.lblWidthUnits, 0)
        Me.tpPosition.Controls.SetChildIndex(Me.lblHeightUnits, 0)
        Me.tpPosition.Controls.SetChildIndex(Me.lblWidth, 0)
        Me.tpPosition.Controls.SetChildIndex(Me.lblHeight, 0)
        Me.tpPosition.Controls.SetChildIndex(Me.lblLeft2, 0)
        Me.tpPosition.Controls.SetChildIndex(Me.Label3, 0)
        Me.tpPosition.Controls.SetChildIndex(Me.lblRightunits, 0)
        Me.tpPosition.Controls.SetChildIndex(Me.lblBottomUnits, 0)
        Me.tpPosition.Controls.SetChildIndex(Me.lblLineAngle, 0)
        Me.tpPosition.Controls.SetChildIndex(Me.nbLineAngle, 0)
        Me.tpPosition.Controls.SetChildIndex(Me.lblLength, 0)
        Me.tpPosition.Controls.SetChildIndex(Me.lblLengthUnits, 0)
        Me.tpPosition.Controls.SetChildIndex(Me.nbLength, 0)
        Me.tpPosition.Controls.SetChildIndex(Me.rbHorizontal, 0)
        Me.tpPosition.Controls.SetChildIndex(Me.rbVertical, 0)
        Me.tpPosition.Controls.SetChildIndex(Me.nbDx, 0)
        Me.tpPosition.Controls.SetChildIndex(Me.nbDY, 0)
        Me.tpPosition.Controls.SetChildIndex(Me.nbStartX, 0)
        Me.tpPosition.Controls.SetChildIndex(Me.nbStartY, 0)
        Me.tpPosition.Controls.SetChildIndex(Me.PictureBox2, 0)
        Me.tpPosition.Controls.SetChildIndex(Me.lblAngle0, 0)
        Me.tpPosition.Controls.SetChildIndex(Me.lblAngle270, 0)
        Me.tpPosition.Controls.SetChildIndex(Me.lblAngle90, 0)
        Me.tpPosition.Controls.SetChildIndex(Me.Label2, 0)
        Me.tpPosition.Controls.SetChildIndex(Me.nbEndX, 0)
        Me.tpPosition.Controls.SetChildIndex(Me.nbEndY, 0)
        Me.cmbAngle.ItemHeight = 12
        Me.cmbAngle.Location = New System.Drawing.Point(144, 232)
        Me.cmbAngle.Name = "cmbAngle"
        Me.cmbAngle.Size = New System.Drawing.Size(77, 20)
        Me.ToolTip1.SetToolTip(Me.cmbAngle, "The angle of the line")
        Me.cmbAngle.Visible = False
        Me.butApply.Location = New System.Drawing.Point(288, 312)
        Me.butApply.Name = "butApply"
        Me.butApply.Size = New System.Drawing.Size(93, 27)
        Me.ToolTip1.SetToolTip(Me.butApply, "Applies configuration changes")
        Me.lblHeightUnits.Location = New System.Drawing.Point(120, 160)
        Me.lblHeightUnits.Name = "lblHeightUnits"
        Me.lblHeightUnits.Size = New System.Drawing.Size(42, 15)
        Me.ToolTip1.SetToolTip(Me.lblHeightUnits, "The height of the object")
        Me.lblHeightUnits.Visible = False
        Me.tpLineOptions.Controls.Add(Me.grpLineOptions)
        Me.tpLineOptions.Location = New System.Drawing.Point(4, 22)
        Me.tpLineOptions.Name = "tpLineOptions"
        Me.tpLineOptions.Size = New System.Drawing.Size(362, 270)
        Me.tpLineOptions.TabIndex = 2
        Me.tpLineOptions.Text = "Line Options"
        Me.grpLineOptions.Controls.Add(Me.Label1)
        Me.grpLineOptions.Controls.Add(Me.butLineColor)
        Me.grpLineOptions.Controls.Add(Me.nbLineThickness)
        Me.grpLineOptions.Controls.Add(Me.lblLineThicknessUnits)
        Me.grpLineOptions.Controls.Add(Me.lblLineThickness)
        Me.grpLineOptions.Location = New System.Drawing.Point(19, 9)
        Me.grpLineOptions.Name = "grpLineOptions"
        Me.grpLineOptions.Size = New System.Drawing.Size(355, 275)
        Me.grpLineOptions.TabIndex = 9
        Me.grpLineOptions.TabStop = False
        Me.grpLineOptions.Text = "Line Options"
        Me.Label1.Location = New System.Drawing.Point(48, 112)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 18)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Line Color"
        Me.butLineColor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butLineColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butLineColor.Location = New System.Drawing.Point(128, 104)
        Me.butLineColor.Name = "butLineColor"
        Me.butLineColor.Size = New System.Drawing.Size(35, 35)
        Me.butLineColor.TabIndex = 15
        Me.ToolTip1.SetToolTip(Me.butLineColor, "Setting the color of the barcode")
        Me.nbLineThickness.Location = New System.Drawing.Point(128, 60)
        Me.nbLineThickness.Name = "nbLineThickness"
        Me.nbLineThickness.numberOfDecimalPlaces = 3
        Me.nbLineThickness.positiveNumbersOnly = True
        Me.nbLineThickness.Size = New System.Drawing.Size(67, 21)
        Me.nbLineThickness.TabIndex = 14
        Me.ToolTip1.SetToolTip(Me.nbLineThickness, "The  border size")
        Me.lblLineThicknessUnits.Location = New System.Drawing.Point(200, 64)
        Me.lblLineThicknessUnits.Name = "lblLineThicknessUnits"
        Me.lblLineThicknessUnits.Size = New System.Drawing.Size(39, 13)
        Me.lblLineThicknessUnits.TabIndex = 13
        Me.lblLineThicknessUnits.Text = "units"
        Me.lblLineThickness.Location = New System.Drawing.Point(48, 62)
        Me.lblLineThickness.Name = "lblLineThickness"
        Me.lblLineThickness.Size = New System.Drawing.Size(96, 18)
        Me.lblLineThickness.TabIndex = 10
        Me.lblLineThickness.Text = "Draw Width"
        Me.clrdlgLineColor.AnyColor = True
        Me.clrdlgLineColor.SolidColorOnly = True
        Me.lblBottomUnits.Location = New System.Drawing.Point(208, 128)
        Me.lblBottomUnits.Name = "lblBottomUnits"
        Me.lblBottomUnits.Size = New System.Drawing.Size(44, 14)
        Me.lblBottomUnits.TabIndex = 24
        Me.lblBottomUnits.Text = "units"
        Me.lblRightunits.Location = New System.Drawing.Point(208, 105)
        Me.lblRightunits.Name = "lblRightunits"
        Me.lblRightunits.Size = New System.Drawing.Size(44, 14)
        Me.lblRightunits.TabIndex = 23
        Me.lblRightunits.Text = "units"
        Me.Label3.Anchor = ((System.Windows.Forms.AnchorStyles.Top _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right)
        Me.Label3.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label3.Location = New System.Drawing.Point(88, 129)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(19, 17)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "Y2"
        Me.lblLeft2.Anchor = ((System.Windows.Forms.AnchorStyles.Top _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right)
        Me.lblLeft2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblLeft2.Location = New System.Drawing.Point(88, 106)
        Me.lblLeft2.Name = "lblLeft2"
        Me.lblLeft2.Size = New System.Drawing.Size(19, 17)
        Me.lblLeft2.TabIndex = 20
        Me.lblLeft2.Text = "X2"
        Me.nbLineAngle.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.nbLineAngle.Location = New System.Drawing.Point(224, 184)
        Me.nbLineAngle.Name = "nbLineAngle"
        Me.nbLineAngle.numberOfDecimalPlaces = 3
        Me.nbLineAngle.positiveNumbersOnly = False
        Me.nbLineAngle.Size = New System.Drawing.Size(57, 21)
        Me.nbLineAngle.TabIndex = 25
        Me.nbLineAngle.TabStop = False
        Me.ToolTip1.SetToolTip(Me.nbLineAngle, "Setting  angle of the line")
        Me.nbLineAngle.Visible = False
        Me.lblLineAngle.Location = New System.Drawing.Point(176, 176)
        Me.lblLineAngle.Name = "lblLineAngle"
        Me.lblLineAngle.Size = New System.Drawing.Size(77, 17)
        Me.lblLineAngle.TabIndex = 26
        Me.lblLineAngle.Text = "Line Angle"
        Me.lblLineAngle.Visible = False
        Me.nbLength.Location = New System.Drawing.Point(232, 176)
        Me.nbLength.Name = "nbLength"
        Me.nbLength.numberOfDecimalPlaces = 3
        Me.nbLength.positiveNumbersOnly = False
        Me.nbLength.Size = New System.Drawing.Size(57, 21)
        Me.nbLength.TabIndex = 28
        Me.nbLength.TabStop = False
        Me.ToolTip1.SetToolTip(Me.nbLength, "Setting  length of the line")
        Me.nbLength.Visible = False
        Me.lblLengthUnits.Location = New System.Drawing.Point(288, 152)
        Me.lblLengthUnits.Name = "lblLengthUnits"
        Me.lblLengthUnits.Size = New System.Drawing.Size(44, 14)
        Me.lblLengthUnits.TabIndex = 30
        Me.lblLengthUnits.Text = "units"
        Me.lblLengthUnits.Visible = False
        Me.lblLength.Location = New System.Drawing.Point(200, 152)
        Me.lblLength.Name = "lblLength"
        Me.lblLength.Size = New System.Drawing.Size(48, 17)
        Me.lblLength.TabIndex = 29
        Me.lblLength.Text = "Length"
        Me.lblLength.Visible = False
        Me.rbHorizontal.Location = New System.Drawing.Point(216, 192)
        Me.rbHorizontal.Name = "rbHorizontal"
        Me.rbHorizontal.Size = New System.Drawing.Size(96, 18)
        Me.rbHorizontal.TabIndex = 39
        Me.rbHorizontal.Text = "Horizontal"
        Me.rbHorizontal.Visible = False
        Me.rbVertical.Location = New System.Drawing.Point(184, 184)
        Me.rbVertical.Name = "rbVertical"
        Me.rbVertical.Size = New System.Drawing.Size(86, 18)
        Me.rbVertical.TabIndex = 40
        Me.rbVertical.Text = "Vertical"
        Me.rbVertical.Visible = False
        Me.nbDx.Location = New System.Drawing.Point(80, 168)
        Me.nbDx.Name = "nbDx"
        Me.nbDx.numberOfDecimalPlaces = 3
        Me.nbDx.positiveNumbersOnly = False
        Me.nbDx.Size = New System.Drawing.Size(58, 21)
        Me.nbDx.TabIndex = 41
        Me.nbDx.TabStop = False
        Me.ToolTip1.SetToolTip(Me.nbDx, "Setting right  position of the line")
        Me.nbDx.Visible = False
        Me.nbDY.Location = New System.Drawing.Point(72, 184)
        Me.nbDY.Name = "nbDY"
        Me.nbDY.numberOfDecimalPlaces = 3
        Me.nbDY.positiveNumbersOnly = False
        Me.nbDY.Size = New System.Drawing.Size(58, 21)
        Me.nbDY.TabIndex = 42
        Me.nbDY.TabStop = False
        Me.ToolTip1.SetToolTip(Me.nbDY, "Setting right position of the line")
        Me.nbDY.Visible = False
        Me.nbStartY.Location = New System.Drawing.Point(112, 64)
        Me.nbStartY.Name = "nbStartY"
        Me.nbStartY.numberOfDecimalPlaces = 3
        Me.nbStartY.positiveNumbersOnly = False
        Me.nbStartY.Size = New System.Drawing.Size(88, 21)
        Me.nbStartY.TabIndex = 44
        Me.ToolTip1.SetToolTip(Me.nbStartY, "Setting bottom position of the line")
        Me.nbStartX.Location = New System.Drawing.Point(112, 40)
        Me.nbStartX.Name = "nbStartX"
        Me.nbStartX.numberOfDecimalPlaces = 3
        Me.nbStartX.positiveNumbersOnly = False
        Me.nbStartX.Size = New System.Drawing.Size(88, 21)
        Me.nbStartX.TabIndex = 43
        Me.nbStartX.TabStop = False
        Me.ToolTip1.SetToolTip(Me.nbStartX, "Setting right  position of the line")
        Me.PictureBox2.BackColor = System.Drawing.Color.White
        Me.PictureBox2.Location = New System.Drawing.Point(208, 192)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(96, 86)
        Me.PictureBox2.TabIndex = 45
        Me.PictureBox2.TabStop = False
        Me.PictureBox2.Visible = False
        Me.lblAngle0.Location = New System.Drawing.Point(355, 224)
        Me.lblAngle0.Name = "lblAngle0"
        Me.lblAngle0.Size = New System.Drawing.Size(10, 17)
        Me.lblAngle0.TabIndex = 46
        Me.lblAngle0.Text = "0"
        Me.lblAngle0.Visible = False
        Me.lblAngle270.Location = New System.Drawing.Point(288, 276)
        Me.lblAngle270.Name = "lblAngle270"
        Me.lblAngle270.Size = New System.Drawing.Size(29, 17)
        Me.lblAngle270.TabIndex = 47
        Me.lblAngle270.Text = "270"
        Me.lblAngle90.Location = New System.Drawing.Point(298, 172)
        Me.lblAngle90.Name = "lblAngle90"
        Me.lblAngle90.Size = New System.Drawing.Size(28, 18)
        Me.lblAngle90.TabIndex = 48
        Me.lblAngle90.Text = "90"
        Me.lblAngle90.Visible = False
        Me.Label2.Location = New System.Drawing.Point(230, 224)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 17)
        Me.Label2.TabIndex = 49
        Me.Label2.Text = "180"
        Me.Label2.Visible = False
        Me.nbEndX.Location = New System.Drawing.Point(112, 97)
        Me.nbEndX.Name = "nbEndX"
        Me.nbEndX.numberOfDecimalPlaces = 3
        Me.nbEndX.positiveNumbersOnly = True
        Me.nbEndX.Size = New System.Drawing.Size(88, 21)
        Me.nbEndX.TabIndex = 50
        Me.ToolTip1.SetToolTip(Me.nbEndX, "The  border size")
        Me.nbEndY.Location = New System.Drawing.Point(112, 123)
        Me.nbEndY.Name = "nbEndY"
        Me.nbEndY.numberOfDecimalPlaces = 3
        Me.nbEndY.positiveNumbersOnly = True
        Me.nbEndY.Size = New System.Drawing.Size(88, 21)
        Me.nbEndY.TabIndex = 51
        Me.ToolTip1.SetToolTip(Me.nbEndY, "The  border size")
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(422, 375)
        Me.Name = "frmPropertyLine"
        Me.Text = "Line Properties"
        Me.TabControl1.ResumeLayout(False)
        Me.tpPosition.ResumeLayout(False)
        Me.tpLineOptions.ResumeLayout(False)
        Me.grpLineOptions.ResumeLayout(False)

    End Sub

#End Region

End Class
