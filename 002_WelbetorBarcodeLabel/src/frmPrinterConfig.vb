' A dialog that shows and edits the margins and printable area of the chosen printer. Picking a
' printer in the combo box sets its name on a private PrintDocument. The six number boxes are then
' filled from a PrinterSpecs object built on that document, and each box edit writes all six
' values back into that object. Values are held in thousandths of an inch and shown in the units
' passed to the constructor. OK saves the shared printer list, while Cancel reloads it to drop the
' edits.
Imports System
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports Welbetor.Windows.Forms
Partial Public Class frmPrinterConfig

    ''' <summary>
    ''' Declared before ps, so it already exists when ps's initializer hands it to PrinterSpecs.
    ''' </summary>
    Dim mPrintDocument As New PrintDocument
    ''' <summary>
    ''' Set while the boxes are filled from ps, so updatecollection ignores changes until every box
    ''' holds the new printer's values.
    ''' </summary>
    Dim printerChanging As Boolean

    Public Sub New(ByVal munits As supportedUnits)
        MyBase.New()
        units = munits

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        For Each nb As NumberBox In New NumberBox() {nbLeftMargin, nbRightMargin, nbTopMargin, nbBottomMargin, nbPrintableAreaHorizontal, nbPrintableAreaVertical}
            ' All six boxes share one handler, so any single edit rewrites all six values in ps.
            AddHandler nb.ValueChanged, AddressOf updatecollection
        Next

    End Sub

    Private ps As PrinterSpecs = New PrinterSpecs(mPrintDocument)
    Private units As supportedUnits

#Region "Event Handlers"
    Private Sub butCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCancel.Click
        Me.DialogResult = DialogResult.Cancel
        ' The edits went into the shared list as they were typed; it is read back as last saved.
        ps.loadKnownPrinters()
        Me.Close()
    End Sub

    Private Sub butLoadFromPrinter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butLoadFromPrinter.Click
        Me.Cursor = Cursors.WaitCursor
        PrinterSpecs.updateHardMarginsFromPrinter(ps)
        setValueofCurrentPrinter()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub butOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butOK.Click
        ' The list is saved before ps is cleared, since nothing can be read from ps afterwards.
        Me.DialogResult = DialogResult.OK
        mPrintDocument.Dispose()
        ps.saveKnownPrinters()
        ps = Nothing
        Me.Close()
    End Sub

    Private Sub cmboPrinter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmboPrinter.SelectedIndexChanged
        Me.Cursor = Cursors.WaitCursor
        setValueofCurrentPrinter()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub frmPrinterConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblMarginBottomUnits.Text = RulerConverter.UnitsName(units)
        lblMarginLeftUnits.Text = RulerConverter.UnitsName(units)
        lblMarginRightUnits.Text = RulerConverter.UnitsName(units)
        lblMarginTopUnits.Text = RulerConverter.UnitsName(units)

        lblPrintableAreaHorizontalUnits.Text = RulerConverter.UnitsName(units)
        lblPrintableAreaVerticalUnits.Text = RulerConverter.UnitsName(units)

        ' The printer list is shared, so it is read only the first time a form loads.
        If PrinterSpecs.knownPrinters Is Nothing Then
            ps.loadKnownPrinters()
        End If

        populatePrinters(cmboPrinter)
    End Sub
#End Region

    Private Sub setValueofCurrentPrinter()
        printerChanging = True

        ' The name goes on the shared document before any of ps's values are read.
        mPrintDocument.DefaultPageSettings.PrinterSettings.PrinterName = cmboPrinter.GetItemText(cmboPrinter.SelectedItem)
        ' The stored thousandths of an inch are converted as if they were inches into the display
        ' units, then divided by 1000 to give the displayed value.
        nbLeftMargin.Text = CStr(RulerConverter.PointsToUnits(RulerConverter.UnitsToPoints(ps.minLeftMargin, supportedUnits.inch), units) / 1000)
        nbRightMargin.Text = CStr(RulerConverter.PointsToUnits(RulerConverter.UnitsToPoints(ps.minRightMargin, supportedUnits.inch), units) / 1000)
        nbTopMargin.Text = CStr(RulerConverter.PointsToUnits(RulerConverter.UnitsToPoints(ps.minTopMargin, supportedUnits.inch), units) / 1000)
        nbBottomMargin.Text = CStr(RulerConverter.PointsToUnits(RulerConverter.UnitsToPoints(ps.minBottomMargin, supportedUnits.inch), units) / 1000)

        nbPrintableAreaHorizontal.Text = CStr(RulerConverter.PointsToUnits(RulerConverter.UnitsToPoints(ps.PrintableAreaWidth, supportedUnits.inch), units) / 1000)
        nbPrintableAreaVertical.Text = CStr(RulerConverter.PointsToUnits(RulerConverter.UnitsToPoints(ps.PrintableAreaHeight, supportedUnits.inch), units) / 1000)
        printerChanging = False
        ' One explicit write-back runs after all boxes are filled. The values pass back through
        ' CInt, so they are rounded to whole thousandths of an inch.
        updatecollection(Nothing, Nothing)

    End Sub

    Private Sub updatecollection(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If printerChanging = False Then
            With ps
                ' Each box is converted from display units to inches and scaled by 1000, so 0.25
                ' inch is stored as 250. CSng throws if a box's text is empty or not a number.
                .minLeftMargin = CInt(RulerConverter.PointsToUnits(RulerConverter.UnitsToPoints(CSng(nbLeftMargin.Text), units), supportedUnits.inch) * 1000)
                .minRightMargin = CInt(RulerConverter.PointsToUnits(RulerConverter.UnitsToPoints(CSng(nbRightMargin.Text), units), supportedUnits.inch) * 1000)
                .minTopMargin = CInt(RulerConverter.PointsToUnits(RulerConverter.UnitsToPoints(CSng(nbTopMargin.Text), units), supportedUnits.inch) * 1000)
                .minBottomMargin = CInt(RulerConverter.PointsToUnits(RulerConverter.UnitsToPoints(CSng(nbBottomMargin.Text), units), supportedUnits.inch) * 1000)

                .PrintableAreaHeight = CInt(RulerConverter.PointsToUnits(RulerConverter.UnitsToPoints(CSng(nbPrintableAreaVertical.Text), units), supportedUnits.inch) * 1000)
                .PrintableAreaWidth = CInt(RulerConverter.PointsToUnits(RulerConverter.UnitsToPoints(CSng(nbPrintableAreaHorizontal.Text), units), supportedUnits.inch) * 1000)
            End With

        End If
    End Sub
    ''' <summary>
    ''' Lists the installed printers and selects the document's current one, which shows its values.
    ''' </summary>
    Private Sub populatePrinters(ByVal combo As ComboBox)
        combo.Items.Clear()
        ' Clearing first keeps repeated calls from listing a printer twice.
        For Each p As String In PrinterSettings.InstalledPrinters
            combo.Items.Add(p)
        Next
        combo.SelectedItem = mPrintDocument.PrinterSettings.PrinterName
    End Sub

End Class
