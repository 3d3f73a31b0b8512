''' <summary>
''' A label stock: the sheet, its margins, the label size, the gaps between labels and how many
''' rows and columns of labels a sheet holds. Sizes are in points.
''' </summary>
Public Class StockDefn
    Public LabelName As String = ""
    Public Catalog As String = ""
    Public PaperType As String = ""
    Public PaperWidth As Single
    Public PaperHeight As Single
    Public TopMargin As Single
    Public BottomMargin As Single
    Public LeftMargin As Single
    Public RightMargin As Single
    Public LabelWidth As Single
    Public LabelHeight As Single
    Public HorizontalSpacing As Single
    Public VerticalSpacing As Single
    Public RowsPerPage As Integer = 1
    Public ColsPerPage As Integer = 1
    Public Custom As Boolean
    Public LabelSizeAutomatic As Boolean

    Public Sub New(ByVal arg As Object)
    End Sub

    ''' <summary>
    ''' Under the user's documents; a file name is joined straight onto it.
    ''' </summary>
    Public Shared ReadOnly Property CustomStockDefinitionsFolderName() As String
        Get
            Throw New NotImplementedException("issue 8")
        End Get
    End Property

    Public Function ShowDialog(ByVal wizardMode As Boolean, ByVal units As supportedUnits, ByVal printerName As String) As System.Windows.Forms.DialogResult
        Throw New NotImplementedException("issue 8")
    End Function

    Public Sub Clone(ByVal other As StockDefn)
        Throw New NotImplementedException("issue 8")
    End Sub

    Public Function choose(ByVal wizardMode As Boolean) As Boolean
        Throw New NotImplementedException("issue 8")
    End Function

    Public Function getSerializeNode(ByVal parentNode As System.Xml.XmlNode) As System.Xml.XmlNode
        Throw New NotImplementedException("issue 8")
    End Function

    Public WriteOnly Property setSerializeNode() As System.Xml.XmlNode
        Set(ByVal Value As System.Xml.XmlNode)
            Throw New NotImplementedException("issue 8")
        End Set
    End Property
End Class
