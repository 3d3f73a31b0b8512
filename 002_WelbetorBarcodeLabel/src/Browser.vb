''' <summary>
''' Opens a URL through the shell's default handler, falls back to running it with Shell minimized,
''' and if both fail asks the user in a message box to open it.
''' </summary>
Public Class Browser

    Public Shared Sub Open(ByVal url As String, Optional ByVal DescriptionOfURL As String = "")
        Try
            System.Diagnostics.Process.Start(url)
        Catch notExpectedError As Exception
            Try
                Shell(url, AppWinStyle.MinimizedFocus)
            Catch ex As Exception
                MsgBox("Please open " + url + " " + DescriptionOfURL, MsgBoxStyle.OkOnly, "NOTE:")
            End Try
        End Try
    End Sub
End Class
