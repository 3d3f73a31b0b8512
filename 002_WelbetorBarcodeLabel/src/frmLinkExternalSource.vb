Imports System.Data.OleDb
Imports System.Data.SqlClient

Partial Public Class frmLinkExternalSource
    Inherits System.Windows.Forms.Form

#Region "Private Members"
    ''' <summary>
    ''' Remember the path, database name and type index last passed to fillTables, so Test
    ''' Connection only refills the table list when one of them changes.
    ''' </summary>
    Private externalData As LinkedData
    Private lastdbName As String
    Private lastPopulatedName As String
    Private lastPopulatedtype As Integer

#End Region


#Region "private methods"

    Private Sub butClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butClose.Click
        ' View Data passes True; OK passes False before closing.
        linkedExternalData(False)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub butLinkData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butLinkData.Click
        linkedExternalData(True)
    End Sub


    Private Sub ckIntegrate_CheckedChange(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckIntegrate.CheckedChanged
        If ckIntegrate.Checked Then
            ' Turning on integrated security only disables the credential boxes; their text is
            ' kept.
            tbPassword.Enabled = False
            tbUserId.Enabled = False
        Else
            tbPassword.Enabled = True
            tbUserId.Enabled = True
        End If
    End Sub

    Private Sub btnTesting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTesting.Click
        Dim sourceType As Integer
        ' The 1-based type; no selection (-1) gives 0, which matches no case.
        sourceType = cmboDataSourceType.SelectedIndex + 1
        Select Case sourceType
            Case 7, 8, 9
                ' Compares the raw SelectedIndex, not the 1-based type.
                If lastPopulatedName <> Me.txSourcePath.Text Or lastdbName <> Me.txDataBaseName.Text Or lastPopulatedtype <> Me.cmboDataSourceType.SelectedIndex Then
                    lastPopulatedName = Me.txSourcePath.Text
                    lastdbName = Me.txDataBaseName.Text
                    lastPopulatedtype = Me.cmboDataSourceType.SelectedIndex
                    Me.fillTables(txSourcePath.Text, Me.txDataBaseName.Text)
                End If
        End Select
    End Sub
#End Region

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Cancel returns No, not Cancel, so callers must test for No.
        Me.DialogResult = System.Windows.Forms.DialogResult.No
        Me.Close()
    End Sub
    Private Sub linkedExternalData(ByVal viewOnly As Boolean)
        Throw New NotImplementedException("issue 7")
    End Sub

    Private Sub fillTables(ByVal path As String, ByVal dbName As String)
        Throw New NotImplementedException("issue 7")
    End Sub

    Public Sub New(ByVal data As LinkedData)
        Throw New NotImplementedException("issue 7")
    End Sub

End Class
