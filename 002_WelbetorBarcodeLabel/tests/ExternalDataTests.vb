Imports System.IO
Imports System.Data.Odbc

Public Class ExternalDataTests
    ''' <summary>
    ''' One temp folder serves all kinds, and each call rewrites its own file, so the rows read come
    ''' from the current call.
    ''' </summary>
    Private Shared ReadOnly folder As String = Path.Combine(Path.GetTempPath(), "WelbetorExternalDataTests")

    ''' <summary>
    ''' Writes the source of one kind (three rows, code then name) and returns the dialog's source.
    ''' </summary>
    Private Shared Function makeSource(ByVal kind As LinkedData.ExternalDataTypes) As String
        ' Every source holds the same three rows, the second with a comma in its name, so
        ' splitting on commas alone would break it. CSV quotes that name, and the text file
        ' separates columns with tabs. Kinds not named in the Select fall through to the ODBC
        ' source below.
        Directory.CreateDirectory(folder)
        Select Case kind
            Case LinkedData.ExternalDataTypes.CSV
                File.WriteAllText(Path.Combine(folder, "items.csv"), "Code,Name" & vbLf & "111,Apple" & vbLf & "222,""Pear, green""" & vbLf & "333,Plum" & vbLf)
                Return Path.Combine(folder, "items.csv")
            Case LinkedData.ExternalDataTypes.Text
                File.WriteAllText(Path.Combine(folder, "items.txt"), "111" & vbTab & "Apple" & vbLf & "222" & vbTab & "Pear, green" & vbLf & "333" & vbTab & "Plum" & vbLf)
                Return Path.Combine(folder, "items.txt")
            Case LinkedData.ExternalDataTypes.Embedded
                File.WriteAllText(Path.Combine(folder, "items.xml"), "<items><row><Code>111</Code><Name>Apple</Name></row><row><Code>222</Code><Name>Pear, green</Name></row><row><Code>333</Code><Name>Plum</Name></row></items>")
                Return Path.Combine(folder, "items.xml")
        End Select
        ' The stand-in for the user's database: a SQLite file behind a unixODBC user DSN.
        Dim db As String = Path.Combine(folder, "items.db")
        ' Deleting the database first lets CREATE TABLE run on a fresh file on every call.
        File.Delete(db)
        Dim ini As String = Path.Combine(Environment.GetEnvironmentVariable("HOME"), ".odbc.ini")
        Dim dsn As String = "[WelbetorTest]" & vbLf & "Driver=SQLite3" & vbLf & "Database=" & db & vbLf
        ' The DSN section is appended only when the file lacks it, so repeated runs add it once.
        If Not File.Exists(ini) OrElse Not File.ReadAllText(ini).Contains(dsn) Then File.AppendAllText(ini, vbLf & dsn)
        Using c As New OdbcConnection("DSN=WelbetorTest")
            c.Open()
            ' The table name has a space, so it is quoted. linkedLabel passes the same name for
            ' every kind.
            Call New OdbcCommand("CREATE TABLE ""Stock Items"" (Code TEXT, Name TEXT)", c).ExecuteNonQuery()
            For Each r As String() In {New String() {"111", "Apple"}, New String() {"222", "Pear, green"}, New String() {"333", "Plum"}}
                ' ODBC parameters are positional ? marks, so values bind in the order they are
                ' added and the names are not used.
                Dim cmd As New OdbcCommand("INSERT INTO ""Stock Items"" VALUES (?, ?)", c)
                cmd.Parameters.AddWithValue("c", r(0))
                cmd.Parameters.AddWithValue("n", r(1))
                cmd.ExecuteNonQuery()
            Next
        End Using
        Return "WelbetorTest"
    End Function

    ''' <summary>
    ''' A document window as the main window shows it, with a text item whose value links to the
    ''' Name column of the document's first table, linked to the given kind.
    ''' </summary>
    Private Shared Function linkedLabel(ByVal app As WelbetorApp, ByVal kind As LinkedData.ExternalDataTypes, ByVal header As Boolean, ByVal tabs As Boolean, ByRef item As AtomComponent) As AtomCanvas
        ' The window is an MDI child of a shown WelbetorApp, so the app's next and previous label
        ' menus act on it.
        Dim doc As New frmMainDocument
        doc.MdiParent = app
        app.Show()
        doc.Show()
        Dim canvas As AtomCanvas = doc.DesignSpace1.AtomCanvas1
        canvas.miAAtomText.PerformClick()
        item = CType(CType(canvas.selectedAtomViews()(1), AtomView).AtomBase1, AtomComponent)
        Dim dataSet As LinkedDataSet = doc.DesignSpace1.LabelComponent1.externalDataSet
        dataSet.AllLinkedData.Add(New LinkedData(dataSet))
        dataSet(1).setLinkSettings(kind, makeSource(kind), "", "Stock Items", header, tabs, "", "", False, False)
        dataSet(1).linkExternalData(True)
        ' The item's first linked value is tied to column 1 of this link through its LinkedDataID,
        ' after the link is set up and linkExternalData has run.
        item.LinkedDataValues(1).valueType = linkedValueTypes.linked
        item.LinkedDataValues(1).mLinkedValueColumn = 1
        item.LinkedDataValues(1).mtableKey = dataSet(1).LinkedDataID
        Return canvas
    End Function

    <Theory>
    <InlineData(LinkedData.ExternalDataTypes.CSV, True, False)>
    <InlineData(LinkedData.ExternalDataTypes.Text, False, True)>
    <InlineData(LinkedData.ExternalDataTypes.Embedded, True, False)>
    <InlineData(LinkedData.ExternalDataTypes.ODBC_DSN, True, False)>
    Public Sub LinksEachKindAndAnItemReadsTheLabelsRow(ByVal kind As LinkedData.ExternalDataTypes, ByVal header As Boolean, ByVal tabs As Boolean)
        Using app As New WelbetorApp
            Dim item As AtomComponent = Nothing
            Dim canvas As AtomCanvas = linkedLabel(app, kind, header, tabs, item)
            ' Label 2 must read the second data row for every kind. The header row is skipped
            ' where header is True, and the text file has none, so each kind gives Pear, green
            ' with its comma intact.
            canvas.currentLabelNumber = 2
            Assert.Equal("Pear, green", item.Value)
        End Using
    End Sub

    <Fact>
    Public Sub NextAndPreviousLabelStayWithinTheRows()
        Using app As New WelbetorApp
            Dim item As AtomComponent = Nothing
            Dim canvas As AtomCanvas = linkedLabel(app, LinkedData.ExternalDataTypes.CSV, True, False, item)
            ' Four steps from label 1 over three rows must stop at 3, and four steps back must
            ' stop at 1.
            For i As Integer = 1 To 4
                app.miDataNextLabel.PerformClick()
            Next
            Assert.Equal(3, canvas.currentLabelNumber)
            Assert.Equal("Plum", item.Value)
            For i As Integer = 1 To 4
                app.miDataPreviousLabel.PerformClick()
            Next
            Assert.Equal(1, canvas.currentLabelNumber)
        End Using
    End Sub

    ''' <summary>
    ''' A table the database does not hold fails to fill; after its message (closed as it shows) the
    ''' link is no longer updating, so linked items do not read "updating" for ever.
    ''' </summary>
    <Fact>
    Public Sub AFillThatFailsEndsTheUpdate()
        Dim dataSet As New LinkedDataSet
        dataSet.AllLinkedData.Add(New LinkedData(dataSet))
        ' Missing Items is not a table in the database, so the fill fails and raises the error
        ' message closed by the handler below.
        dataSet(1).setLinkSettings(LinkedData.ExternalDataTypes.ODBC_DSN, makeSource(LinkedData.ExternalDataTypes.ODBC_DSN), "", "Missing Items", True, False, "", "", False, False)
        StockTests.whenShown(Of Form)(Sub(f) f.Close(), "Error")
        dataSet(1).linkExternalData(True)
        ' The failure must still clear updating.
        Assert.False(dataSet(1).updating)
    End Sub

    <Fact>
    Public Sub EmbeddedRowsTravelInTheDocumentNode()
        Dim dataSet As New LinkedDataSet
        dataSet.AllLinkedData.Add(New LinkedData(dataSet))
        ' Once serialised, the CSV file is deleted, so the rows loaded back can only come from the
        ' node. They return as an Embedded link, and Rows(2), the third row, is Plum.
        dataSet(1).setLinkSettings(LinkedData.ExternalDataTypes.CSV, makeSource(LinkedData.ExternalDataTypes.CSV), "", "", True, False, "", "", False, True)
        dataSet(1).linkExternalData(True)
        Dim doc As New System.Xml.XmlDocument
        Dim node As System.Xml.XmlNode = dataSet.getSerializeNode(doc.AppendChild(doc.CreateElement("DrawingPanel")))
        File.Delete(Path.Combine(folder, "items.csv"))
        Dim loaded As New LinkedDataSet
        loaded.addFromBluePrint(node)
        Assert.Equal(LinkedData.ExternalDataTypes.Embedded, loaded("1").ExternalDataType)
        Assert.Equal("Plum", loaded("1").linkedDataTable.Rows(2)("Name"))
    End Sub
End Class
