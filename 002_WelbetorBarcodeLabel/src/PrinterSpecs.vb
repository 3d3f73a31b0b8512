Imports System.Drawing.Printing

''' <summary>
''' A printer's hard margins and printable area, in thousandths of an inch.
''' </summary>
Public Class PrinterSpecs
    Public Shared knownPrinters As Collection
    Private mPrintDocument As PrintDocument
    Public minLeftMargin As Integer
    Public minRightMargin As Integer
    Public minTopMargin As Integer
    Public minBottomMargin As Integer
    Public PrintableAreaWidth As Integer
    Public PrintableAreaHeight As Integer

    Public Sub New(ByVal document As PrintDocument)
        mPrintDocument = document
    End Sub

    Public Sub loadKnownPrinters()
        Throw New NotImplementedException("issue 9")
    End Sub

    Public Sub saveKnownPrinters()
        Throw New NotImplementedException("issue 9")
    End Sub

    Public Shared Sub updateHardMarginsFromPrinter(ByVal ps As PrinterSpecs)
        Throw New NotImplementedException("issue 9")
    End Sub
End Class
