' Edits a shape object's outline, fill and shape type on a property page.
' ReInitializePropertyPageValues copies the AtomShape's values into the controls and into the
' mBorderColor, mShapeColor and mShapeType fields. The buttons and check boxes change only those
' fields and controls, and ApplyPropertyPageValues writes them back to the object. The object
' therefore stays unchanged until Apply, which relies on ReInitialize having filled the fields
' first. Border width is shown in the object's units but stored in points.
Partial Public Class frmPropertyShape

#Region "Class data"
    Private mBorderColor As System.Drawing.Color
    Private mShapeColor As System.Drawing.Color

    Private Sub nbBorderSize_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nbBorderSize.Leave
        ' With the border shown and the fill transparent, a zero or negative width is raised to
        ' 0.1 when the box loses focus.
        If ckDisplayBorder.Checked And ckTransparentFill.Checked And nbBorderSize.Text <= 0 Then
            nbBorderSize.Value = New Welbetor.Windows.Forms.precisionNumber("0.1")
        End If
    End Sub
#End Region

#Region "Routines"
    Public Overrides Sub ReInitializePropertyPageValues(ByVal ParentPagesToo As Boolean)
        'We need to re-set all the other parent settings too
        If ParentPagesToo Then MyBase.ReInitializePropertyPageValues(ParentPagesToo)

        ' The page assumes its bound object is an AtomShape.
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

        If tbObject.borderWidth = 0 Then
            ckDisplayBorder.Checked = False
        Else
            ckDisplayBorder.Checked = True
        End If
        'Filling options
        If tbObject.shapeColor.Name = Color.Transparent.Name Then
            ckTransparentFill.Checked = True
        Else
            ckTransparentFill.Checked = False
            ' The fill dialog is seeded here only for an opaque fill, but butShapeColor_Click
            ' reseeds it from mShapeColor before every showing.
            clrdlgShapeColor.Color = tbObject.shapeColor
        End If

        'Units
        lblBorderSizeUnits.Text = tbObject.UnitsName()

        ' Setting Checked to its current value raises no CheckedChanged, so the enabled state of
        ' the border controls is synced by this explicit call.
        ckDisplayBorder_CheckedChanged(Nothing, Nothing)
    End Sub

#End Region

    ''' <summary>
    ''' Pending shape type, set by selectShape and copied to the object only in
    ''' ApplyPropertyPageValues.
    ''' </summary>
    Private mShapeType As EnumShapes

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        AddHandler butBorderColor.Click, AddressOf butBorderColor_Click
        AddHandler butShapeColor.Click, AddressOf butShapeColor_Click
        AddHandler ckDisplayBorder.CheckedChanged, AddressOf ckDisplayBorder_CheckedChanged
        AddHandler ckTransparentFill.CheckedChanged, AddressOf ckTransparentFill_CheckedChanged
        AddHandler shapeEllipse.Click, AddressOf shapeEllipse_Click
        AddHandler shapeRectangle.Click, AddressOf shapeRectangle_Click
        AddHandler tpShapeOptions.Resize, AddressOf tpShapeOptions_Resize
    End Sub

    ''' <summary>
    ''' A hidden border is stored as width 0; a transparent fill as Color.Transparent.
    ''' </summary>
    Public Overrides Sub ApplyPropertyPageValues()
        MyBase.ApplyPropertyPageValues()
        Dim tbObject As AtomShape = myAtomBase
        tbObject.shapeType = mShapeType
        tbObject.borderColor = mBorderColor
        If ckDisplayBorder.Checked Then
            ' The displayed text is parsed as a Single and converted back to points.
            tbObject.borderWidth = tbObject.UnitsToPoints(CSng(nbBorderSize.Text))
        Else
            tbObject.borderWidth = 0
        End If
        If ckTransparentFill.Checked Then
            tbObject.shapeColor = Color.Transparent
        Else
            tbObject.shapeColor = mShapeColor
        End If
    End Sub

    Private Sub selectShape(ByVal shape As EnumShapes)
        mShapeType = shape
        If shape = EnumShapes.Ellipse Then
            shapeEllipse.BackColor = SystemColors.Highlight
            shapeRectangle.BackColor = Color.Silver
        Else
            shapeRectangle.BackColor = SystemColors.Highlight
            shapeEllipse.BackColor = Color.Silver
        End If
    End Sub

    Private Sub shapeEllipse_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        selectShape(EnumShapes.Ellipse)
    End Sub

    Private Sub shapeRectangle_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        selectShape(EnumShapes.Rectangle)
    End Sub

    ''' <summary>
    ''' The border's width and colour can be set only while the border shows.
    ''' </summary>
    Private Sub ckDisplayBorder_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        nbBorderSize.Enabled = ckDisplayBorder.Checked
        butBorderColor.Enabled = ckDisplayBorder.Checked
    End Sub

    ''' <summary>
    ''' Turning the fill back on from transparent starts it white.
    ''' </summary>
    Private Sub ckTransparentFill_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        butShapeColor.Enabled = Not ckTransparentFill.Checked
        ' Testing alpha 0 catches Color.Transparent and any other fully transparent colour.
        If Not ckTransparentFill.Checked And mShapeColor.A = 0 Then
            mShapeColor = Color.White
            butShapeColor.BackColor = mShapeColor
        End If
    End Sub

    Private Sub butBorderColor_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The dialog opens on the pending colour, and Cancel leaves that colour unchanged.
        clrdlgBorderColor.Color = mBorderColor
        If clrdlgBorderColor.ShowDialog(Me) = DialogResult.OK Then
            mBorderColor = clrdlgBorderColor.Color
            butBorderColor.BackColor = mBorderColor
        End If
    End Sub

    Private Sub butShapeColor_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        clrdlgShapeColor.Color = mShapeColor
        If clrdlgShapeColor.ShowDialog(Me) = DialogResult.OK Then
            mShapeColor = clrdlgShapeColor.Color
            butShapeColor.BackColor = mShapeColor
        End If
    End Sub

    ''' <summary>
    ''' Keeps the two shape pictures along the bottom of the page, one in each corner.
    ''' </summary>
    Private Sub tpShapeOptions_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The shapes sit 8 pixels above the bottom, e.g. client height 100 and shape height 40
        ' give Top 52.
        shapeEllipse.Top = tpShapeOptions.ClientSize.Height - shapeEllipse.Height - 8
        shapeRectangle.Top = shapeEllipse.Top
        ' The rectangle's right margin mirrors the ellipse's left margin, e.g. width 300,
        ' rectangle width 40 and ellipse Left 10 give Left 250.
        shapeRectangle.Left = tpShapeOptions.ClientSize.Width - shapeRectangle.Width - shapeEllipse.Left
    End Sub

End Class
