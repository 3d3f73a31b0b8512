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
    Private Const mNodeName As String = "StockDefn"
    ''' <summary>The print options this stock belongs to, or Nothing.</summary>
    Private mOwner As PrintOptions

    ''' <summary>
    ''' arg is the PrintOptions that owns the stock (its printer and units serve the picker), or a
    ''' stock node to read.
    ''' </summary>
    Public Sub New(ByVal arg As Object)
        If TypeOf arg Is PrintOptions Then mOwner = CType(arg, PrintOptions)
        If TypeOf arg Is System.Xml.XmlNode Then Me.setSerializeNode = CType(arg, System.Xml.XmlNode)
    End Sub

    ''' <summary>
    ''' Under the user's documents; a file name is joined straight onto it.
    ''' </summary>
    Public Shared ReadOnly Property CustomStockDefinitionsFolderName() As String
        Get
            Dim folder As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "Welbetor Labels")
            IO.Directory.CreateDirectory(folder)
            Return folder & IO.Path.DirectorySeparatorChar
        End Get
    End Property

    ''' <summary>
    ''' The catalogue of predefined stocks, shipped beside the program.
    ''' </summary>
    Public Shared ReadOnly Property CatalogFileName() As String
        Get
            Return IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "LabelStocks.xml")
        End Get
    End Property

    Public ReadOnly Property NodeName() As String
        Get
            Return mNodeName
        End Get
    End Property

    ''' <summary>
    ''' Edits a copy of this stock in the stock definition form; OK takes the copy's values.
    ''' </summary>
    Public Function ShowDialog(ByVal wizardMode As Boolean, ByVal units As supportedUnits, ByVal printerName As String) As System.Windows.Forms.DialogResult
        Dim edited As New StockDefn(mOwner)
        edited.Clone(Me)
        Dim f As New frmLabelCreationWizardStockDefinition(edited, units, wizardMode, printerName)
        f.ShowDialog()
        If Not f.GoNext Then Return System.Windows.Forms.DialogResult.Cancel
        Me.Clone(f.selectedStockDefinition)
        Return System.Windows.Forms.DialogResult.OK
    End Function

    ''' <summary>
    ''' The label in that row and column of the sheet, in points from the paper's top left corner.
    ''' </summary>
    Public Function labelRectangle(ByVal row As Integer, ByVal col As Integer) As Drawing.RectangleF
        Return New Drawing.RectangleF(LeftMargin + col * (LabelWidth + HorizontalSpacing), TopMargin + row * (LabelHeight + VerticalSpacing), LabelWidth, LabelHeight)
    End Function

    Public Sub Clone(ByVal other As StockDefn)
        For Each f As Reflection.FieldInfo In GetType(StockDefn).GetFields(Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance)
            f.SetValue(Me, f.GetValue(other))
        Next
    End Sub

    ''' <summary>
    ''' Picks a predefined stock into this one with the stock picker; False when cancelled.
    ''' </summary>
    Public Function choose(ByVal wizardMode As Boolean) As Boolean
        Dim options As PrintOptions = mOwner
        If options Is Nothing Then options = New PrintOptions(Nothing, Me, Nothing)
        Dim f As New frmLabelCreationWizardLabelStockPicker(options, wizardMode)
        f.ShowDialog()
        If Not f.GoNext OrElse f.selectedStockDefinition Is Nothing Then Return False
        Me.Clone(f.selectedStockDefinition)
        Return True
    End Function

    ''' <summary>
    ''' Every known stock, the catalogue's and the custom .udt files', as LabelCategory items keyed
    ''' by product name.
    ''' </summary>
    Public Shared Function loadKnownStocks() As Collection
        Dim categories As New Collection
        Dim files As New ArrayList
        files.Add(CatalogFileName)
        files.AddRange(IO.Directory.GetFiles(CustomStockDefinitionsFolderName, "*.udt"))
        For Each fileName As String In files
            Try
                Dim d As New System.Xml.XmlDocument
                d.XmlResolver = Nothing
                d.Load(fileName)
                For Each n As System.Xml.XmlNode In d.GetElementsByTagName(mNodeName)
                    addToCategories(categories, New StockDefn(n))
                Next
            Catch ex As Exception
                Debugger.errorOut("StockDefn:loadKnownStocks " & fileName, False, False)
            End Try
        Next
        Return categories
    End Function

    ''' <summary>
    ''' Adds the stock to its product's category, in place of a stock of the same name.
    ''' </summary>
    Public Shared Sub addToCategories(ByVal categories As Collection, ByVal s As StockDefn)
        If Not categories.Contains(s.Catalog) Then categories.Add(New LabelCategory(s.Catalog), s.Catalog)
        Dim c As LabelCategory = CType(categories(s.Catalog), LabelCategory)
        If c.stocks.Contains(s.LabelName) Then c.stocks.Remove(s.LabelName)
        c.add(s)
    End Sub

    ''' <summary>
    ''' Saves this stock as LabelName.udt in the custom stock folder.
    ''' </summary>
    Public Sub saveAsCustom()
        Dim d As New System.Xml.XmlDocument
        d.AppendChild(d.CreateElement("LabelStocks"))
        getSerializeNode(d.DocumentElement)
        d.Save(CustomStockDefinitionsFolderName & LabelName & ".udt")
    End Sub

    ''' <summary>
    ''' Writes each value as an attribute of a new StockDefn node under parentNode (sizes in points).
    ''' </summary>
    Public Function getSerializeNode(ByVal parentNode As System.Xml.XmlNode) As System.Xml.XmlNode
        Dim n As System.Xml.XmlElement = parentNode.OwnerDocument.CreateElement(mNodeName)
        For Each f As Reflection.FieldInfo In GetType(StockDefn).GetFields(Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance)
            Dim v As Object = f.GetValue(Me)
            ' "R" keeps every digit of a size, so a stock reads back exactly.
            If TypeOf v Is Single Then v = CSng(v).ToString("R", Globalization.CultureInfo.InvariantCulture)
            n.SetAttribute(f.Name, Convert.ToString(v, Globalization.CultureInfo.InvariantCulture))
        Next
        parentNode.AppendChild(n)
        Return n
    End Function

    Public WriteOnly Property setSerializeNode() As System.Xml.XmlNode
        Set(ByVal Value As System.Xml.XmlNode)
            For Each a As System.Xml.XmlAttribute In Value.Attributes
                Dim f As Reflection.FieldInfo = GetType(StockDefn).GetField(a.Name)
                If f Is Nothing Then
                    MsgBox("#1019:Unknown attribute:" & a.Name, MsgBoxStyle.OkOnly, "Error")
                Else
                    f.SetValue(Me, Convert.ChangeType(a.Value, f.FieldType, Globalization.CultureInfo.InvariantCulture))
                End If
            Next
        End Set
    End Property
End Class
