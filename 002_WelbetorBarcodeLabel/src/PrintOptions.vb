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
    Public LabelsPerPage As Integer
    Public UseSubsetOnFirstPageOnly As Boolean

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

    Public WriteOnly Property setSerializeNode() As System.Xml.XmlNode Implements Iserialization.setSerializeNode
        Set(ByVal Value As System.Xml.XmlNode)
            Throw New NotImplementedException("issue 9")
        End Set
    End Property

    Public Function getSerializeNode(ByVal parentNode As System.Xml.XmlNode) As System.Xml.XmlNode
        Throw New NotImplementedException("issue 9")
    End Function
End Class
