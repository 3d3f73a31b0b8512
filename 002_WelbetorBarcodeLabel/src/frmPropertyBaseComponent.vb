' Edits an item's angle, position and size, shown in the item's own units. Each time the window
' becomes visible it resets its result to Cancel, reloads the boxes from myAtomBase and saves the
' item's state through its canvas. Apply writes the boxes back, then validates and redraws the
' item and its canvas. OK applies and closes with OK. The closing handler hands back whatever
' result was stored last, and myAtomBase must be set before reloading, since that step uses it
' unchecked.
Partial Public Class frmPropertyBaseComponent
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copied into DialogResult on closing; it is reset to Cancel each time the window is shown,
    ''' and only the OK button sets OK.
    ''' </summary>
    Dim dresult As DialogResult
    ''' <summary>
    ''' The last angle text the combo handler saw; it starts non-numeric, so the first change swaps
    ''' nothing.
    ''' </summary>
    Dim lastAngle As String
    Dim newh As Single
    Dim newl As Single
    Dim newt As Single
    Dim neww As Single

    ''' <summary>
    ''' The item being edited; derived windows read it to fill and apply their own pages.
    ''' </summary>
    Protected Friend myAtomBase As AtomBase

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        AddHandler butApply.Click, AddressOf butApply_Click
        AddHandler butCancel.Click, AddressOf butCancel_Click
        AddHandler butOK.Click, AddressOf butOK_Click
        AddHandler cmbAngle.SelectedIndexChanged, AddressOf cmbAngle_SelectedIndexChanged
        AddHandler Me.Closing, AddressOf frmPropertyBaseComponent_Closing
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
            If Me.Visible Then
                ' Closing by any route other than OK now reports Cancel.
                dresult = DialogResult.Cancel
                Me.ReInitializePropertyPageValues(True)
            End If
        End If
    End Sub

    Public Overridable Sub ReInitializePropertyPageValues(ByVal ParentPagesToo As Boolean)
        With myAtomBase
            ' Width and height are filled after the angle, so they keep the item's values even if
            ' the angle handler swaps the boxes.
            Me.cmbAngle.Text = .Angle(False)
            ' The item keeps points, and the boxes show units.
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
        If myAtomBase Is Nothing Then Return
        ApplyPropertyPageValues()
        myAtomBase.metaFileValid = False
        myAtomBase.validateSettings()
        If myAtomBase.getCanvas IsNot Nothing Then
            myAtomBase.getCanvas.validateSettings(False)
            myAtomBase.getCanvas.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Puts the pages' values onto the item; each derived window adds its own pages. The angle
    ''' goes first, as turning the view trades its width and height, which the boxes already show.
    ''' </summary>
    Public Overridable Sub ApplyPropertyPageValues()
        With myAtomBase
            ' A non-numeric angle leaves the item's angle as it is. The other boxes go through
            ' CSng, so they must hold numbers.
            If IsNumeric(cmbAngle.Text) Then .Angle(False) = CType(CInt(cmbAngle.Text), RotationAngles)
            .componentLocation = New exactPoint(.UnitsToPoints(CSng(nbLeft.Text)), .UnitsToPoints(CSng(nbTop.Text)))
            .componentSize = New exactSize(.UnitsToPoints(CSng(nbWidth.Text)), .UnitsToPoints(CSng(nbHeight.Text)))
        End With
    End Sub

    Private Sub butCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        dresult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub butOK_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The result is set before Close, because the closing handler copies it.
        butApply_Click(sender, e)
        dresult = DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' A quarter turn trades the width and height shown.
    ''' </summary>
    Private Sub cmbAngle_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' And binds before AndAlso, so CInt runs only when both texts are numeric. Going from 0 to
        ' 90 gives -90 Mod 180 = -90, so the boxes swap; going from 90 to 270 gives -180 Mod 180 =
        ' 0, so they do not.
        If IsNumeric(lastAngle) And IsNumeric(cmbAngle.Text) AndAlso (CInt(lastAngle) - CInt(cmbAngle.Text)) Mod 180 <> 0 Then
            Dim w As String = nbWidth.Text
            nbWidth.Text = nbHeight.Text
            nbHeight.Text = w
        End If
        ' This is stored even when the text is not numeric, which blocks the next swap.
        lastAngle = cmbAngle.Text
    End Sub

End Class
