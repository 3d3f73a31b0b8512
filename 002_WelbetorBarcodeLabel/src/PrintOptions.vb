Imports System.Drawing.Printing

''' <summary>
''' The print run of a label document: its stock, its printer and which labels print how.
''' </summary>
Public Class PrintOptions
    Implements Iserialization

    Private Const mNodeName As String = "PrintOptions"
    Public LabelComponent1 As LabelComponent
    Public LabelStockDefinition As StockDefn
    Public PrinterName As String
    Public PrintRange As printRangeTypes = printRangeTypes.all
    Public FirstLabel As Integer = 1
    Public LastLabel As Integer = 1
    Public Copies As Integer = 1
    Public Collate As Boolean
    Public Duplicates As Integer = 1
    Public Ordering As printOrderingTypes = printOrderingTypes.horizontal
    Public FirstLabelPosition As Integer = 1
    ''' <summary>
    ''' 0 fills the sheet from FirstLabelPosition to its end.
    ''' </summary>
    Public LabelsPerPage As Integer
    Public UseSubsetOnFirstPageOnly As Boolean = True

    ' The run being printed: its label numbers, the next one to print and the page number.
    Private mSequence As List(Of Integer)
    Private mNextLabel As Integer
    Private mPage As Integer
    Private mLabelNumberBefore As Integer

    Public Sub New(ByVal owner As LabelComponent, ByVal stock As StockDefn, ByVal printer As PrintDocument)
        LabelComponent1 = owner
        LabelStockDefinition = stock
        If LabelStockDefinition Is Nothing Then LabelStockDefinition = New StockDefn(Nothing)
        If printer Is Nothing Then printer = New PrintDocument
        PrinterName = printer.PrinterSettings.PrinterName
    End Sub

    Public ReadOnly Property NodeName() As String Implements Iserialization.NodeName
        Get
            Return mNodeName
        End Get
    End Property

    Public ReadOnly Property Units() As supportedUnits Implements Iserialization.Units
        Get
            Return LabelComponent1.AtomCanvas1.Units
        End Get
    End Property

#Region "Print run"
    ''' <summary>
    ''' The label numbers in print order: the range, each label Duplicates times, and Copies of the
    ''' whole run one after the other (Collate) or of each label in turn.
    ''' </summary>
    Friend Function labelSequence() As List(Of Integer)
        Dim first As Integer = FirstLabel
        Dim last As Integer = LastLabel
        If PrintRange = printRangeTypes.all Then
            first = 1
            last = 1
            If LabelComponent1.externalDataSet.AllLinkedData.Count > 0 Then last = LabelComponent1.AtomCanvas1.externalData().numberofRows
        ElseIf PrintRange = printRangeTypes.current Then
            first = Math.Max(1, LabelComponent1.AtomCanvas1.currentLabelNumber)
            last = first
        End If
        Dim run As New List(Of Integer)
        For n As Integer = first To last
            For d As Integer = 1 To Duplicates * IIf(Collate, 1, Copies)
                run.Add(n)
            Next
        Next
        Dim result As New List(Of Integer)
        For c As Integer = 1 To IIf(Collate, Copies, 1)
            result.AddRange(run)
        Next
        Return result
    End Function

    ''' <summary>
    ''' The first cell (0-based, counted in the ordering) a page prints on and how many labels it
    ''' takes. Pages after the first take the whole sheet when UseSubsetOnFirstPageOnly is set.
    ''' </summary>
    Friend Sub pageCells(ByVal page As Integer, ByRef firstCell As Integer, ByRef count As Integer)
        Dim cells As Integer = LabelStockDefinition.RowsPerPage * LabelStockDefinition.ColsPerPage
        If page > 0 And UseSubsetOnFirstPageOnly Then
            firstCell = 0
            count = cells
        Else
            firstCell = FirstLabelPosition - 1
            count = cells - firstCell
            If LabelsPerPage > 0 Then count = Math.Min(LabelsPerPage, count)
        End If
    End Sub

    ''' <summary>
    ''' A cell of the sheet in points from the paper's top left corner; horizontal ordering counts
    ''' cells along each row, vertical down each column.
    ''' </summary>
    Friend Function labelRectangle(ByVal cell As Integer) As RectangleF
        With LabelStockDefinition
            Dim row As Integer = cell \ .ColsPerPage
            Dim col As Integer = cell Mod .ColsPerPage
            If Ordering = printOrderingTypes.vertical Then
                row = cell Mod .RowsPerPage
                col = cell \ .RowsPerPage
            End If
            Return .labelRectangle(row, col)
        End With
    End Function

    ''' <summary>
    ''' Prints the run on PrinterName; a controller given (such as a PreviewPrintController)
    ''' replaces the standard one.
    ''' </summary>
    Public Sub print(Optional ByVal controller As PrintController = Nothing)
        Dim pd As New PrintDocument
        ' Mono cannot name a printer that is not installed; such a run goes to the default one.
        For Each p As String In PrinterSettings.InstalledPrinters
            If p = PrinterName Then pd.PrinterSettings.PrinterName = p
        Next
        pd.DocumentName = "Labels"
        ' Pages are the stock's sheet, in hundredths of an inch.
        With LabelStockDefinition
            If .PaperWidth > 0 And .PaperHeight > 0 Then pd.DefaultPageSettings.PaperSize = New PaperSize("Custom", CInt(.PaperWidth / 72 * 100), CInt(.PaperHeight / 72 * 100))
        End With
        If Not controller Is Nothing Then pd.PrintController = controller
        AddHandler pd.BeginPrint, AddressOf beginPrint
        AddHandler pd.PrintPage, AddressOf printPage
        AddHandler pd.EndPrint, AddressOf endPrint
        pd.Print()
        pd.Dispose()
    End Sub

    Private Sub beginPrint(ByVal sender As Object, ByVal e As PrintEventArgs)
        mSequence = labelSequence()
        mNextLabel = 0
        mPage = 0
        mLabelNumberBefore = LabelComponent1.AtomCanvas1.currentLabelNumber
    End Sub

    Private Sub endPrint(ByVal sender As Object, ByVal e As PrintEventArgs)
        If LabelComponent1.AtomCanvas1.currentLabelNumber <> mLabelNumberBefore Then LabelComponent1.AtomCanvas1.currentLabelNumber = mLabelNumberBefore
    End Sub

    ''' <summary>
    ''' The graphics origin is the printable area's corner, so the printer's hard margins are taken
    ''' off each cell's position.
    ''' </summary>
    Private Sub printPage(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        Dim ps As New PrinterSpecs(CType(sender, PrintDocument))
        Dim hardLeft As Single = RulerConverter.UnitsToPoints(ps.minLeftMargin / 1000, supportedUnits.inch)
        Dim hardTop As Single = RulerConverter.UnitsToPoints(ps.minTopMargin / 1000, supportedUnits.inch)
        Dim firstCell, count As Integer
        pageCells(mPage, firstCell, count)
        e.Graphics.PageUnit = GraphicsUnit.Point
        For i As Integer = 0 To count - 1
            If mNextLabel >= mSequence.Count Then Exit For
            Dim r As RectangleF = labelRectangle(firstCell + i)
            drawLabel(e.Graphics, r.X - hardLeft, r.Y - hardTop, mSequence(mNextLabel))
            mNextLabel += 1
        Next
        mPage += 1
        e.HasMorePages = mNextLabel < mSequence.Count
    End Sub

    ''' <summary>
    ''' Draws the canvas's items for one label at x, y (points), its linked values on that label's row.
    ''' </summary>
    Protected Overridable Sub drawLabel(ByVal g As Graphics, ByVal x As Single, ByVal y As Single, ByVal labelNumber As Integer)
        LabelComponent1.AtomCanvas1.currentLabelNumber = labelNumber
        LabelComponent1.AtomCanvas1.drawSelf(g, x, y, True)
    End Sub
#End Region

#Region "Serialization"
    ''' <summary>
    ''' Appends this run's node, holding the stock's node, to parentNode and returns it.
    ''' </summary>
    Public Function getSerializeNode(ByVal parentNode As System.Xml.XmlNode) As System.Xml.XmlNode
        Dim node As System.Xml.XmlElement = parentNode.OwnerDocument.CreateElement(mNodeName)
        node.SetAttribute("PrinterName", PrinterName)
        node.SetAttribute("PrintRange", CStr(CInt(PrintRange)))
        node.SetAttribute("FirstLabel", CStr(FirstLabel))
        node.SetAttribute("LastLabel", CStr(LastLabel))
        node.SetAttribute("Copies", CStr(Copies))
        node.SetAttribute("Collate", CStr(Collate))
        node.SetAttribute("Duplicates", CStr(Duplicates))
        node.SetAttribute("Ordering", CStr(CInt(Ordering)))
        node.SetAttribute("FirstLabelPosition", CStr(FirstLabelPosition))
        node.SetAttribute("LabelsPerPage", CStr(LabelsPerPage))
        node.SetAttribute("UseSubsetOnFirstPageOnly", CStr(UseSubsetOnFirstPageOnly))
        parentNode.AppendChild(node)
        LabelStockDefinition.getSerializeNode(node)
        Return node
    End Function

    Public WriteOnly Property setSerializeNode() As System.Xml.XmlNode Implements Iserialization.setSerializeNode
        Set(ByVal Value As System.Xml.XmlNode)
            For Each a As System.Xml.XmlAttribute In Value.Attributes
                Select Case a.Name
                    Case "PrinterName" : PrinterName = a.Value
                    Case "PrintRange" : PrintRange = CInt(a.Value)
                    Case "FirstLabel" : FirstLabel = CInt(a.Value)
                    Case "LastLabel" : LastLabel = CInt(a.Value)
                    Case "Copies" : Copies = CInt(a.Value)
                    Case "Collate" : Collate = CBool(a.Value)
                    Case "Duplicates" : Duplicates = CInt(a.Value)
                    Case "Ordering" : Ordering = CInt(a.Value)
                    Case "FirstLabelPosition" : FirstLabelPosition = CInt(a.Value)
                    Case "LabelsPerPage" : LabelsPerPage = CInt(a.Value)
                    Case "UseSubsetOnFirstPageOnly" : UseSubsetOnFirstPageOnly = CBool(a.Value)
                    Case Else : MsgBox("#1019:Unknown attribute:" & a.Name, MsgBoxStyle.OkOnly, "Error")
                End Select
            Next
            ' The only child is the stock's node.
            For Each child As System.Xml.XmlNode In Value.ChildNodes
                LabelStockDefinition.setSerializeNode = child
            Next
        End Set
    End Property
#End Region
End Class
