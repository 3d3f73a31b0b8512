Option Strict Off
Option Explicit On 
Partial Class frmLabelCreationWizardNew
    Inherits Welbetor.BarcodeLabel.frmLabelCreationWizardTemplate

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'WARNING: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.rbCreateNewLabel = New System.Windows.Forms.RadioButton
        Me.rbOpenExistingLabel = New System.Windows.Forms.RadioButton
        Me.myHelpProvider1 = New Welbetor.BarcodeLabel.myHelpProvider
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.gbUnits = New System.Windows.Forms.GroupBox
        Me.rbUnitsCentimeters = New System.Windows.Forms.RadioButton
        Me.rbUnitsInches = New System.Windows.Forms.RadioButton
        Me.Panel2.SuspendLayout()
        Me.gbUnits.SuspendLayout()
        '
        'butCancel
        '
        Me.butCancel.Location = New System.Drawing.Point(394, 258)
        Me.butCancel.Name = "butCancel"
        Me.butCancel.Size = New System.Drawing.Size(84, 26)
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.gbUnits)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.GroupBox1)
        Me.Panel2.Controls.Add(Me.rbOpenExistingLabel)
        Me.Panel2.Controls.Add(Me.rbCreateNewLabel)
        Me.Panel2.Name = "Panel2"
        Me.myHelpProvider1.SetShowHelp(Me.Panel2, True)
        Me.Panel2.Size = New System.Drawing.Size(509, 431)
        Me.Panel2.Controls.SetChildIndex(Me.rbCreateNewLabel, 0)
        Me.Panel2.Controls.SetChildIndex(Me.rbOpenExistingLabel, 0)
        Me.Panel2.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.Panel2.Controls.SetChildIndex(Me.Label1, 0)
        Me.Panel2.Controls.SetChildIndex(Me.Label2, 0)
        Me.Panel2.Controls.SetChildIndex(Me.butCancel, 0)
        Me.Panel2.Controls.SetChildIndex(Me.butNext, 0)
        Me.Panel2.Controls.SetChildIndex(Me.gbUnits, 0)
        '
        'butNext
        '
        Me.butNext.Location = New System.Drawing.Point(298, 258)
        Me.butNext.Name = "butNext"
        Me.butNext.Size = New System.Drawing.Size(84, 26)
        '
        'rbCreateNewLabel
        '
        Me.rbCreateNewLabel.Checked = True
        Me.rbCreateNewLabel.Location = New System.Drawing.Point(38, 112)
        Me.rbCreateNewLabel.Name = "rbCreateNewLabel"
        Me.rbCreateNewLabel.Size = New System.Drawing.Size(231, 17)
        Me.rbCreateNewLabel.TabIndex = 11
        Me.rbCreateNewLabel.TabStop = True
        Me.rbCreateNewLabel.Text = "Create new document"
        '
        'rbOpenExistingLabel
        '
        Me.rbOpenExistingLabel.Location = New System.Drawing.Point(38, 146)
        Me.rbOpenExistingLabel.Name = "rbOpenExistingLabel"
        Me.rbOpenExistingLabel.Size = New System.Drawing.Size(231, 18)
        Me.rbOpenExistingLabel.TabIndex = 12
        Me.rbOpenExistingLabel.Text = "Open existing document"
        '
        'myHelpProvider1
        '
        Me.myHelpProvider1.HelpNamespace = "http://www.label-help.example/labelsoftware/LabelSoftwareManual.html"
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 1500
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(8, 64)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(472, 8)
        Me.GroupBox1.TabIndex = 13
        Me.GroupBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(368, 23)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Welcome to EvdeVan"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(24, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(200, 16)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Please select  an option below"
        '
        'gbUnits
        '
        Me.gbUnits.Controls.Add(Me.rbUnitsCentimeters)
        Me.gbUnits.Controls.Add(Me.rbUnitsInches)
        Me.gbUnits.Location = New System.Drawing.Point(6, 192)
        Me.gbUnits.Name = "gbUnits"
        Me.gbUnits.Size = New System.Drawing.Size(453, 46)
        Me.gbUnits.TabIndex = 17
        Me.gbUnits.TabStop = False
        Me.gbUnits.Text = "Calculate Units"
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
        'frmLabelCreationWizardNew
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(499, 292)
        Me.Name = "frmLabelCreationWizardNew"
        Me.WizardDescription = "Create a new label or open an existing label"
        Me.WizardName = "New Label Creation"
        Me.Panel2.ResumeLayout(False)
        Me.gbUnits.ResumeLayout(False)

    End Sub
    Friend WithEvents myHelpProvider1 As myHelpProvider
    Friend WithEvents rbCreateNewLabel As System.Windows.Forms.RadioButton
    Friend WithEvents rbOpenExistingLabel As System.Windows.Forms.RadioButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents gbUnits As System.Windows.Forms.GroupBox
    Friend WithEvents rbUnitsCentimeters As System.Windows.Forms.RadioButton
    Friend WithEvents rbUnitsInches As System.Windows.Forms.RadioButton

End Class
