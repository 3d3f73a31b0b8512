''' <summary> Select which stock to use</summary>
Partial Public Class frmLabelCreationWizardLabelStockPicker
    Inherits frmLabelCreationWizardTemplate
    Private allKnownStockDefs As Microsoft.VisualBasic.Collection

    ''' <summary>Stores all paramters for printing</summary>
    Private mPrintOptions As PrintOptions
    ''' <summary>Should we be in wizard mode?</summary>
    Private mWizardmode As Boolean
    'If you want labels set up in inches - inch, if not mm
    Private Units As supportedUnits

    ''' <summary>The stock definition currently selected</summary>
    Public ReadOnly Property selectedStockDefinition() As StockDefn
        Get
            Return getSelectedStock()
        End Get
    End Property

    Private Sub butNewLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butNewLabel.Click
        'Show the dialog to allow the user to create a new stock
        Dim NewStockDefn As New StockDefn(Nothing)
        ' Any result other than Cancel counts as accepted, so the new stock is added and selected.
        If NewStockDefn.ShowDialog(wizardMode, Units, mPrintOptions.PrinterName) <> System.Windows.Forms.DialogResult.Cancel Then
            'Add the new definition to the current collection
           addANewStockToKnownList(NewStockDefn)
           ' This must follow the add, because selectAStock shows #1027 unless the stock's catalog
           ' and label name are already in the lists.
           selectAStock(NewStockDefn)
        End If
    End Sub

    Private Sub lstLabelNames_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstLabelNames.SelectedValueChanged
        showPreviewDetails()
    End Sub

    Private Sub selectAStock(ByVal s As StockDefn)
        ' The product is selected before the label number is looked up, so the label search runs
        ' against the list as it stands after that change.
        If cmboLabelProducts.Items.Contains(s.Catalog) = True Then
            cmboLabelProducts.SelectedIndex = cmboLabelProducts.Items.IndexOf(s.Catalog)
        Else
            MsgBox("#1027:Can not select stock properties", MsgBoxStyle.OkOnly, "Error")
            ' If the catalog is missing, the label list is left untouched.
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
        Throw New NotImplementedException("issue 8")
    End Function

    Public Sub addANewStockToKnownList(ByVal stock As StockDefn)
        Throw New NotImplementedException("issue 8")
    End Sub

    Private Sub showPreviewDetails()
        Throw New NotImplementedException("issue 8")
    End Sub

End Class
