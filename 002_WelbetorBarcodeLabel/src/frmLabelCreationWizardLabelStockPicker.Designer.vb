Partial Class frmLabelCreationWizardLabelStockPicker
    Inherits frmLabelCreationWizardTemplate

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
Private Sub InitializeComponent()
        Me.cmboLabelProducts = New System.Windows.Forms.ComboBox
        Me.lstLabelNames = New System.Windows.Forms.ListBox
        Me.lblLabelNumber = New System.Windows.Forms.Label
        Me.butLabelStockDetails = New System.Windows.Forms.Button
        Me.lblManufacturer = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblLabelDescriptionValue = New System.Windows.Forms.Label
        Me.lblLabelDescription = New System.Windows.Forms.Label
        Me.lblPageSizeValue = New System.Windows.Forms.Label
        Me.lblWidthValue = New System.Windows.Forms.Label
        Me.lblHeightValue = New System.Windows.Forms.Label
        Me.lblTypeValue = New System.Windows.Forms.Label
        Me.lblPageSize = New System.Windows.Forms.Label
        Me.lblWidth = New System.Windows.Forms.Label
        Me.lblHeight = New System.Windows.Forms.Label
        Me.lblType = New System.Windows.Forms.Label
        Me.butNewLabel = New System.Windows.Forms.Button
        Me.Panel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'butNext
        '
        Me.butNext.Location = New System.Drawing.Point(272, 312)
        Me.butNext.Name = "butNext"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.butNewLabel)
        Me.Panel2.Controls.Add(Me.GroupBox1)
        Me.Panel2.Controls.Add(Me.lblManufacturer)
        Me.Panel2.Controls.Add(Me.butLabelStockDetails)
        Me.Panel2.Controls.Add(Me.cmboLabelProducts)
        Me.Panel2.Controls.Add(Me.lstLabelNames)
        Me.Panel2.Controls.Add(Me.lblLabelNumber)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(424, 400)
        Me.Panel2.Controls.SetChildIndex(Me.lblLabelNumber, 0)
        Me.Panel2.Controls.SetChildIndex(Me.lstLabelNames, 0)
        Me.Panel2.Controls.SetChildIndex(Me.cmboLabelProducts, 0)
        Me.Panel2.Controls.SetChildIndex(Me.butLabelStockDetails, 0)
        Me.Panel2.Controls.SetChildIndex(Me.lblManufacturer, 0)
        Me.Panel2.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.Panel2.Controls.SetChildIndex(Me.butNewLabel, 0)
        Me.Panel2.Controls.SetChildIndex(Me.butCancel, 0)
        Me.Panel2.Controls.SetChildIndex(Me.butNext, 0)
        '
        'butCancel
        '
        Me.butCancel.Location = New System.Drawing.Point(344, 312)
        Me.butCancel.Name = "butCancel"
        '
        'cmboLabelProducts
        '
        Me.cmboLabelProducts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmboLabelProducts.Location = New System.Drawing.Point(128, 102)
        Me.cmboLabelProducts.Name = "cmboLabelProducts"
        Me.cmboLabelProducts.Size = New System.Drawing.Size(216, 21)
        Me.cmboLabelProducts.TabIndex = 14
        '
        'lstLabelNames
        '
        Me.lstLabelNames.Location = New System.Drawing.Point(24, 160)
        Me.lstLabelNames.Name = "lstLabelNames"
        Me.lstLabelNames.ScrollAlwaysVisible = True
        Me.lstLabelNames.Size = New System.Drawing.Size(168, 134)
        Me.lstLabelNames.TabIndex = 13
        '
        'lblLabelNumber
        '
        Me.lblLabelNumber.Location = New System.Drawing.Point(24, 136)
        Me.lblLabelNumber.Name = "lblLabelNumber"
        Me.lblLabelNumber.Size = New System.Drawing.Size(88, 16)
        Me.lblLabelNumber.TabIndex = 12
        Me.lblLabelNumber.Text = "Label Number"
        '
        'butLabelStockDetails
        '
        Me.butLabelStockDetails.Location = New System.Drawing.Point(24, 312)
        Me.butLabelStockDetails.Name = "butLabelStockDetails"
        Me.butLabelStockDetails.Size = New System.Drawing.Size(64, 24)
        Me.butLabelStockDetails.TabIndex = 15
        Me.butLabelStockDetails.Text = "Details"
        '
        'lblManufacturer
        '
        Me.lblManufacturer.Location = New System.Drawing.Point(24, 104)
        Me.lblManufacturer.Name = "lblManufacturer"
        Me.lblManufacturer.Size = New System.Drawing.Size(88, 16)
        Me.lblManufacturer.TabIndex = 16
        Me.lblManufacturer.Text = "Label Products"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblLabelDescriptionValue)
        Me.GroupBox1.Controls.Add(Me.lblLabelDescription)
        Me.GroupBox1.Controls.Add(Me.lblPageSizeValue)
        Me.GroupBox1.Controls.Add(Me.lblWidthValue)
        Me.GroupBox1.Controls.Add(Me.lblHeightValue)
        Me.GroupBox1.Controls.Add(Me.lblTypeValue)
        Me.GroupBox1.Controls.Add(Me.lblPageSize)
        Me.GroupBox1.Controls.Add(Me.lblWidth)
        Me.GroupBox1.Controls.Add(Me.lblHeight)
        Me.GroupBox1.Controls.Add(Me.lblType)
        Me.GroupBox1.Location = New System.Drawing.Point(200, 152)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(216, 144)
        Me.GroupBox1.TabIndex = 17
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Label Info"
        '
        'lblLabelDescriptionValue
        '
        Me.lblLabelDescriptionValue.Location = New System.Drawing.Point(80, 16)
        Me.lblLabelDescriptionValue.Name = "lblLabelDescriptionValue"
        Me.lblLabelDescriptionValue.Size = New System.Drawing.Size(128, 16)
        Me.lblLabelDescriptionValue.TabIndex = 9
        Me.lblLabelDescriptionValue.Text = "Description Value"
        '
        'lblLabelDescription
        '
        Me.lblLabelDescription.Location = New System.Drawing.Point(8, 16)
        Me.lblLabelDescription.Name = "lblLabelDescription"
        Me.lblLabelDescription.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblLabelDescription.Size = New System.Drawing.Size(64, 16)
        Me.lblLabelDescription.TabIndex = 8
        Me.lblLabelDescription.Text = ":Description"
        '
        'lblPageSizeValue
        '
        Me.lblPageSizeValue.Location = New System.Drawing.Point(80, 112)
        Me.lblPageSizeValue.Name = "lblPageSizeValue"
        Me.lblPageSizeValue.Size = New System.Drawing.Size(128, 16)
        Me.lblPageSizeValue.TabIndex = 7
        Me.lblPageSizeValue.Text = "Page Size Value"
        '
        'lblWidthValue
        '
        Me.lblWidthValue.Location = New System.Drawing.Point(80, 88)
        Me.lblWidthValue.Name = "lblWidthValue"
        Me.lblWidthValue.Size = New System.Drawing.Size(128, 16)
        Me.lblWidthValue.TabIndex = 6
        Me.lblWidthValue.Text = "Width Value"
        '
        'lblHeightValue
        '
        Me.lblHeightValue.Location = New System.Drawing.Point(80, 64)
        Me.lblHeightValue.Name = "lblHeightValue"
        Me.lblHeightValue.Size = New System.Drawing.Size(128, 16)
        Me.lblHeightValue.TabIndex = 5
        Me.lblHeightValue.Text = "Height Value"
        '
        'lblTypeValue
        '
        Me.lblTypeValue.Location = New System.Drawing.Point(80, 40)
        Me.lblTypeValue.Name = "lblTypeValue"
        Me.lblTypeValue.Size = New System.Drawing.Size(128, 16)
        Me.lblTypeValue.TabIndex = 4
        Me.lblTypeValue.Text = "Type Value"
        '
        'lblPageSize
        '
        Me.lblPageSize.Location = New System.Drawing.Point(16, 112)
        Me.lblPageSize.Name = "lblPageSize"
        Me.lblPageSize.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblPageSize.Size = New System.Drawing.Size(60, 16)
        Me.lblPageSize.TabIndex = 3
        Me.lblPageSize.Text = ":Page Size"
        '
        'lblWidth
        '
        Me.lblWidth.Location = New System.Drawing.Point(24, 88)
        Me.lblWidth.Name = "lblWidth"
        Me.lblWidth.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblWidth.Size = New System.Drawing.Size(48, 16)
        Me.lblWidth.TabIndex = 2
        Me.lblWidth.Text = ":Width"
        '
        'lblHeight
        '
        Me.lblHeight.Location = New System.Drawing.Point(24, 64)
        Me.lblHeight.Name = "lblHeight"
        Me.lblHeight.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblHeight.Size = New System.Drawing.Size(48, 16)
        Me.lblHeight.TabIndex = 1
        Me.lblHeight.Text = ":Height"
        '
        'lblType
        '
        Me.lblType.Location = New System.Drawing.Point(24, 40)
        Me.lblType.Name = "lblType"
        Me.lblType.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblType.Size = New System.Drawing.Size(48, 16)
        Me.lblType.TabIndex = 0
        Me.lblType.Text = ":Layout"
        '
        'butNewLabel
        '
        Me.butNewLabel.Location = New System.Drawing.Point(104, 312)
        Me.butNewLabel.Name = "butNewLabel"
        Me.butNewLabel.Size = New System.Drawing.Size(72, 24)
        Me.butNewLabel.TabIndex = 18
        Me.butNewLabel.Text = "New Label"
        '
        'frmLabelCreationWizardLabelStockPicker
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(424, 350)
        Me.Name = "frmLabelCreationWizardLabelStockPicker"
        Me.WizardDescription = "Select the label stock you plan to use"
        Me.WizardName = "Label Stock Selection"
        Me.Panel2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private components As System.ComponentModel.IContainer
    Friend WithEvents lstLabelNames As System.Windows.Forms.ListBox
    Friend WithEvents cmboLabelProducts As System.Windows.Forms.ComboBox
    Friend WithEvents butNewLabel As System.Windows.Forms.Button
    Friend WithEvents butLabelStockDetails As System.Windows.Forms.Button
    Friend WithEvents lblHeightValue As System.Windows.Forms.Label
    Friend WithEvents lblLabelDescription As System.Windows.Forms.Label
    Friend WithEvents lblLabelDescriptionValue As System.Windows.Forms.Label
    Friend WithEvents lblLabelNumber As System.Windows.Forms.Label
    Friend WithEvents lblHeight As System.Windows.Forms.Label
    Friend WithEvents lblManufacturer As System.Windows.Forms.Label
    Friend WithEvents lblPageSize As System.Windows.Forms.Label
    Friend WithEvents lblPageSizeValue As System.Windows.Forms.Label
    Friend WithEvents lblType As System.Windows.Forms.Label
    Friend WithEvents lblTypeValue As System.Windows.Forms.Label
    Friend WithEvents lblWidth As System.Windows.Forms.Label
    Friend WithEvents lblWidthValue As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
End Class
