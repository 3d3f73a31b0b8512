Partial Public Class frmBarcodeProperties
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmBarcodeProperties))
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tpPositionAndValue = New System.Windows.Forms.TabPage
        Me.cmbAngle = New System.Windows.Forms.ComboBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.nbLeft = New Welbetor.Windows.Forms.NumberBox
        Me.nbTop = New Welbetor.Windows.Forms.NumberBox
        Me.lblTopUnits = New System.Windows.Forms.Label
        Me.lblLeftUnits = New System.Windows.Forms.Label
        Me.lblAngle = New System.Windows.Forms.Label
        Me.lblTop = New System.Windows.Forms.Label
        Me.lblLeft = New System.Windows.Forms.Label
        Me.lblDataToEncode = New System.Windows.Forms.Label
        Me.txDataToEncode = New System.Windows.Forms.TextBox
        Me.tpDataMatrix = New System.Windows.Forms.TabPage
        Me.label10 = New System.Windows.Forms.Label
        Me.cboEncodingMode = New System.Windows.Forms.ComboBox
        Me.lblEncodingMode = New System.Windows.Forms.Label
        Me.lblPreferredFormat = New System.Windows.Forms.Label
        Me.cboPreferredFormat = New System.Windows.Forms.ComboBox
        Me.chkApplyTildeDM = New System.Windows.Forms.CheckBox
        Me.tpText = New System.Windows.Forms.TabPage
        Me.lblFontName = New System.Windows.Forms.Label
        Me.cmboFontNames = New System.Windows.Forms.ComboBox
        Me.cmboFontSize = New System.Windows.Forms.ComboBox
        Me.lblFontSize = New System.Windows.Forms.Label
        Me.tpSize = New System.Windows.Forms.TabPage
        Me.nudNarrowtoWideRatio = New System.Windows.Forms.NumericUpDown
        Me.lblBarCodeHeightUnits = New System.Windows.Forms.Label
        Me.lblBarWidthUnits = New System.Windows.Forms.Label
        Me.lblNarrowtoWide = New System.Windows.Forms.Label
        Me.lblBarWidth = New System.Windows.Forms.Label
        Me.lblBarCodeHeight = New System.Windows.Forms.Label
        Me.nbBarCodeHeight = New Welbetor.Windows.Forms.NumberBox
        Me.nbXdimension = New Welbetor.Windows.Forms.NumberBox
        Me.tpEncoding = New System.Windows.Forms.TabPage
        Me.lblSupplement = New System.Windows.Forms.Label
        Me.cmboSupplement = New System.Windows.Forms.ComboBox
        Me.ckShowText = New System.Windows.Forms.CheckBox
        Me.ckShowCheckDigit = New System.Windows.Forms.CheckBox
        Me.ckUseCheckDigit = New System.Windows.Forms.CheckBox
        Me.lblUPCE = New System.Windows.Forms.Label
        Me.lblBarCodeEndoding = New System.Windows.Forms.Label
        Me.cmboUPCE = New System.Windows.Forms.ComboBox
        Me.cmboEncoding = New System.Windows.Forms.ComboBox
        Me.tpColor = New System.Windows.Forms.TabPage
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.ckTransparent = New System.Windows.Forms.CheckBox
        Me.butBackgroundColor = New System.Windows.Forms.Button
        Me.butBarCodeColor = New System.Windows.Forms.Button
        Me.tpMaxicode = New System.Windows.Forms.TabPage
        Me.label11 = New System.Windows.Forms.Label
        Me.chkApplyTildeMX = New System.Windows.Forms.CheckBox
        Me.cboMXEncodingMode = New System.Windows.Forms.ComboBox
        Me.txtZipCode = New System.Windows.Forms.TextBox
        Me.label2 = New System.Windows.Forms.Label
        Me.txtServiceClass = New System.Windows.Forms.TextBox
        Me.lblServiceClass = New System.Windows.Forms.Label
        Me.txtCountryCode = New System.Windows.Forms.TextBox
        Me.lblCountryCode = New System.Windows.Forms.Label
        Me.lblMode = New System.Windows.Forms.Label
        Me.lblZipCode = New System.Windows.Forms.Label
        Me.tpBottomCaption = New System.Windows.Forms.TabPage
        Me.lblBottomCaptionSpaceUnit = New System.Windows.Forms.Label
        Me.cmdCaptionFontBottom = New System.Windows.Forms.Button
        Me.label3 = New System.Windows.Forms.Label
        Me.lblBottomCaptionColor = New System.Windows.Forms.Label
        Me.txtBottomCaption = New System.Windows.Forms.TextBox
        Me.txtBottomSpace = New System.Windows.Forms.TextBox
        Me.cmdSetBottomColor = New System.Windows.Forms.Button
        Me.cboBottomAlignment = New System.Windows.Forms.ComboBox
        Me.label5 = New System.Windows.Forms.Label
        Me.label6 = New System.Windows.Forms.Label
        Me.label7 = New System.Windows.Forms.Label
        Me.label8 = New System.Windows.Forms.Label
        Me.tpPDF417 = New System.Windows.Forms.TabPage
        Me.chkApplyTildePDF = New System.Windows.Forms.CheckBox
        Me.nbXtoYRatio = New Welbetor.Windows.Forms.NumberBox
        Me.nbECLevel = New Welbetor.Windows.Forms.NumberBox
        Me.nbPDFRows = New Welbetor.Windows.Forms.NumberBox
        Me.nbPDFColumns = New Welbetor.Windows.Forms.NumberBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblPDFColumns = New System.Windows.Forms.Label
        Me.lblXtoYRatio = New System.Windows.Forms.Label
        Me.chkTruncated = New System.Windows.Forms.CheckBox
        Me.cboPDFMode = New System.Windows.Forms.ComboBox
        Me.lblPDFMode = New System.Windows.Forms.Label
        Me.lblPDFRows = New System.Windows.Forms.Label
        Me.lblPDFEC = New System.Windows.Forms.Label
        Me.tpTopCaption = New System.Windows.Forms.TabPage
        Me.lblTopCaptionSpaceUnit = New System.Windows.Forms.Label
        Me.lblUpperCaptionColor = New System.Windows.Forms.Label
        Me.txtUpperCaption = New System.Windows.Forms.TextBox
        Me.cmdUpperCaptionFont = New System.Windows.Forms.Button
        Me.txtUpperSpace = New System.Windows.Forms.TextBox
        Me.cmdSetUpperColor = New System.Windows.Forms.Button
        Me.cboUpperAlignment = New System.Windows.Forms.ComboBox
        Me.lblUpperCaptionFont = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.tpRSSComposites = New System.Windows.Forms.TabPage
        Me.chkIncludeLinkageFlag = New System.Windows.Forms.CheckBox
        Me.chkIncludeAI = New System.Windows.Forms.CheckBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.txtCompositeData = New System.Windows.Forms.TextBox
        Me.tpRFID = New System.Windows.Forms.TabPage
        Me.cboPrinterLanguage = New System.Windows.Forms.ComboBox
        Me.label9 = New System.Windows.Forms.Label
        Me.chkApplyTildeRFID = New System.Windows.Forms.CheckBox
        Me.label4 = New System.Windows.Forms.Label
        Me.txtRFIDDataToEncode = New System.Windows.Forms.TextBox
        Me.tpMICR = New System.Windows.Forms.TabPage
        Me.nbCharacterHeight = New Welbetor.Windows.Forms.NumberBox
        Me.nbCharacterSpacing = New Welbetor.Windows.Forms.NumberBox
        Me.nbCharacterWidth = New Welbetor.Windows.Forms.NumberBox
        Me.cboIntensity = New System.Windows.Forms.ComboBox
        Me.lblPrintIntensity = New System.Windows.Forms.Label
        Me.lblCharacterWidth = New System.Windows.Forms.Label
        Me.lblCharacterSpacing = New System.Windows.Forms.Label
        Me.lblCharacterHeight = New System.Windows.Forms.Label
        Me.colorDialog1 = New System.Windows.Forms.ColorDialog
        Me.toolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.butApply = New System.Windows.Forms.Button
        Me.butCancel = New System.Windows.Forms.Button
        Me.butOK = New System.Windows.Forms.Button
        Me.fontDialog1 = New System.Windows.Forms.FontDialog
        Me.TabControl1.SuspendLayout()
        Me.tpPositionAndValue.SuspendLayout()
        Me.tpDataMatrix.SuspendLayout()
        Me.tpText.SuspendLayout()
        Me.tpSize.SuspendLayout()
        CType(Me.nudNarrowtoWideRatio, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpEncoding.SuspendLayout()
        Me.tpColor.SuspendLayout()
        Me.tpMaxicode.SuspendLayout()
        Me.tpBottomCaption.SuspendLayout()
        Me.tpPDF417.SuspendLayout()
        Me.tpTopCaption.SuspendLayout()
        Me.tpRSSComposites.SuspendLayout()
        Me.tpRFID.SuspendLayout()
        Me.tpMICR.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tpPositionAndValue)
        Me.TabControl1.Controls.Add(Me.tpDataMatrix)
        Me.TabControl1.Controls.Add(Me.tpText)
        Me.TabControl1.Controls.Add(Me.tpSize)
        Me.TabControl1.Controls.Add(Me.tpEncoding)
        Me.TabControl1.Controls.Add(Me.tpColor)
        Me.TabControl1.Controls.Add(Me.tpMaxicode)
        Me.TabControl1.Controls.Add(Me.tpBottomCaption)
        Me.TabControl1.Controls.Add(Me.tpPDF417)
        Me.TabControl1.Controls.Add(Me.tpTopCaption)
        Me.TabControl1.Controls.Add(Me.tpRSSComposites)
        Me.TabControl1.Controls.Add(Me.tpRFID)
        Me.TabControl1.Controls.Add(Me.tpMICR)
        Me.TabControl1.Location = New System.Drawing.Point(10, 9)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(393, 318)
        Me.TabControl1.TabIndex = 0
        '
        'tpPositionAndValue
        '
        Me.tpPositionAndValue.Controls.Add(Me.cmbAngle)
        Me.tpPositionAndValue.Controls.Add(Me.PictureBox1)
        Me.tpPositionAndValue.Controls.Add(Me.nbLeft)
        Me.tpPositionAndValue.Controls.Add(Me.nbTop)
        Me.tpPositionAndValue.Controls.Add(Me.lblTopUnits)
        Me.tpPositionAndValue.Controls.Add(Me.lblLeftUnits)
        Me.tpPositionAndValue.Controls.Add(Me.lblAngle)
        Me.tpPositionAndValue.Controls.Add(Me.lblTop)
        Me.tpPositionAndValue.Controls.Add(Me.lblLeft)
        Me.tpPositionAndValue.Controls.Add(Me.lblDataToEncode)
        Me.tpPositionAndValue.Controls.Add(Me.txDataToEncode)
        Me.tpPositionAndValue.Location = New System.Drawing.Point(4, 55)
        Me.tpPositionAndValue.Name = "tpPositionAndValue"
        Me.tpPositionAndValue.Size = New System.Drawing.Size(385, 259)
        Me.tpPositionAndValue.TabIndex = 0
        Me.tpPositionAndValue.Text = "Position/Value"
        '
        'cmbAngle
        '
        Me.cmbAngle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAngle.Items.AddRange(New Object() {"0", "90", "180", "270"})
        Me.cmbAngle.Location = New System.Drawing.Point(77, 172)
        Me.cmbAngle.Name = "cmbAngle"
        Me.cmbAngle.Size = New System.Drawing.Size(77, 20)
        Me.cmbAngle.TabIndex = 32
        Me.toolTip1.SetToolTip(Me.cmbAngle, "The angle of the barcode")
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.Location = New System.Drawing.Point(230, 134)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(125, 112)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 31
        Me.PictureBox1.TabStop = False
        '
        'nbLeft
        '
        Me.nbLeft.Location = New System.Drawing.Point(77, 103)
        Me.nbLeft.Name = "nbLeft"
        Me.nbLeft.numberOfDecimalPlaces = 3
        Me.nbLeft.positiveNumbersOnly = True
        Me.nbLeft.Size = New System.Drawing.Size(57, 21)
        Me.nbLeft.TabIndex = 21
        Me.nbLeft.TabStop = False
        Me.toolTip1.SetToolTip(Me.nbLeft, "The left most position of the barcode")
        '
        'nbTop
        '
        Me.nbTop.Location = New System.Drawing.Point(240, 103)
        Me.nbTop.Name = "nbTop"
        Me.nbTop.numberOfDecimalPlaces = 3
        Me.nbTop.positiveNumbersOnly = False
        Me.nbTop.Size = New System.Drawing.Size(58, 21)
        Me.nbTop.TabIndex = 22
        Me.toolTip1.SetToolTip(Me.nbTop, "The top most position of the barcode")
        '
        'lblTopUnits
        '
        Me.lblTopUnits.AutoSize = True
        Me.lblTopUnits.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTopUnits.ForeColor = System.Drawing.Color.Black
        Me.lblTopUnits.Location = New System.Drawing.Point(298, 111)
        Me.lblTopUnits.Name = "lblTopUnits"
        Me.lblTopUnits.Size = New System.Drawing.Size(27, 16)
        Me.lblTopUnits.TabIndex = 30
        Me.lblTopUnits.Text = "units"
        Me.lblTopUnits.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.toolTip1.SetToolTip(Me.lblTopUnits, "The top  position of the barcode")
        '
        'lblLeftUnits
        '
        Me.lblLeftUnits.AutoSize = True
        Me.lblLeftUnits.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLeftUnits.ForeColor = System.Drawing.Color.Black
        Me.lblLeftUnits.Location = New System.Drawing.Point(134, 111)
        Me.lblLeftUnits.Name = "lblLeftUnits"
        Me.lblLeftUnits.Size = New System.Drawing.Size(27, 16)
        Me.lblLeftUnits.TabIndex = 29
        Me.lblLeftUnits.Text = "units"
        Me.lblLeftUnits.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.toolTip1.SetToolTip(Me.lblLeftUnits, "The left most position of the barcode")
        '
        'lblAngle
        '
        Me.lblAngle.AutoSize = True
        Me.lblAngle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAngle.ForeColor = System.Drawing.Color.Black
        Me.lblAngle.Location = New System.Drawing.Point(26, 181)
        Me.lblAngle.Name = "lblAngle"
        Me.lblAngle.Size = New System.Drawing.Size(32, 16)
        Me.lblAngle.TabIndex = 28
        Me.lblAngle.Text = "Angle"
        Me.toolTip1.SetToolTip(Me.lblAngle, "The angle of the component")
        '
        'lblTop
        '
        Me.lblTop.AutoSize = True
        Me.lblTop.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTop.ForeColor = System.Drawing.Color.Black
        Me.lblTop.Location = New System.Drawing.Point(202, 111)
        Me.lblTop.Name = "lblTop"
        Me.lblTop.Size = New System.Drawing.Size(23, 16)
        Me.lblTop.TabIndex = 25
        Me.lblTop.Text = "Top"
        Me.lblTop.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.toolTip1.SetToolTip(Me.lblTop, "The top most position of the barcode")
        '
        'lblLeft
        '
        Me.lblLeft.AutoSize = True
        Me.lblLeft.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLeft.ForeColor = System.Drawing.Color.Black
        Me.lblLeft.Location = New System.Drawing.Point(38, 111)
        Me.lblLeft.Name = "lblLeft"
        Me.lblLeft.Size = New System.Drawing.Size(22, 16)
        Me.lblLeft.TabIndex = 23
        Me.lblLeft.Text = "Left"
        Me.lblLeft.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.toolTip1.SetToolTip(Me.lblLeft, "The left most position of the barcode")
        '
        'lblDataToEncode
        '
        Me.lblDataToEncode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDataToEncode.ForeColor = System.Drawing.Color.Black
        Me.lblDataToEncode.Location = New System.Drawing.Point(8, 16)
        Me.lblDataToEncode.Name = "lblDataToEncode"
        Me.lblDataToEncode.Size = New System.Drawing.Size(105, 15)
        Me.lblDataToEncode.TabIndex = 20
        Me.lblDataToEncode.Text = "Data To Encode"
        Me.lblDataToEncode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txDataToEncode
        '
        Me.txDataToEncode.AcceptsReturn = True
        Me.txDataToEncode.Location = New System.Drawing.Point(8, 37)
        Me.txDataToEncode.Multiline = True
        Me.txDataToEncode.Name = "txDataToEncode"
        Me.txDataToEncode.Size = New System.Drawing.Size(366, 21)
        Me.txDataToEncode.TabIndex = 19
        Me.txDataToEncode.Text = ""
        Me.toolTip1.SetToolTip(Me.txDataToEncode, "The value of the barcode")
        '
        'tpDataMatrix
        '
        Me.tpDataMatrix.Controls.Add(Me.label10)
        Me.tpDataMatrix.Controls.Add(Me.cboEncodingMode)
        Me.tpDataMatrix.Controls.Add(Me.lblEncodingMode)
        Me.tpDataMatrix.Controls.Add(Me.lblPreferredFormat)
        Me.tpDataMatrix.Controls.Add(Me.cboPreferredFormat)
        Me.tpDataMatrix.Controls.Add(Me.chkApplyTildeDM)
        Me.tpDataMatrix.Location = New System.Drawing.Point(4, 55)
        Me.tpDataMatrix.Name = "tpDataMatrix"
        Me.tpDataMatrix.Size = New System.Drawing.Size(385, 259)
        Me.tpDataMatrix.TabIndex = 8
        Me.tpDataMatrix.Text = "DataMatrix"
        '
        'label10
        '
        Me.label10.AutoSize = True
        Me.label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label10.ForeColor = System.Drawing.Color.Black
        Me.label10.Location = New System.Drawing.Point(66, 118)
        Me.label10.Name = "label10"
        Me.label10.Size = New System.Drawing.Size(60, 16)
        Me.label10.TabIndex = 24
        Me.label10.Text = "Apply Tilde"
        Me.label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboEncodingMode
        '
        Me.cboEncodingMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEncodingMode.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEncodingMode.ItemHeight = 15
        Me.cboEncodingMode.Items.AddRange(New Object() {"ASCII", "AUTO", "C40", "Text", "Base256"})
        Me.cboEncodingMode.Location = New System.Drawing.Point(221, 43)
        Me.cboEncodingMode.Name = "cboEncodingMode"
        Me.cboEncodingMode.Size = New System.Drawing.Size(96, 23)
        Me.cboEncodingMode.TabIndex = 21
        '
        'lblEncodingMode
        '
        Me.lblEncodingMode.AutoSize = True
        Me.lblEncodingMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEncodingMode.ForeColor = System.Drawing.Color.Black
        Me.lblEncodingMode.Location = New System.Drawing.Point(38, 54)
        Me.lblEncodingMode.Name = "lblEncodingMode"
        Me.lblEncodingMode.Size = New System.Drawing.Size(83, 16)
        Me.lblEncodingMode.TabIndex = 20
        Me.lblEncodingMode.Text = "Encoding Mode"
        Me.lblEncodingMode.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPreferredFormat
        '
        Me.lblPreferredFormat.AutoSize = True
        Me.lblPreferredFormat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPreferredFormat.ForeColor = System.Drawing.Color.Black
        Me.lblPreferredFormat.Location = New System.Drawing.Point(30, 183)
        Me.lblPreferredFormat.Name = "lblPreferredFormat"
        Me.lblPreferredFormat.Size = New System.Drawing.Size(90, 16)
        Me.lblPreferredFormat.TabIndex = 22
        Me.lblPreferredFormat.Text = "Preferred Format"
        Me.lblPreferredFormat.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboPreferredFormat
        '
        Me.cboPreferredFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPreferredFormat.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPreferredFormat.ItemHeight = 15
        Me.cboPreferredFormat.Items.AddRange(New Object() {"Auto", "C10X10", "C12X12", "C14X14", "C16X16", "C18X18", "C20X20", "C22X22", "C24X24", "C26X26", "C32X32", "C36X36", "C40X40", "C44X44", "C48X48", "C52X52", "C64X64", "C72X72", "C80X80", "C88X88", "C96X96", "C104X104", "C120X120", "C132X132", "C144X144", "C8X18", "C8X32", "C12X26", "C12X36", "C16X36", "C16X48"})
        Me.cboPreferredFormat.Location = New System.Drawing.Point(221, 172)
        Me.cboPreferredFormat.Name = "cboPreferredFormat"
        Me.cboPreferredFormat.Size = New System.Drawing.Size(96, 23)
        Me.cboPreferredFormat.TabIndex = 23
        '
        'chkApplyTildeDM
        '
        Me.chkApplyTildeDM.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkApplyTildeDM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkApplyTildeDM.ForeColor = System.Drawing.Color.Black
        Me.chkApplyTildeDM.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkApplyTildeDM.Location = New System.Drawing.Point(221, 113)
        Me.chkApplyTildeDM.Name = "chkApplyTildeDM"
        Me.chkApplyTildeDM.Size = New System.Drawing.Size(19, 25)
        Me.chkApplyTildeDM.TabIndex = 19
        Me.toolTip1.SetToolTip(Me.chkApplyTildeDM, "Setting  processing routines after the tilde character is encountered as described" & _
                " in the help file")
        '
        'tpText
        '
        Me.tpText.Controls.Add(Me.lblFontName)
        Me.tpText.Controls.Add(Me.cmboFontNames)
        Me.tpText.Controls.Add(Me.cmboFontSize)
        Me.tpText.Controls.Add(Me.lblFontSize)
        Me.tpText.Location = New System.Drawing.Point(4, 55)
        Me.tpText.Name = "tpText"
        Me.tpText.Size = New System.Drawing.Size(385, 259)
        Me.tpText.TabIndex = 3
        Me.tpText.Text = "Text"
        '
        'lblFontName
        '
        Me.lblFontName.AutoSize = True
        Me.lblFontName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.lblFontName.ForeColor = System.Drawing.Color.Black
        Me.lblFontName.Location = New System.Drawing.Point(21, 32)
        Me.lblFontName.Name = "lblFontName"
        Me.lblFontName.Size = New System.Drawing.Size(58, 16)
        Me.lblFontName.TabIndex = 37
        Me.lblFontName.Text = "Font Name"
        Me.toolTip1.SetToolTip(Me.lblFontName, "The font name of the human readable text")
        '
        'cmboFontNames
        '
        Me.cmboFontNames.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.cmboFontNames.Location = New System.Drawing.Point(21, 49)
        Me.cmboFontNames.Name = "cmboFontNames"
        Me.cmboFontNames.Size = New System.Drawing.Size(154, 133)
        Me.cmboFontNames.TabIndex = 36
        Me.toolTip1.SetToolTip(Me.cmboFontNames, "The font name of the human readable text")
        '
        'cmboFontSize
        '
        Me.cmboFontSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.cmboFontSize.Items.AddRange(New Object() {"8", "9", "10", "11", "12", "14", "16", "18", "20", "22", "24", "26", "28", "36", "48", "72"})
        Me.cmboFontSize.Location = New System.Drawing.Point(192, 50)
        Me.cmboFontSize.Name = "cmboFontSize"
        Me.cmboFontSize.Size = New System.Drawing.Size(153, 137)
        Me.cmboFontSize.TabIndex = 35
        Me.toolTip1.SetToolTip(Me.cmboFontSize, "The font size of the human readable text")
        '
        'lblFontSize
        '
        Me.lblFontSize.AutoSize = True
        Me.lblFontSize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.lblFontSize.ForeColor = System.Drawing.Color.Black
        Me.lblFontSize.Location = New System.Drawing.Point(192, 32)
        Me.lblFontSize.Name = "lblFontSize"
        Me.lblFontSize.Size = New System.Drawing.Size(75, 16)
        Me.lblFontSize.TabIndex = 30
        Me.lblFontSize.Text = "Text Font Size"
        Me.toolTip1.SetToolTip(Me.lblFontSize, "The font size of the human readable text")
        '
        'tpSize
        '
        Me.tpSize.Controls.Add(Me.nudNarrowtoWideRatio)
        Me.tpSize.Controls.Add(Me.lblBarCodeHeightUnits)
        Me.tpSize.Controls.Add(Me.lblBarWidthUnits)
        Me.tpSize.Controls.Add(Me.lblNarrowtoWide)
        Me.tpSize.Controls.Add(Me.lblBarWidth)
        Me.tpSize.Controls.Add(Me.lblBarCodeHeight)
        Me.tpSize.Controls.Add(Me.nbBarCodeHeight)
        Me.tpSize.Controls.Add(Me.nbXdimension)
        Me.tpSize.Location = New System.Drawing.Point(4, 55)
        Me.tpSize.Name = "tpSize"
        Me.tpSize.Size = New System.Drawing.Size(385, 259)
        Me.tpSize.TabIndex = 1
        Me.tpSize.Text = "Size"
        '
        'nudNarrowtoWideRatio
        '
        Me.nudNarrowtoWideRatio.DecimalPlaces = 1
        Me.nudNarrowtoWideRatio.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudNarrowtoWideRatio.Location = New System.Drawing.Point(184, 93)
        Me.nudNarrowtoWideRatio.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudNarrowtoWideRatio.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudNarrowtoWideRatio.Name = "nudNarrowtoWideRatio"
        Me.nudNarrowtoWideRatio.Size = New System.Drawing.Size(88, 21)
        Me.nudNarrowtoWideRatio.TabIndex = 35
        Me.toolTip1.SetToolTip(Me.nudNarrowtoWideRatio, "The ratio between the wide  and  narrow line")
        Me.nudNarrowtoWideRatio.Value = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudNarrowtoWideRatio.Visible = False
        '
        'lblBarCodeHeightUnits
        '
        Me.lblBarCodeHeightUnits.AutoSize = True
        Me.lblBarCodeHeightUnits.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBarCodeHeightUnits.ForeColor = System.Drawing.Color.Black
        Me.lblBarCodeHeightUnits.Location = New System.Drawing.Point(280, 24)
        Me.lblBarCodeHeightUnits.Name = "lblBarCodeHeightUnits"
        Me.lblBarCodeHeightUnits.Size = New System.Drawing.Size(28, 16)
        Me.lblBarCodeHeightUnits.TabIndex = 34
        Me.lblBarCodeHeightUnits.Text = "units"
        Me.lblBarCodeHeightUnits.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.toolTip1.SetToolTip(Me.lblBarCodeHeightUnits, "The height of the bars of the barcode")
        '
        'lblBarWidthUnits
        '
        Me.lblBarWidthUnits.AutoSize = True
        Me.lblBarWidthUnits.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBarWidthUnits.ForeColor = System.Drawing.Color.Black
        Me.lblBarWidthUnits.Location = New System.Drawing.Point(281, 59)
        Me.lblBarWidthUnits.Name = "lblBarWidthUnits"
        Me.lblBarWidthUnits.Size = New System.Drawing.Size(28, 16)
        Me.lblBarWidthUnits.TabIndex = 33
        Me.lblBarWidthUnits.Text = "units"
        Me.lblBarWidthUnits.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNarrowtoWide
        '
        Me.lblNarrowtoWide.AutoSize = True
        Me.lblNarrowtoWide.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNarrowtoWide.ForeColor = System.Drawing.Color.Black
        Me.lblNarrowtoWide.Location = New System.Drawing.Point(10, 97)
        Me.lblNarrowtoWide.Name = "lblNarrowtoWide"
        Me.lblNarrowtoWide.Size = New System.Drawing.Size(164, 16)
        Me.lblNarrowtoWide.TabIndex = 32
        Me.lblNarrowtoWide.Text = "Narrow Bars to Wide Bars Ratio"
        Me.lblNarrowtoWide.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.toolTip1.SetToolTip(Me.lblNarrowtoWide, "The ratio between the wide  and  narrow line")
        Me.lblNarrowtoWide.Visible = False
        '
        'lblBarWidth
        '
        Me.lblBarWidth.AutoSize = True
        Me.lblBarWidth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBarWidth.ForeColor = System.Drawing.Color.Black
        Me.lblBarWidth.Location = New System.Drawing.Point(54, 59)
        Me.lblBarWidth.Name = "lblBarWidth"
        Me.lblBarWidth.Size = New System.Drawing.Size(127, 16)
        Me.lblBarWidth.TabIndex = 31
        Me.lblBarWidth.Text = "Bar Width (X dimension)"
        Me.lblBarWidth.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBarCodeHeight
        '
        Me.lblBarCodeHeight.AutoSize = True
        Me.lblBarCodeHeight.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBarCodeHeight.ForeColor = System.Drawing.Color.Black
        Me.lblBarCodeHeight.Location = New System.Drawing.Point(97, 26)
        Me.lblBarCodeHeight.Name = "lblBarCodeHeight"
        Me.lblBarCodeHeight.Size = New System.Drawing.Size(82, 16)
        Me.lblBarCodeHeight.TabIndex = 30
        Me.lblBarCodeHeight.Text = "Barcode Height"
        Me.lblBarCodeHeight.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.toolTip1.SetToolTip(Me.lblBarCodeHeight, "The height of the bars of the barcode")
        '
        'nbBarCodeHeight
        '
        Me.nbBarCodeHeight.Location = New System.Drawing.Point(184, 20)
        Me.nbBarCodeHeight.Name = "nbBarCodeHeight"
        Me.nbBarCodeHeight.numberOfDecimalPlaces = 3
        Me.nbBarCodeHeight.positiveNumbersOnly = False
        Me.nbBarCodeHeight.Size = New System.Drawing.Size(87, 21)
        Me.nbBarCodeHeight.TabIndex = 38
        Me.toolTip1.SetToolTip(Me.nbBarCodeHeight, "The height of the bars of the barcode")
        '
        'nbXdimension
        '
        Me.nbXdimension.Location = New System.Drawing.Point(184, 57)
        Me.nbXdimension.Name = "nbXdimension"
        Me.nbXdimension.numberOfDecimalPlaces = 3
        Me.nbXdimension.positiveNumbersOnly = False
        Me.nbXdimension.Size = New System.Drawing.Size(87, 21)
        Me.nbXdimension.TabIndex = 39
        Me.toolTip1.SetToolTip(Me.nbXdimension, "The normal width of the narrowest bar line.")
        '
        'tpEncoding
        '
        Me.tpEncoding.Controls.Add(Me.lblSupplement)
        Me.tpEncoding.Controls.Add(Me.cmboSupplement)
        Me.tpEncoding.Controls.Add(Me.ckShowText)
        Me.tpEncoding.Controls.Add(Me.ckShowCheckDigit)
        Me.tpEncoding.Controls.Add(Me.ckUseCheckDigit)
        Me.tpEncoding.Controls.Add(Me.lblUPCE)
        Me.tpEncoding.Controls.Add(Me.lblBarCodeEndoding)
        Me.tpEncoding.Controls.Add(Me.cmboUPCE)
        Me.tpEncoding.Controls.Add(Me.cmboEncoding)
        Me.tpEncoding.Location = New System.Drawing.Point(4, 55)
        Me.tpEncoding.Name = "tpEncoding"
        Me.tpEncoding.Size = New System.Drawing.Size(385, 259)
        Me.tpEncoding.TabIndex = 2
        Me.tpEncoding.Text = "Encoding"
        '
        'lblSupplement
        '
        Me.lblSupplement.AutoSize = True
        Me.lblSupplement.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSupplement.ForeColor = System.Drawing.Color.Black
        Me.lblSupplement.Location = New System.Drawing.Point(58, 74)
        Me.lblSupplement.Name = "lblSupplement"
        Me.lblSupplement.Size = New System.Drawing.Size(92, 16)
        Me.lblSupplement.TabIndex = 38
        Me.lblSupplement.Text = "UPC Supplement"
        Me.lblSupplement.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblSupplement.Visible = False
        '
        'cmboSupplement
        '
        Me.cmboSupplement.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmboSupplement.ItemHeight = 12
        Me.cmboSupplement.Items.AddRange(New Object() {"None", "Supplement2", "Supplement5"})
        Me.cmboSupplement.Location = New System.Drawing.Point(166, 71)
        Me.cmboSupplement.Name = "cmboSupplement"
        Me.cmboSupplement.Size = New System.Drawing.Size(102, 20)
        Me.cmboSupplement.TabIndex = 37
        Me.toolTip1.SetToolTip(Me.cmboSupplement, "UPC-E numbering string")
        Me.cmboSupplement.Visible = False
        '
        'ckShowText
        '
        Me.ckShowText.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ckShowText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckShowText.ForeColor = System.Drawing.Color.Black
        Me.ckShowText.Location = New System.Drawing.Point(80, 138)
        Me.ckShowText.Name = "ckShowText"
        Me.ckShowText.Size = New System.Drawing.Size(100, 26)
        Me.ckShowText.TabIndex = 36
        Me.ckShowText.Text = "Show Text"
        Me.toolTip1.SetToolTip(Me.ckShowText, "Show check digit in text")
        '
        'ckShowCheckDigit
        '
        Me.ckShowCheckDigit.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ckShowCheckDigit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckShowCheckDigit.ForeColor = System.Drawing.Color.Black
        Me.ckShowCheckDigit.Location = New System.Drawing.Point(45, 178)
        Me.ckShowCheckDigit.Name = "ckShowCheckDigit"
        Me.ckShowCheckDigit.Size = New System.Drawing.Size(136, 26)
        Me.ckShowCheckDigit.TabIndex = 35
        Me.ckShowCheckDigit.Text = "Show Check Digit"
        Me.toolTip1.SetToolTip(Me.ckShowCheckDigit, "Show check digit in text")
        '
        'ckUseCheckDigit
        '
        Me.ckUseCheckDigit.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ckUseCheckDigit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckUseCheckDigit.ForeColor = System.Drawing.Color.Black
        Me.ckUseCheckDigit.Location = New System.Drawing.Point(24, 162)
        Me.ckUseCheckDigit.Name = "ckUseCheckDigit"
        Me.ckUseCheckDigit.Size = New System.Drawing.Size(156, 17)
        Me.ckUseCheckDigit.TabIndex = 19
        Me.ckUseCheckDigit.Text = "Use Check Digit"
        Me.ckUseCheckDigit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.toolTip1.SetToolTip(Me.ckUseCheckDigit, "Inserts a check digit character in the barcode")
        '
        'lblUPCE
        '
        Me.lblUPCE.AutoSize = True
        Me.lblUPCE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUPCE.ForeColor = System.Drawing.Color.Black
        Me.lblUPCE.Location = New System.Drawing.Point(58, 47)
        Me.lblUPCE.Name = "lblUPCE"
        Me.lblUPCE.Size = New System.Drawing.Size(76, 16)
        Me.lblUPCE.TabIndex = 15
        Me.lblUPCE.Text = "UPCE System"
        Me.lblUPCE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblUPCE.Visible = False
        '
        'lblBarCodeEndoding
        '
        Me.lblBarCodeEndoding.AutoSize = True
        Me.lblBarCodeEndoding.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBarCodeEndoding.ForeColor = System.Drawing.Color.Black
        Me.lblBarCodeEndoding.Location = New System.Drawing.Point(40, 23)
        Me.lblBarCodeEndoding.Name = "lblBarCodeEndoding"
        Me.lblBarCodeEndoding.Size = New System.Drawing.Size(97, 16)
        Me.lblBarCodeEndoding.TabIndex = 14
        Me.lblBarCodeEndoding.Text = "Barcode Encoding"
        Me.lblBarCodeEndoding.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.toolTip1.SetToolTip(Me.lblBarCodeEndoding, "Setting the barcode type(default value: Code 128)")
        '
        'cmboUPCE
        '
        Me.cmboUPCE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmboUPCE.ItemHeight = 12
        Me.cmboUPCE.Items.AddRange(New Object() {"0", "1"})
        Me.cmboUPCE.Location = New System.Drawing.Point(166, 44)
        Me.cmboUPCE.Name = "cmboUPCE"
        Me.cmboUPCE.Size = New System.Drawing.Size(104, 20)
        Me.cmboUPCE.TabIndex = 13
        Me.toolTip1.SetToolTip(Me.cmboUPCE, "UPC-E numbering system string.")
        Me.cmboUPCE.Visible = False
        '
        'cmboEncoding
        '
        Me.cmboEncoding.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmboEncoding.Location = New System.Drawing.Point(166, 17)
        Me.cmboEncoding.Name = "cmboEncoding"
        Me.cmboEncoding.Size = New System.Drawing.Size(192, 20)
        Me.cmboEncoding.TabIndex = 12
        Me.toolTip1.SetToolTip(Me.cmboEncoding, "Setting the barcode type(default value: Code 128)")
        '
        'tpColor
        '
        Me.tpColor.Controls.Add(Me.Label13)
        Me.tpColor.Controls.Add(Me.Label12)
        Me.tpColor.Controls.Add(Me.ckTransparent)
        Me.tpColor.Controls.Add(Me.butBackgroundColor)
        Me.tpColor.Controls.Add(Me.butBarCodeColor)
        Me.tpColor.Location = New System.Drawing.Point(4, 55)
        Me.tpColor.Name = "tpColor"
        Me.tpColor.Size = New System.Drawing.Size(385, 259)
        Me.tpColor.TabIndex = 4
        Me.tpColor.Text = "Color"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(79, 142)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(86, 23)
        Me.Label13.TabIndex = 9
        Me.Label13.Text = "Barcode Color"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(71, 95)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(112, 23)
        Me.Label12.TabIndex = 8
        Me.Label12.Text = "Background Color"
        '
        'ckTransparent
        '
        Me.ckTransparent.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckTransparent.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ckTransparent.Location = New System.Drawing.Point(134, 250)
        Me.ckTransparent.Name = "ckTransparent"
        Me.ckTransparent.Size = New System.Drawing.Size(116, 34)
        Me.ckTransparent.TabIndex = 7
        Me.ckTransparent.Text = "Transparent"
        Me.ckTransparent.Visible = False
        '
        'butBackgroundColor
        '
        Me.butBackgroundColor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butBackgroundColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butBackgroundColor.Location = New System.Drawing.Point(185, 88)
        Me.butBackgroundColor.Name = "butBackgroundColor"
        Me.butBackgroundColor.Size = New System.Drawing.Size(56, 34)
        Me.butBackgroundColor.TabIndex = 6
        Me.toolTip1.SetToolTip(Me.butBackgroundColor, "Setting  background color of the barcode")
        '
        'butBarCodeColor
        '
        Me.butBarCodeColor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butBarCodeColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butBarCodeColor.Location = New System.Drawing.Point(184, 136)
        Me.butBarCodeColor.Name = "butBarCodeColor"
        Me.butBarCodeColor.Size = New System.Drawing.Size(59, 35)
        Me.butBarCodeColor.TabIndex = 5
        Me.toolTip1.SetToolTip(Me.butBarCodeColor, "Setting the color of the barcode")
        '
        'tpMaxicode
        '
        Me.tpMaxicode.Controls.Add(Me.label11)
        Me.tpMaxicode.Controls.Add(Me.chkApplyTildeMX)
        Me.tpMaxicode.Controls.Add(Me.cboMXEncodingMode)
        Me.tpMaxicode.Controls.Add(Me.txtZipCode)
        Me.tpMaxicode.Controls.Add(Me.label2)
        Me.tpMaxicode.Controls.Add(Me.txtServiceClass)
        Me.tpMaxicode.Controls.Add(Me.lblServiceClass)
        Me.tpMaxicode.Controls.Add(Me.txtCountryCode)
        Me.tpMaxicode.Controls.Add(Me.lblCountryCode)
        Me.tpMaxicode.Controls.Add(Me.lblMode)
        Me.tpMaxicode.Controls.Add(Me.lblZipCode)
        Me.tpMaxicode.Location = New System.Drawing.Point(4, 55)
        Me.tpMaxicode.Name = "tpMaxicode"
        Me.tpMaxicode.Size = New System.Drawing.Size(385, 259)
        Me.tpMaxicode.TabIndex = 9
        Me.tpMaxicode.Text = "Maxicode"
        '
        'label11
        '
        Me.label11.AutoSize = True
        Me.label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label11.ForeColor = System.Drawing.Color.Black
        Me.label11.Location = New System.Drawing.Point(48, 65)
        Me.label11.Name = "label11"
        Me.label11.Size = New System.Drawing.Size(60, 16)
        Me.label11.TabIndex = 22
        Me.label11.Text = "Apply Tilde"
        Me.label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkApplyTildeMX
        '
        Me.chkApplyTildeMX.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkApplyTildeMX.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkApplyTildeMX.ForeColor = System.Drawing.Color.Black
        Me.chkApplyTildeMX.Location = New System.Drawing.Point(211, 61)
        Me.chkApplyTildeMX.Name = "chkApplyTildeMX"
        Me.chkApplyTildeMX.Size = New System.Drawing.Size(19, 20)
        Me.chkApplyTildeMX.TabIndex = 21
        Me.chkApplyTildeMX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboMXEncodingMode
        '
        Me.cboMXEncodingMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMXEncodingMode.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMXEncodingMode.Items.AddRange(New Object() {"Mode2", "Mode3", "Mode4", "Mode5", "Mode6"})
        Me.cboMXEncodingMode.Location = New System.Drawing.Point(214, 13)
        Me.cboMXEncodingMode.Name = "cboMXEncodingMode"
        Me.cboMXEncodingMode.Size = New System.Drawing.Size(86, 23)
        Me.cboMXEncodingMode.TabIndex = 20
        Me.toolTip1.SetToolTip(Me.cboMXEncodingMode, "The checking mode in the barcode")
        '
        'txtZipCode
        '
        Me.txtZipCode.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtZipCode.Location = New System.Drawing.Point(211, 211)
        Me.txtZipCode.Name = "txtZipCode"
        Me.txtZipCode.Size = New System.Drawing.Size(87, 20)
        Me.txtZipCode.TabIndex = 19
        Me.txtZipCode.Text = ""
        '
        'label2
        '
        Me.label2.AutoSize = True
        Me.label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label2.ForeColor = System.Drawing.Color.Black
        Me.label2.Location = New System.Drawing.Point(48, 24)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(83, 16)
        Me.label2.TabIndex = 16
        Me.label2.Text = "Encoding Mode"
        Me.label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtServiceClass
        '
        Me.txtServiceClass.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtServiceClass.Location = New System.Drawing.Point(211, 164)
        Me.txtServiceClass.Name = "txtServiceClass"
        Me.txtServiceClass.Size = New System.Drawing.Size(67, 20)
        Me.txtServiceClass.TabIndex = 15
        Me.txtServiceClass.Text = ""
        '
        'lblServiceClass
        '
        Me.lblServiceClass.AutoSize = True
        Me.lblServiceClass.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblServiceClass.ForeColor = System.Drawing.Color.Black
        Me.lblServiceClass.Location = New System.Drawing.Point(48, 168)
        Me.lblServiceClass.Name = "lblServiceClass"
        Me.lblServiceClass.Size = New System.Drawing.Size(73, 16)
        Me.lblServiceClass.TabIndex = 14
        Me.lblServiceClass.Text = "Service Class"
        Me.lblServiceClass.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCountryCode
        '
        Me.txtCountryCode.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCountryCode.Location = New System.Drawing.Point(211, 116)
        Me.txtCountryCode.Name = "txtCountryCode"
        Me.txtCountryCode.Size = New System.Drawing.Size(67, 20)
        Me.txtCountryCode.TabIndex = 13
        Me.txtCountryCode.Text = ""
        '
        'lblCountryCode
        '
        Me.lblCountryCode.AutoSize = True
        Me.lblCountryCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCountryCode.ForeColor = System.Drawing.Color.Black
        Me.lblCountryCode.Location = New System.Drawing.Point(48, 121)
        Me.lblCountryCode.Name = "lblCountryCode"
        Me.lblCountryCode.Size = New System.Drawing.Size(74, 16)
        Me.lblCountryCode.TabIndex = 12
        Me.lblCountryCode.Text = "Country Code"
        Me.lblCountryCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMode
        '
        Me.lblMode.AutoSize = True
        Me.lblMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMode.ForeColor = System.Drawing.Color.Black
        Me.lblMode.Location = New System.Drawing.Point(48, 95)
        Me.lblMode.Name = "lblMode"
        Me.lblMode.Size = New System.Drawing.Size(244, 16)
        Me.lblMode.TabIndex = 17
        Me.lblMode.Text = "The following are only used in modes 2 and 3:"
        Me.lblMode.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblZipCode
        '
        Me.lblZipCode.AutoSize = True
        Me.lblZipCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblZipCode.ForeColor = System.Drawing.Color.Black
        Me.lblZipCode.Location = New System.Drawing.Point(48, 215)
        Me.lblZipCode.Name = "lblZipCode"
        Me.lblZipCode.Size = New System.Drawing.Size(50, 16)
        Me.lblZipCode.TabIndex = 18
        Me.lblZipCode.Text = "Zip Code"
        Me.lblZipCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tpBottomCaption
        '
        Me.tpBottomCaption.Controls.Add(Me.lblBottomCaptionSpaceUnit)
        Me.tpBottomCaption.Controls.Add(Me.cmdCaptionFontBottom)
        Me.tpBottomCaption.Controls.Add(Me.label3)
        Me.tpBottomCaption.Controls.Add(Me.lblBottomCaptionColor)
        Me.tpBottomCaption.Controls.Add(Me.txtBottomCaption)
        Me.tpBottomCaption.Controls.Add(Me.txtBottomSpace)
        Me.tpBottomCaption.Controls.Add(Me.cmdSetBottomColor)
        Me.tpBottomCaption.Controls.Add(Me.cboBottomAlignment)
        Me.tpBottomCaption.Controls.Add(Me.label5)
        Me.tpBottomCaption.Controls.Add(Me.label6)
        Me.tpBottomCaption.Controls.Add(Me.label7)
        Me.tpBottomCaption.Controls.Add(Me.label8)
        Me.tpBottomCaption.Location = New System.Drawing.Point(4, 55)
        Me.tpBottomCaption.Name = "tpBottomCaption"
        Me.tpBottomCaption.Size = New System.Drawing.Size(385, 259)
        Me.tpBottomCaption.TabIndex = 6
        Me.tpBottomCaption.Text = "Bottom Caption"
        '
        'lblBottomCaptionSpaceUnit
        '
        Me.lblBottomCaptionSpaceUnit.AutoSize = True
        Me.lblBottomCaptionSpaceUnit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBottomCaptionSpaceUnit.ForeColor = System.Drawing.Color.Black
        Me.lblBottomCaptionSpaceUnit.Location = New System.Drawing.Point(336, 190)
        Me.lblBottomCaptionSpaceUnit.Name = "lblBottomCaptionSpaceUnit"
        Me.lblBottomCaptionSpaceUnit.Size = New System.Drawing.Size(19, 16)
        Me.lblBottomCaptionSpaceUnit.TabIndex = 32
        Me.lblBottomCaptionSpaceUnit.Text = "cm"
        '
        'cmdCaptionFontBottom
        '
        Me.cmdCaptionFontBottom.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCaptionFontBottom.ForeColor = System.Drawing.Color.Black
        Me.cmdCaptionFontBottom.Location = New System.Drawing.Point(288, 215)
        Me.cmdCaptionFontBottom.Name = "cmdCaptionFontBottom"
        Me.cmdCaptionFontBottom.Size = New System.Drawing.Size(48, 26)
        Me.cmdCaptionFontBottom.TabIndex = 31
        Me.cmdCaptionFontBottom.Text = "Set"
        '
        'label3
        '
        Me.label3.AutoSize = True
        Me.label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label3.ForeColor = System.Drawing.Color.Black
        Me.label3.Location = New System.Drawing.Point(38, 227)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(108, 16)
        Me.label3.TabIndex = 30
        Me.label3.Text = "Bottom Caption Font"
        '
        'lblBottomCaptionColor
        '
        Me.lblBottomCaptionColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblBottomCaptionColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBottomCaptionColor.Location = New System.Drawing.Point(240, 144)
        Me.lblBottomCaptionColor.Name = "lblBottomCaptionColor"
        Me.lblBottomCaptionColor.Size = New System.Drawing.Size(30, 18)
        Me.lblBottomCaptionColor.TabIndex = 26
        '
        'txtBottomCaption
        '
        Me.txtBottomCaption.AcceptsReturn = True
        Me.txtBottomCaption.AutoSize = False
        Me.txtBottomCaption.Location = New System.Drawing.Point(38, 43)
        Me.txtBottomCaption.Multiline = True
        Me.txtBottomCaption.Name = "txtBottomCaption"
        Me.txtBottomCaption.Size = New System.Drawing.Size(298, 43)
        Me.txtBottomCaption.TabIndex = 22
        Me.txtBottomCaption.Text = ""
        '
        'txtBottomSpace
        '
        Me.txtBottomSpace.Location = New System.Drawing.Point(298, 181)
        Me.txtBottomSpace.Name = "txtBottomSpace"
        Me.txtBottomSpace.Size = New System.Drawing.Size(38, 21)
        Me.txtBottomSpace.TabIndex = 29
        Me.txtBottomSpace.Text = ""
        '
        'cmdSetBottomColor
        '
        Me.cmdSetBottomColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSetBottomColor.ForeColor = System.Drawing.Color.Black
        Me.cmdSetBottomColor.Location = New System.Drawing.Point(288, 140)
        Me.cmdSetBottomColor.Name = "cmdSetBottomColor"
        Me.cmdSetBottomColor.Size = New System.Drawing.Size(48, 26)
        Me.cmdSetBottomColor.TabIndex = 27
        Me.cmdSetBottomColor.Text = "Set"
        '
        'cboBottomAlignment
        '
        Me.cboBottomAlignment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBottomAlignment.ItemHeight = 12
        Me.cboBottomAlignment.Items.AddRange(New Object() {"Left", "Center", "Right"})
        Me.cboBottomAlignment.Location = New System.Drawing.Point(259, 100)
        Me.cboBottomAlignment.Name = "cboBottomAlignment"
        Me.cboBottomAlignment.Size = New System.Drawing.Size(77, 20)
        Me.cboBottomAlignment.TabIndex = 24
        '
        'label5
        '
        Me.label5.AutoSize = True
        Me.label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label5.ForeColor = System.Drawing.Color.Black
        Me.label5.Location = New System.Drawing.Point(38, 190)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(117, 16)
        Me.label5.TabIndex = 28
        Me.label5.Text = "Bottom Caption Space"
        '
        'label6
        '
        Me.label6.AutoSize = True
        Me.label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label6.ForeColor = System.Drawing.Color.Black
        Me.label6.Location = New System.Drawing.Point(38, 152)
        Me.label6.Name = "label6"
        Me.label6.Size = New System.Drawing.Size(112, 16)
        Me.label6.TabIndex = 25
        Me.label6.Text = "Bottom Caption Color"
        '
        'label7
        '
        Me.label7.AutoSize = True
        Me.label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label7.ForeColor = System.Drawing.Color.Black
        Me.label7.Location = New System.Drawing.Point(38, 109)
        Me.label7.Name = "label7"
        Me.label7.Size = New System.Drawing.Size(136, 16)
        Me.label7.TabIndex = 23
        Me.label7.Text = "Bottom Caption Alignment"
        '
        'label8
        '
        Me.label8.AutoSize = True
        Me.label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label8.ForeColor = System.Drawing.Color.Black
        Me.label8.Location = New System.Drawing.Point(38, 26)
        Me.label8.Name = "label8"
        Me.label8.Size = New System.Drawing.Size(82, 16)
        Me.label8.TabIndex = 21
        Me.label8.Text = "Bottom Caption"
        '
        'tpPDF417
        '
        Me.tpPDF417.Controls.Add(Me.chkApplyTildePDF)
        Me.tpPDF417.Controls.Add(Me.nbXtoYRatio)
        Me.tpPDF417.Controls.Add(Me.nbECLevel)
        Me.tpPDF417.Controls.Add(Me.nbPDFRows)
        Me.tpPDF417.Controls.Add(Me.nbPDFColumns)
        Me.tpPDF417.Controls.Add(Me.Label1)
        Me.tpPDF417.Controls.Add(Me.lblPDFColumns)
        Me.tpPDF417.Controls.Add(Me.lblXtoYRatio)
        Me.tpPDF417.Controls.Add(Me.chkTruncated)
        Me.tpPDF417.Controls.Add(Me.cboPDFMode)
        Me.tpPDF417.Controls.Add(Me.lblPDFMode)
        Me.tpPDF417.Controls.Add(Me.lblPDFRows)
        Me.tpPDF417.Controls.Add(Me.lblPDFEC)
        Me.tpPDF417.Location = New System.Drawing.Point(4, 55)
        Me.tpPDF417.Name = "tpPDF417"
        Me.tpPDF417.Size = New System.Drawing.Size(385, 259)
        Me.tpPDF417.TabIndex = 7
        Me.tpPDF417.Text = "PDF417 Properties"
        Me.toolTip1.SetToolTip(Me.tpPDF417, "Place you cursor over the text for a detailed description of the property")
        '
        'chkApplyTildePDF
        '
        Me.chkApplyTildePDF.BackColor = System.Drawing.SystemColors.Control
        Me.chkApplyTildePDF.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkApplyTildePDF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkApplyTildePDF.ForeColor = System.Drawing.Color.Black
        Me.chkApplyTildePDF.Location = New System.Drawing.Point(48, 222)
        Me.chkApplyTildePDF.Name = "chkApplyTildePDF"
        Me.chkApplyTildePDF.Size = New System.Drawing.Size(134, 17)
        Me.chkApplyTildePDF.TabIndex = 39
        Me.chkApplyTildePDF.Text = "Apply Tilde"
        '
        'nbXtoYRatio
        '
        Me.nbXtoYRatio.Location = New System.Drawing.Point(166, 115)
        Me.nbXtoYRatio.Name = "nbXtoYRatio"
        Me.nbXtoYRatio.numberOfDecimalPlaces = 0
        Me.nbXtoYRatio.positiveNumbersOnly = True
        Me.nbXtoYRatio.Size = New System.Drawing.Size(48, 21)
        Me.nbXtoYRatio.TabIndex = 37
        '
        'nbECLevel
        '
        Me.nbECLevel.Location = New System.Drawing.Point(166, 80)
        Me.nbECLevel.Name = "nbECLevel"
        Me.nbECLevel.numberOfDecimalPlaces = 0
        Me.nbECLevel.positiveNumbersOnly = True
        Me.nbECLevel.Size = New System.Drawing.Size(48, 21)
        Me.nbECLevel.TabIndex = 36
        '
        'nbPDFRows
        '
        Me.nbPDFRows.Location = New System.Drawing.Point(166, 44)
        Me.nbPDFRows.Name = "nbPDFRows"
        Me.nbPDFRows.numberOfDecimalPlaces = 0
        Me.nbPDFRows.positiveNumbersOnly = True
        Me.nbPDFRows.Size = New System.Drawing.Size(48, 21)
        Me.nbPDFRows.TabIndex = 35
        '
        'nbPDFColumns
        '
        Me.nbPDFColumns.Location = New System.Drawing.Point(166, 9)
        Me.nbPDFColumns.Name = "nbPDFColumns"
        Me.nbPDFColumns.numberOfDecimalPlaces = 0
        Me.nbPDFColumns.positiveNumbersOnly = True
        Me.nbPDFColumns.Size = New System.Drawing.Size(48, 21)
        Me.nbPDFColumns.TabIndex = 34
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(250, 52)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(124, 34)
        Me.Label1.TabIndex = 33
        Me.Label1.Text = "* 0 indicates automatic mode for these fields"
        '
        'lblPDFColumns
        '
        Me.lblPDFColumns.AutoSize = True
        Me.lblPDFColumns.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPDFColumns.ForeColor = System.Drawing.Color.Black
        Me.lblPDFColumns.Location = New System.Drawing.Point(48, 13)
        Me.lblPDFColumns.Name = "lblPDFColumns"
        Me.lblPDFColumns.Size = New System.Drawing.Size(79, 16)
        Me.lblPDFColumns.TabIndex = 25
        Me.lblPDFColumns.Text = "PDF Columns*"
        Me.lblPDFColumns.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblXtoYRatio
        '
        Me.lblXtoYRatio.AutoSize = True
        Me.lblXtoYRatio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXtoYRatio.ForeColor = System.Drawing.Color.Black
        Me.lblXtoYRatio.Location = New System.Drawing.Point(48, 120)
        Me.lblXtoYRatio.Name = "lblXtoYRatio"
        Me.lblXtoYRatio.Size = New System.Drawing.Size(64, 16)
        Me.lblXtoYRatio.TabIndex = 21
        Me.lblXtoYRatio.Text = "X to Y Ratio"
        Me.lblXtoYRatio.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkTruncated
        '
        Me.chkTruncated.BackColor = System.Drawing.SystemColors.Control
        Me.chkTruncated.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkTruncated.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTruncated.ForeColor = System.Drawing.Color.Black
        Me.chkTruncated.Location = New System.Drawing.Point(48, 191)
        Me.chkTruncated.Name = "chkTruncated"
        Me.chkTruncated.Size = New System.Drawing.Size(134, 17)
        Me.chkTruncated.TabIndex = 32
        Me.chkTruncated.Text = "Truncated"
        '
        'cboPDFMode
        '
        Me.cboPDFMode.BackColor = System.Drawing.Color.White
        Me.cboPDFMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPDFMode.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPDFMode.Items.AddRange(New Object() {"Binary", "Text"})
        Me.cboPDFMode.Location = New System.Drawing.Point(166, 151)
        Me.cboPDFMode.Name = "cboPDFMode"
        Me.cboPDFMode.Size = New System.Drawing.Size(86, 24)
        Me.cboPDFMode.Sorted = True
        Me.cboPDFMode.TabIndex = 24
        '
        'lblPDFMode
        '
        Me.lblPDFMode.AutoSize = True
        Me.lblPDFMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPDFMode.ForeColor = System.Drawing.Color.Black
        Me.lblPDFMode.Location = New System.Drawing.Point(48, 157)
        Me.lblPDFMode.Name = "lblPDFMode"
        Me.lblPDFMode.Size = New System.Drawing.Size(58, 16)
        Me.lblPDFMode.TabIndex = 23
        Me.lblPDFMode.Text = "PDF Mode"
        Me.lblPDFMode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPDFRows
        '
        Me.lblPDFRows.AutoSize = True
        Me.lblPDFRows.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPDFRows.ForeColor = System.Drawing.Color.Black
        Me.lblPDFRows.Location = New System.Drawing.Point(48, 48)
        Me.lblPDFRows.Name = "lblPDFRows"
        Me.lblPDFRows.Size = New System.Drawing.Size(63, 16)
        Me.lblPDFRows.TabIndex = 27
        Me.lblPDFRows.Text = "PDF Rows*"
        Me.lblPDFRows.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPDFEC
        '
        Me.lblPDFEC.AutoSize = True
        Me.lblPDFEC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPDFEC.ForeColor = System.Drawing.Color.Black
        Me.lblPDFEC.Location = New System.Drawing.Point(48, 84)
        Me.lblPDFEC.Name = "lblPDFEC"
        Me.lblPDFEC.Size = New System.Drawing.Size(50, 16)
        Me.lblPDFEC.TabIndex = 29
        Me.lblPDFEC.Text = "PDF EC*"
        Me.lblPDFEC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tpTopCaption
        '
        Me.tpTopCaption.Controls.Add(Me.lblTopCaptionSpaceUnit)
        Me.tpTopCaption.Controls.Add(Me.lblUpperCaptionColor)
        Me.tpTopCaption.Controls.Add(Me.txtUpperCaption)
        Me.tpTopCaption.Controls.Add(Me.cmdUpperCaptionFont)
        Me.tpTopCaption.Controls.Add(Me.txtUpperSpace)
        Me.tpTopCaption.Controls.Add(Me.cmdSetUpperColor)
        Me.tpTopCaption.Controls.Add(Me.cboUpperAlignment)
        Me.tpTopCaption.Controls.Add(Me.lblUpperCaptionFont)
        Me.tpTopCaption.Controls.Add(Me.Label18)
        Me.tpTopCaption.Controls.Add(Me.Label17)
        Me.tpTopCaption.Controls.Add(Me.Label16)
        Me.tpTopCaption.Controls.Add(Me.Label15)
        Me.tpTopCaption.Location = New System.Drawing.Point(4, 55)
        Me.tpTopCaption.Name = "tpTopCaption"
        Me.tpTopCaption.Size = New System.Drawing.Size(385, 259)
        Me.tpTopCaption.TabIndex = 5
        Me.tpTopCaption.Text = "Top Caption"
        '
        'lblTopCaptionSpaceUnit
        '
        Me.lblTopCaptionSpaceUnit.AutoSize = True
        Me.lblTopCaptionSpaceUnit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTopCaptionSpaceUnit.ForeColor = System.Drawing.Color.Black
        Me.lblTopCaptionSpaceUnit.Location = New System.Drawing.Point(336, 188)
        Me.lblTopCaptionSpaceUnit.Name = "lblTopCaptionSpaceUnit"
        Me.lblTopCaptionSpaceUnit.Size = New System.Drawing.Size(19, 16)
        Me.lblTopCaptionSpaceUnit.TabIndex = 22
        Me.lblTopCaptionSpaceUnit.Text = "cm"
        '
        'lblUpperCaptionColor
        '
        Me.lblUpperCaptionColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblUpperCaptionColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUpperCaptionColor.Location = New System.Drawing.Point(240, 142)
        Me.lblUpperCaptionColor.Name = "lblUpperCaptionColor"
        Me.lblUpperCaptionColor.Size = New System.Drawing.Size(30, 17)
        Me.lblUpperCaptionColor.TabIndex = 16
        '
        'txtUpperCaption
        '
        Me.txtUpperCaption.AcceptsReturn = True
        Me.txtUpperCaption.AutoSize = False
        Me.txtUpperCaption.Location = New System.Drawing.Point(38, 43)
        Me.txtUpperCaption.Multiline = True
        Me.txtUpperCaption.Name = "txtUpperCaption"
        Me.txtUpperCaption.Size = New System.Drawing.Size(298, 43)
        Me.txtUpperCaption.TabIndex = 12
        Me.txtUpperCaption.Text = ""
        '
        'cmdUpperCaptionFont
        '
        Me.cmdUpperCaptionFont.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.cmdUpperCaptionFont.ForeColor = System.Drawing.Color.Black
        Me.cmdUpperCaptionFont.Location = New System.Drawing.Point(288, 215)
        Me.cmdUpperCaptionFont.Name = "cmdUpperCaptionFont"
        Me.cmdUpperCaptionFont.Size = New System.Drawing.Size(48, 26)
        Me.cmdUpperCaptionFont.TabIndex = 21
        Me.cmdUpperCaptionFont.Text = "Set"
        '
        'txtUpperSpace
        '
        Me.txtUpperSpace.Location = New System.Drawing.Point(298, 181)
        Me.txtUpperSpace.Name = "txtUpperSpace"
        Me.txtUpperSpace.Size = New System.Drawing.Size(38, 21)
        Me.txtUpperSpace.TabIndex = 19
        Me.txtUpperSpace.Text = ""
        '
        'cmdSetUpperColor
        '
        Me.cmdSetUpperColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.cmdSetUpperColor.ForeColor = System.Drawing.Color.Black
        Me.cmdSetUpperColor.Location = New System.Drawing.Point(288, 138)
        Me.cmdSetUpperColor.Name = "cmdSetUpperColor"
        Me.cmdSetUpperColor.Size = New System.Drawing.Size(48, 26)
        Me.cmdSetUpperColor.TabIndex = 17
        Me.cmdSetUpperColor.Text = "Set"
        '
        'cboUpperAlignment
        '
        Me.cboUpperAlignment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUpperAlignment.Items.AddRange(New Object() {"Left", "Center", "Right"})
        Me.cboUpperAlignment.Location = New System.Drawing.Point(259, 100)
        Me.cboUpperAlignment.Name = "cboUpperAlignment"
        Me.cboUpperAlignment.Size = New System.Drawing.Size(77, 20)
        Me.cboUpperAlignment.TabIndex = 14
        '
        'lblUpperCaptionFont
        '
        Me.lblUpperCaptionFont.AutoSize = True
        Me.lblUpperCaptionFont.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUpperCaptionFont.ForeColor = System.Drawing.Color.Black
        Me.lblUpperCaptionFont.Location = New System.Drawing.Point(38, 227)
        Me.lblUpperCaptionFont.Name = "lblUpperCaptionFont"
        Me.lblUpperCaptionFont.Size = New System.Drawing.Size(103, 16)
        Me.lblUpperCaptionFont.TabIndex = 20
        Me.lblUpperCaptionFont.Text = "Upper Caption Font"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(38, 188)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(112, 16)
        Me.Label18.TabIndex = 18
        Me.Label18.Text = "Upper Caption Space"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(38, 150)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(107, 16)
        Me.Label17.TabIndex = 15
        Me.Label17.Text = "Upper Caption Color"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(38, 109)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(131, 16)
        Me.Label16.TabIndex = 13
        Me.Label16.Text = "Upper Caption Alignment"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(38, 26)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(77, 16)
        Me.Label15.TabIndex = 11
        Me.Label15.Text = "Upper Caption"
        '
        'tpRSSComposites
        '
        Me.tpRSSComposites.Controls.Add(Me.chkIncludeLinkageFlag)
        Me.tpRSSComposites.Controls.Add(Me.chkIncludeAI)
        Me.tpRSSComposites.Controls.Add(Me.Label28)
        Me.tpRSSComposites.Controls.Add(Me.txtCompositeData)
        Me.tpRSSComposites.Location = New System.Drawing.Point(4, 55)
        Me.tpRSSComposites.Name = "tpRSSComposites"
        Me.tpRSSComposites.Size = New System.Drawing.Size(385, 259)
        Me.tpRSSComposites.TabIndex = 10
        Me.tpRSSComposites.Text = "RSS & Composites"
        '
        'chkIncludeLinkageFlag
        '
        Me.chkIncludeLinkageFlag.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIncludeLinkageFlag.ForeColor = System.Drawing.Color.Black
        Me.chkIncludeLinkageFlag.Location = New System.Drawing.Point(103, 190)
        Me.chkIncludeLinkageFlag.Name = "chkIncludeLinkageFlag"
        Me.chkIncludeLinkageFlag.Size = New System.Drawing.Size(178, 34)
        Me.chkIncludeLinkageFlag.TabIndex = 7
        Me.chkIncludeLinkageFlag.Text = "Include Linkage Flag in Text"
        '
        'chkIncludeAI
        '
        Me.chkIncludeAI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIncludeAI.ForeColor = System.Drawing.Color.Black
        Me.chkIncludeAI.Location = New System.Drawing.Point(103, 121)
        Me.chkIncludeAI.Name = "chkIncludeAI"
        Me.chkIncludeAI.Size = New System.Drawing.Size(178, 34)
        Me.chkIncludeAI.TabIndex = 6
        Me.chkIncludeAI.Text = "Include AI in Text (RSS Barcodes Only)"
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(43, 17)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(269, 35)
        Me.Label28.TabIndex = 4
        Me.Label28.Text = "Composite Data (N/A for PDF417 && MicroPDF417 Symbologies)"
        '
        'txtCompositeData
        '
        Me.txtCompositeData.Location = New System.Drawing.Point(43, 52)
        Me.txtCompositeData.MaxLength = 150
        Me.txtCompositeData.Multiline = True
        Me.txtCompositeData.Name = "txtCompositeData"
        Me.txtCompositeData.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtCompositeData.Size = New System.Drawing.Size(298, 43)
        Me.txtCompositeData.TabIndex = 5
        Me.txtCompositeData.Text = ""
        '
        'tpRFID
        '
        Me.tpRFID.Controls.Add(Me.cboPrinterLanguage)
        Me.tpRFID.Controls.Add(Me.label9)
        Me.tpRFID.Controls.Add(Me.chkApplyTildeRFID)
        Me.tpRFID.Controls.Add(Me.label4)
        Me.tpRFID.Controls.Add(Me.txtRFIDDataToEncode)
        Me.tpRFID.Location = New System.Drawing.Point(4, 55)
        Me.tpRFID.Name = "tpRFID"
        Me.tpRFID.Size = New System.Drawing.Size(385, 259)
        Me.tpRFID.TabIndex = 11
        Me.tpRFID.Text = "RFID"
        '
        'cboPrinterLanguage
        '
        Me.cboPrinterLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPrinterLanguage.Items.AddRange(New Object() {"Zebra ZPL II", "Eltron EPL", "DataMax"})
        Me.cboPrinterLanguage.Location = New System.Drawing.Point(134, 162)
        Me.cboPrinterLanguage.Name = "cboPrinterLanguage"
        Me.cboPrinterLanguage.Size = New System.Drawing.Size(128, 20)
        Me.cboPrinterLanguage.TabIndex = 43
        Me.cboPrinterLanguage.Visible = False
        '
        'label9
        '
        Me.label9.AutoSize = True
        Me.label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label9.ForeColor = System.Drawing.Color.Black
        Me.label9.Location = New System.Drawing.Point(23, 164)
        Me.label9.Name = "label9"
        Me.label9.Size = New System.Drawing.Size(88, 16)
        Me.label9.TabIndex = 42
        Me.label9.Text = "Printer Language"
        Me.label9.Visible = False
        '
        'chkApplyTildeRFID
        '
        Me.chkApplyTildeRFID.BackColor = System.Drawing.SystemColors.Control
        Me.chkApplyTildeRFID.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkApplyTildeRFID.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkApplyTildeRFID.ForeColor = System.Drawing.Color.Black
        Me.chkApplyTildeRFID.Location = New System.Drawing.Point(20, 117)
        Me.chkApplyTildeRFID.Name = "chkApplyTildeRFID"
        Me.chkApplyTildeRFID.Size = New System.Drawing.Size(125, 18)
        Me.chkApplyTildeRFID.TabIndex = 40
        Me.chkApplyTildeRFID.Text = "Apply Tilde"
        '
        'label4
        '
        Me.label4.AutoSize = True
        Me.label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label4.ForeColor = System.Drawing.Color.Black
        Me.label4.Location = New System.Drawing.Point(23, 46)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(83, 16)
        Me.label4.TabIndex = 22
        Me.label4.Text = "Data To Encode"
        '
        'txtRFIDDataToEncode
        '
        Me.txtRFIDDataToEncode.AcceptsReturn = True
        Me.txtRFIDDataToEncode.Location = New System.Drawing.Point(133, 14)
        Me.txtRFIDDataToEncode.Multiline = True
        Me.txtRFIDDataToEncode.Name = "txtRFIDDataToEncode"
        Me.txtRFIDDataToEncode.Size = New System.Drawing.Size(207, 78)
        Me.txtRFIDDataToEncode.TabIndex = 21
        Me.txtRFIDDataToEncode.Text = ""
        '
        'tpMICR
        '
        Me.tpMICR.Controls.Add(Me.nbCharacterHeight)
        Me.tpMICR.Controls.Add(Me.nbCharacterSpacing)
        Me.tpMICR.Controls.Add(Me.nbCharacterWidth)
        Me.tpMICR.Controls.Add(Me.cboIntensity)
        Me.tpMICR.Controls.Add(Me.lblPrintIntensity)
        Me.tpMICR.Controls.Add(Me.lblCharacterWidth)
        Me.tpMICR.Controls.Add(Me.lblCharacterSpacing)
        Me.tpMICR.Controls.Add(Me.lblCharacterHeight)
        Me.tpMICR.Location = New System.Drawing.Point(4, 55)
        Me.tpMICR.Name = "tpMICR"
        Me.tpMICR.Size = New System.Drawing.Size(385, 259)
        Me.tpMICR.TabIndex = 12
        Me.tpMICR.Text = "MICR"
        '
        'nbCharacterHeight
        '
        Me.nbCharacterHeight.Location = New System.Drawing.Point(173, 22)
        Me.nbCharacterHeight.Name = "nbCharacterHeight"
        Me.nbCharacterHeight.numberOfDecimalPlaces = 3
        Me.nbCharacterHeight.positiveNumbersOnly = False
        Me.nbCharacterHeight.Size = New System.Drawing.Size(86, 21)
        Me.nbCharacterHeight.TabIndex = 42
        '
        'nbCharacterSpacing
        '
        Me.nbCharacterSpacing.Location = New System.Drawing.Point(173, 82)
        Me.nbCharacterSpacing.Name = "nbCharacterSpacing"
        Me.nbCharacterSpacing.numberOfDecimalPlaces = 3
        Me.nbCharacterSpacing.positiveNumbersOnly = False
        Me.nbCharacterSpacing.Size = New System.Drawing.Size(86, 21)
        Me.nbCharacterSpacing.TabIndex = 41
        '
        'nbCharacterWidth
        '
        Me.nbCharacterWidth.Location = New System.Drawing.Point(173, 142)
        Me.nbCharacterWidth.Name = "nbCharacterWidth"
        Me.nbCharacterWidth.numberOfDecimalPlaces = 3
        Me.nbCharacterWidth.positiveNumbersOnly = False
        Me.nbCharacterWidth.Size = New System.Drawing.Size(86, 21)
        Me.nbCharacterWidth.TabIndex = 40
        '
        'cboIntensity
        '
        Me.cboIntensity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboIntensity.Items.AddRange(New Object() {"Minimum", "Nominal", "Maximum"})
        Me.cboIntensity.Location = New System.Drawing.Point(173, 202)
        Me.cboIntensity.Name = "cboIntensity"
        Me.cboIntensity.Size = New System.Drawing.Size(173, 20)
        Me.cboIntensity.TabIndex = 19
        '
        'lblPrintIntensity
        '
        Me.lblPrintIntensity.AutoSize = True
        Me.lblPrintIntensity.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrintIntensity.ForeColor = System.Drawing.Color.Black
        Me.lblPrintIntensity.Location = New System.Drawing.Point(59, 207)
        Me.lblPrintIntensity.Name = "lblPrintIntensity"
        Me.lblPrintIntensity.Size = New System.Drawing.Size(73, 16)
        Me.lblPrintIntensity.TabIndex = 18
        Me.lblPrintIntensity.Text = "Print Intensity"
        Me.lblPrintIntensity.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCharacterWidth
        '
        Me.lblCharacterWidth.AutoSize = True
        Me.lblCharacterWidth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCharacterWidth.ForeColor = System.Drawing.Color.Black
        Me.lblCharacterWidth.Location = New System.Drawing.Point(43, 146)
        Me.lblCharacterWidth.Name = "lblCharacterWidth"
        Me.lblCharacterWidth.Size = New System.Drawing.Size(86, 16)
        Me.lblCharacterWidth.TabIndex = 17
        Me.lblCharacterWidth.Text = "Character Width"
        Me.lblCharacterWidth.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCharacterSpacing
        '
        Me.lblCharacterSpacing.AutoSize = True
        Me.lblCharacterSpacing.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCharacterSpacing.ForeColor = System.Drawing.Color.Black
        Me.lblCharacterSpacing.Location = New System.Drawing.Point(29, 86)
        Me.lblCharacterSpacing.Name = "lblCharacterSpacing"
        Me.lblCharacterSpacing.Size = New System.Drawing.Size(98, 16)
        Me.lblCharacterSpacing.TabIndex = 16
        Me.lblCharacterSpacing.Text = "Character Spacing"
        Me.lblCharacterSpacing.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCharacterHeight
        '
        Me.lblCharacterHeight.AutoSize = True
        Me.lblCharacterHeight.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCharacterHeight.ForeColor = System.Drawing.Color.Black
        Me.lblCharacterHeight.Location = New System.Drawing.Point(38, 26)
        Me.lblCharacterHeight.Name = "lblCharacterHeight"
        Me.lblCharacterHeight.Size = New System.Drawing.Size(90, 16)
        Me.lblCharacterHeight.TabIndex = 15
        Me.lblCharacterHeight.Text = "Character Height"
        Me.lblCharacterHeight.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'toolTip1
        '
        Me.toolTip1.ShowAlways = True
        '
        'butApply
        '
        Me.butApply.Location = New System.Drawing.Point(326, 336)
        Me.butApply.Name = "butApply"
        Me.butApply.Size = New System.Drawing.Size(77, 26)
        Me.butApply.TabIndex = 7
        Me.butApply.Text = "&Apply"
        '
        'butCancel
        '
        Me.butCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.butCancel.Location = New System.Drawing.Point(240, 336)
        Me.butCancel.Name = "butCancel"
        Me.butCancel.Size = New System.Drawing.Size(77, 26)
        Me.butCancel.TabIndex = 6
        Me.butCancel.Text = "&Cancel"
        '
        'butOK
        '
        Me.butOK.Location = New System.Drawing.Point(154, 336)
        Me.butOK.Name = "butOK"
        Me.butOK.Size = New System.Drawing.Size(76, 26)
        Me.butOK.TabIndex = 5
        Me.butOK.Text = "&OK"
        '
        'frmBarcodeProperties
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.CancelButton = Me.butCancel
        Me.ClientSize = New System.Drawing.Size(410, 369)
        Me.Controls.Add(Me.butApply)
        Me.Controls.Add(Me.butCancel)
        Me.Controls.Add(Me.butOK)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmBarcodeProperties"
        Me.Text = "Barcode Properties"
        Me.TabControl1.ResumeLayout(False)
        Me.tpPositionAndValue.ResumeLayout(False)
        Me.tpDataMatrix.ResumeLayout(False)
        Me.tpText.ResumeLayout(False)
        Me.tpSize.ResumeLayout(False)
        CType(Me.nudNarrowtoWideRatio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpEncoding.ResumeLayout(False)
        Me.tpColor.ResumeLayout(False)
        Me.tpMaxicode.ResumeLayout(False)
        Me.tpBottomCaption.ResumeLayout(False)
        Me.tpPDF417.ResumeLayout(False)
        Me.tpTopCaption.ResumeLayout(False)
        Me.tpRSSComposites.ResumeLayout(False)
        Me.tpRFID.ResumeLayout(False)
        Me.tpMICR.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
