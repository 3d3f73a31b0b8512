Imports System.Drawing.Printing
Imports System.Text.RegularExpressions

Public Class PrintTests
    ''' <summary>
    ''' Records each label the print run places instead of drawing it.
    ''' </summary>
    Private Class RecordingPrintOptions
        Inherits PrintOptions
        Public placed As String = ""
        Private lastPage As Graphics

        Public Sub New(ByVal stock As StockDefn)
            MyBase.New(New LabelComponent(New AtomCanvas()), stock, Nothing)
        End Sub

        ''' <summary>
        ''' Writes "label:row.col", pages parted by "/"; the hard margin is added back, so a cell
        ''' placed off the grid shows a fraction.
        ''' </summary>
        Protected Overrides Sub drawLabel(ByVal g As Graphics, ByVal x As Single, ByVal y As Single, ByVal labelNumber As Integer)
            If lastPage IsNot Nothing Then placed &= IIf(g Is lastPage, " ", "/")
            lastPage = g
            With LabelStockDefinition
                Dim col As Single = (x + 18 - .LeftMargin) / (.LabelWidth + .HorizontalSpacing)
                Dim row As Single = (y + 9 - .TopMargin) / (.LabelHeight + .VerticalSpacing)
                placed &= labelNumber & ":" & row.ToString("0.##") & "." & col.ToString("0.##")
            End With
        End Sub
    End Class

    ''' <summary>
    ''' A 3 x 8 letter sheet, printed on the default (PDF) printer with hard margins of a quarter
    ''' inch left and an eighth top.
    ''' </summary>
    Private Shared Function threeByEight() As RecordingPrintOptions
        Dim stock As New StockDefn(Nothing)
        With stock
            .PaperWidth = 612 : .PaperHeight = 792
            .LeftMargin = 13.5 : .TopMargin = 36
            .LabelWidth = 189 : .LabelHeight = 72
            .HorizontalSpacing = 9 : .VerticalSpacing = 0
            .RowsPerPage = 8 : .ColsPerPage = 3
        End With
        Dim ps As New PrinterSpecs(New PrintDocument)
        ps.minLeftMargin = 250
        ps.minTopMargin = 125
        Return New RecordingPrintOptions(stock)
    End Function

    <Theory>
    <InlineData(printOrderingTypes.horizontal, 1, 5, 1, False, 2, 0, True, "1:0.1 2:0.2 3:1.0 4:1.1 5:1.2")>
    <InlineData(printOrderingTypes.vertical, 3, 6, 1, False, 7, 0, True, "3:6.0 4:7.0 5:0.1 6:1.1")>
    <InlineData(printOrderingTypes.horizontal, 1, 5, 1, False, 23, 2, False, "1:7.1 2:7.2/3:7.1 4:7.2/5:7.1")>
    <InlineData(printOrderingTypes.horizontal, 1, 4, 1, False, 23, 2, True, "1:7.1 2:7.2/3:0.0 4:0.1")>
    <InlineData(printOrderingTypes.horizontal, 1, 2, 2, True, 1, 0, True, "1:0.0 2:0.1 1:0.2 2:1.0")>
    <InlineData(printOrderingTypes.horizontal, 1, 2, 2, False, 1, 0, True, "1:0.0 1:0.1 2:0.2 2:1.0")>
    Public Sub PrintRunPlacesLabelsOnTheStockGrid(ByVal ordering As printOrderingTypes, ByVal first As Integer, ByVal last As Integer, ByVal copies As Integer, ByVal collate As Boolean, ByVal position As Integer, ByVal perPage As Integer, ByVal subsetFirstPageOnly As Boolean, ByVal expected As String)
        Dim run As RecordingPrintOptions = threeByEight()
        run.PrintRange = printRangeTypes.range
        run.FirstLabel = first
        run.LastLabel = last
        run.Copies = copies
        run.Collate = collate
        run.Ordering = ordering
        run.FirstLabelPosition = position
        run.LabelsPerPage = perPage
        run.UseSubsetOnFirstPageOnly = subsetFirstPageOnly
        Dim preview As New PreviewPrintController
        run.print(preview)
        Assert.Equal(expected, run.placed)
        Assert.Equal(expected.Split("/"c).Length, preview.GetPreviewPageInfo().Length)
    End Sub

    ''' <summary>
    ''' Prints to a PostScript file on the printer's graphics instead of to the queue.
    ''' </summary>
    Private Class ToFileController
        Inherits StandardPrintController
        Public ReadOnly path As String = IO.Path.Combine(IO.Path.GetTempPath(), "PrintTests.ps")

        Public Overrides Sub OnStartPrint(ByVal document As PrintDocument, ByVal e As PrintEventArgs)
            document.PrinterSettings.PrintToFile = True
            document.PrinterSettings.PrintFileName = path
            MyBase.OnStartPrint(document, e)
        End Sub
    End Class

    ''' <summary>
    ''' On Mono's printer a string's own origin is taken in device units, which are not the page
    ''' unit: a text item and a rectangle at the same corner must print at the same corner, and a
    ''' barcode's caption under its bars.
    ''' </summary>
    <Fact>
    Public Sub TextPrintsWhereARectangleAtItsCornerPrints()
        Dim doc As New frmMainDocument
        With doc.DesignSpace1.AtomCanvas1
            .componentSize = New exactSize(200, 100)
            For Each mi As MenuItem In New MenuItem() {.miAAtomText, .miAAtomShapeRectangle, .miAddBarCode}
                mi.PerformClick()
                CType(.selectedAtomViews()(1), AtomView).AtomBase1.componentLocation = New exactPoint(80, 40)
            Next
            Dim b As AtomBarcode = CType(CType(.selectedAtomViews()(1), AtomView).AtomBase1, AtomBarcode)
            b.SymbologyID = Welbetor.Barcode.enumBarType.Code39
            b.LinkedDataValues(1).mStandardValue = "A1"
            b.validateSettings()
        End With
        Dim controller As New ToFileController
        doc.DesignSpace1.LabelComponent1.PrintingLayout.PrintRange = printRangeTypes.current
        doc.DesignSpace1.LabelComponent1.PrintingLayout.print(controller)
        ' cairo writes "x y w h re" for the rectangle and "... x y Tm" for the text's baseline.
        Dim ps As String = IO.File.ReadAllText(controller.path)
        Dim rect As Match = Regex.Match(ps, "([\d.]+) ([\d.]+) [\d.]+ [\d.]+ re ")
        Dim text As MatchCollection = Regex.Matches(ps, "([\d.]+) ([\d.]+) Tm\n")
        Assert.InRange(CSng(text(0).Groups(1).Value), CSng(rect.Groups(1).Value) - 1, CSng(rect.Groups(1).Value) + 1)
        Assert.InRange(CSng(text(0).Groups(2).Value), CSng(rect.Groups(2).Value), CSng(rect.Groups(2).Value) + 20)
        Assert.InRange(CSng(text(1).Groups(1).Value), CSng(rect.Groups(1).Value), CSng(rect.Groups(1).Value) + 80)
        Assert.InRange(CSng(text(1).Groups(2).Value), CSng(rect.Groups(2).Value) + 28, CSng(rect.Groups(2).Value) + 50)
    End Sub

    <Fact>
    Public Sub CurrentLabelPrintsAlone()
        Dim run As RecordingPrintOptions = threeByEight()
        run.PrintRange = printRangeTypes.current
        run.print(New PreviewPrintController)
        Assert.Equal("1:0.0", run.placed)
    End Sub

    <Fact>
    Public Sub PrintRunAndStockAreReadBackFromTheirNode()
        Dim run As RecordingPrintOptions = threeByEight()
        run.PrintRange = printRangeTypes.range
        run.LastLabel = 7
        run.Copies = 2
        run.Ordering = printOrderingTypes.vertical
        run.FirstLabelPosition = 4
        Dim d As New System.Xml.XmlDocument
        d.AppendChild(d.CreateElement("DrawingPanel"))
        Dim back As New RecordingPrintOptions(New StockDefn(Nothing))
        back.setSerializeNode = run.getSerializeNode(d.DocumentElement)
        run.print(New PreviewPrintController)
        back.print(New PreviewPrintController)
        Assert.Equal(run.placed, back.placed)
    End Sub

    ''' <summary>
    ''' Opens Printer Setup in inches on the default printer, types a left margin (or, for Nothing,
    ''' loads the printer's own values) and closes it with the given button.
    ''' </summary>
    Private Shared Sub printerSetup(ByVal leftMargin As String, ByVal button As String)
        Using f As New frmPrinterConfig(supportedUnits.inch)
            f.Show()
            If leftMargin Is Nothing Then
                CType(f.Controls.Find("butLoadFromPrinter", True)(0), Button).PerformClick()
            Else
                f.Controls.Find("nbLeftMargin", True)(0).Text = leftMargin
            End If
            CType(f.Controls.Find(button, True)(0), Button).PerformClick()
        End Using
    End Sub

    <Fact>
    Public Sub PrinterSetupKeepsWhatOkSavesAndDropsWhatCancelLeaves()
        Dim ps As New PrinterSpecs(New PrintDocument)
        printerSetup("0.5", "butOK")
        PrinterSpecs.knownPrinters = Nothing
        Assert.Equal(500, ps.minLeftMargin)
        printerSetup("0.25", "butCancel")
        Assert.Equal(500, ps.minLeftMargin)
        printerSetup(Nothing, "butOK")
        Dim paper As PaperSize = New PrintDocument().DefaultPageSettings.PaperSize
        Assert.Equal(paper.Width * 10, ps.minLeftMargin + ps.PrintableAreaWidth + ps.minRightMargin)
    End Sub
End Class
