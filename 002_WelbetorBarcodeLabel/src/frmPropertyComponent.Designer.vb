Partial Class frmPropertyComponent
    Inherits frmPropertyBaseComponent

#Region " Windows Form Designer generated code "

    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents rbDatabase As System.Windows.Forms.RadioButton
    Friend WithEvents cmboColList As System.Windows.Forms.ComboBox
    Friend WithEvents lblPrefix As System.Windows.Forms.Label
    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid
    Friend WithEvents lblSuffix As System.Windows.Forms.Label
    Friend WithEvents rbConstant As System.Windows.Forms.RadioButton
    Friend WithEvents LinkedValue As System.Windows.Forms.GroupBox
    Friend WithEvents txSuffix As System.Windows.Forms.TextBox
    Friend WithEvents gbGlobalAppendValues As System.Windows.Forms.GroupBox
    Friend WithEvents txPrefix As System.Windows.Forms.TextBox
    Friend WithEvents tx_SV_StandardValue As System.Windows.Forms.TextBox
    Friend WithEvents tpValue As System.Windows.Forms.TabPage
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.gbGlobalAppendValues = New System.Windows.Forms.GroupBox()
        Me.lblSuffix = New System.Windows.Forms.Label()
        Me.txSuffix = New System.Windows.Forms.TextBox()
        Me.txPrefix = New System.Windows.Forms.TextBox()
        Me.lblPrefix = New System.Windows.Forms.Label()
        Me.tpValue = New System.Windows.Forms.TabPage()
        Me.rbDatabase = New System.Windows.Forms.RadioButton()
        Me.rbConstant = New System.Windows.Forms.RadioButton()
        Me.cmboColList = New System.Windows.Forms.ComboBox()
        Me.LinkedValue = New System.Windows.Forms.GroupBox()
        Me.DataGrid1 = New System.Windows.Forms.DataGrid()
        Me.tx_SV_StandardValue = New System.Windows.Forms.TextBox()
        Me.TabControl1.SuspendLayout()
        Me.gbGlobalAppendValues.SuspendLayout()
        Me.tpValue.SuspendLayout()
        Me.LinkedValue.SuspendLayout()
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'tpPosition
        '
        Me.tpPosition.Location = New System.Drawing.Point(4, 22)
        Me.tpPosition.Name = "tpPosition"
        Me.tpPosition.Size = New System.Drawing.Size(396, 251)
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tpValue)
        Me.TabControl1.ItemSize = New System.Drawing.Size(49, 18)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(404, 277)
        Me.TabControl1.Controls.SetChildIndex(Me.tpValue, 0)
        Me.TabControl1.Controls.SetChildIndex(Me.tpPosition, 0)
        '
        'cmbAngle
        '
        Me.cmbAngle.Name = "cmbAngle"
        Me.cmbAngle.Size = New System.Drawing.Size(112, 20)
        Me.ToolTip1.SetToolTip(Me.cmbAngle, "Setting angle of the component")
        '
        'nbWidth
        '
        Me.nbWidth.Name = "nbWidth"
        Me.ToolTip1.SetToolTip(Me.nbWidth, "Setting width of the component")
        '
        'nbTop
        '
        Me.nbTop.Name = "nbTop"
        Me.ToolTip1.SetToolTip(Me.nbTop, "Setting top  position of the component")
        '
        'nbHeight
        '
        Me.nbHeight.Name = "nbHeight"
        Me.ToolTip1.SetToolTip(Me.nbHeight, "Setting height of the component")
        '
        'lblTop
        '
        Me.lblTop.Name = "lblTop"
        Me.ToolTip1.SetToolTip(Me.lblTop, "Setting top  position of the component")
        '
        'lblWidthUnits
        '
        Me.lblWidthUnits.Name = "lblWidthUnits"
        Me.ToolTip1.SetToolTip(Me.lblWidthUnits, "The width of the object")
        '
        'butApply
        '
        Me.butApply.Location = New System.Drawing.Point(328, 292)
        Me.butApply.Name = "butApply"
        Me.ToolTip1.SetToolTip(Me.butApply, "Applies configuration changes")
        '
        'lblWidth
        '
        Me.lblWidth.Name = "lblWidth"
        Me.ToolTip1.SetToolTip(Me.lblWidth, "The width of the object")
        '
        'lblTopUnits
        '
        Me.lblTopUnits.Name = "lblTopUnits"
        Me.ToolTip1.SetToolTip(Me.lblTopUnits, "Setting top  position of the component")
        '
        'butCancel
        '
        Me.butCancel.Location = New System.Drawing.Point(248, 292)
        Me.butCancel.Name = "butCancel"
        '
        'butOK
        '
        Me.butOK.Location = New System.Drawing.Point(168, 292)
        Me.butOK.Name = "butOK"
        '
        'nbLeft
        '
        Me.nbLeft.Name = "nbLeft"
        '
        'lblLeft
        '
        Me.lblLeft.Name = "lblLeft"
        '
        'lblAngle
        '
        Me.lblAngle.Name = "lblAngle"
        Me.ToolTip1.SetToolTip(Me.lblAngle, "Setting angle of the component")
        '
        'lblHeight
        '
        Me.lblHeight.Name = "lblHeight"
        Me.ToolTip1.SetToolTip(Me.lblHeight, "Setting height of the component")
        '
        'lblHeightUnits
        '
        Me.lblHeightUnits.Name = "lblHeightUnits"
        Me.ToolTip1.SetToolTip(Me.lblHeightUnits, "Setting height of the component")
        '
        'lblLeftUnits
        '
        Me.lblLeftUnits.Name = "lblLeftUnits"
        Me.ToolTip1.SetToolTip(Me.lblLeftUnits, "Setting left  position of the component")
        '
        'gbGlobalAppendValues
        '
        Me.gbGlobalAppendValues.Controls.Add(Me.lblSuffix)
        Me.gbGlobalAppendValues.Controls.Add(Me.txSuffix)
        Me.gbGlobalAppendValues.Controls.Add(Me.txPrefix)
        Me.gbGlobalAppendValues.Controls.Add(Me.lblPrefix)
        Me.gbGlobalAppendValues.Location = New System.Drawing.Point(32, 184)
        Me.gbGlobalAppendValues.Name = "gbGlobalAppendValues"
        Me.gbGlobalAppendValues.Size = New System.Drawing.Size(336, 52)
        Me.gbGlobalAppendValues.TabIndex = 17
        Me.gbGlobalAppendValues.TabStop = False
        Me.gbGlobalAppendValues.Text = "Append Values"
        '
        'lblSuffix
        '
        Me.lblSuffix.Location = New System.Drawing.Point(173, 26)
        Me.lblSuffix.Name = "lblSuffix"
        Me.lblSuffix.Size = New System.Drawing.Size(48, 17)
        Me.lblSuffix.TabIndex = 8
        Me.lblSuffix.Text = "Suffix"
        Me.ToolTip1.SetToolTip(Me.lblSuffix, "Setting suffix to the  value")
        '
        'txSuffix
        '
        Me.txSuffix.Location = New System.Drawing.Point(221, 17)
        Me.txSuffix.Name = "txSuffix"
        Me.txSuffix.Size = New System.Drawing.Size(105, 21)
        Me.txSuffix.TabIndex = 7
        Me.txSuffix.Text = ""
        Me.ToolTip1.SetToolTip(Me.txSuffix, "Setting suffix to the  value")
        '
        'txPrefix
        '
        Me.txPrefix.Location = New System.Drawing.Point(58, 17)
        Me.txPrefix.Name = "txPrefix"
        Me.txPrefix.Size = New System.Drawing.Size(105, 21)
        Me.txPrefix.TabIndex = 5
        Me.txPrefix.Text = ""
        Me.ToolTip1.SetToolTip(Me.txPrefix, "Setting prefix to the  value")
        '
        'lblPrefix
        '
        Me.lblPrefix.Location = New System.Drawing.Point(10, 26)
        Me.lblPrefix.Name = "lblPrefix"
        Me.lblPrefix.Size = New System.Drawing.Size(48, 17)
        Me.lblPrefix.TabIndex = 6
        Me.lblPrefix.Text = "Prefix"
        Me.ToolTip1.SetToolTip(Me.lblPrefix, "Setting prefix to the  value")
        '
        'tpValue
        '
        Me.tpValue.Controls.Add(Me.rbDatabase)
        Me.tpValue.Controls.Add(Me.rbConstant)
        Me.tpValue.Controls.Add(Me.gbGlobalAppendValues)
        Me.tpValue.Controls.Add(Me.cmboColList)
        Me.tpValue.Controls.Add(Me.LinkedValue)
        Me.tpValue.Controls.Add(Me.tx_SV_StandardValue)
        Me.tpValue.Location = New System.Drawing.Point(4, 22)
        Me.tpValue.Name = "tpValue"
        Me.tpValue.Size = New System.Drawing.Size(396, 251)
        Me.tpValue.TabIndex = 1
        Me.tpValue.Text = "Data"
        '
        'rbDatabase
        '
        Me.rbDatabase.Location = New System.Drawing.Point(31, 48)
        Me.rbDatabase.Name = "rbDatabase"
        Me.rbDatabase.Size = New System.Drawing.Size(113, 24)
        Me.rbDatabase.TabIndex = 19
        Me.rbDatabase.Text = "From Datasheet"
        '
        'rbConstant
        '
        Me.rbConstant.Checked = True
        Me.rbConstant.Location = New System.Drawing.Point(32, 8)
        Me.rbConstant.Name = "rbConstant"
        Me.rbConstant.Size = New System.Drawing.Size(112, 24)
        Me.rbConstant.TabIndex = 18
        Me.rbConstant.TabStop = True
        Me.rbConstant.Text = "Constant Value"
        '
        'cmboColList
        '
        Me.cmboColList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmboColList.Enabled = False
        Me.cmboColList.Location = New System.Drawing.Point(152, 51)
        Me.cmboColList.Name = "cmboColList"
        Me.cmboColList.Size = New System.Drawing.Size(200, 20)
        Me.cmboColList.TabIndex = 3
        '
        'LinkedValue
        '
        Me.LinkedValue.Controls.Add(Me.DataGrid1)
        Me.LinkedValue.Location = New System.Drawing.Point(32, 72)
        Me.LinkedValue.Name = "LinkedValue"
        Me.LinkedValue.Size = New System.Drawing.Size(323, 84)
        Me.LinkedValue.TabIndex = 1
        Me.LinkedValue.TabStop = False
        Me.LinkedValue.Text = "Linked Value"
        '
        'DataGrid1
        '
        Me.DataGrid1.AllowSorting = False
        Me.DataGrid1.CaptionVisible = False
        Me.DataGrid1.DataMember = ""
        Me.DataGrid1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid1.Location = New System.Drawing.Point(19, 17)
        Me.DataGrid1.Name = "DataGrid1"
        Me.DataGrid1.ReadOnly = True
        Me.DataGrid1.RowHeadersVisible = False
        Me.DataGrid1.SelectionBackColor = System.Drawing.SystemColors.Control
        Me.DataGrid1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.DataGrid1.Size = New System.Drawing.Size(298, 61)
        Me.DataGrid1.TabIndex = 10
        '
        'tx_SV_StandardValue
        '
        Me.tx_SV_StandardValue.Location = New System.Drawing.Point(152, 8)
        Me.tx_SV_StandardValue.Multiline = True
        Me.tx_SV_StandardValue.Name = "tx_SV_StandardValue"
        Me.tx_SV_StandardValue.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tx_SV_StandardValue.Size = New System.Drawing.Size(200, 40)
        Me.tx_SV_StandardValue.TabIndex = 2
        Me.tx_SV_StandardValue.Text = ""
        Me.ToolTip1.SetToolTip(Me.tx_SV_StandardValue, "Constant Value")
        '
        'frmPropertyComponent
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(418, 327)
        Me.Name = "frmPropertyComponent"
        Me.Text = "Linked-SubComponent Properties"
        Me.TabControl1.ResumeLayout(False)
        Me.gbGlobalAppendValues.ResumeLayout(False)
        Me.tpValue.ResumeLayout(False)
        Me.LinkedValue.ResumeLayout(False)
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

#End Region

End Class
