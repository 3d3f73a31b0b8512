Partial Public Class frmPrintOptions
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents butPrint As System.Windows.Forms.Button
    Friend WithEvents butCancel As System.Windows.Forms.Button
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents imglstSupportedOrderings As System.Windows.Forms.ImageList
    Friend WithEvents gbRange As System.Windows.Forms.GroupBox
    Friend WithEvents lblLastLabel As System.Windows.Forms.Label
    Friend WithEvents lblFirstLabel As System.Windows.Forms.Label
    Friend WithEvents nudLastLabel As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudFirstLabel As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudDuplicates As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblCopies As System.Windows.Forms.Label
    Friend WithEvents rbRange As System.Windows.Forms.RadioButton
    Friend WithEvents rbCurrent As System.Windows.Forms.RadioButton
    Friend WithEvents rbAll As System.Windows.Forms.RadioButton
    Friend WithEvents gbPrinterSelection As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblPrinterName As System.Windows.Forms.Label
    Friend WithEvents lblPaperType As System.Windows.Forms.Label
    Friend WithEvents cmboPrinter As System.Windows.Forms.ComboBox
    Friend WithEvents gbCopies As System.Windows.Forms.GroupBox
    Friend WithEvents ckCollate As System.Windows.Forms.CheckBox
    Friend WithEvents nudCopies As System.Windows.Forms.NumericUpDown
    Friend WithEvents gbOrdering As System.Windows.Forms.GroupBox
    Friend WithEvents rbVertical As System.Windows.Forms.RadioButton
    Friend WithEvents rbHorizontal As System.Windows.Forms.RadioButton
    Friend WithEvents butAdvanced As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ckUseSubsetOnFirstPageOnly As System.Windows.Forms.CheckBox
    Friend WithEvents gbAdvanced As System.Windows.Forms.GroupBox
    Friend WithEvents nudFirstLabelPositionToPrintOn As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLabelsToPrintPerPage As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLabelsToPrintPerPage As System.Windows.Forms.Label
    Friend WithEvents lblFirstLabelPositionToPrintOn As System.Windows.Forms.Label
    Friend WithEvents pbExample As System.Windows.Forms.PictureBox
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmPrintOptions))
        Me.butPrint = New System.Windows.Forms.Button
        Me.butCancel = New System.Windows.Forms.Button
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.imglstSupportedOrderings = New System.Windows.Forms.ImageList(Me.components)
        Me.gbRange = New System.Windows.Forms.GroupBox
        Me.lblLastLabel = New System.Windows.Forms.Label
        Me.lblFirstLabel = New System.Windows.Forms.Label
        Me.nudLastLabel = New System.Windows.Forms.NumericUpDown
        Me.nudFirstLabel = New System.Windows.Forms.NumericUpDown
        Me.nudDuplicates = New System.Windows.Forms.NumericUpDown
        Me.lblCopies = New System.Windows.Forms.Label
        Me.rbRange = New System.Windows.Forms.RadioButton
        Me.rbCurrent = New System.Windows.Forms.RadioButton
        Me.rbAll = New System.Windows.Forms.RadioButton
        Me.gbPrinterSelection = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblPrinterName = New System.Windows.Forms.Label
        Me.lblPaperType = New System.Windows.Forms.Label
        Me.cmboPrinter = New System.Windows.Forms.ComboBox
        Me.gbCopies = New System.Windows.Forms.GroupBox
        Me.ckCollate = New System.Windows.Forms.CheckBox
        Me.nudCopies = New System.Windows.Forms.NumericUpDown
        Me.gbOrdering = New System.Windows.Forms.GroupBox
        Me.rbVertical = New System.Windows.Forms.RadioButton
        Me.rbHorizontal = New System.Windows.Forms.RadioButton
        Me.butAdvanced = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ckUseSubsetOnFirstPageOnly = New System.Windows.Forms.CheckBox
        Me.gbAdvanced = New System.Windows.Forms.GroupBox
        Me.nudFirstLabelPositionToPrintOn = New System.Windows.Forms.NumericUpDown
        Me.nudLabelsToPrintPerPage = New System.Windows.Forms.NumericUpDown
        Me.lblLabelsToPrintPerPage = New System.Windows.Forms.Label
        Me.lblFirstLabelPositionToPrintOn = New System.Windows.Forms.Label
        Me.pbExample = New System.Windows.Forms.PictureBox
        Me.gbRange.SuspendLayout()
        CType(Me.nudLastLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFirstLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDuplicates, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbPrinterSelection.SuspendLayout()
        CType(Me.nudCopies, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbOrdering.SuspendLayout()
        Me.gbAdvanced.SuspendLayout()
        CType(Me.nudFirstLabelPositionToPrintOn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLabelsToPrintPerPage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'butPrint
        '
        Me.butPrint.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.butPrint.Location = New System.Drawing.Point(240, 208)
        Me.butPrint.Name = "butPrint"
        Me.butPrint.Size = New System.Drawing.Size(96, 24)
        Me.butPrint.TabIndex = 4
        Me.butPrint.Text = "Print Preview"
        '
        'butCancel
        '
        Me.butCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.butCancel.Location = New System.Drawing.Point(344, 208)
        Me.butCancel.Name = "butCancel"
        Me.butCancel.Size = New System.Drawing.Size(96, 24)
        Me.butCancel.TabIndex = 3
        Me.butCancel.Text = "Cancel"
        '
        'imglstSupportedOrderings
        '
        Me.imglstSupportedOrderings.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit
        Me.imglstSupportedOrderings.ImageSize = New System.Drawing.Size(100, 50)
        Me.imglstSupportedOrderings.ImageStream = CType(resources.GetObject("imglstSupportedOrderings.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imglstSupportedOrderings.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        '
        'gbRange
        '
        Me.gbRange.Controls.Add(Me.lblLastLabel)
        Me.gbRange.Controls.Add(Me.lblFirstLabel)
        Me.gbRange.Controls.Add(Me.nudLastLabel)
        Me.gbRange.Controls.Add(Me.nudFirstLabel)
        Me.gbRange.Controls.Add(Me.nudDuplicates)
        Me.gbRange.Controls.Add(Me.lblCopies)
        Me.gbRange.Location = New System.Drawing.Point(8, 96)
        Me.gbRange.Name = "gbRange"
        Me.gbRange.Size = New System.Drawing.Size(232, 104)
        Me.gbRange.TabIndex = 18
        Me.gbRange.TabStop = False
        Me.gbRange.Text = "Range"
        '
        'lblLastLabel
        '
        Me.lblLastLabel.Location = New System.Drawing.Point(16, 48)
        Me.lblLastLabel.Name = "lblLastLabel"
        Me.lblLastLabel.Size = New System.Drawing.Size(72, 24)
        Me.lblLastLabel.TabIndex = 15
        Me.lblLastLabel.Text = "End Label"
        '
        'lblFirstLabel
        '
        Me.lblFirstLabel.Location = New System.Drawing.Point(16, 24)
        Me.lblFirstLabel.Name = "lblFirstLabel"
        Me.lblFirstLabel.Size = New System.Drawing.Size(80, 24)
        Me.lblFirstLabel.TabIndex = 14
        Me.lblFirstLabel.Text = "First Label"
        '
        'nudLastLabel
        '
        Me.nudLastLabel.Location = New System.Drawing.Point(144, 48)
        Me.nudLastLabel.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.nudLastLabel.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLastLabel.Name = "nudLastLabel"
        Me.nudLastLabel.Size = New System.Drawing.Size(56, 21)
        Me.nudLastLabel.TabIndex = 13
        Me.nudLastLabel.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudFirstLabel
        '
        Me.nudFirstLabel.Location = New System.Drawing.Point(144, 24)
        Me.nudFirstLabel.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.nudFirstLabel.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudFirstLabel.Name = "nudFirstLabel"
        Me.nudFirstLabel.Size = New System.Drawing.Size(56, 21)
        Me.nudFirstLabel.TabIndex = 12
        Me.nudFirstLabel.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudDuplicates
        '
        Me.nudDuplicates.Location = New System.Drawing.Point(144, 72)
        Me.nudDuplicates.Name = "nudDuplicates"
        Me.nudDuplicates.Size = New System.Drawing.Size(56, 21)
        Me.nudDuplicates.TabIndex = 20
        '
        'lblCopies
        '
        Me.lblCopies.Location = New System.Drawing.Point(16, 72)
        Me.lblCopies.Name = "lblCopies"
        Me.lblCopies.Size = New System.Drawing.Size(128, 16)
        Me.lblCopies.TabIndex = 22
        Me.lblCopies.Text = "Copies of each Label"
        '
        'rbRange
        '
        Me.rbRange.Location = New System.Drawing.Point(128, 40)
        Me.rbRange.Name = "rbRange"
        Me.rbRange.Size = New System.Drawing.Size(64, 16)
        Me.rbRange.TabIndex = 18
        Me.rbRange.Text = "Range"
        Me.rbRange.Visible = False
        '
        'rbCurrent
        '
        Me.rbCurrent.Location = New System.Drawing.Point(96, 48)
        Me.rbCurrent.Name = "rbCurrent"
        Me.rbCurrent.Size = New System.Drawing.Size(136, 16)
        Me.rbCurrent.TabIndex = 17
        Me.rbCurrent.Text = "Currently Selected"
        '
        'rbAll
        '
        Me.rbAll.Location = New System.Drawing.Point(128, 16)
        Me.rbAll.Name = "rbAll"
        Me.rbAll.Size = New System.Drawing.Size(184, 16)
        Me.rbAll.TabIndex = 16
        Me.rbAll.Text = "All Rows from Data Source"
        Me.rbAll.Visible = False
        '
        'gbPrinterSelection
        '
        Me.gbPrinterSelection.Controls.Add(Me.Label1)
        Me.gbPrinterSelection.Controls.Add(Me.lblPrinterName)
        Me.gbPrinterSelection.Controls.Add(Me.lblPaperType)
        Me.gbPrinterSelection.Controls.Add(Me.cmboPrinter)
        Me.gbPrinterSelection.Location = New System.Drawing.Point(8, 16)
        Me.gbPrinterSelection.Name = "gbPrinterSelection"
        Me.gbPrinterSelection.Size = New System.Drawing.Size(440, 72)
        Me.gbPrinterSelection.TabIndex = 19
        Me.gbPrinterSelection.TabStop = False
        Me.gbPrinterSelection.Text = "Printer Selection"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label1.Size = New System.Drawing.Size(80, 16)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = ":Paper Size"
        '
        'lblPrinterName
        '
        Me.lblPrinterName.Location = New System.Drawing.Point(40, 24)
        Me.lblPrinterName.Name = "lblPrinterName"
        Me.lblPrinterName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblPrinterName.Size = New System.Drawing.Size(48, 16)
        Me.lblPrinterName.TabIndex = 10
        Me.lblPrinterName.Text = ":Name"
        '
        'lblPaperType
        '
        Me.lblPaperType.Location = New System.Drawing.Point(96, 48)
        Me.lblPaperType.Name = "lblPaperType"
        Me.lblPaperType.Size = New System.Drawing.Size(304, 16)
        Me.lblPaperType.TabIndex = 2
        Me.lblPaperType.Text = "lblPaperType"
        '
        'cmboPrinter
        '
        Me.cmboPrinter.Location = New System.Drawing.Point(96, 16)
        Me.cmboPrinter.Name = "cmboPrinter"
        Me.cmboPrinter.Size = New System.Drawing.Size(328, 23)
        Me.cmboPrinter.TabIndex = 1
        '
        'gbCopies
        '
        Me.gbCopies.Location = New System.Drawing.Point(64, 64)
        Me.gbCopies.Name = "gbCopies"
        Me.gbCopies.Size = New System.Drawing.Size(200, 88)
        Me.gbCopies.TabIndex = 23
        Me.gbCopies.TabStop = False
        Me.gbCopies.Text = "Copies of each Label"
        '
        'ckCollate
        '
        Me.ckCollate.Location = New System.Drawing.Point(96, 56)
        Me.ckCollate.Name = "ckCollate"
        Me.ckCollate.Size = New System.Drawing.Size(80, 16)
        Me.ckCollate.TabIndex = 24
        Me.ckCollate.Text = "Collate"
        '
        'nudCopies
        '
        Me.nudCopies.Location = New System.Drawing.Point(104, 16)
        Me.nudCopies.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudCopies.Name = "nudCopies"
        Me.nudCopies.Size = New System.Drawing.Size(40, 21)
        Me.nudCopies.TabIndex = 23
        Me.nudCopies.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'gbOrdering
        '
        Me.gbOrdering.Controls.Add(Me.rbVertical)
        Me.gbOrdering.Controls.Add(Me.rbHorizontal)
        Me.gbOrdering.Location = New System.Drawing.Point(248, 96)
        Me.gbOrdering.Name = "gbOrdering"
        Me.gbOrdering.Size = New System.Drawing.Size(200, 104)
        Me.gbOrdering.TabIndex = 24
        Me.gbOrdering.TabStop = False
        Me.gbOrdering.Text = "Direction"
        '
        'rbVertical
        '
        Me.rbVertical.Location = New System.Drawing.Point(24, 48)
        Me.rbVertical.Name = "rbVertical"
        Me.rbVertical.Size = New System.Drawing.Size(80, 16)
        Me.rbVertical.TabIndex = 1
        Me.rbVertical.Text = "Vertical"
        '
        'rbHorizontal
        '
        Me.rbHorizontal.Location = New System.Drawing.Point(24, 24)
        Me.rbHorizontal.Name = "rbHorizontal"
        Me.rbHorizontal.Size = New System.Drawing.Size(88, 16)
        Me.rbHorizontal.TabIndex = 0
        Me.rbHorizontal.Text = "Horizontal"
        '
        'butAdvanced
        '
        Me.butAdvanced.Location = New System.Drawing.Point(8, 280)
        Me.butAdvanced.Name = "butAdvanced"
        Me.butAdvanced.Size = New System.Drawing.Size(96, 24)
        Me.butAdvanced.TabIndex = 25
        Me.butAdvanced.Text = "Advanced >>"
        Me.ToolTip1.SetToolTip(Me.butAdvanced, "Defines a subset of label to print on")
        Me.butAdvanced.Visible = False
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 1500
        '
        'ckUseSubsetOnFirstPageOnly
        '
        Me.ckUseSubsetOnFirstPageOnly.Checked = True
        Me.ckUseSubsetOnFirstPageOnly.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckUseSubsetOnFirstPageOnly.Location = New System.Drawing.Point(12, 120)
        Me.ckUseSubsetOnFirstPageOnly.Name = "ckUseSubsetOnFirstPageOnly"
        Me.ckUseSubsetOnFirstPageOnly.Size = New System.Drawing.Size(192, 32)
        Me.ckUseSubsetOnFirstPageOnly.TabIndex = 69
        Me.ckUseSubsetOnFirstPageOnly.Text = "Use subset defined above on first page only"
        Me.ToolTip1.SetToolTip(Me.ckUseSubsetOnFirstPageOnly, "If checked all consecutive pages will assume a full label stock")
        '
        'gbAdvanced
        '
        Me.gbAdvanced.Controls.Add(Me.ckUseSubsetOnFirstPageOnly)
        Me.gbAdvanced.Controls.Add(Me.nudFirstLabelPositionToPrintOn)
        Me.gbAdvanced.Controls.Add(Me.nudLabelsToPrintPerPage)
        Me.gbAdvanced.Controls.Add(Me.lblLabelsToPrintPerPage)
        Me.gbAdvanced.Controls.Add(Me.lblFirstLabelPositionToPrintOn)
        Me.gbAdvanced.Controls.Add(Me.pbExample)
        Me.gbAdvanced.Controls.Add(Me.ckCollate)
        Me.gbAdvanced.Controls.Add(Me.nudCopies)
        Me.gbAdvanced.Controls.Add(Me.rbCurrent)
        Me.gbAdvanced.Controls.Add(Me.rbAll)
        Me.gbAdvanced.Controls.Add(Me.rbRange)
        Me.gbAdvanced.Controls.Add(Me.gbCopies)
        Me.gbAdvanced.Location = New System.Drawing.Point(16, 312)
        Me.gbAdvanced.Name = "gbAdvanced"
        Me.gbAdvanced.Size = New System.Drawing.Size(432, 184)
        Me.gbAdvanced.TabIndex = 64
        Me.gbAdvanced.TabStop = False
        Me.gbAdvanced.Text = "Advanced Printing Options"
        '
        'nudFirstLabelPositionToPrintOn
        '
        Me.nudFirstLabelPositionToPrintOn.Location = New System.Drawing.Point(204, 40)
        Me.nudFirstLabelPositionToPrintOn.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudFirstLabelPositionToPrintOn.Name = "nudFirstLabelPositionToPrintOn"
        Me.nudFirstLabelPositionToPrintOn.Size = New System.Drawing.Size(48, 21)
        Me.nudFirstLabelPositionToPrintOn.TabIndex = 65
        Me.nudFirstLabelPositionToPrintOn.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudLabelsToPrintPerPage
        '
        Me.nudLabelsToPrintPerPage.Location = New System.Drawing.Point(204, 72)
        Me.nudLabelsToPrintPerPage.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLabelsToPrintPerPage.Name = "nudLabelsToPrintPerPage"
        Me.nudLabelsToPrintPerPage.Size = New System.Drawing.Size(48, 21)
        Me.nudLabelsToPrintPerPage.TabIndex = 66
        Me.nudLabelsToPrintPerPage.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblLabelsToPrintPerPage
        '
        Me.lblLabelsToPrintPerPage.Location = New System.Drawing.Point(12, 72)
        Me.lblLabelsToPrintPerPage.Name = "lblLabelsToPrintPerPage"
        Me.lblLabelsToPrintPerPage.Size = New System.Drawing.Size(144, 16)
        Me.lblLabelsToPrintPerPage.TabIndex = 68
        Me.lblLabelsToPrintPerPage.Text = "Labels to Print per Page"
        '
        'lblFirstLabelPositionToPrintOn
        '
        Me.lblFirstLabelPositionToPrintOn.Location = New System.Drawing.Point(12, 40)
        Me.lblFirstLabelPositionToPrintOn.Name = "lblFirstLabelPositionToPrintOn"
        Me.lblFirstLabelPositionToPrintOn.Size = New System.Drawing.Size(176, 16)
        Me.lblFirstLabelPositionToPrintOn.TabIndex = 67
        Me.lblFirstLabelPositionToPrintOn.Text = "First Label Position to Print on"
        '
        'pbExample
        '
        Me.pbExample.BackColor = System.Drawing.Color.White
        Me.pbExample.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbExample.Location = New System.Drawing.Point(284, 16)
        Me.pbExample.Name = "pbExample"
        Me.pbExample.Size = New System.Drawing.Size(128, 160)
        Me.pbExample.TabIndex = 64
        Me.pbExample.TabStop = False
        '
        'frmPrintOptions
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(450, 239)
        Me.Controls.Add(Me.gbAdvanced)
        Me.Controls.Add(Me.butAdvanced)
        Me.Controls.Add(Me.gbOrdering)
        Me.Controls.Add(Me.gbPrinterSelection)
        Me.Controls.Add(Me.gbRange)
        Me.Controls.Add(Me.butCancel)
        Me.Controls.Add(Me.butPrint)
        Me.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(456, 520)
        Me.MinimizeBox = False
        Me.Name = "frmPrintOptions"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Print Setting"
        Me.gbRange.ResumeLayout(False)
        CType(Me.nudLastLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFirstLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDuplicates, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbPrinterSelection.ResumeLayout(False)
        CType(Me.nudCopies, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbOrdering.ResumeLayout(False)
        Me.gbAdvanced.ResumeLayout(False)
        CType(Me.nudFirstLabelPositionToPrintOn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLabelsToPrintPerPage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
