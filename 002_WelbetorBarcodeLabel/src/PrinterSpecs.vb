Imports System.Drawing.Printing
Imports Microsoft.Win32

''' <summary>
''' A printer's hard margins and printable area, in thousandths of an inch.
''' </summary>
Public Class PrinterSpecs
    ''' <summary>
    ''' Keyed by printer name; each item pairs the name with its values: left, right, top and bottom
    ''' margins, printable width and height.
    ''' </summary>
    Public Shared knownPrinters As Collection
    Private Const registryKeyName As String = "Software\Welbetor\BarcodeLabel\Printers"
    Private mPrintDocument As PrintDocument

    Public Sub New(ByVal document As PrintDocument)
        mPrintDocument = document
    End Sub

    ''' <summary>
    ''' The values of the printer now named by the document; a printer not known yet is read from
    ''' its page settings first.
    ''' </summary>
    Private ReadOnly Property values() As Integer()
        Get
            If knownPrinters Is Nothing Then loadKnownPrinters()
            Dim name As String = mPrintDocument.DefaultPageSettings.PrinterSettings.PrinterName
            If Not knownPrinters.Contains(name) Then updateHardMarginsFromPrinter(Me)
            Return CType(knownPrinters(name), KeyValuePair(Of String, Integer())).Value
        End Get
    End Property

    Public Property minLeftMargin() As Integer
        Get
            Return values(0)
        End Get
        Set(ByVal value As Integer)
            values(0) = value
        End Set
    End Property

    Public Property minRightMargin() As Integer
        Get
            Return values(1)
        End Get
        Set(ByVal value As Integer)
            values(1) = value
        End Set
    End Property

    Public Property minTopMargin() As Integer
        Get
            Return values(2)
        End Get
        Set(ByVal value As Integer)
            values(2) = value
        End Set
    End Property

    Public Property minBottomMargin() As Integer
        Get
            Return values(3)
        End Get
        Set(ByVal value As Integer)
            values(3) = value
        End Set
    End Property

    Public Property PrintableAreaWidth() As Integer
        Get
            Return values(4)
        End Get
        Set(ByVal value As Integer)
            values(4) = value
        End Set
    End Property

    Public Property PrintableAreaHeight() As Integer
        Get
            Return values(5)
        End Get
        Set(ByVal value As Integer)
            values(5) = value
        End Set
    End Property

    ''' <summary>
    ''' Reads the printers saved under the current user's registry key, one value a printer.
    ''' </summary>
    Public Sub loadKnownPrinters()
        knownPrinters = New Collection
        Dim key As RegistryKey = Registry.CurrentUser.OpenSubKey(registryKeyName)
        If key Is Nothing Then Exit Sub
        For Each name As String In key.GetValueNames()
            Dim v() As Integer = Array.ConvertAll(CStr(key.GetValue(name)).Split(","c), Function(t As String) CInt(t))
            knownPrinters.Add(New KeyValuePair(Of String, Integer())(name, v), name)
        Next
        key.Close()
    End Sub

    Public Sub saveKnownPrinters()
        If knownPrinters Is Nothing Then Exit Sub
        Dim key As RegistryKey = Registry.CurrentUser.CreateSubKey(registryKeyName)
        For Each p As KeyValuePair(Of String, Integer()) In knownPrinters
            key.SetValue(p.Key, String.Join(",", Array.ConvertAll(p.Value, Function(i As Integer) CStr(i))))
        Next
        key.Close()
    End Sub

    ''' <summary>
    ''' Page settings are in hundredths of an inch, so each value is multiplied by 10.
    ''' </summary>
    Public Shared Sub updateHardMarginsFromPrinter(ByVal ps As PrinterSpecs)
        If knownPrinters Is Nothing Then ps.loadKnownPrinters()
        With ps.mPrintDocument.DefaultPageSettings
            Dim name As String = .PrinterSettings.PrinterName
            Dim paper As PaperSize = .PaperSize
            Dim area As System.Drawing.RectangleF = .PrintableArea
            ' Mono reports no printable area; the paper less its hard margins stands for it.
            If area.IsEmpty Then area = New System.Drawing.RectangleF(.HardMarginX, .HardMarginY, paper.Width - 2 * .HardMarginX, paper.Height - 2 * .HardMarginY)
            Dim v() As Integer = {CInt(area.Left * 10), CInt((paper.Width - area.Right) * 10), _
                                  CInt(area.Top * 10), CInt((paper.Height - area.Bottom) * 10), _
                                  CInt(area.Width * 10), CInt(area.Height * 10)}
            If knownPrinters.Contains(name) Then knownPrinters.Remove(name)
            knownPrinters.Add(New KeyValuePair(Of String, Integer())(name, v), name)
        End With
    End Sub
End Class
