Partial Public Class frmLabelCreationWizardStockDefinition
    Inherits frmLabelCreationWizardTemplate
    'class for editing StockDefn objects
    Private AutoCheckNoUpdate As Boolean
    Private bShowHGapsLastTime As Boolean
    Private bShowVGapsLastTime As Boolean
    Private CanEditModeBeChanged As Boolean
    Private loaded As Boolean

    Private mBackGroundBMP As System.Drawing.Bitmap
    Private mPrintOptions As PrintOptions
    Private mStockValue As StockDefn
    Private mUnits As supportedUnits
    Private myPrinterName As String
    Private allKnownStockDefs As Collection

    ''' <summary>
    ''' Create a new stock setup object to allow the user to edit a StockDefn.
    ''' Launched from the main app.
    ''' </summary>
    ''' <param name="PrintingOptions">The printoptions object containing everything about the way the user wants to print.</param>
    ''' <param name="wizardMode">if changed to True new fields will appear to allow user to pick a stock to use.</param>
    Public Sub New(ByRef PrintingOptions As PrintOptions, ByVal wizardMode As Boolean)
        ' Only this overload sets mPrintOptions; the other leaves it Nothing, while the non-wizard
        ' pick path reads it.
        Me.New(PrintingOptions.LabelStockDefinition, PrintingOptions.LabelComponent1.AtomCanvas1.Units, wizardMode, PrintingOptions.PrinterName)
        mPrintOptions = PrintingOptions
    End Sub

    ''' <summary>
    ''' Create a new stock setup object to allow the user to edit a StockDefn.
    ''' </summary>
    ''' <param name="LabelDefinition">The StockDefn management object.</param>
    ''' <param name="unitsToUse">The primary units used in the user's documents</param>
    ''' <param name="PrinterForDeterminingSupportedPaper">The printer object in use by the user</param>
    ''' <param name="wizardMode">When true enables printer picking fields.</param>
    Public Sub New(ByRef LabelDefinition As StockDefn, ByVal unitsToUse As supportedUnits, _
    ByVal wizardMode As Boolean, ByVal PrinterForDeterminingSupportedPaper As String)
        MyBase.New()
        Debugger.traceOut("IN-frmLabelCreationWizardStockDefinition:New")
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        myPrinterName = PrinterForDeterminingSupportedPaper

        ' selectedStockDefinition returns this same object, so later changes to it are what the
        ' caller reads back.
        mStockValue = LabelDefinition
        setUnits(unitsToUse)
        Me.wizardMode = wizardMode
    End Sub

    ''' <summary>
    ''' Exit the Setup frame and control is passed to the product pick object.
    ''' </summary>
    Private Sub butPickAPredefinedLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If wizardMode Then
            MsgBox("#1030:This " & " seens a invalid wizard mode", MsgBoxStyle.OkOnly, "Error")
        Else
            ' The form is hidden before the product picker runs, then disposed.
            Me.Hide()

            mPrintOptions.LabelStockDefinition.choose(False)
            Me.Dispose(True)
        End If
    End Sub

    Public Sub updateExample()
        ' Redraws with the gap settings used for the previous preview.
        updateExample(bShowHGapsLastTime, bShowVGapsLastTime, False)
    End Sub

    Private Property EditMode() As Boolean
        Get
            ' Edit mode has no field of its own; it is whether the Save As button is visible.
            Return butSave.Visible
        End Get
        Set(ByVal Value As Boolean)
            ' While CanEditModeBeChanged is False, writes are ignored and the Save As button keeps
            ' its current visibility.
            If CanEditModeBeChanged = False Then Return
            If Value Then
            Else

            End If
            butSave.Visible = Value
        End Set
    End Property

    Private Sub lstLabelNames_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstLabelNames.SelectedValueChanged
        showPreviewDetails()
    End Sub

    Private Sub showPreviewDetails()

        ' An error while cloning or showing the stock is reported; the preview may then still show
        ' the previous stock.
        On Error GoTo ShowPreviewDetailsError
        Debugger.traceOut("IN-frmLabelCreationWizardLabelStockPicker:showPreviewDetails")
        mStockValue.Clone(getSelectedStock)
        showStockDefinition()

        Exit Sub
ShowPreviewDetailsError:
        MsgBox("#1027:Can not select stock properties", MsgBoxStyle.OkOnly, "Error")
    End Sub

    Public ReadOnly Property selectedStockDefinition() As StockDefn
        Get
            Return mStockValue
        End Get
    End Property

    Public Sub setUnits(ByVal units As supportedUnits)
        mUnits = units
        For Each l As Label In New Label() {lblPaperWidthUnits, lblPaperHeightUnits, lblMarginTopUnits, lblMarginBottomUnits, lblMarginLeftUnits, lblMarginRightUnits, lblLabelWidthUnits, lblLabelHeightUnits, lblHorizontalSpacingUnits, lblVerticalSpacingUnits}
            l.Text = RulerConverter.UnitsName(units)
        Next
        If loaded Then showStockDefinition()
    End Sub

    ''' <summary>
    ''' Draws the sheet with its margins and labels into pbExample; showHGaps and showVGaps mark the
    ''' gaps between columns and between rows.
    ''' </summary>
    Public Sub updateExample(ByVal showHGaps As Boolean, ByVal showVGaps As Boolean, ByVal forceNow As Boolean)
        bShowHGapsLastTime = showHGaps
        bShowVGapsLastTime = showVGaps
        If mBackGroundBMP Is Nothing Then mBackGroundBMP = New Bitmap(pbExample.ClientSize.Width, pbExample.ClientSize.Height)
        Dim g As Graphics = Graphics.FromImage(mBackGroundBMP)
        g.Clear(pbExample.BackColor)
        With mStockValue
            If .PaperWidth > 0 And .PaperHeight > 0 Then
                Dim scale As Single = Math.Min((mBackGroundBMP.Width - 10) / .PaperWidth, (mBackGroundBMP.Height - 10) / .PaperHeight)
                g.TranslateTransform((mBackGroundBMP.Width - .PaperWidth * scale) / 2, (mBackGroundBMP.Height - .PaperHeight * scale) / 2)
                g.ScaleTransform(scale, scale)
                Dim thin As New Pen(Color.Black, 0)
                g.FillRectangle(Brushes.White, 0, 0, .PaperWidth, .PaperHeight)
                g.DrawRectangle(thin, 0, 0, .PaperWidth, .PaperHeight)
                Dim marginPen As New Pen(Color.Gray, 0)
                marginPen.DashStyle = Drawing2D.DashStyle.Dot
                g.DrawRectangle(marginPen, .LeftMargin, .TopMargin, .PaperWidth - .LeftMargin - .RightMargin, .PaperHeight - .TopMargin - .BottomMargin)
                For r As Integer = 0 To .RowsPerPage - 1
                    For c As Integer = 0 To .ColsPerPage - 1
                        Dim cell As RectangleF = .labelRectangle(r, c)
                        Dim x As Single = cell.X, y As Single = cell.Y
                        g.FillRectangle(Brushes.LightSteelBlue, x, y, .LabelWidth, .LabelHeight)
                        g.DrawRectangle(thin, x, y, .LabelWidth, .LabelHeight)
                        If showHGaps And c < .ColsPerPage - 1 Then g.FillRectangle(Brushes.Red, x + .LabelWidth, y, .HorizontalSpacing, .LabelHeight)
                        If showVGaps And r < .RowsPerPage - 1 Then g.FillRectangle(Brushes.Red, x, y + .LabelHeight, .LabelWidth, .VerticalSpacing)
                    Next
                Next
            End If
        End With
        g.Dispose()
        If forceNow Then pbExample.Refresh() Else pbExample.Invalidate()
    End Sub

    ''' <summary>
    ''' The known stock chosen in the catalog and product lists.
    ''' </summary>
    Public Function getSelectedStock() As StockDefn
        If cmboLabelProducts.SelectedIndex < 0 Or lstLabelNames.SelectedIndex < 0 Then Return Nothing
        Return CType(CType(allKnownStockDefs(cmboLabelProducts.Text), LabelCategory).stocks(lstLabelNames.Text), StockDefn)
    End Function

    ''' <summary>
    ''' The edited stock into the fields, in the form's units.
    ''' </summary>
    Private Sub showStockDefinition()
        AutoCheckNoUpdate = True
        With mStockValue
            nbPaperWidth.Text = toUnits(.PaperWidth)
            nbPaperHeight.Text = toUnits(.PaperHeight)
            nbTopMargin.Text = toUnits(.TopMargin)
            nbBottomMargin.Text = toUnits(.BottomMargin)
            nbLeftMargin.Text = toUnits(.LeftMargin)
            nbRightMargin.Text = toUnits(.RightMargin)
            nbLabelWidth.Text = toUnits(.LabelWidth)
            nbLabelHeight.Text = toUnits(.LabelHeight)
            nbHorizontalSpacing.Text = toUnits(.HorizontalSpacing)
            nbVerticalSpacing.Text = toUnits(.VerticalSpacing)
            nudRowsPerPage.Value = Math.Max(.RowsPerPage, 1)
            nudColsPerPage.Value = Math.Max(.ColsPerPage, 1)
            ckLabelSizeAutomatic.Checked = .LabelSizeAutomatic
            If cmboPaperType.Items.Contains(.PaperType) And Not .Custom Then cmboPaperType.SelectedItem = .PaperType Else cmboPaperType.SelectedItem = CustomPaper
            ckCustom.Checked = .Custom Or cmboPaperType.Text = CustomPaper
        End With
        AutoCheckNoUpdate = False
        updateExample()
    End Sub

#Region "Editing"
    Private Const CustomPaper As String = "Custom"

    Private Sub frmLabelCreationWizardStockDefinition_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        allKnownStockDefs = StockDefn.loadKnownStocks()
        For Each c As LabelCategory In allKnownStockDefs
            cmboLabelProducts.Items.Add(c.Name)
        Next
        Dim printer As New System.Drawing.Printing.PrinterSettings
        If myPrinterName <> "" Then printer.PrinterName = myPrinterName
        For Each p As System.Drawing.Printing.PaperSize In printer.PaperSizes
            If Not cmboPaperType.Items.Contains(p.PaperName) Then cmboPaperType.Items.Add(p.PaperName)
        Next
        cmboPaperType.Items.Add(CustomPaper)
        If cmboLabelProducts.Items.Contains(mStockValue.Catalog) Then cmboLabelProducts.SelectedItem = mStockValue.Catalog
        showStockDefinition()
        ' A new stock starts on the printer's default paper.
        If mStockValue.PaperWidth <= 0 Then cmboPaperType.SelectedItem = printer.DefaultPageSettings.PaperSize.PaperName
        loaded = True
        CanEditModeBeChanged = True
        EditMode = True
        updateExample(False, False, True)
    End Sub

    Private Sub pbExample_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pbExample.Paint
        If Not mBackGroundBMP Is Nothing Then e.Graphics.DrawImage(mBackGroundBMP, 0, 0)
    End Sub

    ''' <summary>
    ''' That catalog's products into the product list; picking one copies it into the edited stock
    ''' (lstLabelNames_SelectedValueChanged).
    ''' </summary>
    Private Sub cmboLabelProducts_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmboLabelProducts.SelectedValueChanged
        lstLabelNames.Items.Clear()
        If cmboLabelProducts.SelectedIndex < 0 Then Exit Sub
        For Each s As StockDefn In CType(allKnownStockDefs(cmboLabelProducts.Text), LabelCategory).stocks
            lstLabelNames.Items.Add(s.LabelName)
        Next
    End Sub

    ''' <summary>
    ''' The printer's paper sizes; Custom frees the paper width and height.
    ''' </summary>
    Private Sub cmboPaperType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmboPaperType.SelectedIndexChanged
        ckCustom.Checked = (cmboPaperType.Text = CustomPaper)
        If AutoCheckNoUpdate Or ckCustom.Checked Then Exit Sub
        Dim printer As New System.Drawing.Printing.PrinterSettings
        If myPrinterName <> "" Then printer.PrinterName = myPrinterName
        For Each p As System.Drawing.Printing.PaperSize In printer.PaperSizes
            If p.PaperName = cmboPaperType.Text Then
                ' Paper sizes are in hundredths of an inch.
                mStockValue.PaperType = p.PaperName
                mStockValue.PaperWidth = p.Width * 0.72F
                mStockValue.PaperHeight = p.Height * 0.72F
                If mStockValue.LabelSizeAutomatic Then calculateLabelSize()
                showStockDefinition()
                Exit For
            End If
        Next
    End Sub

    Private Sub ckCustom_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckCustom.CheckedChanged
        nbPaperWidth.Enabled = ckCustom.Checked
        nbPaperHeight.Enabled = ckCustom.Checked
        If Not AutoCheckNoUpdate Then mStockValue.Custom = ckCustom.Checked
    End Sub

    Private Sub ckLabelSizeAutomatic_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckLabelSizeAutomatic.CheckedChanged
        nbLabelWidth.Enabled = Not ckLabelSizeAutomatic.Checked
        nbLabelHeight.Enabled = Not ckLabelSizeAutomatic.Checked
        If AutoCheckNoUpdate Then Exit Sub
        mStockValue.LabelSizeAutomatic = ckLabelSizeAutomatic.Checked
        If mStockValue.LabelSizeAutomatic Then calculateLabelSize()
        showStockDefinition()
    End Sub

    ''' <summary>
    ''' The label size that fills the sheet inside its margins, less the gaps.
    ''' </summary>
    Private Sub calculateLabelSize()
        With mStockValue
            .LabelWidth = (.PaperWidth - .LeftMargin - .RightMargin - (.ColsPerPage - 1) * .HorizontalSpacing) / .ColsPerPage
            .LabelHeight = (.PaperHeight - .TopMargin - .BottomMargin - (.RowsPerPage - 1) * .VerticalSpacing) / .RowsPerPage
        End With
    End Sub

    ''' <summary>
    ''' A value in points as the fields show it, in the form's units.
    ''' </summary>
    Private Function toUnits(ByVal points As Single) As String
        Return CStr(Math.Round(RulerConverter.PointsToUnitsDbl(points, mUnits), 4))
    End Function

    ''' <summary>
    ''' The edited field into the stock, in points; an auto-calculated label size follows.
    ''' </summary>
    Private Sub stockField_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nbPaperWidth.ValueChanged, nbPaperHeight.ValueChanged, nbTopMargin.ValueChanged, nbBottomMargin.ValueChanged, nbLeftMargin.ValueChanged, nbRightMargin.ValueChanged, nbLabelWidth.ValueChanged, nbLabelHeight.ValueChanged, nbHorizontalSpacing.ValueChanged, nbVerticalSpacing.ValueChanged, nudRowsPerPage.TextChanged, nudColsPerPage.TextChanged
        If AutoCheckNoUpdate Or Not loaded Then Exit Sub
        ' A number box raises ValueChanged from its inner text box.
        Dim field As Object = sender
        If TypeOf CType(sender, Control).Parent Is Welbetor.Windows.Forms.NumberBox Then field = CType(sender, Control).Parent
        Dim v As Single
        If TypeOf field Is Welbetor.Windows.Forms.NumberBox Then v = RulerConverter.UnitsToPoints(CSng(CType(field, Welbetor.Windows.Forms.NumberBox).Text), mUnits)
        With mStockValue
            If field Is nbPaperWidth Then .PaperWidth = v
            If field Is nbPaperHeight Then .PaperHeight = v
            If field Is nbTopMargin Then .TopMargin = v
            If field Is nbBottomMargin Then .BottomMargin = v
            If field Is nbLeftMargin Then .LeftMargin = v
            If field Is nbRightMargin Then .RightMargin = v
            If field Is nbLabelWidth Then .LabelWidth = v
            If field Is nbLabelHeight Then .LabelHeight = v
            If field Is nbHorizontalSpacing Then .HorizontalSpacing = v
            If field Is nbVerticalSpacing Then .VerticalSpacing = v
            If field Is nudRowsPerPage Then .RowsPerPage = Math.Max(CInt(Val(nudRowsPerPage.Text)), 1)
            If field Is nudColsPerPage Then .ColsPerPage = Math.Max(CInt(Val(nudColsPerPage.Text)), 1)
            If .LabelSizeAutomatic Then
                calculateLabelSize()
                AutoCheckNoUpdate = True
                nbLabelWidth.Text = toUnits(.LabelWidth)
                nbLabelHeight.Text = toUnits(.LabelHeight)
                AutoCheckNoUpdate = False
            End If
        End With
        updateExample()
    End Sub

    Private Sub nbHorizontalSpacing_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles nbHorizontalSpacing.Enter
        updateExample(True, False, False)
    End Sub

    Private Sub nbVerticalSpacing_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles nbVerticalSpacing.Enter
        updateExample(False, True, False)
    End Sub

    Private Sub butSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSave.Click
        Dim name As String = InputBox("Save the label stock as:", "Save As", mStockValue.LabelName)
        If name <> "" Then saveAs(name)
    End Sub

    ''' <summary>
    ''' Saves the edited stock as a custom stock (.udt) under the name, listed with the others.
    ''' </summary>
    Friend Sub saveAs(ByVal name As String)
        mStockValue.LabelName = name
        mStockValue.Catalog = CustomCatalog
        mStockValue.saveAsCustom()
        Dim saved As New StockDefn(Nothing)
        saved.Clone(mStockValue)
        StockDefn.addToCategories(allKnownStockDefs, saved)
        If Not cmboLabelProducts.Items.Contains(CustomCatalog) Then cmboLabelProducts.Items.Add(CustomCatalog)
    End Sub

    Private Const CustomCatalog As String = "Custom"

    ''' <summary>
    ''' OK only when the labels fit the sheet inside its margins.
    ''' </summary>
    Protected Overrides Function nextPageAccepted() As Boolean
        With mStockValue
            If .LabelWidth <= 0 Or .LabelHeight <= 0 Or _
                .LeftMargin + .ColsPerPage * .LabelWidth + (.ColsPerPage - 1) * .HorizontalSpacing > .PaperWidth - .RightMargin + 0.01 Or _
                .TopMargin + .RowsPerPage * .LabelHeight + (.RowsPerPage - 1) * .VerticalSpacing > .PaperHeight - .BottomMargin + 0.01 Then
                MsgBox("#1031:The labels do not fit on the sheet inside its margins", MsgBoxStyle.OkOnly, "Error")
                Return False
            End If
            If .Catalog = "" Then .Catalog = CustomCatalog
            If .LabelName = "" Then .LabelName = "Untitled"
        End With
        Return True
    End Function
#End Region

End Class
