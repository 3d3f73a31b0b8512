<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class AtomView
    Inherits System.Windows.Forms.UserControl

    Private components As System.ComponentModel.IContainer
    Friend WithEvents bldd As System.Windows.Forms.Label
    Friend WithEvents tlDD As System.Windows.Forms.Label
    Friend WithEvents ldd As System.Windows.Forms.Label
    Friend WithEvents tdd As System.Windows.Forms.Label
    Friend WithEvents trdd As System.Windows.Forms.Label
    Friend WithEvents bdd As System.Windows.Forms.Label
    Friend WithEvents rdd As System.Windows.Forms.Label
    Friend WithEvents brdd As System.Windows.Forms.Label
    Friend WithEvents propertiesMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents miOrderBringtoFront As System.Windows.Forms.MenuItem
    Friend WithEvents miOrderSendtoBack As System.Windows.Forms.MenuItem
    Friend WithEvents miAlign As System.Windows.Forms.MenuItem
    Friend WithEvents miAlignHorizontalTop As System.Windows.Forms.MenuItem
    Friend WithEvents miAlignHorizontalMiddle As System.Windows.Forms.MenuItem
    Friend WithEvents miAlignHorizontalBottom As System.Windows.Forms.MenuItem
    Friend WithEvents miAlignVerticalLeft As System.Windows.Forms.MenuItem
    Friend WithEvents miAlignVerticalMiddle As System.Windows.Forms.MenuItem
    Friend WithEvents miAlignVerticalRight As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents miCopy As System.Windows.Forms.MenuItem
    Friend WithEvents miPaste As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents miDelete As System.Windows.Forms.MenuItem
    Friend WithEvents miProperties As System.Windows.Forms.MenuItem
    Friend WithEvents startPoint As System.Windows.Forms.Label
    Friend WithEvents endPoint As System.Windows.Forms.Label
    Friend WithEvents AtomBase1 As AtomBase
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.bldd = New System.Windows.Forms.Label
        Me.tlDD = New System.Windows.Forms.Label
        Me.ldd = New System.Windows.Forms.Label
        Me.tdd = New System.Windows.Forms.Label
        Me.trdd = New System.Windows.Forms.Label
        Me.bdd = New System.Windows.Forms.Label
        Me.rdd = New System.Windows.Forms.Label
        Me.brdd = New System.Windows.Forms.Label
        Me.propertiesMenu = New System.Windows.Forms.ContextMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.miOrderBringtoFront = New System.Windows.Forms.MenuItem
        Me.miOrderSendtoBack = New System.Windows.Forms.MenuItem
        Me.miAlign = New System.Windows.Forms.MenuItem
        Me.miAlignHorizontalTop = New System.Windows.Forms.MenuItem
        Me.miAlignHorizontalMiddle = New System.Windows.Forms.MenuItem
        Me.miAlignHorizontalBottom = New System.Windows.Forms.MenuItem
        Me.miAlignVerticalLeft = New System.Windows.Forms.MenuItem
        Me.miAlignVerticalMiddle = New System.Windows.Forms.MenuItem
        Me.miAlignVerticalRight = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.miCopy = New System.Windows.Forms.MenuItem
        Me.miPaste = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.miDelete = New System.Windows.Forms.MenuItem
        Me.miProperties = New System.Windows.Forms.MenuItem
        Me.startPoint = New System.Windows.Forms.Label
        Me.endPoint = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'bldd
        '
        Me.bldd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.bldd.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.bldd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.bldd.CausesValidation = False
        Me.bldd.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.bldd.Location = New System.Drawing.Point(0, 70)
        Me.bldd.Name = "bldd"
        Me.bldd.Size = New System.Drawing.Size(7, 7)
        Me.bldd.TabIndex = 1
        '
        'tlDD
        '
        Me.tlDD.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.tlDD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tlDD.CausesValidation = False
        Me.tlDD.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.tlDD.Location = New System.Drawing.Point(0, 0)
        Me.tlDD.Name = "tlDD"
        Me.tlDD.Size = New System.Drawing.Size(7, 7)
        Me.tlDD.TabIndex = 2
        '
        'ldd
        '
        Me.ldd.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ldd.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ldd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ldd.CausesValidation = False
        Me.ldd.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.ldd.Location = New System.Drawing.Point(0, 34)
        Me.ldd.Name = "ldd"
        Me.ldd.Size = New System.Drawing.Size(7, 7)
        Me.ldd.TabIndex = 3
        '
        'tdd
        '
        Me.tdd.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.tdd.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.tdd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tdd.CausesValidation = False
        Me.tdd.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.tdd.Location = New System.Drawing.Point(44, 0)
        Me.tdd.Name = "tdd"
        Me.tdd.Size = New System.Drawing.Size(7, 7)
        Me.tdd.TabIndex = 4
        '
        'trdd
        '
        Me.trdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.trdd.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.trdd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.trdd.CausesValidation = False
        Me.trdd.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.trdd.Location = New System.Drawing.Point(89, 0)
        Me.trdd.Name = "trdd"
        Me.trdd.Size = New System.Drawing.Size(7, 7)
        Me.trdd.TabIndex = 5
        '
        'bdd
        '
        Me.bdd.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.bdd.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.bdd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.bdd.CausesValidation = False
        Me.bdd.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.bdd.Location = New System.Drawing.Point(44, 70)
        Me.bdd.Name = "bdd"
        Me.bdd.Size = New System.Drawing.Size(7, 7)
        Me.bdd.TabIndex = 6
        '
        'rdd
        '
        Me.rdd.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.rdd.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.rdd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.rdd.CausesValidation = False
        Me.rdd.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.rdd.Location = New System.Drawing.Point(89, 34)
        Me.rdd.Name = "rdd"
        Me.rdd.Size = New System.Drawing.Size(7, 7)
        Me.rdd.TabIndex = 8
        '
        'brdd
        '
        Me.brdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.brdd.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.brdd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.brdd.CausesValidation = False
        Me.brdd.Location = New System.Drawing.Point(89, 70)
        Me.brdd.Name = "brdd"
        Me.brdd.Size = New System.Drawing.Size(7, 7)
        Me.brdd.TabIndex = 9
        '
        'propertiesMenu
        '
        Me.propertiesMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.miCopy, Me.miPaste, Me.miDelete, Me.MenuItem7, Me.MenuItem1, Me.miAlign, Me.MenuItem2, Me.miProperties})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 4
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.miOrderBringtoFront, Me.miOrderSendtoBack})
        Me.MenuItem1.Text = "Arrange"
        '
        'miOrderBringtoFront
        '
        Me.miOrderBringtoFront.Index = 0
        Me.miOrderBringtoFront.Text = "Bring to Front"
        '
        'miOrderSendtoBack
        '
        Me.miOrderSendtoBack.Index = 1
        Me.miOrderSendtoBack.Text = "Send to Back"
        '
        'miAlign
        '
        Me.miAlign.Index = 5
        Me.miAlign.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.miAlignHorizontalTop, Me.miAlignHorizontalBottom, Me.miAlignHorizontalMiddle, Me.miAlignVerticalLeft, Me.miAlignVerticalRight, Me.miAlignVerticalMiddle})
        Me.miAlign.Text = "Align"
        '
        'miAlignHorizontalTop
        '
        Me.miAlignHorizontalTop.Index = 0
        Me.miAlignHorizontalTop.Text = "Align Top"
        '
        'miAlignHorizontalMiddle
        '
        Me.miAlignHorizontalMiddle.Index = 2
        Me.miAlignHorizontalMiddle.Text = "Align Horizontal Middle"
        '
        'miAlignHorizontalBottom
        '
        Me.miAlignHorizontalBottom.Index = 1
        Me.miAlignHorizontalBottom.Text = "Align Bottom"
        '
        'miAlignVerticalLeft
        '
        Me.miAlignVerticalLeft.Index = 3
        Me.miAlignVerticalLeft.Text = "Align Left"
        '
        'miAlignVerticalMiddle
        '
        Me.miAlignVerticalMiddle.Index = 5
        Me.miAlignVerticalMiddle.Text = "Align Vertical Middle"
        '
        'miAlignVerticalRight
        '
        Me.miAlignVerticalRight.Index = 4
        Me.miAlignVerticalRight.Text = "Align Right"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 3
        Me.MenuItem7.Text = "-"
        '
        'miCopy
        '
        Me.miCopy.Index = 0
        Me.miCopy.Text = "Copy"
        '
        'miPaste
        '
        Me.miPaste.Index = 1
        Me.miPaste.Text = "Paste"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 6
        Me.MenuItem2.Text = "-"
        '
        'miDelete
        '
        Me.miDelete.Index = 2
        Me.miDelete.Text = "&Delete"
        '
        'miProperties
        '
        Me.miProperties.Index = 7
        Me.miProperties.Text = "&Properties"
        '
        'startPoint
        '
        Me.startPoint.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.startPoint.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.startPoint.CausesValidation = False
        Me.startPoint.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.startPoint.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.startPoint.Location = New System.Drawing.Point(0, 0)
        Me.startPoint.Name = "startPoint"
        Me.startPoint.Size = New System.Drawing.Size(7, 7)
        Me.startPoint.TabIndex = 10
        Me.startPoint.Visible = False
        '
        'endPoint
        '
        Me.endPoint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.endPoint.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.endPoint.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.endPoint.CausesValidation = False
        Me.endPoint.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.endPoint.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.endPoint.Location = New System.Drawing.Point(89, 70)
        Me.endPoint.Name = "endPoint"
        Me.endPoint.Size = New System.Drawing.Size(7, 7)
        Me.endPoint.TabIndex = 11
        Me.endPoint.Visible = False
        '
        'AtomView
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ContextMenu = Me.propertiesMenu
        Me.Controls.Add(Me.endPoint)
        Me.Controls.Add(Me.startPoint)
        Me.Controls.Add(Me.tdd)
        Me.Controls.Add(Me.bdd)
        Me.Controls.Add(Me.rdd)
        Me.Controls.Add(Me.ldd)
        Me.Controls.Add(Me.tlDD)
        Me.Controls.Add(Me.trdd)
        Me.Controls.Add(Me.brdd)
        Me.Controls.Add(Me.bldd)
        Me.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Name = "AtomView"
        Me.Size = New System.Drawing.Size(96, 77)
        Me.ResumeLayout(False)

    End Sub

End Class
