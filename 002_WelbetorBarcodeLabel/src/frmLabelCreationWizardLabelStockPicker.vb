''' <summary> Select which stock to use</summary>
Partial Public Class frmLabelCreationWizardLabelStockPicker
    Inherits frmLabelCreationWizardTemplate
    ''' <summary>
    ''' Lets the user pick a label stock by choosing a product in a combo box and then a label name
    ''' in a list, and previews that stock's layout and sizes. Known stocks are loaded once into a
    ''' collection of categories keyed by name, which fills both controls. The current choice is
    ''' read back by looking up the combo and list text in that collection. New or edited stocks are
    ''' added to the collection and controls, then selected, and the controls' change events update
    ''' the preview.
    ''' </summary>
    Private allKnownStockDefs As Microsoft.VisualBasic.Collection

    ''' <summary>Stores all paramters for printing</summary>
    Private mPrintOptions As PrintOptions
    ''' <summary>Should we be in wizard mode?</summary>
    Private mWizardmode As Boolean
    'If you want labels set up in inches - inch, if not mm
    Private Units As supportedUnits

    ''' <summary>
    ''' Lists the known stocks by product and starts on the stock the print options hold.
    ''' </summary>
    Public Sub New(ByVal PrintingOptions As PrintOptions, ByVal wizardMode As Boolean)
        MyBase.New()
        InitializeComponent()
        mPrintOptions = PrintingOptions
        mWizardmode = wizardMode
        ' Units keeps its default value unless the print options have a label component.
        If Not mPrintOptions.LabelComponent1 Is Nothing Then Units = mPrintOptions.Units
        allKnownStockDefs = StockDefn.loadKnownStocks()
        For Each c As LabelCategory In allKnownStockDefs
            cmboLabelProducts.Items.Add(c.Name)
        Next
        ' Starts on the stock already in the print options when its catalog is listed. Otherwise
        ' it falls back to the first product, whose change handler fills and selects the label
        ' list.
        If cmboLabelProducts.Items.Contains(mPrintOptions.LabelStockDefinition.Catalog) Then
            selectAStock(mPrintOptions.LabelStockDefinition)
        ElseIf cmboLabelProducts.Items.Count > 0 Then
            cmboLabelProducts.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>The stock definition currently selected</summary>
    Public ReadOnly Property selectedStockDefinition() As StockDefn
        Get
            Return getSelectedStock()
        End Get
    End Property

    Private Sub butNewLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butNewLabel.Click
        'Show the dialog to allow the user to create a new stock
        Dim NewStockDefn As New StockDefn(Nothing)
        ' Any result other than Cancel is taken as accepted here, while the details button needs
        ' OK.
        If NewStockDefn.ShowDialog(wizardMode, Units, mPrintOptions.PrinterName) <> System.Windows.Forms.DialogResult.Cancel Then
            'Add the new definition to the current collection
           addANewStockToKnownList(NewStockDefn)
           selectAStock(NewStockDefn)
        End If
    End Sub

    Private Sub lstLabelNames_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstLabelNames.SelectedValueChanged
        ' Runs for every list change, including the first-item selection made by the product
        ' handler, so the preview follows the list.
        showPreviewDetails()
    End Sub

    Private Sub selectAStock(ByVal s As StockDefn)
        If cmboLabelProducts.Items.Contains(s.Catalog) = True Then
            ' Setting the product index raises the product change handler, which refills
            ' lstLabelNames, so the label name below can only be found after this step. If the
            ' product was already selected, no refill happens, so addANewStockToKnownList adds the
            ' label to the list itself.
            cmboLabelProducts.SelectedIndex = cmboLabelProducts.Items.IndexOf(s.Catalog)
        Else
            MsgBox("#1027:Can not select stock properties", MsgBoxStyle.OkOnly, "Error")
            Exit Sub
        End If
        If lstLabelNames.Items.Contains(s.LabelName) = True Then
            'show the highlight on the last item added
            lstLabelNames.SelectedIndex = lstLabelNames.Items.IndexOf(s.LabelName)
        Else
            MsgBox("#1027:Can not select stock properties ", MsgBoxStyle.OkOnly, "Error")
        End If

    End Sub
    Public Function getSelectedStock() As StockDefn
        ' Returns Nothing until both a product and a label are chosen.
        If cmboLabelProducts.SelectedIndex < 0 Or lstLabelNames.SelectedIndex < 0 Then Return Nothing
        ' The category is keyed by the combo text and the stock by the list text.
        Return CType(CType(allKnownStockDefs(cmboLabelProducts.Text), LabelCategory).stocks(lstLabelNames.Text), StockDefn)
    End Function

    Public Sub addANewStockToKnownList(ByVal stock As StockDefn)
        StockDefn.addToCategories(allKnownStockDefs, stock)
        ' A new catalog only gets its name added, because selecting it refills the list. A label
        ' name is added directly only when its catalog is the one on display.
        If Not cmboLabelProducts.Items.Contains(stock.Catalog) Then
            cmboLabelProducts.Items.Add(stock.Catalog)
        ElseIf cmboLabelProducts.Text = stock.Catalog And Not lstLabelNames.Items.Contains(stock.LabelName) Then
            lstLabelNames.Items.Add(stock.LabelName)
        End If
    End Sub

    Private Sub showPreviewDetails()
        Dim s As StockDefn = getSelectedStock()
        If s Is Nothing Then Exit Sub
        Dim unitsName As String = " " & RulerConverter.UnitsName(Units)
        lblLabelDescriptionValue.Text = s.Catalog & " " & s.LabelName
        ' For example, 3 columns and 10 rows show "3 x 10 (30 labels)". Sizes are stored in points
        ' and converted to Units, rounded to three decimals for labels and two for the page.
        lblTypeValue.Text = s.ColsPerPage & " x " & s.RowsPerPage & " (" & s.ColsPerPage * s.RowsPerPage & " labels)"
        lblWidthValue.Text = Math.Round(RulerConverter.PointsToUnits(s.LabelWidth, Units), 3) & unitsName
        lblHeightValue.Text = Math.Round(RulerConverter.PointsToUnits(s.LabelHeight, Units), 3) & unitsName
        lblPageSizeValue.Text = s.PaperType & " " & Math.Round(RulerConverter.PointsToUnits(s.PaperWidth, Units), 2) & " x " & Math.Round(RulerConverter.PointsToUnits(s.PaperHeight, Units), 2) & unitsName
    End Sub

    ''' <summary>
    ''' That product's stocks into the label list.
    ''' </summary>
    Private Sub cmboLabelProducts_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmboLabelProducts.SelectedValueChanged
        ' The list is cleared before the index check, so an unselected product leaves it empty.
        lstLabelNames.Items.Clear()
        If cmboLabelProducts.SelectedIndex < 0 Then Exit Sub
        For Each s As StockDefn In CType(allKnownStockDefs(cmboLabelProducts.Text), LabelCategory).stocks
            lstLabelNames.Items.Add(s.LabelName)
        Next
        If lstLabelNames.Items.Count > 0 Then lstLabelNames.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' The selected stock in the definition form; a changed stock is listed and selected.
    ''' </summary>
    Private Sub butLabelStockDetails_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butLabelStockDetails.Click
        If getSelectedStock() Is Nothing Then Exit Sub
        ' The dialog edits a copy, so the listed stock stays unchanged unless the user confirms
        ' with OK.
        Dim s As New StockDefn(Nothing)
        s.Clone(getSelectedStock())
        If s.ShowDialog(wizardMode, Units, mPrintOptions.PrinterName) = System.Windows.Forms.DialogResult.OK Then
            addANewStockToKnownList(s)
            selectAStock(s)
            ' Reselecting the same list entry may not raise the list's change event, so the
            ' preview is refreshed here.
            showPreviewDetails()
        End If
    End Sub

End Class
