Imports Welbetor.D1Barcode
Partial Public Class frmPrintOptions
    Dim mBackGroundBMP As System.Drawing.Bitmap

#Region " Property "
    Protected mPrintOptions As PrintOptions
#End Region

    Private Sub butAdvanced_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butAdvanced.Click
        ' 336 is the collapsed height; 520 is both the expanded height and MaximumSize.
        If Me.Height = 336 Then
            Me.butAdvanced.Text = "Advanced <<"
            Me.Height = 520
        Else
            Me.butAdvanced.Text = "Advanced >>"
            Me.Height = 336
        End If
    End Sub

    Private Sub nudCopies_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudCopies.TextChanged
        If Me.nudCopies.Text = "1" Then
            Me.ckCollate.Enabled = False
        Else
            Me.ckCollate.Enabled = True
        End If
    End Sub

    Private Sub nudFirstLabelPositionToPrintOn_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudFirstLabelPositionToPrintOn.ValueChanged
        ' Sheet size comes from the label stock, so skip until options are set.
        If Not mPrintOptions Is Nothing Then
            ' Labels from the start position to the sheet end, e.g. 3x10 sheet, start 5: 30 - 5 +
            ' 1 = 26.
            Me.nudLabelsToPrintPerPage.Maximum = Me.mPrintOptions.LabelStockDefinition.RowsPerPage * Me.mPrintOptions.LabelStockDefinition.ColsPerPage - Me.nudFirstLabelPositionToPrintOn.Value + 1
            ' Lower the per-page count when it no longer fits after the start moved.
            If (Me.mPrintOptions.LabelStockDefinition.RowsPerPage * Me.mPrintOptions.LabelStockDefinition.ColsPerPage - Me.nudFirstLabelPositionToPrintOn.Value - Me.nudLabelsToPrintPerPage.Value) < 0 Then
                Me.nudLabelsToPrintPerPage.Value = Me.mPrintOptions.LabelStockDefinition.RowsPerPage * Me.mPrintOptions.LabelStockDefinition.ColsPerPage - Me.nudFirstLabelPositionToPrintOn.Value + 1
            End If
            Me.nudLabelsToPrintPerPage.Maximum = Me.mPrintOptions.LabelStockDefinition.RowsPerPage * Me.mPrintOptions.LabelStockDefinition.ColsPerPage - Me.nudFirstLabelPositionToPrintOn.Value + 1
            updateExample()
        End If
    End Sub

    Private Sub nudLabelsToPrintPerPage_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLabelsToPrintPerPage.ValueChanged
        updateExample()
    End Sub

    ''' <summary>
    ''' Handles Click, so setting Checked from code does not redraw the preview.
    ''' </summary>
    Private Sub rbOrientation_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbVertical.Click, rbHorizontal.Click
        updateExample()
    End Sub

    Public Sub updateExample()
        Throw New NotImplementedException("issue 9")
    End Sub

    Public Sub New(ByVal options As PrintOptions)
        Throw New NotImplementedException("issue 9")
    End Sub

End Class
