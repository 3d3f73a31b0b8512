' Lets the user choose a printer, a label range, duplicates, copies, collation, ordering and which
' cells of the sheet to fill, then prints. The constructor loads the PrintOptions it is given into
' the controls, moves some controls into place, and makes a second PrintOptions, mExample, for the
' preview. Each change handler calls updateExample, which copies the controls into mExample
' through storeChoices and redraws a bitmap that pbExample's Paint handler shows. The Print button
' copies the choices into the real options only after the range check passes, then calls print.
Imports Welbetor.Barcode
Partial Public Class frmPrintOptions
    ''' <summary>
    ''' Holds the drawn preview between paints. updateExample builds a new bitmap on each call.
    ''' </summary>
    Dim mBackGroundBMP As System.Drawing.Bitmap

#Region " Property "
    ''' <summary>
    ''' The run that gets printed. Only butPrint_Click writes the form's choices into it.
    ''' </summary>
    Protected mPrintOptions As PrintOptions
    ' The form's choices, not yet stored, for the example sheet.
    Private mExample As PrintOptions
#End Region

    ''' <summary>
    ''' The form switches between a collapsed height of 336 and an expanded height of 520. Any
    ''' height other than exactly 336, such as one left by a manual resize, goes back to 336.
    ''' </summary>
    Private Sub butAdvanced_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butAdvanced.Click
        If Me.Height = 336 Then
            Me.butAdvanced.Text = "Advanced <<"
            Me.Height = 520
        Else
            Me.butAdvanced.Text = "Advanced >>"
            Me.Height = 336
        End If
    End Sub

    ''' <summary>
    ''' This compares the box's text, so only the exact text "1" disables collation.
    ''' </summary>
    Private Sub nudCopies_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudCopies.TextChanged
        If Me.nudCopies.Text = "1" Then
            Me.ckCollate.Enabled = False
        Else
            Me.ckCollate.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The guard covers events raised while InitializeComponent runs, before mPrintOptions is set.
    ''' For a sheet of 3 rows and 10 columns (30 cells) with a first position of 25, at most 30 - 25
    ''' + 1 = 6 labels fit. A larger count is pulled down to 6.
    ''' </summary>
    Private Sub nudFirstLabelPositionToPrintOn_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudFirstLabelPositionToPrintOn.ValueChanged
        If Not mPrintOptions Is Nothing Then
            Me.nudLabelsToPrintPerPage.Maximum = Me.mPrintOptions.LabelStockDefinition.RowsPerPage * Me.mPrintOptions.LabelStockDefinition.ColsPerPage - Me.nudFirstLabelPositionToPrintOn.Value + 1
            If (Me.mPrintOptions.LabelStockDefinition.RowsPerPage * Me.mPrintOptions.LabelStockDefinition.ColsPerPage - Me.nudFirstLabelPositionToPrintOn.Value - Me.nudLabelsToPrintPerPage.Value) < 0 Then
                Me.nudLabelsToPrintPerPage.Value = Me.mPrintOptions.LabelStockDefinition.RowsPerPage * Me.mPrintOptions.LabelStockDefinition.ColsPerPage - Me.nudFirstLabelPositionToPrintOn.Value + 1
            End If
            Me.nudLabelsToPrintPerPage.Maximum = Me.mPrintOptions.LabelStockDefinition.RowsPerPage * Me.mPrintOptions.LabelStockDefinition.ColsPerPage - Me.nudFirstLabelPositionToPrintOn.Value + 1
            updateExample()
        End If
    End Sub

    Private Sub nudLabelsToPrintPerPage_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLabelsToPrintPerPage.ValueChanged
        updateExample()
    End Sub

    Private Sub rbOrientation_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbVertical.Click, rbHorizontal.Click
        updateExample()
    End Sub

    ''' <summary>
    ''' Draws the sheet into pbExample, each cell of the first page that will print filled and
    ''' marked with its label number.
    ''' </summary>
    Public Sub updateExample()
        ' mExample is created last in the constructor, so events raised earlier in construction
        ' skip drawing.
        If mExample Is Nothing Then Exit Sub
        ' The choices go into mExample, not mPrintOptions, so the preview never changes the run
        ' until Print is pressed.
        storeChoices(mExample)
        Dim s As StockDefn = mExample.LabelStockDefinition
        mBackGroundBMP = New System.Drawing.Bitmap(pbExample.ClientSize.Width, pbExample.ClientSize.Height)
        Dim g As Graphics = Graphics.FromImage(mBackGroundBMP)
        g.Clear(Color.White)
        If s.PaperWidth > 0 And s.PaperHeight > 0 Then
            ' This fits the paper into the bitmap and keeps its shape. The minus 1 keeps the right
            ' and bottom edges visible. For a 200 x 300 box and a 612 x 792 sheet, scale =
            ' min(199/612, 299/792) = min(0.325, 0.377) = 0.325.
            Dim scale As Single = Math.Min((mBackGroundBMP.Width - 1) / s.PaperWidth, (mBackGroundBMP.Height - 1) / s.PaperHeight)
            g.DrawRectangle(Pens.Black, 0, 0, s.PaperWidth * scale, s.PaperHeight * scale)
            Dim sequence As System.Collections.Generic.List(Of Integer) = mExample.labelSequence()
            Dim firstCell, count As Integer
            ' Sets firstCell and count for page 0.
            mExample.pageCells(0, firstCell, count)
            Dim f As New Font("Arial", 6)
            For cell As Integer = 0 To s.RowsPerPage * s.ColsPerPage - 1
                ' labelRectangle gives paper units, so the rectangle is scaled the same way as the
                ' page outline.
                Dim r As RectangleF = mExample.labelRectangle(cell)
                r = New RectangleF(r.X * scale, r.Y * scale, r.Width * scale, r.Height * scale)
                ' A cell is filled when it falls in the range from firstCell up to firstCell plus
                ' the smaller of count and the sequence length. For example, with firstCell 4,
                ' count 6 and 3 sequence entries, cells 4, 5 and 6 are filled and numbered from
                ' sequence(0) to sequence(2).
                If cell >= firstCell And cell - firstCell < Math.Min(count, sequence.Count) Then
                    g.FillRectangle(Brushes.LightSteelBlue, r)
                    g.DrawString(CStr(sequence(cell - firstCell)), f, Brushes.Black, r.X, r.Y)
                End If
                g.DrawRectangle(Pens.Gray, r.X, r.Y, r.Width, r.Height)
            Next
            f.Dispose()
        End If
        g.Dispose()
        ' Invalidate makes the Paint handler show the new bitmap.
        pbExample.Invalidate()
    End Sub

    Public Sub New(ByVal options As PrintOptions)
        MyBase.New()
        InitializeComponent()
        mPrintOptions = options
        ' Print closes the form itself, once the range has passed its check.
        butPrint.DialogResult = DialogResult.None
        With mPrintOptions
            For Each p As String In System.Drawing.Printing.PrinterSettings.InstalledPrinters
                cmboPrinter.Items.Add(p)
            Next
            cmboPrinter.Text = .PrinterName
            With .LabelStockDefinition
                lblPaperType.Text = .LabelName & " (" & Format(RulerConverter.PointsToUnits(.PaperWidth, mPrintOptions.Units), "0.##") & " x " & Format(RulerConverter.PointsToUnits(.PaperHeight, mPrintOptions.Units), "0.##") & " " & RulerConverter.UnitsName(mPrintOptions.Units) & ")"
            End With
            ' All rows is offered only with linked data.
            Dim linked As Boolean = .LabelComponent1.externalDataSet.AllLinkedData.Count > 0
            rbAll.Visible = linked
            rbRange.Visible = True
            ' The heights butAdvanced toggles between are the designer's, so the layout is not
            ' scaled to the font.
            Me.AutoScale = False
            butAdvanced.Visible = True
            ' The form starts collapsed. butAdvanced_Click expands it.
            Me.Height = 336
            ' The designer left the range choices and the copies on top of the advanced options:
            ' they go in the free rows under the Print and Cancel buttons.
            Me.Controls.AddRange(New Control() {rbAll, rbCurrent, rbRange, gbCopies})
            gbCopies.Controls.AddRange(New Control() {nudCopies, ckCollate})
            rbAll.Location = New Point(16, 244)
            rbCurrent.Location = New Point(196, 244)
            rbRange.Location = New Point(340, 244)
            gbCopies.Text = "Copies"
            gbCopies.Bounds = New Rectangle(248, 264, 192, 40)
            nudCopies.Location = New Point(16, 14)
            ckCollate.Location = New Point(96, 16)
            ' If the stored range is all but there is no linked data, the All button is hidden, so
            ' the Current button is checked instead.
            rbAll.Checked = .PrintRange = printRangeTypes.all And linked
            rbCurrent.Checked = .PrintRange = printRangeTypes.current Or (.PrintRange = printRangeTypes.all And Not linked)
            rbRange.Checked = .PrintRange = printRangeTypes.range
            nudFirstLabel.Value = .FirstLabel
            nudLastLabel.Value = .LastLabel
            nudDuplicates.Minimum = 1
            ' Duplicates is kept at 1 or more, to match the minimum set on the line above.
            nudDuplicates.Value = Math.Max(1, .Duplicates)
            nudCopies.Value = .Copies
            ckCollate.Checked = .Collate
            rbHorizontal.Checked = .Ordering = printOrderingTypes.horizontal
            rbVertical.Checked = .Ordering = printOrderingTypes.vertical
            ckUseSubsetOnFirstPageOnly.Checked = .UseSubsetOnFirstPageOnly
            Dim cells As Integer = .LabelStockDefinition.RowsPerPage * .LabelStockDefinition.ColsPerPage
            nudFirstLabelPositionToPrintOn.Maximum = cells
            nudLabelsToPrintPerPage.Maximum = cells
            ' A LabelsPerPage of zero or less means the whole sheet. Any other value is clamped to
            ' the number of cells.
            nudLabelsToPrintPerPage.Value = IIf(.LabelsPerPage > 0, Math.Min(.LabelsPerPage, cells), cells)
            nudFirstLabelPositionToPrintOn.Value = Math.Min(.FirstLabelPosition, cells)
        End With
        ' Made last, so the example is drawn once the choices are all in place.
        mExample = New PrintOptions(options.LabelComponent1, options.LabelStockDefinition, Nothing)
        ' These two calls apply the cell-count clamp, set which range boxes are enabled, and draw
        ' the first preview now that mExample exists.
        nudFirstLabelPositionToPrintOn_ValueChanged(Nothing, Nothing)
        rbRange_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Copies the form's choices into a print run.
    ''' </summary>
    Private Sub storeChoices(ByVal o As PrintOptions)
        If rbAll.Checked Then
            o.PrintRange = printRangeTypes.all
        ElseIf rbRange.Checked Then
            o.PrintRange = printRangeTypes.range
        Else
            o.PrintRange = printRangeTypes.current
        End If
        o.FirstLabel = nudFirstLabel.Value
        o.LastLabel = nudLastLabel.Value
        o.Duplicates = nudDuplicates.Value
        o.Copies = nudCopies.Value
        o.Collate = ckCollate.Checked
        ' Ordering is horizontal unless the Vertical button is checked.
        o.Ordering = IIf(rbVertical.Checked, printOrderingTypes.vertical, printOrderingTypes.horizontal)
        o.FirstLabelPosition = nudFirstLabelPositionToPrintOn.Value
        o.LabelsPerPage = nudLabelsToPrintPerPage.Value
        o.UseSubsetOnFirstPageOnly = ckUseSubsetOnFirstPageOnly.Checked
        o.PrinterName = cmboPrinter.Text
    End Sub

    Private Sub butPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butPrint.Click
        ' The first and end labels are checked only when the Range button is chosen. For the other
        ' choices their values are stored but not checked.
        If rbRange.Checked And nudLastLabel.Value < nudFirstLabel.Value Then
            MsgBox("#1060:The range is empty: the end label comes before the first label.", MsgBoxStyle.OkOnly, "Error")
            Exit Sub
        End If
        ' The choices reach mPrintOptions only after the check passes, so cancelling the message
        ' leaves the run as it was.
        storeChoices(mPrintOptions)
        Me.Cursor = Cursors.WaitCursor
        mPrintOptions.print()
        Me.Cursor = Cursors.Default
        ' Setting DialogResult closes the form. The button's own DialogResult was cleared in the
        ' constructor.
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub butCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCancel.Click
        Me.Close()
    End Sub

    Private Sub pbExample_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pbExample.Paint
        ' If the bitmap is not built yet, this builds it. If mExample does not exist yet, nothing
        ' is drawn.
        If mBackGroundBMP Is Nothing Then updateExample()
        If Not mBackGroundBMP Is Nothing Then e.Graphics.DrawImage(mBackGroundBMP, 0, 0)
    End Sub

    ''' <summary>
    ''' The copies box is also handled by nudCopies_TextChanged, so a change to it updates both the
    ''' collate box and the preview.
    ''' </summary>
    Private Sub choice_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudFirstLabel.ValueChanged, nudLastLabel.ValueChanged, nudDuplicates.ValueChanged, nudCopies.ValueChanged, ckCollate.CheckedChanged, ckUseSubsetOnFirstPageOnly.CheckedChanged
        updateExample()
    End Sub

    ''' <summary>
    ''' The first and end label boxes serve the range only.
    ''' </summary>
    Private Sub rbRange_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbAll.Click, rbCurrent.Click, rbRange.Click
        ' The first and end boxes are enabled only for Range. Clicking any range button also
        ' redraws the preview.
        nudFirstLabel.Enabled = rbRange.Checked
        nudLastLabel.Enabled = rbRange.Checked
        updateExample()
    End Sub

End Class
