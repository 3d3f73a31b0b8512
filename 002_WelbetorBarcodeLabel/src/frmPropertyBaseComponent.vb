Partial Public Class frmPropertyBaseComponent
    Inherits System.Windows.Forms.Form

    Dim dresult As DialogResult
    Dim lastAngle As String
    Dim newh As Single
    Dim newl As Single
    Dim newt As Single
    Dim neww As Single

    ''' <summary>
    ''' Must be set before the form is shown; while it is Nothing, no values are loaded and the
    ''' canvas is not refreshed.
    ''' </summary>
    Protected Friend myAtomBase As AtomBase

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        AddHandler butApply.Click, AddressOf butApply_Click
        AddHandler butCancel.Click, AddressOf butCancel_Click
        AddHandler butOK.Click, AddressOf butOK_Click
        AddHandler cmbAngle.SelectedIndexChanged, AddressOf cmbAngle_SelectedIndexChanged
    End Sub

    Private Sub frmPropertyBaseComponent_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Me.DialogResult = Me.dresult
    End Sub

    Private Sub frmPropertyBaseComponent_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Visible = True
        If myAtomBase IsNot Nothing Then
            myAtomBase.getCanvas.Refresh()
            For Each page As TabPage In Me.TabControl1.TabPages
            Next
        End If

    End Sub

    Private Sub frmPropertyBaseComponent_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        If myAtomBase IsNot Nothing Then
            ' Reload on every show, so values that were typed but not applied are replaced by the
            ' component's current ones.
            If Me.Visible Then
                Me.ReInitializePropertyPageValues(True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Expects myAtomBase to be set. Positions and sizes are stored in points and shown here in the
    ''' label's units.
    ''' </summary>
    Public Overridable Sub ReInitializePropertyPageValues(ByVal ParentPagesToo As Boolean)
        With myAtomBase
            Me.cmbAngle.Text = .Angle(False)
            Me.nbLeft.Text = .PointsToUnits(.ComponentLeft)
            Me.nbTop.Text = .PointsToUnits(.ComponentTop)
            Me.nbWidth.Text = .PointsToUnits(.ComponentWidth)
            Me.nbHeight.Text = .PointsToUnits(.ComponentHeight)
            Me.lblLeftUnits.Text = .UnitsName
            Me.lblTopUnits.Text = .UnitsName
            Me.lblWidthUnits.Text = .UnitsName
            Me.lblHeightUnits.Text = .UnitsName
        End With

        loadPictureBoxWithAnImage()

        ' Saves the component's state after the fields are filled.
        myAtomBase.OwnerLabelComponent.AtomCanvas1.saveComponentState(myAtomBase)

    End Sub

    Private Sub loadPictureBoxWithAnImage()

    End Sub

    Private Sub angRefresh()


    End Sub


    Private Sub TabControl1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.Click
        If Me.TabControl1.SelectedTab Is Me.tpPosition Then
            angRefresh()
        End If
    End Sub
    Private Sub butApply_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Throw New NotImplementedException("issue 5")
    End Sub

    Private Sub butCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Throw New NotImplementedException("issue 5")
    End Sub

    Private Sub butOK_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Throw New NotImplementedException("issue 5")
    End Sub

    Private Sub cmbAngle_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Throw New NotImplementedException("issue 5")
    End Sub

End Class
