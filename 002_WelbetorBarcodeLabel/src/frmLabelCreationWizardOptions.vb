''' <summary>
''' A wizard page for printer, units and label stock that reads and writes a PrintOptions object
''' shared with its caller. The constructor lists every installed printer, shows the stored printer
''' name and sets the unit buttons from the caller's units. nextPageAccepted later writes the user's
''' choices back into that same object.
''' </summary>
Public Class frmLabelCreationWizardOptions
    Inherits frmLabelCreationWizardTemplate
    Private mPrintOptions As PrintOptions

    Public Sub New(ByVal PrintingOptions As PrintOptions, ByVal unitsToUse As supportedUnits)
        MyBase.New()
        InitializeComponent()
        mPrintOptions = PrintingOptions
        For Each printerName As String In System.Drawing.Printing.PrinterSettings.InstalledPrinters
            cmboPrinter.Items.Add(printerName)
        Next
        cmboPrinter.Text = mPrintOptions.PrinterName
        rbUnitsInches.Checked = (unitsToUse = supportedUnits.inch)
        ' Setting the centimetre button explicitly as the opposite leaves exactly one unit button
        ' checked before the form is shown.
        rbUnitsCentimeters.Checked = Not rbUnitsInches.Checked
    End Sub

    Public ReadOnly Property Units() As supportedUnits
        Get
            If rbUnitsInches.Checked Then Return supportedUnits.inch Else Return supportedUnits.cm
        End Get
    End Property

    ''' <summary>
    ''' Next takes the printer and units, then the stock, picked from the catalogue or defined, into
    ''' the print options; the page stays open when the stock is cancelled.
    ''' </summary>
    Protected Overrides Function nextPageAccepted() As Boolean
        mPrintOptions.PrinterName = cmboPrinter.Text
        ' Canvas units change only when a label component exists; otherwise the units reach only
        ' the custom stock dialog.
        If Not mPrintOptions.LabelComponent1 Is Nothing Then mPrintOptions.LabelComponent1.AtomCanvas1.setUnits(Units)
        Dim stock As New StockDefn(mPrintOptions)
        ' The user edits a copy, so a cancelled choice leaves LabelStockDefinition as it was; the
        ' copy is written back only on success.
        stock.Clone(mPrintOptions.LabelStockDefinition)
        If rbLabelStockPredefined.Checked Then
            If Not stock.choose(True) Then Return False
        Else
            ' The custom stock dialog receives the printer name stored just above, not the old
            ' one.
            If stock.ShowDialog(True, Units, mPrintOptions.PrinterName) <> System.Windows.Forms.DialogResult.OK Then Return False
        End If
        mPrintOptions.LabelStockDefinition.Clone(stock)
        Return True
    End Function
End Class
