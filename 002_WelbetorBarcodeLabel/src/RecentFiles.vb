''' <summary>
''' The documents opened or saved last, newest first, kept under the current user's registry key.
''' </summary>
Public Class RecentFiles
    Public Const maxSavedRecentDocuments As Integer = 8

    Public Shared Sub makeRecentDocument(ByVal path As String)
        Throw New NotImplementedException("issue 6")
    End Sub

    Public Shared Function getRecentFiles() As Collection
        Throw New NotImplementedException("issue 6")
    End Function
End Class
