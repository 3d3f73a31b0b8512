Public Class DocumentTests
    <Fact>
    Public Sub RecentListIsNewestFirstWithoutRepeatsAndLimited()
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
End Class
