Partial Class AtomBarcode

    Protected WithEvents Barcode1 As Welbetor.Barcode.D1Barcode
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Barcode1 = New Welbetor.Barcode.D1Barcode(AtomBarcode.licensekey)
        Me.SuspendLayout()
        '
        'Barcode1
        '
        Me.Barcode1.BackColor = System.Drawing.Color.White
        Me.Barcode1.BarHeight = CType("1.000", Single)
        Me.Barcode1.CheckDigit = True
        Me.Barcode1.ShowCheckCaption = True
        Me.Barcode1.CodaBarStartChar = Welbetor.Barcode.enumCodaBarChar.cbaA
        Me.Barcode1.CodaBarEndChar = Welbetor.Barcode.enumCodaBarChar.cbaB
        Me.Barcode1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Barcode1.ForeColor = System.Drawing.Color.Black
        Me.Barcode1.Location = New System.Drawing.Point(0, 0)
        Me.Barcode1.Name = "Barcode1"
        Me.Barcode1.Wide2NarrowRatio = CType("3.0", Single)
        Me.Barcode1.Rotation = Welbetor.Barcode.enumRotation.R0
        Me.Barcode1.ShowCaption = True
        Me.Barcode1.Size = New System.Drawing.Size(116, 67)
        Me.Barcode1.BarType = Welbetor.Barcode.enumBarType._NULL
        Me.Barcode1.TabIndex = 0
        Me.Barcode1.UPCESystem = Welbetor.Barcode.enumUPCESystem.System1
        Me.Barcode1.Visible = False
        Me.Barcode1.NarrowBarWidth = CType("0.0305", Single)

        '
        'AtomBarcode
        '
        componentID = 1
        '
        'now the overall class
        '
        Me.Controls.Add(Barcode1)
        Me.Name = "AtomBarcode"
        Me.Size = New System.Drawing.Size(112, 64)
        Me.ToolTip1.SetToolTip(Me, "Barcode object")
        Me.ResumeLayout(False)

    End Sub

End Class
