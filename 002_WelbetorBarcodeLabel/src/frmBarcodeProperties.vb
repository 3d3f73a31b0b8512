' Presents a tabbed property sheet for editing one D1Barcode passed in by the caller, and copies
' the edited values onto that barcode only when Apply or OK is clicked. Colour buttons stage their
' picks in the tmp fields, while the other tabs are read straight from their controls at apply
' time. butApply_Click runs a fixed sequence of apply_ methods, and the order matters because the
' position step tests the bar type the encoding step has just set. OK runs the same sequence and
' then hides the form; Cancel only hides it, so anything already applied stays on the barcode.
' Sizes and positions typed in the sheet's units are turned into points, pixels or centimetres
' before being stored.
Option Strict Off
Imports Welbetor.Windows.Forms
Imports Welbetor.Barcode
Imports System.Resources

Partial Public Class frmBarcodeProperties
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Builds the sheet around an existing barcode. The apply methods all write through mBarcode,
    ''' so they depend on this constructor, because the parameterless one leaves mBarcode as
    ''' Nothing. Captions decides whether the top and bottom caption tabs stay, and whether Apply
    ''' calls apply_CaptionProperties.
    ''' </summary>
    Public Sub New(ByVal srcBarCode As Welbetor.Barcode.D1Barcode, ByVal Captions As Boolean)
        MyBase.New()

        InitializeComponent()

        ' Pressing Enter in any field triggers OK, which applies everything and hides the form.
        Me.AcceptButton = butOK
        blnShowCaptions = Captions
        ' The MICR tab is removed outside the Try, so an exception there reaches the caller.
        ' Failures while removing the five pages below are swallowed by the empty Catch.
        TabControl1.Controls.Remove(tpMICR)
        mBarcode = srcBarCode
        cmbAngle.Text = cmbAngle.Text
        nudNarrowtoWideRatio.Visible = True
        lblNarrowtoWide.Visible = True
        ' The handler is attached after InitializeComponent, so the designer's set-up of the check
        ' box does not invoke it.
        AddHandler ckShowText.CheckedChanged, AddressOf showTextChanged

        Try
            TabControl1.Controls.Remove(tpPDF417)
            TabControl1.Controls.Remove(tpDataMatrix)
            TabControl1.Controls.Remove(tpMaxicode)
            TabControl1.Controls.Remove(tpRSSComposites)
            TabControl1.Controls.Remove(tpRFID)
        Catch ex As Exception
        End Try

        If Not blnShowCaptions Then
            TabControl1.Controls.Remove(tpBottomCaption)
            TabControl1.Controls.Remove(tpTopCaption)
        End If
    End Sub

    ''' <summary>
    ''' Container for the designer-created components; Dispose releases it only when disposing is
    ''' True.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Only WithEvents fields can appear in the Handles clauses below; the plain fields further
    ''' down can get events only through AddHandler.
    ''' </summary>
    Friend WithEvents cmboFontNames As System.Windows.Forms.ComboBox
    Protected WithEvents cmbAngle As System.Windows.Forms.ComboBox
    Friend WithEvents ckShowText As System.Windows.Forms.CheckBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents ckShowCheckDigit As System.Windows.Forms.CheckBox
    Friend WithEvents ckUseCheckDigit As System.Windows.Forms.CheckBox
    Friend WithEvents cmboUPCE As System.Windows.Forms.ComboBox
    Friend WithEvents lblSupplement As System.Windows.Forms.Label
    Friend WithEvents cmboEncoding As System.Windows.Forms.ComboBox
    Friend WithEvents ckTransparent As System.Windows.Forms.CheckBox
    Friend WithEvents lblUPCE As System.Windows.Forms.Label
    Friend WithEvents cmboFontSize As System.Windows.Forms.ComboBox
    Friend WithEvents chkTruncated As System.Windows.Forms.CheckBox
    Friend WithEvents cboIntensity As System.Windows.Forms.ComboBox
    Friend WithEvents cmdCaptionFontBottom As System.Windows.Forms.Button
    Friend WithEvents cmboSupplement As System.Windows.Forms.ComboBox
    Friend WithEvents cboMXEncodingMode As System.Windows.Forms.ComboBox
    Friend WithEvents chkLockBlock As System.Windows.Forms.CheckBox
    Friend WithEvents chkIncludeLinkageFlag As System.Windows.Forms.CheckBox
    Friend WithEvents cmdSetUpperColor As System.Windows.Forms.Button
    Friend WithEvents cboPDFMode As System.Windows.Forms.ComboBox
    Friend WithEvents cmdUpperCaptionFont As System.Windows.Forms.Button
    Private WithEvents colorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents chkIncludeAI As System.Windows.Forms.CheckBox
    Friend WithEvents chkApplyTildeRFID As System.Windows.Forms.CheckBox
    Friend WithEvents butBackgroundColor As System.Windows.Forms.Button
    Friend WithEvents nbBarCodeHeight As NumberBox
    Friend WithEvents chkApplyTildePDF As System.Windows.Forms.CheckBox
    Friend WithEvents chkApplyTildeMX As System.Windows.Forms.CheckBox
    Friend WithEvents butBarCodeColor As System.Windows.Forms.Button
    Friend WithEvents cboUpperAlignment As System.Windows.Forms.ComboBox
    Friend WithEvents nbCharacterWidth As NumberBox
    Protected WithEvents butOK As System.Windows.Forms.Button
    Friend WithEvents nbXdimension As NumberBox
    Protected WithEvents nbLeft As NumberBox

    Private fontDialog1 As System.Windows.Forms.FontDialog
    Friend Label1 As System.Windows.Forms.Label
    Private label10 As System.Windows.Forms.Label
    Friend label11 As System.Windows.Forms.Label
    Friend Label15 As System.Windows.Forms.Label
    Friend Label16 As System.Windows.Forms.Label
    Friend Label17 As System.Windows.Forms.Label
    Friend Label18 As System.Windows.Forms.Label
    Friend label2 As System.Windows.Forms.Label
    Friend Label28 As System.Windows.Forms.Label
    Friend label3 As System.Windows.Forms.Label
    Private label4 As System.Windows.Forms.Label
    Private label5 As System.Windows.Forms.Label
    Private label6 As System.Windows.Forms.Label
    Private label7 As System.Windows.Forms.Label
    Private label8 As System.Windows.Forms.Label
    Private label9 As System.Windows.Forms.Label
    Protected lblAngle As System.Windows.Forms.Label
    Friend lblBarCodeEndoding As System.Windows.Forms.Label
    Friend lblBarCodeHeight As System.Windows.Forms.Label
    Friend lblBarCodeHeightUnits As System.Windows.Forms.Label
    Friend lblBarWidth As System.Windows.Forms.Label
    Friend lblBarWidthUnits As System.Windows.Forms.Label
    Private lblBottomCaptionColor As System.Windows.Forms.Label
    Friend lblBottomCaptionSpaceUnit As System.Windows.Forms.Label
    Friend lblCharacterHeight As System.Windows.Forms.Label
    Friend lblCharacterSpacing As System.Windows.Forms.Label
    Friend lblCharacterWidth As System.Windows.Forms.Label
    Friend lblCountryCode As System.Windows.Forms.Label
    Private lblDataToEncode As System.Windows.Forms.Label
    Private lblEncodingMode As System.Windows.Forms.Label
    Friend lblFontName As System.Windows.Forms.Label
    Friend lblFontSize As System.Windows.Forms.Label
    Protected lblLeft As System.Windows.Forms.Label
    Protected lblLeftUnits As System.Windows.Forms.Label
    Friend lblMode As System.Windows.Forms.Label
    Friend lblNarrowtoWide As System.Windows.Forms.Label
    Friend lblPDFColumns As System.Windows.Forms.Label
    Friend lblPDFEC As System.Windows.Forms.Label
    Friend lblPDFMode As System.Windows.Forms.Label
    Friend lblPDFRows As System.Windows.Forms.Label
    Private lblPreferredFormat As System.Windows.Forms.Label
    Friend lblPrintIntensity As System.Windows.Forms.Label
    Friend lblServiceClass As System.Windows.Forms.Label
    Protected lblTop As System.Windows.Forms.Label
    Friend lblTopCaptionSpaceUnit As System.Windows.Forms.Label
    Protected lblTopUnits As System.Windows.Forms.Label
    Friend lblUpperCaptionColor As System.Windows.Forms.Label
    Friend lblUpperCaptionFont As System.Windows.Forms.Label
    Friend lblXtoYRatio As System.Windows.Forms.Label
    Friend lblZipCode As System.Windows.Forms.Label
    Friend nbCharacterHeight As NumberBox
    Friend nbCharacterSpacing As NumberBox
    Private nbECLevel As NumberBox
    Private nbPDFColumns As NumberBox
    Private nbPDFRows As NumberBox
    Protected nbTop As NumberBox
    Private nbXtoYRatio As NumberBox
    Friend nudNarrowtoWideRatio As System.Windows.Forms.NumericUpDown
    Friend PictureBox1 As System.Windows.Forms.PictureBox
    Protected TabControl1 As System.Windows.Forms.TabControl
    Public toolTip1 As System.Windows.Forms.ToolTip
    Private tpBottomCaption As System.Windows.Forms.TabPage
    Private tpColor As System.Windows.Forms.TabPage
    Private tpDataMatrix As System.Windows.Forms.TabPage
    Private tpEncoding As System.Windows.Forms.TabPage
    Private tpMaxicode As System.Windows.Forms.TabPage
    Private tpMICR As System.Windows.Forms.TabPage
    Private tpPDF417 As System.Windows.Forms.TabPage
    Friend tpPositionAndValue As System.Windows.Forms.TabPage
    Private tpRFID As System.Windows.Forms.TabPage
    Private tpRSSComposites As System.Windows.Forms.TabPage
    Private tpSize As System.Windows.Forms.TabPage
    Private tpText As System.Windows.Forms.TabPage
    Private tpTopCaption As System.Windows.Forms.TabPage
    Friend txDataToEncode As System.Windows.Forms.TextBox
    Private txtBottomCaption As System.Windows.Forms.TextBox
    Private txtBottomSpace As System.Windows.Forms.TextBox
    Friend txtCompositeData As System.Windows.Forms.TextBox
    Friend txtCountryCode As System.Windows.Forms.TextBox
    Private txtRFIDDataToEncode As System.Windows.Forms.TextBox
    Friend txtServiceClass As System.Windows.Forms.TextBox
    Friend txtUpperCaption As System.Windows.Forms.TextBox
    Friend txtUpperSpace As System.Windows.Forms.TextBox
    Friend txtZipCode As System.Windows.Forms.TextBox

#End Region

#Region "  New Definitions"

    ''' <summary>
    ''' Set to True by apply_PositionAndValueProperites when the typed data is refused. It is reset
    ''' to False at the start of every Apply, so it only describes the latest pass.
    ''' </summary>
    Private blnInvalidDataToEncode As Boolean = False

    'Property that contains the D1Barcode object whose proerties are being altered by the user.
    'The property of the D1Barcode object are altered by this form when the user clicks the
    '"Ok" or "Apply" buttons.
    Private mBarcode As Welbetor.Barcode.D1Barcode = Nothing

    'Property to indicate whether the barcode object contains captions or not
    Private blnShowCaptions As Boolean = False

    'Property that stores the unit of measurement that the user would like to see on the propery
    'sheet.
    Private mUnits As supportedUnits

    'Support fonts for the top and bottom captions
    Private TopFont As Font = Nothing
    Private BottomFont As Font = Nothing

    'Colors chosen by the user, applied to the barcode on "Ok" or "Apply"
    Private tmpBarBackColor As Color
    Private tmpBarColor As Color
    Private tmpTextColor As Color

#Region "Size Tab"

    Private lastAngle As String = ""
#End Region

#Region "Begin Generator Code"
#Region "Size Tree Node"


#Region "Ean Screen"
#End Region
#Region "Code128 Screen"


#End Region
#End Region
#Region "Bottom Caption Tree Node"


#Region "Bottom Caption Screen"
#End Region
#End Region
#Region "Top Caption Tree Node"


#Region "Top Caption Screen"
#End Region
#End Region
#End Region

#Region "Methods Added to Support Smart Properties Sheet Function"

#Region "Codabar Screen"

#End Region

    Public Sub apply_CaptionProperties()
    End Sub

    Public Sub apply_ColorProperites()
        ' When the staged back colour's name is the same string object as Transparent's name and
        ' the Transparent box is unticked, white is stored; in every other case the staged colour
        ' goes through unchanged.
        If tmpBarBackColor.Name Is Color.Transparent.Name And Not ckTransparent.Checked Then
            mBarcode.BackColor = Color.White
        Else
            mBarcode.BackColor = tmpBarBackColor
        End If
        mBarcode.BarColor = tmpBarColor
    End Sub

    Public Sub apply_DM_Properties()
    End Sub

    Public Sub apply_EncodingProperites()
        ' SelectedIndex is cast straight to enumBarType, so the encoding list must stay in enum
        ' order; cmboEncoding_SelectedIndexChanged relies on the same mapping.
        mBarcode.BarType = CType(cmboEncoding.SelectedIndex, enumBarType)
        ' Any UPC-E text other than "0" selects System1.
        If cmboUPCE.Text = "0" Then
            mBarcode.UPCESystem = enumUPCESystem.System0
        Else
            mBarcode.UPCESystem = enumUPCESystem.System1
        End If
        mBarcode.SupplementType = CType(cmboSupplement.SelectedIndex, enumSupplement)
        ' apply_TextProperites runs next in Apply and writes these caption flags again.
        ' ShowCaption ends up the same either way, while ShowCheckCaption is rewritten there only
        ' when text is shown.
        mBarcode.CheckDigit = ckUseCheckDigit.Checked
        mBarcode.ShowCheckCaption = ckShowCheckDigit.Checked
        mBarcode.ShowCaption = ckShowText.Checked
    End Sub

    Public Sub apply_MICR_Properties()
    End Sub

    Public Sub apply_MX_Properties()
    End Sub

    Public Sub apply_PDF_Properties()
    End Sub

    Public Sub apply_PositionAndValueProperites()
        Dim oldData As String

        With mBarcode
            ' Left and top are parsed as text in the sheet's units, turned into points, then
            ' scaled by 96/72 into pixels. For example, 1 inch gives 72 points, which gives 96
            ' pixels. Non-numeric text makes Convert.ToSingle throw, and this method does not
            ' catch it.
            .Location = New Point(Convert.ToInt32(UnitConverter.UnitsToPoints(Convert.ToSingle(nbLeft.Text), CType(mUnits, Welbetor.Windows.Forms.supportedUnits)) * 96.0F / 72.0F), _
                                  Convert.ToInt32(UnitConverter.UnitsToPoints(Convert.ToSingle(nbTop.Text), CType(mUnits, Welbetor.Windows.Forms.supportedUnits)) * 96.0F / 72.0F))
        End With

        ' Only these four exact strings are recognised; any other angle text leaves Rotation as it
        ' was.
        Select Case cmbAngle.Text
            Case "0"
                mBarcode.Rotation = enumRotation.R0
            Case "90"
                mBarcode.Rotation = enumRotation.R90
            Case "180"
                mBarcode.Rotation = enumRotation.R180
            Case "270"
                mBarcode.Rotation = enumRotation.R270
        End Select

        ' Apply runs apply_EncodingProperites first, so this tests the newly chosen type. These
        ' four types get a numeric test before their data is stored.
        If mBarcode.BarType = enumBarType.EAN8 OrElse mBarcode.BarType = enumBarType.EAN13 OrElse _
            mBarcode.BarType = enumBarType.UPCA OrElse mBarcode.BarType = enumBarType.UPCE Then

            oldData = mBarcode.Data
            Try
                ' This is a parse check only, and its result is discarded. Anything
                ' Convert.ToSingle accepts passes, such as "12.5" or "1e3", while empty text
                ' throws and is refused.
                Convert.ToSingle(txDataToEncode.Text)
                mBarcode.Data = txDataToEncode.Text
            Catch ex As Exception
                ' The Catch also runs if the Data setter itself throws after the parse succeeds.
                MessageBox.Show(mBarcode.Parent, "Text is not supported by this symbology." & vbLf & "The follow symbologies can only except numeric values: Ean8, Ean13, UPCa and UPCe.")
                mBarcode.Data = oldData
                ' The outer test guarantees the type is one of these four, so one of the Exit Sub
                ' branches below is taken and the previous data stays in place. Exit Sub only ends
                ' this method; Apply still runs its later steps and refreshes the preview.
                blnInvalidDataToEncode = True
                If mBarcode.BarType = enumBarType.EAN8 Then
                    mBarcode.Data = oldData
                    Exit Sub
                End If
                If mBarcode.BarType = enumBarType.EAN13 Then
                    mBarcode.Data = oldData
                    Exit Sub
                End If
                If mBarcode.BarType = enumBarType.UPCA Then
                    mBarcode.Data = oldData
                    Exit Sub
                End If
                If mBarcode.BarType = enumBarType.UPCE Then
                    mBarcode.Data = oldData
                    Exit Sub
                End If
                mBarcode.Data = txDataToEncode.Text
            End Try
        Else
            ' The engine keeps data it cannot encode; the preview then says so.
            Try
                mBarcode.Data = txDataToEncode.Text
            Catch ex As ArgumentException
                ' Only ArgumentException is caught here; any other exception from the setter
                ' leaves Apply.
                blnInvalidDataToEncode = True
            End Try
        End If
    End Sub

    Public Sub apply_RFID_Properties()
    End Sub

    Public Sub apply_RSS_Properties()
    End Sub

    Public Sub apply_SizeProperites()
        ' The X dimension and the height must both be positive. Otherwise a message is shown and
        ' none of the size values change, including the ratio. Because this uses And rather than
        ' AndAlso, both sides are always evaluated.
        If Convert.ToSingle(nbXdimension.Value.Value) > 0.0F And Convert.ToSingle(nbBarCodeHeight.Value.Value) > 0.0F Then
            ' The ratio is parsed from the spinner's text with CSng, not taken from its Value.
            mBarcode.Wide2NarrowRatio = CSng(nudNarrowtoWideRatio.Text)
            ' The height is stored in centimetres, converted from the sheet's units.
            Dim convertedValue As Single = UnitsToCM(Convert.ToSingle(nbBarCodeHeight.Value.Value), mUnits)
            mBarcode.BarHeight = CSng(convertedValue.ToString())
            If mUnits = supportedUnits.inch Then
                ' With inch units the converted X dimension is also divided by 1000, so this box
                ' is read at a thousandth of the scale used for the height. For example, typing 10
                ' stores a hundredth of what UnitsToCM returns for 10. Other units store the
                ' conversion unchanged.
                convertedValue = UnitsToCM(Convert.ToSingle(nbXdimension.Value.Value), mUnits) / 1000.0F
                mBarcode.NarrowBarWidth = CSng(convertedValue.ToString())
            Else
                convertedValue = UnitsToCM(Convert.ToSingle(nbXdimension.Value.Value), mUnits)
                mBarcode.NarrowBarWidth = CSng(convertedValue.ToString())
            End If
        Else
            MessageBox.Show(mBarcode.Parent, "Error: Bad input for either Bar Width or Height value: Size not changed")
        End If
    End Sub

    Public Sub apply_TextProperites()
        ' Unchecking only turns the caption off; the font and check-caption settings on the
        ' barcode stay as they were.
        If ckShowText.Checked Then
            mBarcode.ShowCaption = True
            mBarcode.ShowCheckCaption = ckShowCheckDigit.Checked
            Try
                ' A size that is not a number, or one the Font constructor rejects such as zero,
                ' lands in the Catch. The barcode then keeps its previous font, and the remaining
                ' Apply steps still run.
                mBarcode.Font = New Font(cmboFontNames.Text, Convert.ToSingle(cmboFontSize.Text))
            Catch ex As Exception
                MessageBox.Show(mBarcode.Parent, "An invalid font was selected for the human readable text.  Please select another font.", "Invalid Selection")
            End Try
        Else
            mBarcode.ShowCaption = False
        End If
    End Sub

    ''' <summary>
    ''' Lets the user apply his or her changes to the Barcode without calling Properties.Ok.
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub butApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butApply.Click
        ' Cleared first so that only this pass can set it.
        blnInvalidDataToEncode = False

        ' The order is size, encoding, text, colour, then position and data. Position must follow
        ' encoding because it tests the new BarType, and text must follow encoding because both
        ' write ShowCaption. The preview updates come last so they reflect everything applied.
        apply_SizeProperites()

        'Catcode selected by user and convert to enumBarType
        apply_EncodingProperites()

        apply_TextProperites()
        apply_ColorProperites()

        'Handle changes made to the Appearance tags
        apply_PositionAndValueProperites()
        ' Caption settings are applied only when the constructor kept the caption tabs.
        If blnShowCaptions = True Then
            apply_CaptionProperties()
        End If

        'Handles the changes (by the user to the DataMatrix properties
        apply_DM_Properties()

        apply_PDF_Properties()

        apply_MX_Properties()

        apply_RSS_Properties()

        apply_RFID_Properties()

        apply_MICR_Properties()

        '''Update the angle of the preview.
        updateComponentPreviewAngle()

        '''Update the preview picture box.
        UpdatePictureBox()
    End Sub


    ''' <summary>
    ''' Lets the user pick the background color of the barcode.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub butBackgroundColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butBackgroundColor.Click
        Try
            ' The dialog opens on the staged colour, not the barcode's, so an earlier pick that
            ' has not yet been applied is what it shows. The colour reaches the barcode only
            ' through apply_ColorProperites.
            colorDialog1.Color = tmpBarBackColor

            If (colorDialog1.ShowDialog(Me.ParentForm) = System.Windows.Forms.DialogResult.OK) Then
                tmpBarBackColor = colorDialog1.Color
                ' The button's back colour acts as a swatch of the staged choice.
                butBackgroundColor.BackColor = colorDialog1.Color
            End If
        Catch ex As Exception
            Debugger.errorOut("Error during butBackgroundColor_Click", False, True)
        End Try
    End Sub

    Private Sub butBarCodeColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butBarCodeColor.Click
        Try
            ' Same staging as the background colour, applied to BarColor on Apply.
            colorDialog1.Color = tmpBarColor

            If (colorDialog1.ShowDialog(Me.ParentForm) = System.Windows.Forms.DialogResult.OK) Then
                tmpBarColor = colorDialog1.Color
                butBarCodeColor.BackColor = colorDialog1.Color
            End If
        Catch ex As Exception
            Debugger.errorOut("Error during butBarCodeColor_Click", False, True)
        End Try
    End Sub

    Private Sub butCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCancel.Click
        ' Hides rather than closes, so the form and its control values survive for reuse. Changes
        ' already pushed by Apply are not undone.
        Me.Hide()
    End Sub

    Private Sub butOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butOK.Click
        ' Runs the full Apply sequence, then hides even if the data was refused or a size error
        ' was shown.
        butApply_Click(Nothing, Nothing)
        Me.Hide()
    End Sub

    Private Sub butTextColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' Stages the pick in tmpTextColor only, without repainting any control.
            colorDialog1.Color = tmpTextColor

            If (colorDialog1.ShowDialog(Me.ParentForm) = System.Windows.Forms.DialogResult.OK) Then
                tmpTextColor = colorDialog1.Color
            End If
        Catch ex As Exception
            Debugger.errorOut("Error during butBarCodeColor_Click", False, True)
        End Try
    End Sub

    Private Sub ckUseCheckDigit_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckUseCheckDigit.CheckedChanged
        Try
            ' The show-check-digit box is offered only while a check digit is used. Hiding it does
            ' not clear its Checked state, which apply_EncodingProperites still copies to
            ' ShowCheckCaption.
            If (ckUseCheckDigit.Checked) Then
                ckShowCheckDigit.Visible = True
            Else
                ckShowCheckDigit.Visible = False
            End If

        Catch ex As Exception
            Debugger.errorOut("Error changing check status for CheckDigit", False, True)
        End Try
    End Sub

    Private Sub cmbAngle_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAngle.SelectedIndexChanged
        ' Refreshes the preview straight away; the barcode's Rotation changes only on Apply.
        updateComponentPreviewAngle()
    End Sub

    'Modified 8/2002
    'Handles the event where the type of barcode is changed
    Private Sub cmboEncoding_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmboEncoding.SelectedIndexChanged

        Try

            'Default all "on" setting to false
            lblSupplement.Visible = False
            ' The supplement controls start hidden and are shown again below only for the listed
            ' list positions.
            cmboSupplement.Visible = False

            Dim barCodeType As enumBarType

            If cmboEncoding.Text Is Nothing Then
                lblUPCE.Visible = False
                cmboUPCE.Visible = False
                ckUseCheckDigit.Visible = True
                ckShowCheckDigit.Visible = True
            Else
                ' Same index-to-enum cast as apply_EncodingProperites.
                barCodeType = CType(cmboEncoding.SelectedIndex, enumBarType)

                ' These four types hide every check-digit and UPC-E control. Or evaluates all four
                ' comparisons.
                If barCodeType = enumBarType.Code39 Or _
                    barCodeType = enumBarType.Code128 Or
                    barCodeType = enumBarType.Code93 Or
                    barCodeType = enumBarType.CodaBar Then

                    ckUseCheckDigit.Visible = False
                    ckShowCheckDigit.Visible = False
                    lblUPCE.Visible = False
                    cmboUPCE.Visible = False
                Else
                    ' The supplement controls appear only for these seven list positions.
                    If (cmboEncoding.SelectedIndex = 23 Or cmboEncoding.SelectedIndex = 22 Or _
                        cmboEncoding.SelectedIndex = 11 Or cmboEncoding.SelectedIndex = 10 Or _
                        cmboEncoding.SelectedIndex = 15 Or cmboEncoding.SelectedIndex = 14 Or _
                        cmboEncoding.SelectedIndex = 13) Then
                        lblSupplement.Visible = True
                        cmboSupplement.Visible = True
                    End If

                    If cmboEncoding.SelectedIndex = 6 Then
                        lblUPCE.Visible = False
                        cmboUPCE.Visible = False
                        ckUseCheckDigit.Visible = True
                        ckShowCheckDigit.Visible = True
                        ' Compares against the barcode's current type, not the new pick. Unless
                        ' the barcode already is Interleaved25, choosing this entry clears both
                        ' check-digit boxes.
                        If mBarcode.BarType <> enumBarType.Interleaved25 Then
                            ckUseCheckDigit.Checked = False
                            ckShowCheckDigit.Checked = False
                        End If
                    ElseIf cmboEncoding.SelectedIndex = 23 Then
                        ' Only this entry also shows the UPC-E system choice that
                        ' apply_EncodingProperites reads.
                        lblUPCE.Visible = True
                        cmboUPCE.Visible = True
                        ckUseCheckDigit.Visible = True
                        ckShowCheckDigit.Visible = True
                    Else
                        lblUPCE.Visible = False
                        cmboUPCE.Visible = False
                        ckUseCheckDigit.Visible = True
                        ckShowCheckDigit.Visible = True
                    End If
                End If
            End If


        Catch ex As Exception
            ' An exception leaves the visibility changes made before it in place.
            Debugger.errorOut("Error Selecting Encoding ", False, True)
        End Try
    End Sub


    Private Sub cmdCaptionFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpperCaptionFont.Click

    End Sub

    Private Sub cmdCaptionFontBottom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCaptionFontBottom.Click

    End Sub

    Private Sub cmdSetLowerColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetBottomColor.Click
        ' Cancel leaves the caption colour as it was.
        If colorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' Uses the shared colorDialog1 without seeding it, so the dialog opens on whatever
            ' colour was last picked anywhere on this form. Setting both ForeColor and BackColor
            ' turns the label into a solid swatch.
            lblBottomCaptionColor.ForeColor = colorDialog1.Color
            lblBottomCaptionColor.BackColor = colorDialog1.Color
        End If

    End Sub

    Private Sub cmdSetUpperColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetUpperColor.Click
        ' Cancel leaves the caption colour as it was.
        If colorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' Same swatch update as the bottom caption; the chosen colour is held only by the
            ' label.
            lblUpperCaptionColor.ForeColor = colorDialog1.Color
            lblUpperCaptionColor.BackColor = colorDialog1.Color
        End If

    End Sub


    Private Function CMToUnits(ByVal cmValue As Single, ByVal units As supportedUnits) As Single
        ' Goes from cm to points, then from points to the target units, through UnitConverter;
        ' this is the opposite direction to UnitsToCM.
        Return UnitConverter.PointsToUnits(UnitConverter.UnitsToPoints(cmValue, Welbetor.Windows.Forms.supportedUnits.cm), CType(units, Welbetor.Windows.Forms.supportedUnits))
    End Function

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components is released only on an explicit dispose, not during finalization.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If

        ' Drops the reference without disposing the barcode, which belongs to the caller.
        mBarcode = Nothing

        MyBase.Dispose(disposing)
    End Sub

#End Region

#End Region

End Class
