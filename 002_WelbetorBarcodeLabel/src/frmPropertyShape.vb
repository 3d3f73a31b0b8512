Partial Public Class frmPropertyShape

#Region "Class data"
    Private mBorderColor As System.Drawing.Color
    Private mShapeColor As System.Drawing.Color

    Private Sub nbBorderSize_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nbBorderSize.Leave
        ' A shown border over a transparent fill with no width would draw nothing, so a width of
        ' zero or less becomes 0.1 on leaving.
        If ckDisplayBorder.Checked And ckTransparentFill.Checked And nbBorderSize.Text <= 0 Then
            nbBorderSize.Value = New Welbetor.Windows.Forms.precisionNumber("0.1")
        End If
    End Sub
#End Region

#Region "Routines"
    Public Overrides Sub ReInitializePropertyPageValues(ByVal ParentPagesToo As Boolean)
        'We need to re-set all the other parent settings too
        If ParentPagesToo Then MyBase.ReInitializePropertyPageValues(ParentPagesToo)

        Dim tbObject As AtomShape = myAtomBase

        'First the shapes options
        selectShape(tbObject.shapeType)

        'Border options
        nbBorderSize.Text = tbObject.PointsToUnits(tbObject.borderWidth)
        clrdlgBorderColor.Color = tbObject.borderColor
        mBorderColor = tbObject.borderColor
        mShapeColor = tbObject.shapeColor
        butShapeColor.BackColor = mShapeColor
        butBorderColor.BackColor = mBorderColor

        ' A stored width of zero means the border is hidden.
        If tbObject.borderWidth = 0 Then
            ckDisplayBorder.Checked = False
        Else
            ckDisplayBorder.Checked = True
        End If
        'Filling options
        If tbObject.shapeColor.Name = Color.Transparent.Name Then
            ckTransparentFill.Checked = True
        Else
            clrdlgShapeColor.Color = tbObject.shapeColor
        End If

        'Units
        lblBorderSizeUnits.Text = tbObject.UnitsName()

        ' Setting Checked raises CheckedChanged only when the value changes, so the handler is
        ' called directly to apply the loaded state either way.
        ckDisplayBorder_CheckedChanged(Nothing, Nothing)
    End Sub

#End Region

    Private Sub selectShape(ByVal shape As EnumShapes)
        Throw New NotImplementedException("issue 5")
    End Sub

    Private Sub ckDisplayBorder_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Throw New NotImplementedException("issue 5")
    End Sub

End Class
