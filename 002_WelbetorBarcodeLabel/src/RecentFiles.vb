''' <summary>
''' The documents opened or saved last, newest first, kept under the current user's registry key.
''' </summary>
Public Class RecentFiles
    Public Const maxSavedRecentDocuments As Integer = 8
    Private Const recentKeyName As String = "Software\Welbetor\Barcode Label\Recent Files"

    ''' <summary>
    ''' Puts the path first; an earlier entry of the same path goes, and the oldest past the limit drop off.
    ''' </summary>
    Public Shared Sub makeRecentDocument(ByVal path As String)
        Dim paths As Collection = getRecentFiles()
        Dim rKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(recentKeyName)
        rKey.SetValue("1", path)
        Dim i As Integer = 1
        For Each p As String In paths
            If i < maxSavedRecentDocuments And String.Compare(p, path, True) <> 0 Then
                i += 1
                rKey.SetValue(CStr(i), p)
            End If
        Next
        rKey.Close()
    End Sub

    ''' <summary>
    ''' Values "1" to maxSavedRecentDocuments of the key, newest first; an empty collection when there are none.
    ''' </summary>
    Public Shared Function getRecentFiles() As Collection
        Dim paths As New Collection
        Dim rKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(recentKeyName)
        If rKey Is Nothing Then Return paths
        For i As Integer = 1 To maxSavedRecentDocuments
            Dim p As String = CStr(rKey.GetValue(CStr(i), ""))
            If p <> "" Then paths.Add(p)
        Next
        rKey.Close()
        Return paths
    End Function
End Class
