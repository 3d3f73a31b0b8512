Partial Class DrawingPanel
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents HScrollBar1 As System.Windows.Forms.HScrollBar
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents rulerHorizontal As rulerControl
    Friend WithEvents rulerVertical As rulerControl
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents butRulerUnits As System.Windows.Forms.Button
    Friend WithEvents VScrollBar1 As System.Windows.Forms.VScrollBar

    'Required by the Windows Form Designer
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.rulerHorizontal = New Welbetor.BarcodeLabel.rulerControl()
        Me.rulerVertical = New Welbetor.BarcodeLabel.rulerControl()
        Me.butRulerUnits = New System.Windows.Forms.Button()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.VScrollBar1 = New System.Windows.Forms.VScrollBar()
        Me.HScrollBar1 = New System.Windows.Forms.HScrollBar()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'rulerHorizontal
        '
        Me.rulerHorizontal.BackColor = System.Drawing.Color.Silver
        Me.rulerHorizontal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rulerHorizontal.Location = New System.Drawing.Point(19, 0)
        Me.rulerHorizontal.Name = "rulerHorizontal"
        Me.rulerHorizontal.Orientation = Welbetor.BarcodeLabel.asrOrientationConstants.asrHorizontal
        Me.rulerHorizontal.RulerMode = Welbetor.BarcodeLabel.supportedUnits.cm
        Me.rulerHorizontal.Size = New System.Drawing.Size(416, 16)
        Me.rulerHorizontal.TabIndex = 0
        Me.rulerHorizontal.Zoom = 1.0!
        '
        'rulerVertical
        '
        Me.rulerVertical.BackColor = System.Drawing.Color.Silver
        Me.rulerVertical.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rulerVertical.Location = New System.Drawing.Point(1, 19)
        Me.rulerVertical.Name = "rulerVertical"
        Me.rulerVertical.Orientation = Welbetor.BarcodeLabel.asrOrientationConstants.asrVertical
        Me.rulerVertical.RulerMode = Welbetor.BarcodeLabel.supportedUnits.cm
        Me.rulerVertical.Size = New System.Drawing.Size(16, 168)
        Me.rulerVertical.TabIndex = 1
        Me.rulerVertical.Zoom = 1.0!
        '
        'butRulerUnits
        '
        Me.butRulerUnits.BackColor = System.Drawing.SystemColors.Control
        Me.butRulerUnits.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butRulerUnits.Location = New System.Drawing.Point(0, 0)
        Me.butRulerUnits.Name = "butRulerUnits"
        Me.butRulerUnits.Size = New System.Drawing.Size(18, 18)
        Me.butRulerUnits.TabIndex = 3
        Me.butRulerUnits.Text = "C"
        Me.ToolTip1.SetToolTip(Me.butRulerUnits, "Change Page dimensions between inches and centimeters")
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.FileName = "WelbetorLabelComponent1"
        '
        'VScrollBar1
        '
        Me.VScrollBar1.Location = New System.Drawing.Point(456, 24)
        Me.VScrollBar1.Name = "VScrollBar1"
        Me.VScrollBar1.Size = New System.Drawing.Size(16, 128)
        Me.VScrollBar1.TabIndex = 7
        '
        'HScrollBar1
        '
        Me.HScrollBar1.Location = New System.Drawing.Point(200, 200)
        Me.HScrollBar1.Name = "HScrollBar1"
        Me.HScrollBar1.Size = New System.Drawing.Size(128, 16)
        Me.HScrollBar1.TabIndex = 6
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 1500
        '
        'DrawingPanel
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.VScrollBar1)
        Me.Controls.Add(Me.HScrollBar1)
        Me.Controls.Add(Me.butRulerUnits)
        Me.Controls.Add(Me.rulerVertical)
        Me.Controls.Add(Me.rulerHorizontal)
        Me.Name = mNodeName
        Me.Size = New System.Drawing.Size(472, 216)
        Me.ResumeLayout(False)

    End Sub

End Class
