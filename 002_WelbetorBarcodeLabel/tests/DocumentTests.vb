' Mono loads its printer list (PrintDocument) and makes forms unsafely from parallel threads: the
' test classes run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class DocumentTests
    <Fact>
    Public Sub RecentListIsNewestFirstWithoutRepeatsAndLimited()
        ' If the limit were 8, paths 1 to 10 would leave 10 down to 3 kept. Adding 5 again moves
        ' it to the front without a second entry, so 3 stays last rather than 4.
        For i As Integer = 1 To RecentFiles.maxSavedRecentDocuments + 2
            RecentFiles.makeRecentDocument("/tmp/recent" & i & ".ida")
        Next
        RecentFiles.makeRecentDocument("/tmp/recent5.ida")
        Dim paths As Collection = RecentFiles.getRecentFiles()
        Assert.Equal(RecentFiles.maxSavedRecentDocuments, paths.Count)
        Assert.Equal("/tmp/recent5.ida", paths(1))
        Assert.Equal("/tmp/recent" & (RecentFiles.maxSavedRecentDocuments + 2) & ".ida", paths(2))
        Assert.Equal("/tmp/recent3.ida", paths(RecentFiles.maxSavedRecentDocuments))
    End Sub

    <Fact>
    Public Sub AFileThatIsNotALabelOpensNoDocumentAndStaysOutOfTheRecentList()
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "DocumentTests.xml")
        IO.File.WriteAllText(path, "<Bar>x</Bar>")
        ' This is registered before the open, so the error message is closed as it appears and
        ' openFromFile can return False.
        StockTests.whenShown(Of Form)(Sub(f) f.Close(), "Error")
        Dim doc As New frmMainDocument
        Assert.False(doc.openFromFile(path))
        Assert.DoesNotContain(path, RecentFiles.getRecentFiles().Cast(Of String))
    End Sub

    ''' <summary>
    ''' Serialises only the canvas, so two documents can be compared item by item as XML text.
    ''' </summary>
    Private Shared Function canvasXml(ByVal doc As frmMainDocument) As String
        Return doc.DesignSpace1.AtomCanvas1.getSerializeNode(New Xml.XmlDocument, False).OuterXml
    End Function

    <Fact>
    Public Sub SavedLabelReopensTheSameWithItsContentEncrypted()
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "DocumentTests.ida")
        Dim first As New frmMainDocument
        With first.DesignSpace1
            .units = supportedUnits.inch
            .AtomCanvas1.componentSize = New exactSize(200, 100)
            .AtomCanvas1.labelColor = Color.LightYellow
            For Each mi As MenuItem In New MenuItem() {.AtomCanvas1.miAAtomText, .AtomCanvas1.miAddBarCode, .AtomCanvas1.miAAtomShapeEllipse, .AtomCanvas1.miAAtomLine}
                mi.PerformClick()
            Next
            ' Only the line is moved, being the last added and so the only item selected, which
            ' means the saved positions are not all defaults.
            .AtomCanvas1.moveSelected(30, 10)
            ' The text takes its value from the second column of a linked CSV file.
            Dim csv As String = IO.Path.Combine(IO.Path.GetTempPath(), "DocumentTests.csv")
            IO.File.WriteAllText(csv, "Code,Name" & vbLf & "111,Apple" & vbLf & "222,Pear" & vbLf)
            Dim dataSet As LinkedDataSet = .LabelComponent1.externalDataSet
            dataSet.AllLinkedData.Add(New LinkedData(dataSet))
            dataSet(1).setLinkSettings(LinkedData.ExternalDataTypes.CSV, csv, "", "", True, False, "", "", False, False)
            dataSet(1).linkExternalData(True)
            ' The text is layer 1 because it was added first. Its value reads column 1, which the
            ' last check shows counts from zero, so it is Name.
            With CType(CType(.AtomCanvas1.layeredAtomViews(1), AtomView).AtomBase1, AtomComponent).LinkedDataValues(1)
                .valueType = linkedValueTypes.linked
                .mLinkedValueColumn = 1
                .mtableKey = dataSet(1).LinkedDataID
            End With
            .AtomCanvas1.currentLabelNumber = 1
            .LabelComponent1.PrintingLayout.Copies = 3
        End With
        Dim doc As New Xml.XmlDocument
        first.DesignSpace1.getSerializeNode(doc)
        doc.Save(path)
        ' The canvas node is stored encrypted: its text holds no markup, and only after decrypting
        ' does it start as a Canvas element.
        Dim content As String = doc.DocumentElement(first.DesignSpace1.AtomCanvas1.BuddyNodeName).InnerText
        Assert.DoesNotContain("<", content)
        Assert.StartsWith("<Canvas", New SymmetricEncrypt().Decrypto(content))

        ' Opened, saved back through the document window, and opened again.
        Dim second As New frmMainDocument
        ' save writes back to the path the document was opened from, so the third window reads
        ' what the second saved.
        Assert.True(second.openFromFile(path))
        Assert.True(second.save())
        Dim third As New frmMainDocument
        Assert.True(third.openFromFile(path))
        Assert.Equal(path, RecentFiles.getRecentFiles()(1))
        Assert.Equal(supportedUnits.inch, third.DesignSpace1.units)
        Assert.Equal(3, third.DesignSpace1.LabelComponent1.PrintingLayout.Copies)
        ' A freshly opened file has nothing to undo. Its canvas XML must match the first
        ' document's exactly after the round trip.
        Assert.Equal(0, third.DesignSpace1.undoListCount)
        Assert.Equal(4, third.DesignSpace1.AtomCanvas1.layeredAtomViews.Count)
        Assert.Equal(canvasXml(first), canvasXml(third))
        ' Label 2 is the second data row, since the header row is skipped. The linked text must
        ' read Pear, which shows that the link and its CSV source survived saving.
        third.DesignSpace1.AtomCanvas1.currentLabelNumber = 2
        Assert.Equal("Pear", CType(CType(third.DesignSpace1.AtomCanvas1.layeredAtomViews(1), AtomView).AtomBase1, AtomComponent).Value)
    End Sub
End Class
