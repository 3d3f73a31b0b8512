' Fills the barcode property dialog from the barcode in mBarcode and renders a preview into
' PictureBox1. showPropertyDialogBox calls ReInitializePropertyPageValues, which converts
' positions and sizes into the chosen units, copies colours, flags, font and encoding into the
' controls, records tmpBarBackColor, tmpBarColor and lastAngle, and then calls UpdatePictureBox.
' The preview draws the barcode's metafile into a fresh bitmap, or shows an error message when
' blnInvalidDataToEncode is set or drawing throws. Closing is cancelled and the form hidden, so
' the same instance and its state are reused on the next show.
Imports System.Math
Imports Welbetor.Barcode
Imports Welbetor.Windows.Forms

Partial Public Class frmBarcodeProperties
    Inherits System.Windows.Forms.Form

    Protected WithEvents butApply As System.Windows.Forms.Button
    Protected WithEvents butCancel As System.Windows.Forms.Button
    Private WithEvents cboBottomAlignment As System.Windows.Forms.ComboBox
    Private WithEvents cboEncodingMode As System.Windows.Forms.ComboBox
    Private WithEvents cboPreferredFormat As System.Windows.Forms.ComboBox
    Private WithEvents cboPrinterLanguage As System.Windows.Forms.ComboBox
    Private WithEvents chkApplyTildeDM As System.Windows.Forms.CheckBox
    Private WithEvents cmdSetBottomColor As System.Windows.Forms.Button

#Region "Public Methods"

    ''' <summary>
    ''' If the process launch throws, the address is shown in a message box owned by the barcode's
    ''' parent instead.
    ''' </summary>
    Private Sub linkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Dim target As String = "http://www.labelsoftware.example/labeldesign/"

        Try
            System.Diagnostics.Process.Start(target)
        Catch ex As System.Exception
            MessageBox.Show(mBarcode.Parent, "Please open " + target + " to order the standard version.", "NOTE:")
        End Try
    End Sub

    Private Sub LoadCaptionValues(ByVal units As supportedUnits)
    End Sub

    Private Sub NumberCheck(ByVal sender As Object,
                            ByVal e As EventArgs) Handles nbBarCodeHeight.ValueChanged, nbXdimension.ValueChanged
    End Sub


    ''' <summary>
    ''' Every close request is cancelled and the form hidden, which ends ShowDialog while keeping
    ''' the form and its controls alive for the next showPropertyDialogBox call.
    ''' </summary>
    Protected Overloads Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        MyBase.OnClosing(e)
        e.Cancel = True
        Hide()
    End Sub

    ''' <summary>
    ''' mUnits is stored before the Nothing check, so it is updated even when no barcode is
    ''' attached; any exception is reported through Debugger.errorOut rather than propagated.
    ''' </summary>
    Public Sub ReInitializePropertyPageValues(ByVal units As supportedUnits)
        Dim actualValues As Single

        Try
            mUnits = units

            If mBarcode Is Nothing Then
                'Barcode object was not passed
                Exit Sub
            End If

            ' Left and Top are treated as pixels at 96 per inch and converted to points (72 per
            ' inch) before unit conversion, e.g. Left 96 gives 72 points, which is 1 in inch
            ' units.
            actualValues = UnitConverter.PointsToUnits(((mBarcode.Left * 72) / 96), units)
            nbLeft.Text = actualValues.ToString
            actualValues = UnitConverter.PointsToUnits(((mBarcode.Top * 72) / 96), units)
            nbTop.Text = actualValues.ToString

            txDataToEncode.Text = mBarcode.Data
            lblLeftUnits.Text = UnitConverter.UnitsName(units)
            lblTopUnits.Text = UnitConverter.UnitsName(units)

            cmbAngle.Text = GetRotationAngleValue()

            ' In inch mode the converted width is multiplied by 1000 so the box shows mils,
            ' matching the label set below; e.g. 0.01 becomes 10.
            If units = supportedUnits.inch Then
                actualValues = CMToUnits(mBarcode.NarrowBarWidth, units) * 1000
                nbXdimension.Text = actualValues.ToString
            Else
                actualValues = CMToUnits(mBarcode.NarrowBarWidth, units)
                nbXdimension.Text = actualValues.ToString
            End If
            If units = supportedUnits.inch Then
                lblBarWidthUnits.Text = "mils"
            Else
                lblBarWidthUnits.Text = UnitConverter.UnitsName(units)
            End If

            lblBarCodeHeightUnits.Text = UnitConverter.UnitsName(units)

            ckShowCheckDigit.Checked = mBarcode.ShowCheckCaption
            ckShowText.Checked = mBarcode.ShowCaption

            butBackgroundColor.BackColor = mBarcode.BackColor
            butBarCodeColor.BackColor = mBarcode.BarColor

            ' Only system values 0 and 1 update the combo box; any other value leaves its previous
            ' text unchanged.
            Select Case CStr(mBarcode.UPCESystem)
                Case "0"
                    cmboUPCE.Text = "0"
                Case "1"
                    cmboUPCE.Text = "1"
            End Select

            actualValues = CMToUnits(mBarcode.BarHeight, units)
            nbBarCodeHeight.Text = actualValues.ToString

            fillEncodingListLinear()
            If mBarcode.ShowCaption Then
            Else
            End If

            nudNarrowtoWideRatio.Text = mBarcode.Wide2NarrowRatio
            ckShowCheckDigit.Checked = mBarcode.ShowCheckCaption

            ' These SelectedIndex assignments rely on each combo box's item order matching the
            ' numeric values of SupplementType and BarType.
            cmboSupplement.SelectedIndex = CInt(mBarcode.SupplementType)
            ckUseCheckDigit.Checked = mBarcode.CheckDigit
            cmboEncoding.SelectedIndex = Convert.ToInt16(mBarcode.BarType)

            If blnShowCaptions Then
                LoadCaptionValues(units)
                'using this.font breaks the app when multiple instances are run on win9x
            End If
            FillComboBoxFontName(mBarcode.Font.Name)
            cmboFontSize.Text = CInt(mBarcode.Font.Size).ToString
            ' Transparency is detected by colour name, so only a colour named Transparent checks
            ' the box.
            Select Case mBarcode.BackColor.Name
                Case Color.Transparent.Name
                    ckTransparent.Checked = True
                Case Else
                    ckTransparent.Checked = False
            End Select


            ' Snapshots the barcode's current colours so later edits in the dialog start from
            ' these values.
            tmpBarBackColor = mBarcode.BackColor
            tmpBarColor = mBarcode.BarColor

            ' The preview is skipped if the picture box does not exist yet.
            If Not PictureBox1 Is Nothing Then
                UpdatePictureBox()
            End If

            ' Records the angle text as displayed, so a later change can be compared against it.
            lastAngle = cmbAngle.Text

        Catch e As Exception
            Debugger.errorOut("Error ReInitializePropertyPageValues", False, True)
        End Try
    End Sub

    ''' <summary>
    ''' Shows or hides the font controls and the check-digit checkbox together, since they only
    ''' matter when caption text is shown.
    ''' </summary>
    Private Sub showTextChanged(ByVal sender As Object, ByVal e As EventArgs)
        Try
            If ckShowText.Checked Then
                lblFontSize.Visible = True
                cmboFontSize.Visible = True
                cmboFontNames.Visible = True
                lblFontName.Visible = True
                ckShowCheckDigit.Visible = True
            Else
                lblFontSize.Visible = False
                cmboFontSize.Visible = False
                cmboFontNames.Visible = False
                lblFontName.Visible = False
                ckShowCheckDigit.Visible = False
            End If
        Catch ex As Exception
            Debugger.errorOut("Error during showFontSizeSelection", False, True)
        End Try
    End Sub

    ''' <summary>
    ''' Defaults to centimetres when no units are given.
    ''' </summary>
    Public Sub showPropertyDialogBox()
        showPropertyDialogBox(supportedUnits.cm)
    End Sub

    ''' <summary>
    ''' Values must be reloaded before ShowDialog so the controls reflect the barcode's current
    ''' state each time the hidden form is shown again.
    ''' </summary>
    Public Sub showPropertyDialogBox(ByVal units As supportedUnits)
        'reset to the first tab and show the dialog box
        ReInitializePropertyPageValues(units)
        TabControl1.SelectedIndex = 0
        ShowDialog()
    End Sub

    ''' <summary>
    ''' Converts by way of points: units to points, then points to centimetres.
    ''' </summary>
    Private Function UnitsToCM(ByVal unitsValue As Single, ByVal units As supportedUnits) As Single
        Return UnitConverter.PointsToUnits(UnitConverter.UnitsToPoints(unitsValue, units), supportedUnits.cm)
    End Function

    Private Sub updateComponentPreviewAngle()
    End Sub

    ''' <summary>
    ''' Keeps the metafile's aspect ratio by fixing one preview dimension to the picture box and
    ''' scaling the other, then centres the image. Example with a 200 by 100 box, a 400 by 100
    ''' metafile and a barcode width of 300: rx is 200, ry is 100 times 200 divided by 400, which is
    ''' 50, so the image is drawn at 0,25 with size 200 by 50.
    ''' </summary>
    Private Sub UpdatePictureBox()
        Dim previewBitmap As Bitmap
        Dim previewGraphics As Graphics
        Dim metafile As System.Drawing.Imaging.Metafile
        Dim rx As Single
        Dim ry As Single

        'create a metafile of the barcode object
        metafile = mBarcode.CreateMetaFile
        'we need to use the short edge as the controlling variable the reason is that
        'the rotation does not affect the length of the short edge, but will affect
        'the length of the long edge
        If metafile.Width > metafile.Height Then
            'calculate the ration of the barcode to the preview image
            rx = PictureBox1.Width

            ' Which formula sets ry depends on whether the picture box width exceeds the barcode's
            ' own Width, not the metafile's width.
            If rx > mBarcode.Width Then
                ry = (PictureBox1.Height * metafile.Width) / rx
            Else
                ry = PictureBox1.Height * rx / metafile.Width

            End If
        Else
            'its more symmetrical
            ry = PictureBox1.Height

            If ry > mBarcode.Height Then
                rx = (PictureBox1.Width * metafile.Height) / ry

            Else
                rx = PictureBox1.Width * ry / metafile.Height
            End If
        End If

        'create a bitmap to hold the resized image
        previewBitmap = New Bitmap(PictureBox1.Width, PictureBox1.Height)
        previewGraphics = Graphics.FromImage(previewBitmap)
        ' Both the invalid-data flag and a failed DrawImage lead to the same message drawn across
        ' the whole box; the old Image is disposed before the new bitmap replaces it.
        If Not blnInvalidDataToEncode Then
            Try
                'draw the metafile onto the bitmap
                previewGraphics.DrawImage(metafile, (PictureBox1.Width - rx) / 2, (PictureBox1.Height - ry) / 2, rx, ry)
            Catch ex As Exception
                Using f As New Font("Arial", 8), b As New SolidBrush(Color.Black)
                    previewGraphics.DrawString("Invalid Data for Symbology", f, b,
                                               New RectangleF(0, 0, PictureBox1.Width, PictureBox1.Height))
                End Using
            End Try

            'dispose of the graphic objects
            previewGraphics.Dispose()
            'set the picture box image equal to the bitmap
            If Not (PictureBox1.Image Is Nothing) Then PictureBox1.Image.Dispose()
            PictureBox1.Image = previewBitmap
        Else
            Using f As New Font("Arial", 8), b As New SolidBrush(Color.Black)
                previewGraphics.DrawString("Invalid Data for Symbology", f, b,
                                           New RectangleF(0, 0, PictureBox1.Width, PictureBox1.Height))
            End Using
            'dispose of the graphic objects
            previewGraphics.Dispose()
            'set the picture box image equal to the bitmap
            If Not (PictureBox1.Image Is Nothing) Then PictureBox1.Image.Dispose()
            PictureBox1.Image = previewBitmap
        End If
        ' The metafile was only the source of the preview bitmap.
        metafile.Dispose()
    End Sub

    ''' <summary>
    ''' Stretches the metafile over the entire picture box with no aspect-ratio correction or
    ''' centring, unlike UpdatePictureBox.
    ''' </summary>
    Private Sub UpdatePictureBoxDataMatrix()

        Dim previewBitmap As Bitmap
        Dim previewGraphics As Graphics

        Dim metafile As System.Drawing.Imaging.Metafile

        'create a metafile of the barcode object
        metafile = mBarcode.CreateMetaFile

        'create a bitmap to hold the resized image
        previewBitmap = New Bitmap(PictureBox1.Width, PictureBox1.Height)
        previewGraphics = Graphics.FromImage(previewBitmap)

        ' As in UpdatePictureBox, invalid data or a drawing error shows a message, and the
        ' previous Image is disposed before being replaced.
        If Not blnInvalidDataToEncode Then
            Try
                'draw the metafile onto the bitmap
                previewGraphics.DrawImage(metafile, 0, 0, PictureBox1.Width, PictureBox1.Height)
            Catch ex As Exception
                previewGraphics.DrawString("Invalid Data for Symbology",
                                           New Font("Arial", 8),
                                           New SolidBrush(Color.Black),
                                           New RectangleF(0, 0, PictureBox1.Width, PictureBox1.Height))
            End Try

            'dispose of the graphic objects
            previewGraphics.Dispose()
            If Not (PictureBox1.Image Is Nothing) Then PictureBox1.Image.Dispose()
            'set the picture box image equal to the bitmap
            PictureBox1.Image = previewBitmap
        Else
            previewGraphics.DrawString("Invalid Data for Symbology",
                                       New Font("Arial", 8),
                                       New SolidBrush(Color.Black),
                                       New RectangleF(0, 0, PictureBox1.Width, PictureBox1.Height))

            'dispose of the graphic objects
            previewGraphics.Dispose()
            If Not (PictureBox1.Image Is Nothing) Then PictureBox1.Image.Dispose()
            'set the picture box image equal to the bitmap
            PictureBox1.Image = previewBitmap
        End If

    End Sub

#End Region

End Class
