Partial Class frmLabelCreationWizardStockDefinition
    Inherits Welbetor.BarcodeLabel.frmLabelCreationWizardTemplate

    Private components As System.ComponentModel.IContainer

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents nbVerticalSpacing As Welbetor.Windows.Forms.NumberBox
    Friend WithEvents butSave As System.Windows.Forms.Button
    Friend WithEvents pbExample As System.Windows.Forms.PictureBox
    Friend WithEvents ckCustom As System.Windows.Forms.CheckBox
    Friend WithEvents ckLabelSizeAutomatic As System.Windows.Forms.CheckBox
    Friend WithEvents cmboPaperType As System.Windows.Forms.ComboBox
    Friend WithEvents gbLabelSize As System.Windows.Forms.GroupBox
    Friend WithEvents gbMargins As System.Windows.Forms.GroupBox
    Friend WithEvents gbPaperType As System.Windows.Forms.GroupBox
    Friend WithEvents gbSpacing As System.Windows.Forms.GroupBox
    Friend WithEvents lblHorizontalSpacing As System.Windows.Forms.Label
    Friend WithEvents lblHorizontalSpacingUnits As System.Windows.Forms.Label
    Friend WithEvents lblLabelHeight As System.Windows.Forms.Label
    Friend WithEvents nbTopMargin As Welbetor.Windows.Forms.NumberBox
    Friend WithEvents lblLabelHeightUnits As System.Windows.Forms.Label
    Friend WithEvents lblLabelWidth As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblLabelWidthUnits As System.Windows.Forms.Label
    Friend WithEvents cmboLabelProducts As System.Windows.Forms.ComboBox
    Friend WithEvents lblMarginBottom As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblMarginBottomUnits As System.Windows.Forms.Label
    Friend WithEvents lblMarginLeft As System.Windows.Forms.Label
    Friend WithEvents lblMarginLeftUnits As System.Windows.Forms.Label
    Friend WithEvents lblMarginRight As System.Windows.Forms.Label
    Friend WithEvents nbRightMargin As Welbetor.Windows.Forms.NumberBox
    Friend WithEvents lblMarginRightUnits As System.Windows.Forms.Label
    Friend WithEvents lblMarginTop As System.Windows.Forms.Label
    Friend WithEvents lblMarginTopUnits As System.Windows.Forms.Label
    Friend WithEvents lblPaperHeight As System.Windows.Forms.Label
    Friend WithEvents lblPaperHeightUnits As System.Windows.Forms.Label
    Friend WithEvents txColsPerPage As System.Windows.Forms.Label
    Friend WithEvents txRowsPerPage As System.Windows.Forms.Label
    Friend WithEvents lblPaperWidth As System.Windows.Forms.Label
    Friend WithEvents nbLeftMargin As Welbetor.Windows.Forms.NumberBox
    Friend WithEvents lblPaperWidthUnits As System.Windows.Forms.Label
    Friend WithEvents lblVerticalSpacing As System.Windows.Forms.Label
    Friend WithEvents lblVerticalSpacingUnits As System.Windows.Forms.Label
    Friend WithEvents lstLabelNames As System.Windows.Forms.ComboBox
    Friend WithEvents nbBottomMargin As Welbetor.Windows.Forms.NumberBox
    Friend WithEvents nbPaperWidth As Welbetor.Windows.Forms.NumberBox
    Friend WithEvents nudColsPerPage As System.Windows.Forms.NumericUpDown
    Friend WithEvents nbHorizontalSpacing As Welbetor.Windows.Forms.NumberBox
    Friend WithEvents nbLabelHeight As Welbetor.Windows.Forms.NumberBox
    Friend WithEvents nbLabelWidth As Welbetor.Windows.Forms.NumberBox
    Friend WithEvents nbPaperHeight As Welbetor.Windows.Forms.NumberBox
    Friend WithEvents nudRowsPerPage As System.Windows.Forms.NumericUpDown

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.nbBottomMargin = New Welbetor.Windows.Forms.NumberBox
        Me.nbRightMargin = New Welbetor.Windows.Forms.NumberBox
        Me.lblMarginBottomUnits = New System.Windows.Forms.Label
        Me.lblMarginRightUnits = New System.Windows.Forms.Label
        Me.lblMarginBottom = New System.Windows.Forms.Label
        Me.lblMarginRight = New System.Windows.Forms.Label
        Me.nbLeftMargin = New Welbetor.Windows.Forms.NumberBox
        Me.nbTopMargin = New Welbetor.Windows.Forms.NumberBox
        Me.lblMarginLeftUnits = New System.Windows.Forms.Label
        Me.lblMarginTopUnits = New System.Windows.Forms.Label
        Me.lblMarginLeft = New System.Windows.Forms.Label
        Me.lblMarginTop = New System.Windows.Forms.Label
        Me.nbVerticalSpacing = New Welbetor.Windows.Forms.NumberBox
        Me.nbHorizontalSpacing = New Welbetor.Windows.Forms.NumberBox
        Me.nudRowsPerPage = New System.Windows.Forms.NumericUpDown
        Me.nudColsPerPage = New System.Windows.Forms.NumericUpDown
        Me.txColsPerPage = New System.Windows.Forms.Label
        Me.txRowsPerPage = New System.Windows.Forms.Label
        Me.lblVerticalSpacingUnits = New System.Windows.Forms.Label
        Me.lblHorizontalSpacingUnits = New System.Windows.Forms.Label
        Me.lblVerticalSpacing = New System.Windows.Forms.Label
        Me.lblHorizontalSpacing = New System.Windows.Forms.Label
        Me.butSave = New System.Windows.Forms.Button
        Me.pbExample = New System.Windows.Forms.PictureBox
        Me.nbLabelHeight = New Welbetor.Windows.Forms.NumberBox
        Me.nbLabelWidth = New Welbetor.Windows.Forms.NumberBox
        Me.lblLabelHeightUnits = New System.Windows.Forms.Label
        Me.lblLabelWidthUnits = New System.Windows.Forms.Label
        Me.lblLabelHeight = New System.Windows.Forms.Label
        Me.lblLabelWidth = New System.Windows.Forms.Label
        Me.gbMargins = New System.Windows.Forms.GroupBox
        Me.gbSpacing = New System.Windows.Forms.GroupBox
        Me.gbLabelSize = New System.Windows.Forms.GroupBox
        Me.ckLabelSizeAutomatic = New System.Windows.Forms.CheckBox
        Me.gbPaperType = New System.Windows.Forms.GroupBox
        Me.ckCustom = New System.Windows.Forms.CheckBox
        Me.cmboPaperType = New System.Windows.Forms.ComboBox
        Me.lblPaperWidthUnits = New System.Windows.Forms.Label
        Me.nbPaperHeight = New Welbetor.Windows.Forms.NumberBox
        Me.lblPaperWidth = New System.Windows.Forms.Label
        Me.lblPaperHeightUnits = New System.Windows.Forms.Label
        Me.lblPaperHeight = New System.Windows.Forms.Label
        Me.nbPaperWidth = New Welbetor.Windows.Forms.NumberBox
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.cmboLabelProducts = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lstLabelNames = New System.Windows.Forms.ComboBox
        Me.Panel2.SuspendLayout()
        CType(Me.nudRowsPerPage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudColsPerPage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbMargins.SuspendLayout()
        Me.gbSpacing.SuspendLayout()
        Me.gbLabelSize.SuspendLayout()
        Me.gbPaperType.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        'butNext
        Me.butNext.Location = New System.Drawing.Point(370, 280)
        Me.butNext.Name = "butNext"
        Me.butNext.Size = New System.Drawing.Size(93, 27)
        Me.butNext.TabIndex = 0
        Me.butNext.Text = "OK"
        'butCancel
        Me.butCancel.Location = New System.Drawing.Point(464, 280)
        Me.butCancel.Name = "butCancel"
        Me.butCancel.Size = New System.Drawing.Size(92, 27)
        Me.butCancel.TabIndex = 9
        'Panel2
        Me.Panel2.Controls.Add(Me.lstLabelNames)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.cmboLabelProducts)
        Me.Panel2.Controls.Add(Me.TabControl1)
        Me.Panel2.Controls.Add(Me.butSave)
        Me.Panel2.Controls.Add(Me.pbExample)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(611, 344)
        Me.Panel2.Controls.SetChildIndex(Me.pbExample, 0)
        Me.Panel2.Controls.SetChildIndex(Me.butSave, 0)
        Me.Panel2.Controls.SetChildIndex(Me.TabControl1, 0)
        Me.Panel2.Controls.SetChildIndex(Me.butCancel, 0)
        Me.Panel2.Controls.SetChildIndex(Me.butNext, 0)
        Me.Panel2.Controls.SetChildIndex(Me.cmboLabelProducts, 0)
        Me.Panel2.Controls.SetChildIndex(Me.Label1, 0)
        Me.Panel2.Controls.SetChildIndex(Me.Label2, 0)
        Me.Panel2.Controls.SetChildIndex(Me.lstLabelNames, 0)
        'nbBottomMargin
        Me.nbBottomMargin.Location = New System.Drawing.Point(265, 46)
        Me.nbBottomMargin.Name = "nbBottomMargin"
        Me.nbBottomMargin.numberOfDecimalPlaces = 3
        Me.nbBottomMargin.positiveNumbersOnly = True
        Me.nbBottomMargin.Size = New System.Drawing.Size(58, 21)
        Me.nbBottomMargin.TabIndex = 14
        'nbRightMargin
        Me.nbRightMargin.Location = New System.Drawing.Point(92, 46)
        Me.nbRightMargin.Name = "nbRightMargin"
        Me.nbRightMargin.numberOfDecimalPlaces = 3
        Me.nbRightMargin.positiveNumbersOnly = True
        Me.nbRightMargin.Size = New System.Drawing.Size(58, 21)
        Me.nbRightMargin.TabIndex = 13
        'lblMarginBottomUnits
        Me.lblMarginBottomUnits.Location = New System.Drawing.Point(323, 52)
        Me.lblMarginBottomUnits.Name = "lblMarginBottomUnits"
        Me.lblMarginBottomUnits.Size = New System.Drawing.Size(45, 18)
        Me.lblMarginBottomUnits.TabIndex = 67
        Me.lblMarginBottomUnits.Text = "units"
        'lblMarginRightUnits
        Me.lblMarginRightUnits.Location = New System.Drawing.Point(150, 52)
        Me.lblMarginRightUnits.Name = "lblMarginRightUnits"
        Me.lblMarginRightUnits.Size = New System.Drawing.Size(46, 18)
        Me.lblMarginRightUnits.TabIndex = 66
        Me.lblMarginRightUnits.Text = "units"
        'lblMarginBottom
        Me.lblMarginBottom.Location = New System.Drawing.Point(216, 52)
        Me.lblMarginBottom.Name = "lblMarginBottom"
        Me.lblMarginBottom.Size = New System.Drawing.Size(44, 18)
        Me.lblMarginBottom.TabIndex = 65
        Me.lblMarginBottom.Text = "Bottom"
        Me.lblMarginBottom.TextAlign = System.Drawing.ContentAlignment.TopRight
        'lblMarginRight
        Me.lblMarginRight.Location = New System.Drawing.Point(48, 52)
        Me.lblMarginRight.Name = "lblMarginRight"
        Me.lblMarginRight.Size = New System.Drawing.Size(36, 18)
        Me.lblMarginRight.TabIndex = 64
        Me.lblMarginRight.Text = "Right"
        Me.lblMarginRight.TextAlign = System.Drawing.ContentAlignment.TopRight
        'nbLeftMargin
        Me.nbLeftMargin.Location = New System.Drawing.Point(92, 18)
        Me.nbLeftMargin.Name = "nbLeftMargin"
        Me.nbLeftMargin.numberOfDecimalPlaces = 3
        Me.nbLeftMargin.positiveNumbersOnly = True
        Me.nbLeftMargin.Size = New System.Drawing.Size(58, 21)
        Me.nbLeftMargin.TabIndex = 11
        'nbTopMargin
        Me.nbTopMargin.Location = New System.Drawing.Point(265, 18)
        Me.nbTopMargin.Name = "nbTopMargin"
        Me.nbTopMargin.numberOfDecimalPlaces = 3
        Me.nbTopMargin.positiveNumbersOnly = True
        Me.nbTopMargin.Size = New System.Drawing.Size(58, 21)
        Me.nbTopMargin.TabIndex = 12
        'lblMarginLeftUnits
        Me.lblMarginLeftUnits.Location = New System.Drawing.Point(150, 24)
        Me.lblMarginLeftUnits.Name = "lblMarginLeftUnits"
        Me.lblMarginLeftUnits.Size = New System.Drawing.Size(46, 18)
        Me.lblMarginLeftUnits.TabIndex = 61
        Me.lblMarginLeftUnits.Text = "units"
        'lblMarginTopUnits
        Me.lblMarginTopUnits.Location = New System.Drawing.Point(323, 24)
        Me.lblMarginTopUnits.Name = "lblMarginTopUnits"
        Me.lblMarginTopUnits.Size = New System.Drawing.Size(45, 18)
        Me.lblMarginTopUnits.TabIndex = 60
        Me.lblMarginTopUnits.Text = "units"
        'lblMarginLeft
        Me.lblMarginLeft.Location = New System.Drawing.Point(48, 24)
        Me.lblMarginLeft.Name = "lblMarginLeft"
        Me.lblMarginLeft.Size = New System.Drawing.Size(36, 18)
        Me.lblMarginLeft.TabIndex = 59
        Me.lblMarginLeft.Text = "Left"
        Me.lblMarginLeft.TextAlign = System.Drawing.ContentAlignment.TopRight
        'lblMarginTop
        Me.lblMarginTop.Location = New System.Drawing.Point(216, 24)
        Me.lblMarginTop.Name = "lblMarginTop"
        Me.lblMarginTop.Size = New System.Drawing.Size(44, 18)
        Me.lblMarginTop.TabIndex = 58
        Me.lblMarginTop.Text = "Top"
        Me.lblMarginTop.TextAlign = System.Drawing.ContentAlignment.TopRight
        'nbVerticalSpacing
        Me.nbVerticalSpacing.Location = New System.Drawing.Point(265, 28)
        Me.nbVerticalSpacing.Name = "nbVerticalSpacing"
        Me.nbVerticalSpacing.numberOfDecimalPlaces = 3
        Me.nbVerticalSpacing.positiveNumbersOnly = False
        Me.nbVerticalSpacing.Size = New System.Drawing.Size(55, 21)
        Me.nbVerticalSpacing.TabIndex = 10
        'nbHorizontalSpacing
        Me.nbHorizontalSpacing.Location = New System.Drawing.Point(92, 28)
        Me.nbHorizontalSpacing.Name = "nbHorizontalSpacing"
        Me.nbHorizontalSpacing.numberOfDecimalPlaces = 3
        Me.nbHorizontalSpacing.positiveNumbersOnly = False
        Me.nbHorizontalSpacing.Size = New System.Drawing.Size(58, 21)
        Me.nbHorizontalSpacing.TabIndex = 9
        'nudRowsPerPage
        Me.nudRowsPerPage.Location = New System.Drawing.Point(96, 26)
        Me.nudRowsPerPage.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudRowsPerPage.Name = "nudRowsPerPage"
        Me.nudRowsPerPage.Size = New System.Drawing.Size(58, 21)
        Me.nudRowsPerPage.TabIndex = 3
        Me.nudRowsPerPage.Value = New Decimal(New Integer() {2, 0, 0, 0})
        'nudColsPerPage
        Me.nudColsPerPage.Location = New System.Drawing.Point(264, 26)
        Me.nudColsPerPage.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudColsPerPage.Name = "nudColsPerPage"
        Me.nudColsPerPage.Size = New System.Drawing.Size(55, 21)
        Me.nudColsPerPage.TabIndex = 4
        Me.nudColsPerPage.Value = New Decimal(New Integer() {1, 0, 0, 0})
        'txColsPerPage
        Me.txColsPerPage.Location = New System.Drawing.Point(204, 26)
        Me.txColsPerPage.Name = "txColsPerPage"
        Me.txColsPerPage.Size = New System.Drawing.Size(48, 19)
        Me.txColsPerPage.TabIndex = 50
        Me.txColsPerPage.Text = "Columns"
        Me.txColsPerPage.TextAlign = System.Drawing.ContentAlignment.TopRight
        'txRowsPerPage
        Me.txRowsPerPage.Location = New System.Drawing.Point(56, 27)
        Me.txRowsPerPage.Name = "txRowsPerPage"
        Me.txRowsPerPage.Size = New System.Drawing.Size(32, 18)
        Me.txRowsPerPage.TabIndex = 49
        Me.txRowsPerPage.Text = "Rows"
        Me.txRowsPerPage.TextAlign = System.Drawing.ContentAlignment.TopRight
        'lblVerticalSpacingUnits
        Me.lblVerticalSpacingUnits.Location = New System.Drawing.Point(323, 37)
        Me.lblVerticalSpacingUnits.Name = "lblVerticalSpacingUnits"
        Me.lblVerticalSpacingUnits.Size = New System.Drawing.Size(45, 19)
        Me.lblVerticalSpacingUnits.TabIndex = 48
        Me.lblVerticalSpacingUnits.Text = "units"
        'lblHorizontalSpacingUnits
        Me.lblHorizontalSpacingUnits.Location = New System.Drawing.Point(150, 37)
        Me.lblHorizontalSpacingUnits.Name = "lblHorizontalSpacingUnits"
        Me.lblHorizontalSpacingUnits.Size = New System.Drawing.Size(46, 19)
        Me.lblHorizontalSpacingUnits.TabIndex = 47
        Me.lblHorizontalSpacingUnits.Text = "units"
        'lblVerticalSpacing
        Me.lblVerticalSpacing.Location = New System.Drawing.Point(192, 37)
        Me.lblVerticalSpacing.Name = "lblVerticalSpacing"
        Me.lblVerticalSpacing.Size = New System.Drawing.Size(60, 19)
        Me.lblVerticalSpacing.TabIndex = 46
        Me.lblVerticalSpacing.Text = "Vertical"
        Me.lblVerticalSpacing.TextAlign = System.Drawing.ContentAlignment.TopRight
        'lblHorizontalSpacing
        Me.lblHorizontalSpacing.Location = New System.Drawing.Point(8, 32)
        Me.lblHorizontalSpacing.Name = "lblHorizontalSpacing"
        Me.lblHorizontalSpacing.Size = New System.Drawing.Size(80, 19)
        Me.lblHorizontalSpacing.TabIndex = 45
        Me.lblHorizontalSpacing.Text = "Horizontal"
        Me.lblHorizontalSpacing.TextAlign = System.Drawing.ContentAlignment.TopRight
        'butSave
        Me.butSave.Location = New System.Drawing.Point(8, 280)
        Me.butSave.Name = "butSave"
        Me.butSave.Size = New System.Drawing.Size(92, 27)
        Me.butSave.TabIndex = 8
        Me.butSave.Text = "Save As"
        'pbExample
        Me.pbExample.BackColor = System.Drawing.Color.White
        Me.pbExample.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbExample.Location = New System.Drawing.Point(6, 64)
        Me.pbExample.Name = "pbExample"
        Me.pbExample.Size = New System.Drawing.Size(185, 208)
        Me.pbExample.TabIndex = 57
        Me.pbExample.TabStop = False
        'nbLabelHeight
        Me.nbLabelHeight.Location = New System.Drawing.Point(264, 24)
        Me.nbLabelHeight.Name = "nbLabelHeight"
        Me.nbLabelHeight.numberOfDecimalPlaces = 3
        Me.nbLabelHeight.positiveNumbersOnly = True
        Me.nbLabelHeight.Size = New System.Drawing.Size(55, 21)
        Me.nbLabelHeight.TabIndex = 8
        'nbLabelWidth
        Me.nbLabelWidth.Location = New System.Drawing.Point(96, 24)
        Me.nbLabelWidth.Name = "nbLabelWidth"
        Me.nbLabelWidth.numberOfDecimalPlaces = 3
        Me.nbLabelWidth.positiveNumbersOnly = True
        Me.nbLabelWidth.Size = New System.Drawing.Size(58, 21)
        Me.nbLabelWidth.TabIndex = 7
        'lblLabelHeightUnits
        Me.lblLabelHeightUnits.Location = New System.Drawing.Point(320, 32)
        Me.lblLabelHeightUnits.Name = "lblLabelHeightUnits"
        Me.lblLabelHeightUnits.Size = New System.Drawing.Size(45, 19)
        Me.lblLabelHeightUnits.TabIndex = 79
        Me.lblLabelHeightUnits.Text = "units"
        'lblLabelWidthUnits
        Me.lblLabelWidthUnits.Location = New System.Drawing.Point(152, 32)
        Me.lblLabelWidthUnits.Name = "lblLabelWidthUnits"
        Me.lblLabelWidthUnits.Size = New System.Drawing.Size(46, 19)
        Me.lblLabelWidthUnits.TabIndex = 78
        Me.lblLabelWidthUnits.Text = "units"
        'lblLabelHeight
        Me.lblLabelHeight.Location = New System.Drawing.Point(208, 32)
        Me.lblLabelHeight.Name = "lblLabelHeight"
        Me.lblLabelHeight.Size = New System.Drawing.Size(44, 19)
        Me.lblLabelHeight.TabIndex = 77
        Me.lblLabelHeight.Text = "Height"
        Me.lblLabelHeight.TextAlign = System.Drawing.ContentAlignment.TopRight
        'lblLabelWidth
        Me.lblLabelWidth.Location = New System.Drawing.Point(32, 32)
        Me.lblLabelWidth.Name = "lblLabelWidth"
        Me.lblLabelWidth.Size = New System.Drawing.Size(58, 19)
        Me.lblLabelWidth.TabIndex = 76
        Me.lblLabelWidth.Text = "Width"
        Me.lblLabelWidth.TextAlign = System.Drawing.ContentAlignment.TopRight
        'gbMargins
        Me.gbMargins.Controls.Add(Me.lblMarginRight)
        Me.gbMargins.Controls.Add(Me.lblMarginBottom)
        Me.gbMargins.Controls.Add(Me.nbBottomMargin)
        Me.gbMargins.Controls.Add(Me.nbTopMargin)
        Me.gbMargins.Controls.Add(Me.lblMarginLeftUnits)
        Me.gbMargins.Controls.Add(Me.lblMarginRightUnits)
        Me.gbMargins.Controls.Add(Me.lblMarginTopUnits)
        Me.gbMargins.Controls.Add(Me.lblMarginBottomUnits)
        Me.gbMargins.Controls.Add(Me.lblMarginLeft)
        Me.gbMargins.Controls.Add(Me.lblMarginTop)
        Me.gbMargins.Controls.Add(Me.nbLeftMargin)
        Me.gbMargins.Controls.Add(Me.nbRightMargin)
        Me.gbMargins.Location = New System.Drawing.Point(8, 120)
        Me.gbMargins.Name = "gbMargins"
        Me.gbMargins.Size = New System.Drawing.Size(379, 83)
        Me.gbMargins.TabIndex = 7
        Me.gbMargins.TabStop = False
        Me.gbMargins.Text = "Margins"
        'gbSpacing
        Me.gbSpacing.Controls.Add(Me.lblHorizontalSpacing)
        Me.gbSpacing.Controls.Add(Me.lblVerticalSpacingUnits)
        Me.gbSpacing.Controls.Add(Me.lblHorizontalSpacingUnits)
        Me.gbSpacing.Controls.Add(Me.lblVerticalSpacing)
        Me.gbSpacing.Controls.Add(Me.nbHorizontalSpacing)
        Me.gbSpacing.Controls.Add(Me.nbVerticalSpacing)
        Me.gbSpacing.Location = New System.Drawing.Point(16, 97)
        Me.gbSpacing.Name = "gbSpacing"
        Me.gbSpacing.Size = New System.Drawing.Size(379, 65)
        Me.gbSpacing.TabIndex = 6
        Me.gbSpacing.TabStop = False
        Me.gbSpacing.Text = "Spacing Between Labels"
        'gbLabelSize
        Me.gbLabelSize.Controls.Add(Me.ckLabelSizeAutomatic)
        Me.gbLabelSize.Controls.Add(Me.lblLabelWidthUnits)
        Me.gbLabelSize.Controls.Add(Me.nbLabelHeight)
        Me.gbLabelSize.Controls.Add(Me.lblLabelWidth)
        Me.gbLabelSize.Controls.Add(Me.lblLabelHeightUnits)
        Me.gbLabelSize.Controls.Add(Me.lblLabelHeight)
        Me.gbLabelSize.Controls.Add(Me.nbLabelWidth)
        Me.gbLabelSize.Location = New System.Drawing.Point(16, 24)
        Me.gbLabelSize.Name = "gbLabelSize"
        Me.gbLabelSize.Size = New System.Drawing.Size(379, 64)
        Me.gbLabelSize.TabIndex = 5
        Me.gbLabelSize.TabStop = False
        Me.gbLabelSize.Text = "Label Size"
        'ckLabelSizeAutomatic
        Me.ckLabelSizeAutomatic.Location = New System.Drawing.Point(200, 0)
        Me.ckLabelSizeAutomatic.Name = "ckLabelSizeAutomatic"
        Me.ckLabelSizeAutomatic.Size = New System.Drawing.Size(112, 19)
        Me.ckLabelSizeAutomatic.TabIndex = 5
        Me.ckLabelSizeAutomatic.Text = "Auto Calculate"
        'gbPaperType
        Me.gbPaperType.Controls.Add(Me.ckCustom)
        Me.gbPaperType.Controls.Add(Me.cmboPaperType)
        Me.gbPaperType.Controls.Add(Me.lblPaperWidthUnits)
        Me.gbPaperType.Controls.Add(Me.nbPaperHeight)
        Me.gbPaperType.Controls.Add(Me.lblPaperWidth)
        Me.gbPaperType.Controls.Add(Me.lblPaperHeightUnits)
        Me.gbPaperType.Controls.Add(Me.lblPaperHeight)
        Me.gbPaperType.Controls.Add(Me.nbPaperWidth)
        Me.gbPaperType.Location = New System.Drawing.Point(8, 16)
        Me.gbPaperType.Name = "gbPaperType"
        Me.gbPaperType.Size = New System.Drawing.Size(379, 84)
        Me.gbPaperType.TabIndex = 2
        Me.gbPaperType.TabStop = False
        Me.gbPaperType.Text = "Paper Type"
        'ckCustom
        Me.ckCustom.Location = New System.Drawing.Point(312, 16)
        Me.ckCustom.Name = "ckCustom"
        Me.ckCustom.Size = New System.Drawing.Size(64, 28)
        Me.ckCustom.TabIndex = 3
        Me.ckCustom.Text = "Custom"
        Me.ckCustom.Visible = False
        'cmboPaperType
        Me.cmboPaperType.Location = New System.Drawing.Point(12, 18)
        Me.cmboPaperType.Name = "cmboPaperType"
        Me.cmboPaperType.Size = New System.Drawing.Size(300, 20)
        Me.cmboPaperType.TabIndex = 2
        'lblPaperWidthUnits
        Me.lblPaperWidthUnits.Location = New System.Drawing.Point(150, 56)
        Me.lblPaperWidthUnits.Name = "lblPaperWidthUnits"
        Me.lblPaperWidthUnits.Size = New System.Drawing.Size(46, 18)
        Me.lblPaperWidthUnits.TabIndex = 84
        Me.lblPaperWidthUnits.Text = "units"
        'nbPaperHeight
        Me.nbPaperHeight.Enabled = False
        Me.nbPaperHeight.Location = New System.Drawing.Point(265, 46)
        Me.nbPaperHeight.Name = "nbPaperHeight"
        Me.nbPaperHeight.numberOfDecimalPlaces = 3
        Me.nbPaperHeight.positiveNumbersOnly = True
        Me.nbPaperHeight.Size = New System.Drawing.Size(58, 21)
        Me.nbPaperHeight.TabIndex = 4
        'lblPaperWidth
        Me.lblPaperWidth.Location = New System.Drawing.Point(48, 52)
        Me.lblPaperWidth.Name = "lblPaperWidth"
        Me.lblPaperWidth.Size = New System.Drawing.Size(36, 18)
        Me.lblPaperWidth.TabIndex = 82
        Me.lblPaperWidth.Text = "Width"
        Me.lblPaperWidth.TextAlign = System.Drawing.ContentAlignment.TopRight
        'lblPaperHeightUnits
        Me.lblPaperHeightUnits.Location = New System.Drawing.Point(323, 56)
        Me.lblPaperHeightUnits.Name = "lblPaperHeightUnits"
        Me.lblPaperHeightUnits.Size = New System.Drawing.Size(45, 18)
        Me.lblPaperHeightUnits.TabIndex = 85
        Me.lblPaperHeightUnits.Text = "units"
        'lblPaperHeight
        Me.lblPaperHeight.Location = New System.Drawing.Point(216, 56)
        Me.lblPaperHeight.Name = "lblPaperHeight"
        Me.lblPaperHeight.Size = New System.Drawing.Size(44, 18)
        Me.lblPaperHeight.TabIndex = 83
        Me.lblPaperHeight.Text = "Height"
        Me.lblPaperHeight.TextAlign = System.Drawing.ContentAlignment.TopRight
        'nbPaperWidth
        Me.nbPaperWidth.Location = New System.Drawing.Point(92, 46)
        Me.nbPaperWidth.Name = "nbPaperWidth"
        Me.nbPaperWidth.numberOfDecimalPlaces = 3
        Me.nbPaperWidth.positiveNumbersOnly = True
        Me.nbPaperWidth.Size = New System.Drawing.Size(58, 21)
        Me.nbPaperWidth.TabIndex = 3
        'TabControl1
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(192, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(416, 264)
        Me.TabControl1.TabIndex = 58
        'TabPage1
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.gbLabelSize)
        Me.TabPage1.Controls.Add(Me.gbSpacing)
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(408, 239)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Label"
        'GroupBox1
        Me.GroupBox1.Controls.Add(Me.txRowsPerPage)
        Me.GroupBox1.Controls.Add(Me.nudRowsPerPage)
        Me.GroupBox1.Controls.Add(Me.txColsPerPage)
        Me.GroupBox1.Controls.Add(Me.nudColsPerPage)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 177)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(379, 55)
        Me.GroupBox1.TabIndex = 51
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Layout"
        'TabPage2
        Me.TabPage2.Controls.Add(Me.gbPaperType)
        Me.TabPage2.Controls.Add(Me.gbMargins)
        Me.TabPage2.Location = New System.Drawing.Point(4, 21)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(408, 239)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Paper"
        'cmboLabelProducts
        Me.cmboLabelProducts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmboLabelProducts.Location = New System.Drawing.Point(48, 16)
        Me.cmboLabelProducts.Name = "cmboLabelProducts"
        Me.cmboLabelProducts.Size = New System.Drawing.Size(144, 20)
        Me.cmboLabelProducts.TabIndex = 59
        'Label1
        Me.Label1.Location = New System.Drawing.Point(1, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 15)
        Me.Label1.TabIndex = 60
        Me.Label1.Text = "Catalog"
        'Label2
        Me.Label2.Location = New System.Drawing.Point(1, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 15)
        Me.Label2.TabIndex = 61
        Me.Label2.Text = "Product"
        'lstLabelNames
        Me.lstLabelNames.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstLabelNames.Location = New System.Drawing.Point(48, 40)
        Me.lstLabelNames.Name = "lstLabelNames"
        Me.lstLabelNames.Size = New System.Drawing.Size(144, 20)
        Me.lstLabelNames.TabIndex = 62
        'frmLabelCreationWizardStockDefinition
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(610, 311)
        Me.Name = "frmLabelCreationWizardStockDefinition"
        Me.Text = "Label Setting"
        Me.WizardDescription = "Define the label stock you plan to use"
        Me.WizardName = "Label Stock Definition"
        Me.Panel2.ResumeLayout(False)
        CType(Me.nudRowsPerPage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudColsPerPage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbMargins.ResumeLayout(False)
        Me.gbSpacing.ResumeLayout(False)
        Me.gbLabelSize.ResumeLayout(False)
        Me.gbPaperType.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)

    End Sub
End Class
