Imports Welbetor.Windows.Forms

Partial Class frmPropertyBaseComponent
    Inherits System.Windows.Forms.Form

    Protected WithEvents nbWidth As Welbetor.Windows.Forms.NumberBox
    Protected WithEvents nbTop As Welbetor.Windows.Forms.NumberBox
    Protected WithEvents lblHeight As System.Windows.Forms.Label
    Protected WithEvents nbHeight As Welbetor.Windows.Forms.NumberBox
    Protected WithEvents tpPosition As System.Windows.Forms.TabPage
    Protected WithEvents myHelpProvider1 As myHelpProvider
    Protected WithEvents butApply As System.Windows.Forms.Button
    Protected WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Protected WithEvents lblHeightUnits As System.Windows.Forms.Label
    Protected WithEvents lblWidthUnits As System.Windows.Forms.Label
    Protected WithEvents TabControl1 As System.Windows.Forms.TabControl
    Protected WithEvents lblTopUnits As System.Windows.Forms.Label
    Protected WithEvents cmbAngle As System.Windows.Forms.ComboBox
    Protected WithEvents lblTop As System.Windows.Forms.Label
    Protected WithEvents lblAngle As System.Windows.Forms.Label
    Protected WithEvents lblLeft As System.Windows.Forms.Label
    Protected WithEvents butCancel As System.Windows.Forms.Button
    Protected WithEvents butOK As System.Windows.Forms.Button
    Protected WithEvents lblLeftUnits As System.Windows.Forms.Label
    Protected WithEvents nbLeft As Welbetor.Windows.Forms.NumberBox
    Protected WithEvents lblWidth As System.Windows.Forms.Label
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tpPosition = New System.Windows.Forms.TabPage
        Me.lblHeight = New System.Windows.Forms.Label
        Me.lblWidth = New System.Windows.Forms.Label
        Me.lblHeightUnits = New System.Windows.Forms.Label
        Me.lblWidthUnits = New System.Windows.Forms.Label
        Me.nbHeight = New Welbetor.Windows.Forms.NumberBox
        Me.nbWidth = New Welbetor.Windows.Forms.NumberBox
        Me.nbTop = New Welbetor.Windows.Forms.NumberBox
        Me.nbLeft = New Welbetor.Windows.Forms.NumberBox
        Me.lblTopUnits = New System.Windows.Forms.Label
        Me.lblLeftUnits = New System.Windows.Forms.Label
        Me.lblAngle = New System.Windows.Forms.Label
        Me.cmbAngle = New System.Windows.Forms.ComboBox
        Me.lblTop = New System.Windows.Forms.Label
        Me.lblLeft = New System.Windows.Forms.Label
        Me.butOK = New System.Windows.Forms.Button
        Me.butCancel = New System.Windows.Forms.Button
        Me.butApply = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.tpPosition.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tpPosition)
        Me.TabControl1.Location = New System.Drawing.Point(10, 9)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(393, 255)
        Me.TabControl1.TabIndex = 1
        '
        'tpPosition
        '
        Me.tpPosition.Controls.Add(Me.lblHeight)
        Me.tpPosition.Controls.Add(Me.lblWidth)
        Me.tpPosition.Controls.Add(Me.lblHeightUnits)
        Me.tpPosition.Controls.Add(Me.lblWidthUnits)
        Me.tpPosition.Controls.Add(Me.nbHeight)
        Me.tpPosition.Controls.Add(Me.nbWidth)
        Me.tpPosition.Controls.Add(Me.nbTop)
        Me.tpPosition.Controls.Add(Me.nbLeft)
        Me.tpPosition.Controls.Add(Me.lblTopUnits)
        Me.tpPosition.Controls.Add(Me.lblLeftUnits)
        Me.tpPosition.Controls.Add(Me.lblAngle)
        Me.tpPosition.Controls.Add(Me.cmbAngle)
        Me.tpPosition.Controls.Add(Me.lblTop)
        Me.tpPosition.Controls.Add(Me.lblLeft)
        Me.tpPosition.Location = New System.Drawing.Point(4, 21)
        Me.tpPosition.Name = "tpPosition"
        Me.tpPosition.Size = New System.Drawing.Size(385, 230)
        Me.tpPosition.TabIndex = 0
        Me.tpPosition.Text = "Dimension"
        '
        'lblHeight
        '
        Me.lblHeight.Location = New System.Drawing.Point(48, 144)
        Me.lblHeight.Name = "lblHeight"
        Me.lblHeight.Size = New System.Drawing.Size(48, 16)
        Me.lblHeight.TabIndex = 17
        Me.lblHeight.Text = "Height"
        Me.lblHeight.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.lblHeight, "The height of the object")
        '
        'lblWidth
        '
        Me.lblWidth.Location = New System.Drawing.Point(56, 88)
        Me.lblWidth.Name = "lblWidth"
        Me.lblWidth.Size = New System.Drawing.Size(43, 18)
        Me.lblWidth.TabIndex = 16
        Me.lblWidth.Text = "Width"
        Me.lblWidth.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.lblWidth, "The width of the object")
        '
        'lblHeightUnits
        '
        Me.lblHeightUnits.Location = New System.Drawing.Point(232, 144)
        Me.lblHeightUnits.Name = "lblHeightUnits"
        Me.lblHeightUnits.Size = New System.Drawing.Size(35, 14)
        Me.lblHeightUnits.TabIndex = 15
        Me.lblHeightUnits.Text = "units"
        Me.ToolTip1.SetToolTip(Me.lblHeightUnits, "The height of the object")
        '
        'lblWidthUnits
        '
        Me.lblWidthUnits.Location = New System.Drawing.Point(232, 96)
        Me.lblWidthUnits.Name = "lblWidthUnits"
        Me.lblWidthUnits.Size = New System.Drawing.Size(48, 14)
        Me.lblWidthUnits.TabIndex = 14
        Me.lblWidthUnits.Text = "units"
        Me.ToolTip1.SetToolTip(Me.lblWidthUnits, "The width of the object")
        '
        'nbHeight
        '
        Me.nbHeight.Location = New System.Drawing.Point(104, 136)
        Me.nbHeight.Name = "nbHeight"
        Me.nbHeight.numberOfDecimalPlaces = 3
        Me.nbHeight.positiveNumbersOnly = False
        Me.nbHeight.Size = New System.Drawing.Size(111, 21)
        Me.nbHeight.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.nbHeight, "The height of the object")
        '
        'nbWidth
        '
        Me.nbWidth.Location = New System.Drawing.Point(104, 88)
        Me.nbWidth.Name = "nbWidth"
        Me.nbWidth.numberOfDecimalPlaces = 3
        Me.nbWidth.positiveNumbersOnly = False
        Me.nbWidth.Size = New System.Drawing.Size(112, 21)
        Me.nbWidth.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.nbWidth, "The width of the object")
        '
        'nbTop
        '
        Me.nbTop.Location = New System.Drawing.Point(104, 112)
        Me.nbTop.Name = "nbTop"
        Me.nbTop.numberOfDecimalPlaces = 3
        Me.nbTop.positiveNumbersOnly = False
        Me.nbTop.Size = New System.Drawing.Size(112, 21)
        Me.nbTop.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.nbTop, "The top  position of the object")
        '
        'nbLeft
        '
        Me.nbLeft.Location = New System.Drawing.Point(104, 64)
        Me.nbLeft.Name = "nbLeft"
        Me.nbLeft.numberOfDecimalPlaces = 3
        Me.nbLeft.positiveNumbersOnly = False
        Me.nbLeft.Size = New System.Drawing.Size(112, 21)
        Me.nbLeft.TabIndex = 0
        Me.nbLeft.TabStop = False
        Me.ToolTip1.SetToolTip(Me.nbLeft, "The left  position of the component")
        '
        'lblTopUnits
        '
        Me.lblTopUnits.Location = New System.Drawing.Point(232, 120)
        Me.lblTopUnits.Name = "lblTopUnits"
        Me.lblTopUnits.Size = New System.Drawing.Size(43, 14)
        Me.lblTopUnits.TabIndex = 8
        Me.lblTopUnits.Text = "units"
        Me.ToolTip1.SetToolTip(Me.lblTopUnits, "The top  position of the object")
        '
        'lblLeftUnits
        '
        Me.lblLeftUnits.Location = New System.Drawing.Point(232, 72)
        Me.lblLeftUnits.Name = "lblLeftUnits"
        Me.lblLeftUnits.Size = New System.Drawing.Size(43, 14)
        Me.lblLeftUnits.TabIndex = 7
        Me.lblLeftUnits.Text = "units"
        Me.ToolTip1.SetToolTip(Me.lblLeftUnits, "The left  position of the object")
        '
        'lblAngle
        '
        Me.lblAngle.Location = New System.Drawing.Point(64, 168)
        Me.lblAngle.Name = "lblAngle"
        Me.lblAngle.Size = New System.Drawing.Size(35, 18)
        Me.lblAngle.TabIndex = 6
        Me.lblAngle.Text = "Angle"
        Me.lblAngle.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.lblAngle, "The angle of the object")
        '
        'cmbAngle
        '
        Me.cmbAngle.Items.AddRange(New Object() {"0", "90", "180", "270"})
        Me.cmbAngle.Location = New System.Drawing.Point(104, 168)
        Me.cmbAngle.Name = "cmbAngle"
        Me.cmbAngle.Size = New System.Drawing.Size(112, 20)
        Me.cmbAngle.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.cmbAngle, "The angle of the component")
        '
        'lblTop
        '
        Me.lblTop.Location = New System.Drawing.Point(48, 120)
        Me.lblTop.Name = "lblTop"
        Me.lblTop.Size = New System.Drawing.Size(48, 17)
        Me.lblTop.TabIndex = 2
        Me.lblTop.Text = "Top"
        Me.lblTop.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.lblTop, "The top  position of the object")
        '
        'lblLeft
        '
        Me.lblLeft.Location = New System.Drawing.Point(56, 64)
        Me.lblLeft.Name = "lblLeft"
        Me.lblLeft.Size = New System.Drawing.Size(39, 18)
        Me.lblLeft.TabIndex = 1
        Me.lblLeft.Text = "Left"
        Me.lblLeft.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.lblLeft, "The left  position of the object")
        '
        'butOK
        '
        Me.butOK.Location = New System.Drawing.Point(160, 272)
        Me.butOK.Name = "butOK"
        Me.butOK.Size = New System.Drawing.Size(76, 25)
        Me.butOK.TabIndex = 2
        Me.butOK.Text = "OK"
        Me.ToolTip1.SetToolTip(Me.butOK, "Applies and Closes")
        '
        'butCancel
        '
        Me.butCancel.Location = New System.Drawing.Point(248, 272)
        Me.butCancel.Name = "butCancel"
        Me.butCancel.Size = New System.Drawing.Size(77, 25)
        Me.butCancel.TabIndex = 3
        Me.butCancel.Text = "Cancel"
        Me.ToolTip1.SetToolTip(Me.butCancel, "Cancels configuration changes")
        '
        'butApply
        '
        Me.butApply.Location = New System.Drawing.Point(328, 272)
        Me.butApply.Name = "butApply"
        Me.butApply.Size = New System.Drawing.Size(77, 25)
        Me.butApply.TabIndex = 4
        Me.butApply.Text = "Apply"
        Me.ToolTip1.SetToolTip(Me.butApply, "Applies configuration changes")
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 1500
        '
        'frmPropertyBaseComponent
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(422, 303)
        Me.Controls.Add(Me.butApply)
        Me.Controls.Add(Me.butCancel)
        Me.Controls.Add(Me.butOK)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPropertyBaseComponent"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SubComponent Properties"
        Me.TabControl1.ResumeLayout(False)
        Me.tpPosition.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
