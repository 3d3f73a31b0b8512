Partial Public Class frmPrinterConfig
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents nbBottomMargin As Welbetor.Windows.Forms.NumberBox
    Friend WithEvents nbPrintableAreaVertical As Welbetor.Windows.Forms.NumberBox
    Friend WithEvents cmboPrinter As System.Windows.Forms.ComboBox
    Friend WithEvents PrintableArea As System.Windows.Forms.GroupBox
    Friend WithEvents gbMargins As System.Windows.Forms.GroupBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Protected WithEvents butCancel As System.Windows.Forms.Button
    Protected WithEvents butLoadFromPrinter As System.Windows.Forms.Button
    Friend WithEvents nbTopMargin As Welbetor.Windows.Forms.NumberBox
    Friend WithEvents gbPrinterSelection As System.Windows.Forms.GroupBox
    Friend WithEvents lblMariginBottom As System.Windows.Forms.Label
    Friend WithEvents lblPrintableAreaHorizontal As System.Windows.Forms.Label
    Friend WithEvents nbLeftMargin As Welbetor.Windows.Forms.NumberBox
    Friend WithEvents lblPrintableAreaHorizontalUnits As System.Windows.Forms.Label
    Friend WithEvents nbPrintableAreaHorizontal As Welbetor.Windows.Forms.NumberBox
    Friend WithEvents nbRightMargin As Welbetor.Windows.Forms.NumberBox
    Protected WithEvents butOK As System.Windows.Forms.Button
    Friend WithEvents lblMarginTopUnits As System.Windows.Forms.Label
    Friend WithEvents lblPrintableAreaVerticalUnits As System.Windows.Forms.Label
    Friend WithEvents lblMarginTop As System.Windows.Forms.Label
    Friend WithEvents lblMarginBottomUnits As System.Windows.Forms.Label
    Friend WithEvents lblMarginLeft As System.Windows.Forms.Label
    Friend WithEvents lblPrintableAreaVertical As System.Windows.Forms.Label
    Friend WithEvents lblMarginLeftUnits As System.Windows.Forms.Label
    Friend WithEvents lblMarginRightUnits As System.Windows.Forms.Label
    Friend WithEvents lblMarginRight As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Welbetor.BarcodeLabel.frmPrinterConfig))
        Me.gbPrinterSelection = New System.Windows.Forms.GroupBox
        Me.cmboPrinter = New System.Windows.Forms.ComboBox
        Me.gbMargins = New System.Windows.Forms.GroupBox
        Me.lblMarginRight = New System.Windows.Forms.Label
        Me.lblMariginBottom = New System.Windows.Forms.Label
        Me.nbBottomMargin = New Welbetor.Windows.Forms.NumberBox
        Me.nbTopMargin = New Welbetor.Windows.Forms.NumberBox
        Me.lblMarginLeftUnits = New System.Windows.Forms.Label
        Me.lblMarginRightUnits = New System.Windows.Forms.Label
        Me.lblMarginTopUnits = New System.Windows.Forms.Label
        Me.lblMarginBottomUnits = New System.Windows.Forms.Label
        Me.lblMarginLeft = New System.Windows.Forms.Label
        Me.lblMarginTop = New System.Windows.Forms.Label
        Me.nbLeftMargin = New Welbetor.Windows.Forms.NumberBox
        Me.nbRightMargin = New Welbetor.Windows.Forms.NumberBox
        Me.butOK = New System.Windows.Forms.Button
        Me.butCancel = New System.Windows.Forms.Button
        Me.butLoadFromPrinter = New System.Windows.Forms.Button
        Me.PrintableArea = New System.Windows.Forms.GroupBox
        Me.nbPrintableAreaVertical = New Welbetor.Windows.Forms.NumberBox
        Me.lblPrintableAreaHorizontalUnits = New System.Windows.Forms.Label
        Me.lblPrintableAreaVerticalUnits = New System.Windows.Forms.Label
        Me.lblPrintableAreaHorizontal = New System.Windows.Forms.Label
        Me.lblPrintableAreaVertical = New System.Windows.Forms.Label
        Me.nbPrintableAreaHorizontal = New Welbetor.Windows.Forms.NumberBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.gbPrinterSelection.SuspendLayout()
        Me.gbMargins.SuspendLayout()
        Me.PrintableArea.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbPrinterSelection
        '
        Me.gbPrinterSelection.Controls.Add(Me.cmboPrinter)
        Me.gbPrinterSelection.Location = New System.Drawing.Point(8, 8)
        Me.gbPrinterSelection.Name = "gbPrinterSelection"
        Me.gbPrinterSelection.Size = New System.Drawing.Size(384, 48)
        Me.gbPrinterSelection.TabIndex = 2
        Me.gbPrinterSelection.TabStop = False
        Me.gbPrinterSelection.Text = "Printer Selection"
        '
        'cmboPrinter
        '
        Me.cmboPrinter.Location = New System.Drawing.Point(8, 16)
        Me.cmboPrinter.Name = "cmboPrinter"
        Me.cmboPrinter.Size = New System.Drawing.Size(368, 21)
        Me.cmboPrinter.TabIndex = 1
        '
        'gbMargins
        '
        Me.gbMargins.Controls.Add(Me.lblMarginRight)
        Me.gbMargins.Controls.Add(Me.lblMariginBottom)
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
        Me.gbMargins.Location = New System.Drawing.Point(128, 104)
        Me.gbMargins.Name = "gbMargins"
        Me.gbMargins.Size = New System.Drawing.Size(264, 72)
        Me.gbMargins.TabIndex = 8
        Me.gbMargins.TabStop = False
        Me.gbMargins.Text = "Hard Margins (Max Printer Capabilities)"
        '
        'lblMarginRight
        '
        Me.lblMarginRight.Location = New System.Drawing.Point(8, 48)
        Me.lblMarginRight.Name = "lblMarginRight"
        Me.lblMarginRight.Size = New System.Drawing.Size(40, 16)
        Me.lblMarginRight.TabIndex = 64
        Me.lblMarginRight.Text = "Right"
        Me.ToolTip1.SetToolTip(Me.lblMarginRight, "To accomodate the right edge of paper")
        '
        'lblMariginBottom
        '
        Me.lblMariginBottom.Location = New System.Drawing.Point(136, 48)
        Me.lblMariginBottom.Name = "lblMariginBottom"
        Me.lblMariginBottom.Size = New System.Drawing.Size(40, 16)
        Me.lblMariginBottom.TabIndex = 65
        Me.lblMariginBottom.Text = "Bottom"
        '
        'nbBottomMargin
        '
        Me.nbBottomMargin.Location = New System.Drawing.Point(184, 40)
        Me.nbBottomMargin.Name = "nbBottomMargin"
        Me.nbBottomMargin.numberOfDecimalPlaces = 3
        Me.nbBottomMargin.positiveNumbersOnly = True
        Me.nbBottomMargin.Size = New System.Drawing.Size(40, 20)
        Me.nbBottomMargin.TabIndex = 14
        Me.ToolTip1.SetToolTip(Me.nbBottomMargin, "To accomodate the bottom edge of paper")
        '
        'nbTopMargin
        '
        Me.nbTopMargin.Location = New System.Drawing.Point(184, 16)
        Me.nbTopMargin.Name = "nbTopMargin"
        Me.nbTopMargin.numberOfDecimalPlaces = 3
        Me.nbTopMargin.positiveNumbersOnly = True
        Me.nbTopMargin.Size = New System.Drawing.Size(40, 20)
        Me.nbTopMargin.TabIndex = 12
        Me.ToolTip1.SetToolTip(Me.nbTopMargin, "To accomodate the top edge of paper")
        '
        'lblMarginLeftUnits
        '
        Me.lblMarginLeftUnits.Location = New System.Drawing.Point(104, 24)
        Me.lblMarginLeftUnits.Name = "lblMarginLeftUnits"
        Me.lblMarginLeftUnits.Size = New System.Drawing.Size(32, 16)
        Me.lblMarginLeftUnits.TabIndex = 61
        Me.lblMarginLeftUnits.Text = "units"
        '
        'lblMarginRightUnits
        '
        Me.lblMarginRightUnits.Location = New System.Drawing.Point(104, 48)
        Me.lblMarginRightUnits.Name = "lblMarginRightUnits"
        Me.lblMarginRightUnits.Size = New System.Drawing.Size(32, 16)
        Me.lblMarginRightUnits.TabIndex = 66
        Me.lblMarginRightUnits.Text = "units"
        '
        'lblMarginTopUnits
        '
        Me.lblMarginTopUnits.Location = New System.Drawing.Point(224, 24)
        Me.lblMarginTopUnits.Name = "lblMarginTopUnits"
        Me.lblMarginTopUnits.Size = New System.Drawing.Size(32, 16)
        Me.lblMarginTopUnits.TabIndex = 60
        Me.lblMarginTopUnits.Text = "units"
        '
        'lblMarginBottomUnits
        '
        Me.lblMarginBottomUnits.Location = New System.Drawing.Point(224, 48)
        Me.lblMarginBottomUnits.Name = "lblMarginBottomUnits"
        Me.lblMarginBottomUnits.Size = New System.Drawing.Size(32, 16)
        Me.lblMarginBottomUnits.TabIndex = 67
        Me.lblMarginBottomUnits.Text = "units"
        '
        'lblMarginLeft
        '
        Me.lblMarginLeft.Location = New System.Drawing.Point(8, 24)
        Me.lblMarginLeft.Name = "lblMarginLeft"
        Me.lblMarginLeft.Size = New System.Drawing.Size(32, 16)
        Me.lblMarginLeft.TabIndex = 59
        Me.lblMarginLeft.Text = "Left"
        '
        'lblMarginTop
        '
        Me.lblMarginTop.Location = New System.Drawing.Point(136, 24)
        Me.lblMarginTop.Name = "lblMarginTop"
        Me.lblMarginTop.Size = New System.Drawing.Size(32, 16)
        Me.lblMarginTop.TabIndex = 58
        Me.lblMarginTop.Text = "Top"
        '
        'nbLeftMargin
        '
        Me.nbLeftMargin.Location = New System.Drawing.Point(64, 16)
        Me.nbLeftMargin.Name = "nbLeftMargin"
        Me.nbLeftMargin.numberOfDecimalPlaces = 3
        Me.nbLeftMargin.positiveNumbersOnly = True
        Me.nbLeftMargin.Size = New System.Drawing.Size(40, 20)
        Me.nbLeftMargin.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.nbLeftMargin, "To accomodate the left edge of paper")
        '
        'nbRightMargin
        '
        Me.nbRightMargin.Location = New System.Drawing.Point(64, 40)
        Me.nbRightMargin.Name = "nbRightMargin"
        Me.nbRightMargin.numberOfDecimalPlaces = 3
        Me.nbRightMargin.positiveNumbersOnly = True
        Me.nbRightMargin.Size = New System.Drawing.Size(40, 20)
        Me.nbRightMargin.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.nbRightMargin, "To accomodate the right edge of paper")
        '
        'butOK
        '
        Me.butOK.Location = New System.Drawing.Point(248, 184)
        Me.butOK.Name = "butOK"
        Me.butOK.Size = New System.Drawing.Size(64, 24)
        Me.butOK.TabIndex = 11
        Me.butOK.Text = "OK"
        '
        'butCancel
        '
        Me.butCancel.Location = New System.Drawing.Point(320, 184)
        Me.butCancel.Name = "butCancel"
        Me.butCancel.Size = New System.Drawing.Size(64, 24)
        Me.butCancel.TabIndex = 12
        Me.butCancel.Text = "Cancel"
        '
        'butLoadFromPrinter
        '
        Me.butLoadFromPrinter.Location = New System.Drawing.Point(8, 96)
        Me.butLoadFromPrinter.Name = "butLoadFromPrinter"
        Me.butLoadFromPrinter.Size = New System.Drawing.Size(112, 32)
        Me.butLoadFromPrinter.TabIndex = 14
        Me.butLoadFromPrinter.Text = "Load Values from Printer"
        Me.ToolTip1.SetToolTip(Me.butLoadFromPrinter, "Load the default setting of the printer")
        '
        'PrintableArea
        '
        Me.PrintableArea.Controls.Add(Me.nbPrintableAreaVertical)
        Me.PrintableArea.Controls.Add(Me.lblPrintableAreaHorizontalUnits)
        Me.PrintableArea.Controls.Add(Me.lblPrintableAreaVerticalUnits)
        Me.PrintableArea.Controls.Add(Me.lblPrintableAreaHorizontal)
        Me.PrintableArea.Controls.Add(Me.lblPrintableAreaVertical)
        Me.PrintableArea.Controls.Add(Me.nbPrintableAreaHorizontal)
        Me.PrintableArea.Location = New System.Drawing.Point(128, 56)
        Me.PrintableArea.Name = "PrintableArea"
        Me.PrintableArea.Size = New System.Drawing.Size(264, 46)
        Me.PrintableArea.TabIndex = 16
        Me.PrintableArea.TabStop = False
        Me.PrintableArea.Text = "Max Paper Size"
        '
        'nbPrintableAreaVertical
        '
        Me.nbPrintableAreaVertical.Location = New System.Drawing.Point(184, 16)
        Me.nbPrintableAreaVertical.Name = "nbPrintableAreaVertical"
        Me.nbPrintableAreaVertical.numberOfDecimalPlaces = 3
        Me.nbPrintableAreaVertical.positiveNumbersOnly = True
        Me.nbPrintableAreaVertical.Size = New System.Drawing.Size(40, 20)
        Me.nbPrintableAreaVertical.TabIndex = 12
        Me.ToolTip1.SetToolTip(Me.nbPrintableAreaVertical, "The maximum supported height of the printer")
        '
        'lblPrintableAreaHorizontalUnits
        '
        Me.lblPrintableAreaHorizontalUnits.Location = New System.Drawing.Point(104, 24)
        Me.lblPrintableAreaHorizontalUnits.Name = "lblPrintableAreaHorizontalUnits"
        Me.lblPrintableAreaHorizontalUnits.Size = New System.Drawing.Size(32, 16)
        Me.lblPrintableAreaHorizontalUnits.TabIndex = 61
        Me.lblPrintableAreaHorizontalUnits.Text = "units"
        Me.ToolTip1.SetToolTip(Me.lblPrintableAreaHorizontalUnits, "The maximum supported width of the printer")
        '
        'lblPrintableAreaVerticalUnits
        '
        Me.lblPrintableAreaVerticalUnits.Location = New System.Drawing.Point(224, 24)
        Me.lblPrintableAreaVerticalUnits.Name = "lblPrintableAreaVerticalUnits"
        Me.lblPrintableAreaVerticalUnits.Size = New System.Drawing.Size(32, 16)
        Me.lblPrintableAreaVerticalUnits.TabIndex = 60
        Me.lblPrintableAreaVerticalUnits.Text = "units"
        Me.ToolTip1.SetToolTip(Me.lblPrintableAreaVerticalUnits, "The maximum supported height of the printer")
        '
        'lblPrintableAreaHorizontal
        '
        Me.lblPrintableAreaHorizontal.Location = New System.Drawing.Point(8, 24)
        Me.lblPrintableAreaHorizontal.Name = "lblPrintableAreaHorizontal"
        Me.lblPrintableAreaHorizontal.Size = New System.Drawing.Size(56, 16)
        Me.lblPrintableAreaHorizontal.TabIndex = 59
        Me.lblPrintableAreaHorizontal.Text = "Width"
        Me.ToolTip1.SetToolTip(Me.lblPrintableAreaHorizontal, "The maximum supported width of the printer")
        '
        'lblPrintableAreaVertical
        '
        Me.lblPrintableAreaVertical.Location = New System.Drawing.Point(136, 24)
        Me.lblPrintableAreaVertical.Name = "lblPrintableAreaVertical"
        Me.lblPrintableAreaVertical.Size = New System.Drawing.Size(80, 16)
        Me.lblPrintableAreaVertical.TabIndex = 58
        Me.lblPrintableAreaVertical.Text = "Height"
        Me.ToolTip1.SetToolTip(Me.lblPrintableAreaVertical, "The maximum supported height of the printer")
        '
        'nbPrintableAreaHorizontal
        '
        Me.nbPrintableAreaHorizontal.Location = New System.Drawing.Point(64, 16)
        Me.nbPrintableAreaHorizontal.Name = "nbPrintableAreaHorizontal"
        Me.nbPrintableAreaHorizontal.numberOfDecimalPlaces = 3
        Me.nbPrintableAreaHorizontal.positiveNumbersOnly = True
        Me.nbPrintableAreaHorizontal.Size = New System.Drawing.Size(40, 20)
        Me.nbPrintableAreaHorizontal.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.nbPrintableAreaHorizontal, "The maximum supported width of the printer")
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 1500
        '
        'frmPrinterConfig
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(392, 213)
        Me.Controls.Add(Me.PrintableArea)
        Me.Controls.Add(Me.butLoadFromPrinter)
        Me.Controls.Add(Me.butOK)
        Me.Controls.Add(Me.butCancel)
        Me.Controls.Add(Me.gbMargins)
        Me.Controls.Add(Me.gbPrinterSelection)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPrinterConfig"
        Me.Text = "Printer Details"
        Me.gbPrinterSelection.ResumeLayout(False)
        Me.gbMargins.ResumeLayout(False)
        Me.PrintableArea.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
