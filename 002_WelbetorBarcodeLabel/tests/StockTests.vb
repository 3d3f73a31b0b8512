''' <summary>
''' Label stocks and the New Label wizard, driven through the wizard forms.
''' </summary>
Public Class StockTests
    ''' <summary>
    ''' Stock fields and canvas sizes are in points, so expected values in centimetres are
    ''' multiplied by this factor.
    ''' </summary>
    Private Const CM As Single = RulerConverter.CMtoPoints_ConversionFactor

    ''' <summary>
    ''' Runs act on the first visible form that matches, once a modal loop shows it.
    ''' </summary>
    Friend Shared Sub whenShown(Of T As Form)(ByVal act As Action(Of T), Optional ByVal title As String = Nothing)
        ' A Windows Forms timer ticks on the UI thread whenever a message loop runs, including the
        ' modal loop of ShowDialog. That lets a handler registered before a blocking call act on
        ' the form that call shows.
        Dim tmr As New Timer With {.Interval = 50}
        AddHandler tmr.Tick, Sub()
                                 For Each f As Form In Application.OpenForms
                                     ' Forms of another type, hidden forms and, when a title is
                                     ' given, forms with another caption are skipped. The timer
                                     ' stops before act runs, so each call acts at most once.
                                     If TypeOf f Is T AndAlso f.Visible AndAlso (title Is Nothing OrElse f.Text = title) Then
                                         tmr.Stop()
                                         act(CType(f, T))
                                         Exit Sub
                                     End If
                                 Next
                             End Sub
        tmr.Start()
    End Sub

    Private Shared Sub click(ByVal f As Form, ByVal name As String)
        ' Find searches child controls recursively by name. A missing name gives an empty array,
        ' so indexing it throws.
        CType(f.Controls.Find(name, True)(0), Button).PerformClick()
    End Sub

    <Fact>
    Public Sub FileNewMakesALabelOfThePredefinedStock()
        Dim app As New WelbetorApp
        app.Show()
        ' The three timers run side by side, each waiting for its own wizard page, so all of them
        ' must be queued before newLabelWizard shows the first page modally.
        whenShown(Of frmLabelCreationWizardNew)(Sub(f) click(f, "butNext"))
        whenShown(Of frmLabelCreationWizardOptions)(Sub(f)
                                                        f.rbLabelStockPredefined.Checked = True
                                                        click(f, "butNext")
                                                    End Sub)
        whenShown(Of frmLabelCreationWizardLabelStockPicker)(Sub(p)
                                                                 p.cmboLabelProducts.SelectedItem = "Avery A4"
                                                                 p.lstLabelNames.SelectedItem = "L7160"
                                                                 Assert.Equal("3 x 7 (21 labels)", p.lblTypeValue.Text)
                                                                 click(p, "butNext")
                                                             End Sub)
        Dim doc As frmMainDocument = app.newLabelWizard()
        With doc.DesignSpace1.LabelComponent1.PrintingLayout.LabelStockDefinition
            Assert.Equal("L7160", .LabelName)
            Assert.Equal(21, .RowsPerPage * .ColsPerPage)
        End With
        ' The canvas must take the stock's label size of 6.35 by 3.81 cm, in points, compared to
        ' two decimal places.
        Assert.Equal(6.35F * CM, doc.DesignSpace1.AtomCanvas1.componentWidth, 2)
        Assert.Equal(3.81F * CM, doc.DesignSpace1.AtomCanvas1.componentHeight, 2)
        app.Dispose()
    End Sub

    <Fact>
    Public Sub WizardTakesACustomStockWithAutoSizeSavedAsUdt()
        ' The options start empty; the wizard fills in LabelStockDefinition, which the assertions
        ' then read.
        Dim po As New PrintOptions(Nothing, Nothing, Nothing)
        Dim f As New frmLabelCreationWizardOptions(po, supportedUnits.cm)
        f.rbLabelStockCustom.Checked = True
        Dim udt As String = StockDefn.CustomStockDefinitionsFolderName & "StockTestsSheet.udt"
        whenShown(Of frmLabelCreationWizardStockDefinition)(Sub(d)
                                                                d.cmboPaperType.SelectedItem = "Custom"
                                                                d.nbPaperWidth.Text = "21"
                                                                d.nbPaperHeight.Text = "29.7"
                                                                For Each nb As Welbetor.Windows.Forms.NumberBox In New Welbetor.Windows.Forms.NumberBox() {d.nbTopMargin, d.nbBottomMargin, d.nbLeftMargin, d.nbRightMargin}
                                                                    nb.Text = "1"
                                                                Next
                                                                d.nbHorizontalSpacing.Text = "0.5"
                                                                d.nbVerticalSpacing.Text = "0.5"
                                                                d.nudColsPerPage.Value = 2
                                                                d.nudRowsPerPage.Value = 5
                                                                d.ckLabelSizeAutomatic.Checked = True
                                                                ' The stock is saved to the udt file before Next, so
                                                                ' loadKnownStocks can find it under the Custom
                                                                ' category. The file is deleted in Finally even when
                                                                ' an assertion fails.
                                                                d.saveAs("StockTestsSheet")
                                                                click(d, "butNext")
                                                            End Sub)
        Try
            f.Show()
            click(f, "butNext")
            Assert.True(f.GoNext)
            f.Dispose()
            ' (21 - 1 - 1 - 0.5) / 2 by (29.7 - 1 - 1 - 4 * 0.5) / 5
            Assert.Equal(9.25F * CM, po.LabelStockDefinition.LabelWidth, 1)
            Assert.Equal(5.14F * CM, po.LabelStockDefinition.LabelHeight, 1)
            ' Every public field of the reloaded stock must equal the one the wizard produced, so
            ' a field that the udt file drops or alters fails the test.
            Dim saved As StockDefn = CType(CType(StockDefn.loadKnownStocks()("Custom"), LabelCategory).stocks("StockTestsSheet"), StockDefn)
            For Each fi As Reflection.FieldInfo In GetType(StockDefn).GetFields()
                Assert.Equal(fi.GetValue(po.LabelStockDefinition), fi.GetValue(saved))
            Next
        Finally
            IO.File.Delete(udt)
        End Try
    End Sub

    <Theory>
    <InlineData(9.0F, DialogResult.OK)>
    <InlineData(10.0F, DialogResult.Cancel)>
    Public Sub StockDefinitionOkOnlyWhenTheLabelsFitTheSheet(ByVal labelWidthCm As Single, ByVal expected As DialogResult)
        ' Worked example: a 1 cm margin, a 9 cm label, a 1 cm gap, a 9 cm label and a 1 cm margin
        ' come to 21 cm, exactly the sheet width, so 9 cm fits. With 10 cm labels the row needs 23
        ' cm and does not fit.
        Dim s As New StockDefn(Nothing)
        s.PaperWidth = 21 * CM
        s.PaperHeight = 29.7F * CM
        s.LeftMargin = CM
        s.RightMargin = CM
        s.HorizontalSpacing = CM
        s.ColsPerPage = 2
        s.LabelWidth = labelWidthCm * CM
        s.LabelHeight = 2 * CM
        whenShown(Of frmLabelCreationWizardStockDefinition)(Sub(d)
                                                                ' When the labels do not fit, Next shows a modal
                                                                ' "Error" form. Its closer is queued first so that
                                                                ' click can return, and the still-visible dialog is
                                                                ' then cancelled.
                                                                If expected = DialogResult.Cancel Then whenShown(Of Form)(Sub(m) m.Close(), "Error")
                                                                click(d, "butNext")
                                                                If d.Visible Then click(d, "butCancel")
                                                            End Sub)
        ' The assertion expects OK from a valid Next and Cancel after the error path.
        Assert.Equal(expected, s.ShowDialog(True, supportedUnits.cm, ""))
    End Sub
End Class
