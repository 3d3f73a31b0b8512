''' <summary>
''' Locates and opens the compiled help file shipped beside the executable.
''' </summary>
Public Class HelpFile

#Region "Variables"

    ''' <summary>
    ''' The path is fixed once, when the type is first used.
    ''' </summary>
    Public Shared HelpFileLocation As String = Application.StartupPath & "\help.chm"

#End Region

#Region "Functions"

    Public Shared Sub Open()
        Dim sSource As String = Welbetor.BarcodeLabel.HelpFile.HelpFileLocation
        Try
            System.Diagnostics.Process.Start(sSource)
        Catch ex As Exception
            Try
                ' This is a fallback if the association-based start fails: the help viewer itself,
                ' given the file.
                System.Diagnostics.Process.Start("hh.exe", """" & sSource & """")
            Catch eX2 As Exception
                MsgBox("#1045:An error occurs while trying to open " & sSource, MsgBoxStyle.OkOnly, "Error")
            End Try
        End Try
    End Sub

#End Region

End Class
