Option Strict Off
Option Explicit On 
Partial Class frmLabelCreationWizardOptions
    Inherits Welbetor.BarcodeLabel.frmLabelCreationWizardTemplate

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'WARNING: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.gbUnits = New System.Windows.Forms.GroupBox
        Me.rbUnitsCentimeters = New System.Windows.Forms.RadioButton
        Me.rbUnitsInches = New System.Windows.Forms.RadioButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.rbLabelStockPredefined = New System.Windows.Forms.RadioButton
        Me.rbLabelStockCustom = New System.Windows.Forms.RadioButton
        Me.cmboPrinter = New System.Windows.Forms.ComboBox
        Me.gbPrinterSelection = New System.Windows.Forms.GroupBox
        Me.Panel2.SuspendLayout()
        Me.gbUnits.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.gbPrinterSelection.SuspendLayout()
        '
        'butCancel
        '
        Me.butCancel.Location = New System.Drawing.Point(484, 352)
        Me.butCancel.Name = "butCancel"
        Me.butCancel.Size = New System.Drawing.Size(92, 28)
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.GroupBox1)
        Me.Panel2.Controls.Add(Me.gbPrinterSelection)
        Me.Panel2.Controls.Add(Me.gbUnits)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(611, 394)
        '
        'butNext
        '
        Me.butNext.Location = New System.Drawing.Point(380, 352)
        Me.butNext.Name = "butNext"
        Me.butNext.Size = New System.Drawing.Size(93, 28)
        '
        'gbUnits
        '
        Me.gbUnits.Controls.Add(Me.rbUnitsCentimeters)
        Me.gbUnits.Controls.Add(Me.rbUnitsInches)
        Me.gbUnits.Location = New System.Drawing.Point(35, 288)
        Me.gbUnits.Name = "gbUnits"
        Me.gbUnits.Size = New System.Drawing.Size(518, 46)
        Me.gbUnits.TabIndex = 16
        Me.gbUnits.TabStop = False
        Me.gbUnits.Text = "Preferred Units"
        '
        'rbUnitsCentimeters
        '
        Me.rbUnitsCentimeters.Location = New System.Drawing.Point(288, 18)
        Me.rbUnitsCentimeters.Name = "rbUnitsCentimeters"
        Me.rbUnitsCentimeters.Size = New System.Drawing.Size(127, 19)
        Me.rbUnitsCentimeters.TabIndex = 17
        Me.rbUnitsCentimeters.Text = "Centimeters"
        '
        'rbUnitsInches
        '
        Me.rbUnitsInches.Checked = True
        Me.rbUnitsInches.Location = New System.Drawing.Point(92, 18)
        Me.rbUnitsInches.Name = "rbUnitsInches"
        Me.rbUnitsInches.Size = New System.Drawing.Size(126, 19)
        Me.rbUnitsInches.TabIndex = 16
        Me.rbUnitsInches.TabStop = True
        Me.rbUnitsInches.Text = "Inches"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbLabelStockPredefined)
        Me.GroupBox1.Controls.Add(Me.rbLabelStockCustom)
        Me.GroupBox1.Location = New System.Drawing.Point(35, 195)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(518, 74)
        Me.GroupBox1.TabIndex = 21
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Label Stock Type"
        '
        'rbLabelStockPredefined
        '
        Me.rbLabelStockPredefined.Location = New System.Drawing.Point(127, 46)
        Me.rbLabelStockPredefined.Name = "rbLabelStockPredefined"
        Me.rbLabelStockPredefined.Size = New System.Drawing.Size(253, 19)
        Me.rbLabelStockPredefined.TabIndex = 15
        Me.rbLabelStockPredefined.Text = "Pick Predefined Label Stock"
        '
        'rbLabelStockCustom
        '
        Me.rbLabelStockCustom.Checked = True
        Me.rbLabelStockCustom.Location = New System.Drawing.Point(127, 18)
        Me.rbLabelStockCustom.Name = "rbLabelStockCustom"
        Me.rbLabelStockCustom.Size = New System.Drawing.Size(231, 19)
        Me.rbLabelStockCustom.TabIndex = 14
        Me.rbLabelStockCustom.TabStop = True
        Me.rbLabelStockCustom.Text = "Define Custom Label Stock"
        '
        'cmboPrinter
        '
        Me.cmboPrinter.ItemHeight = 12
        Me.cmboPrinter.Location = New System.Drawing.Point(23, 28)
        Me.cmboPrinter.Name = "cmboPrinter"
        Me.cmboPrinter.Size = New System.Drawing.Size(473, 20)
        Me.cmboPrinter.TabIndex = 1
        '
        'gbPrinterSelection
        '
        Me.gbPrinterSelection.Controls.Add(Me.cmboPrinter)
        Me.gbPrinterSelection.Location = New System.Drawing.Point(35, 111)
        Me.gbPrinterSelection.Name = "gbPrinterSelection"
        Me.gbPrinterSelection.Size = New System.Drawing.Size(518, 66)
        Me.gbPrinterSelection.TabIndex = 20
        Me.gbPrinterSelection.TabStop = False
        Me.gbPrinterSelection.Text = "Printer Selection"
        '
        'frmLabelCreationWizardOptions
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(598, 394)
        Me.Name = "frmLabelCreationWizardOptions"
        Me.WizardDescription = "Select Printer, Label Stock Type, and desired units"
        Me.WizardName = "Label Options"
        Me.Panel2.ResumeLayout(False)
        Me.gbUnits.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.gbPrinterSelection.ResumeLayout(False)

    End Sub
    Friend WithEvents cmboPrinter As System.Windows.Forms.ComboBox
    Friend WithEvents gbPrinterSelection As System.Windows.Forms.GroupBox
    Friend WithEvents gbUnits As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbLabelStockCustom As System.Windows.Forms.RadioButton
    Friend WithEvents rbLabelStockPredefined As System.Windows.Forms.RadioButton
    Friend WithEvents rbUnitsCentimeters As System.Windows.Forms.RadioButton
    Friend WithEvents rbUnitsInches As System.Windows.Forms.RadioButton
End Class
