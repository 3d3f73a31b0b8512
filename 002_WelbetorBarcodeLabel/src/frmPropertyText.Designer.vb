<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPropertyText
    Inherits Welbetor.BarcodeLabel.frmPropertyComponent

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmboFontSize As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ToolBarButton7 As System.Windows.Forms.ToolBarButton
    Protected WithEvents tpFont_Color As System.Windows.Forms.TabPage
    Friend WithEvents rbShrinkToText As System.Windows.Forms.RadioButton
    Friend WithEvents rbAutoSizeVertically As System.Windows.Forms.RadioButton
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents rbAutoSizeHorizontally As System.Windows.Forms.RadioButton
    Friend WithEvents lblExampleText As System.Windows.Forms.Label
    Friend WithEvents lbFontColor As System.Windows.Forms.Label
    Friend WithEvents ToolBarButton6 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbAspect As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents cmboFontNames As System.Windows.Forms.ComboBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmPropertyText))
        Me.tpFont_Color = New System.Windows.Forms.TabPage
        Me.lbFontColor = New System.Windows.Forms.Label
        Me.tbAspect = New System.Windows.Forms.ToolBar
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton7 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton5 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton6 = New System.Windows.Forms.ToolBarButton
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.rbAutoSizeVertically = New System.Windows.Forms.RadioButton
        Me.rbAutoSizeHorizontally = New System.Windows.Forms.RadioButton
        Me.rbShrinkToText = New System.Windows.Forms.RadioButton
        Me.cmboFontSize = New System.Windows.Forms.ComboBox
        Me.lblExampleText = New System.Windows.Forms.Label
        Me.cmboFontNames = New System.Windows.Forms.ComboBox
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.tpPosition.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tpFont_Color.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblAngle
        '
        Me.lblAngle.Name = "lblAngle"
        Me.ToolTip1.SetToolTip(Me.lblAngle, "The angle of the object")
        '
        'nbWidth
        '
        Me.nbWidth.Name = "nbWidth"
        Me.ToolTip1.SetToolTip(Me.nbWidth, "The width of the object")
        '
        'nbTop
        '
        Me.nbTop.Name = "nbTop"
        Me.ToolTip1.SetToolTip(Me.nbTop, "The top  position of the object")
        '
        'lblHeight
        '
        Me.lblHeight.Name = "lblHeight"
        Me.ToolTip1.SetToolTip(Me.lblHeight, "The height of the object")
        '
        'nbHeight
        '
        Me.nbHeight.Name = "nbHeight"
        Me.ToolTip1.SetToolTip(Me.nbHeight, "The height of the object")
        '
        'tpPosition
        '
        Me.tpPosition.Name = "tpPosition"
        Me.tpPosition.Size = New System.Drawing.Size(400, 323)
        '
        'butApply
        '
        Me.butApply.Location = New System.Drawing.Point(296, 364)
        Me.butApply.Name = "butApply"
        Me.ToolTip1.SetToolTip(Me.butApply, "Applies configuration changes")
        '
        'lblWidthUnits
        '
        Me.lblWidthUnits.Name = "lblWidthUnits"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tpFont_Color)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(408, 349)
        Me.TabControl1.Controls.SetChildIndex(Me.tpFont_Color, 0)
        Me.TabControl1.Controls.SetChildIndex(Me.tpPosition, 0)
        '
        'lblTopUnits
        '
        Me.lblTopUnits.Name = "lblTopUnits"
        Me.ToolTip1.SetToolTip(Me.lblTopUnits, "The top  position of the object")
        '
        'cmbAngle
        '
        Me.cmbAngle.Name = "cmbAngle"
        Me.cmbAngle.Size = New System.Drawing.Size(112, 20)
        Me.ToolTip1.SetToolTip(Me.cmbAngle, "The angle of the object")
        '
        'lblTop
        '
        Me.lblTop.Name = "lblTop"
        Me.ToolTip1.SetToolTip(Me.lblTop, "The top  position of the object")
        '
        'nbLeft
        '
        Me.nbLeft.Name = "nbLeft"
        '
        'lblHeightUnits
        '
        Me.lblHeightUnits.Name = "lblHeightUnits"
        Me.ToolTip1.SetToolTip(Me.lblHeightUnits, "The height of the object")
        '
        'lblWidth
        '
        Me.lblWidth.Name = "lblWidth"
        '
        'butCancel
        '
        Me.butCancel.Location = New System.Drawing.Point(216, 364)
        Me.butCancel.Name = "butCancel"
        '
        'butOK
        '
        Me.butOK.Location = New System.Drawing.Point(136, 364)
        Me.butOK.Name = "butOK"
        '
        'lblLeft
        '
        Me.lblLeft.Name = "lblLeft"
        '
        'lblLeftUnits
        '
        Me.lblLeftUnits.Name = "lblLeftUnits"
        Me.ToolTip1.SetToolTip(Me.lblLeftUnits, "The left  position of the object")
        '
        'tpFont_Color
        '
        Me.tpFont_Color.Controls.Add(Me.lbFontColor)
        Me.tpFont_Color.Controls.Add(Me.tbAspect)
        Me.tpFont_Color.Controls.Add(Me.GroupBox1)
        Me.tpFont_Color.Controls.Add(Me.cmboFontSize)
        Me.tpFont_Color.Controls.Add(Me.lblExampleText)
        Me.tpFont_Color.Controls.Add(Me.cmboFontNames)
        Me.tpFont_Color.Location = New System.Drawing.Point(4, 22)
        Me.tpFont_Color.Name = "tpFont_Color"
        Me.tpFont_Color.Size = New System.Drawing.Size(400, 323)
        Me.tpFont_Color.TabIndex = 2
        Me.tpFont_Color.Text = "Font Options"
        '
        'lbFontColor
        '
        Me.lbFontColor.BackColor = System.Drawing.SystemColors.ControlText
        Me.lbFontColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbFontColor.Location = New System.Drawing.Point(200, 8)
        Me.lbFontColor.Name = "lbFontColor"
        Me.lbFontColor.Size = New System.Drawing.Size(48, 23)
        Me.lbFontColor.TabIndex = 20
        Me.ToolTip1.SetToolTip(Me.lbFontColor, "Text Color")
        '
        'tbAspect
        '
        Me.tbAspect.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.tbAspect.AutoSize = False
        Me.tbAspect.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton1, Me.ToolBarButton2, Me.ToolBarButton3, Me.ToolBarButton7, Me.ToolBarButton4, Me.ToolBarButton5, Me.ToolBarButton6})
        Me.tbAspect.ButtonSize = New System.Drawing.Size(24, 24)
        Me.tbAspect.Dock = System.Windows.Forms.DockStyle.None
        Me.tbAspect.DropDownArrows = True
        Me.tbAspect.ImageList = Me.ImageList1
        Me.tbAspect.Location = New System.Drawing.Point(0, 0)
        Me.tbAspect.Name = "tbAspect"
        Me.tbAspect.ShowToolTips = True
        Me.tbAspect.Size = New System.Drawing.Size(200, 32)
        Me.tbAspect.TabIndex = 19
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.ImageIndex = 0
        Me.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.ToolBarButton1.ToolTipText = "Bold"
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.ImageIndex = 1
        Me.ToolBarButton2.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.ToolBarButton2.ToolTipText = "Italics"
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.ImageIndex = 5
        Me.ToolBarButton3.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.ToolBarButton3.ToolTipText = "Underline"
        '
        'ToolBarButton7
        '
        Me.ToolBarButton7.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton4
        '
        Me.ToolBarButton4.ImageIndex = 2
        Me.ToolBarButton4.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.ToolBarButton4.ToolTipText = "Align Left"
        '
        'ToolBarButton5
        '
        Me.ToolBarButton5.ImageIndex = 3
        Me.ToolBarButton5.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.ToolBarButton5.ToolTipText = "Align Middle"
        '
        'ToolBarButton6
        '
        Me.ToolBarButton6.ImageIndex = 4
        Me.ToolBarButton6.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.ToolBarButton6.ToolTipText = "Align Right"
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(24, 24)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbAutoSizeVertically)
        Me.GroupBox1.Controls.Add(Me.rbAutoSizeHorizontally)
        Me.GroupBox1.Controls.Add(Me.rbShrinkToText)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 128)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(320, 77)
        Me.GroupBox1.TabIndex = 18
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Text Style"
        '
        'rbAutoSizeVertically
        '
        Me.rbAutoSizeVertically.Location = New System.Drawing.Point(10, 56)
        Me.rbAutoSizeVertically.Name = "rbAutoSizeVertically"
        Me.rbAutoSizeVertically.Size = New System.Drawing.Size(124, 17)
        Me.rbAutoSizeVertically.TabIndex = 19
        Me.rbAutoSizeVertically.Text = "Word Wrap"
        Me.ToolTip1.SetToolTip(Me.rbAutoSizeVertically, "The height of the object will change to accomodate the text value")
        '
        'rbAutoSizeHorizontally
        '
        Me.rbAutoSizeHorizontally.Location = New System.Drawing.Point(10, 39)
        Me.rbAutoSizeHorizontally.Name = "rbAutoSizeHorizontally"
        Me.rbAutoSizeHorizontally.Size = New System.Drawing.Size(144, 17)
        Me.rbAutoSizeHorizontally.TabIndex = 18
        Me.rbAutoSizeHorizontally.Text = "Resize Horizontally"
        Me.ToolTip1.SetToolTip(Me.rbAutoSizeHorizontally, "The width of the object will change to accomodate the text value")
        '
        'rbShrinkToText
        '
        Me.rbShrinkToText.Location = New System.Drawing.Point(10, 22)
        Me.rbShrinkToText.Name = "rbShrinkToText"
        Me.rbShrinkToText.Size = New System.Drawing.Size(144, 17)
        Me.rbShrinkToText.TabIndex = 17
        Me.rbShrinkToText.Text = "Shrink to Text"
        Me.ToolTip1.SetToolTip(Me.rbShrinkToText, "The size of the object will change to accomodate the text value")
        '
        'cmboFontSize
        '
        Me.cmboFontSize.Items.AddRange(New Object() {"8", "9", "10", "11", "12", "14", "16", "18", "20", "22", "24", "26", "28", "36", "48", "72"})
        Me.cmboFontSize.Location = New System.Drawing.Point(200, 40)
        Me.cmboFontSize.Name = "cmboFontSize"
        Me.cmboFontSize.Size = New System.Drawing.Size(67, 20)
        Me.cmboFontSize.TabIndex = 8
        Me.cmboFontSize.Text = "12"
        Me.ToolTip1.SetToolTip(Me.cmboFontSize, "The size of the text (in points)")
        '
        'lblExampleText
        '
        Me.lblExampleText.BackColor = System.Drawing.SystemColors.HighlightText
        Me.lblExampleText.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExampleText.Location = New System.Drawing.Point(16, 64)
        Me.lblExampleText.Name = "lblExampleText"
        Me.lblExampleText.Size = New System.Drawing.Size(152, 40)
        Me.lblExampleText.TabIndex = 2
        Me.lblExampleText.Text = "Sample Text"
        '
        'cmboFontNames
        '
        Me.cmboFontNames.Location = New System.Drawing.Point(16, 40)
        Me.cmboFontNames.Name = "cmboFontNames"
        Me.cmboFontNames.Size = New System.Drawing.Size(184, 20)
        Me.cmboFontNames.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.cmboFontNames, "The font name of the text")
        '
        'frmPropertyText
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(422, 399)
        Me.Name = "frmPropertyText"
        Me.Text = "Text Properties"
        Me.tpPosition.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.tpFont_Color.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
