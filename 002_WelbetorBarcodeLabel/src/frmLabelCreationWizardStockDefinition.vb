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
            MsgBox("#1030:This " & " seens a invalid wizard mode", 0, "Error")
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

        ' Any error while cloning or showing the stock is swallowed with no message, so the
        ' preview can be left showing the previous stock.
        On Error GoTo ShowPreviewDetailsError
        Debugger.traceOut("IN-frmLabelCreationWizardLabelStockPicker:showPreviewDetails")
        mStockValue.Clone(getSelectedStock)
        showStockDefinition()

        Exit Sub
ShowPreviewDetailsError:
    End Sub

    Public ReadOnly Property selectedStockDefinition() As StockDefn
        Get
            Return mStockValue
        End Get
    End Property

    Public Sub setUnits(ByVal units As supportedUnits)
        Throw New NotImplementedException("issue 8")
    End Sub

    Public Sub updateExample(ByVal showHGaps As Boolean, ByVal showVGaps As Boolean, ByVal forceNow As Boolean)
        Throw New NotImplementedException("issue 8")
    End Sub

    Public Function getSelectedStock() As StockDefn
        Throw New NotImplementedException("issue 8")
    End Function

    Private Sub showStockDefinition()
        Throw New NotImplementedException("issue 8")
    End Sub

End Class
