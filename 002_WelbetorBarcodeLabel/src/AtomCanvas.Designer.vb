Partial Class AtomCanvas
    Inherits AtomBase

    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmCanvas As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents miAddBarCode As System.Windows.Forms.MenuItem
    Friend WithEvents miAddBarCodeDataMatrix As System.Windows.Forms.MenuItem
    Friend WithEvents miAddBarCodeLinear As System.Windows.Forms.MenuItem
    Friend WithEvents miAddBarCodeMaxicode As System.Windows.Forms.MenuItem
    Friend WithEvents miAddBarCodePDF417 As System.Windows.Forms.MenuItem
    Friend WithEvents miAddBarCodeRSS As System.Windows.Forms.MenuItem
    Friend WithEvents miAAtomImage As System.Windows.Forms.MenuItem
    Friend WithEvents miAddItem As System.Windows.Forms.MenuItem
    Friend WithEvents miAAtomLine As System.Windows.Forms.MenuItem
    Friend WithEvents miAddRFID As System.Windows.Forms.MenuItem
    Friend WithEvents miAAtomShape As System.Windows.Forms.MenuItem
    Friend WithEvents miAAtomShapeEllipse As System.Windows.Forms.MenuItem
    Friend WithEvents miAAtomShapeRectangle As System.Windows.Forms.MenuItem
    Friend WithEvents miAAtomText As System.Windows.Forms.MenuItem
    Friend WithEvents miAlign As System.Windows.Forms.MenuItem
    Friend WithEvents miAlignCenter As System.Windows.Forms.MenuItem
    Friend WithEvents miAlignHorizontal As System.Windows.Forms.MenuItem
    Friend WithEvents miAlignHorizontalBottom As System.Windows.Forms.MenuItem
    Friend WithEvents miAlignHorizontalMiddle As System.Windows.Forms.MenuItem
    Friend WithEvents miAlignHorizontalTop As System.Windows.Forms.MenuItem
    Friend WithEvents miAlignVertical As System.Windows.Forms.MenuItem
    Friend WithEvents miAlignVerticalLeft As System.Windows.Forms.MenuItem
    Friend WithEvents miAlignVerticalMiddle As System.Windows.Forms.MenuItem
    Friend WithEvents miAlignVerticalRight As System.Windows.Forms.MenuItem
    Friend WithEvents miPaste As System.Windows.Forms.MenuItem
    Friend WithEvents miProperties As System.Windows.Forms.MenuItem
    Friend WithEvents miRedo As System.Windows.Forms.MenuItem
    Friend WithEvents miSeperatorAlign As System.Windows.Forms.MenuItem
    Friend WithEvents miUndo As System.Windows.Forms.MenuItem

    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmCanvas = New System.Windows.Forms.ContextMenu
        Me.miAddItem = New System.Windows.Forms.MenuItem
        Me.miAAtomText = New System.Windows.Forms.MenuItem
        Me.miAAtomImage = New System.Windows.Forms.MenuItem
        Me.miAddBarCode = New System.Windows.Forms.MenuItem
        Me.miAddBarCodeLinear = New System.Windows.Forms.MenuItem
        Me.miAddBarCodePDF417 = New System.Windows.Forms.MenuItem
        Me.miAddBarCodeMaxicode = New System.Windows.Forms.MenuItem
        Me.miAddBarCodeDataMatrix = New System.Windows.Forms.MenuItem
        Me.miAddBarCodeRSS = New System.Windows.Forms.MenuItem
        Me.miAAtomShape = New System.Windows.Forms.MenuItem
        Me.miAAtomShapeEllipse = New System.Windows.Forms.MenuItem
        Me.miAAtomShapeRectangle = New System.Windows.Forms.MenuItem
        Me.miAAtomLine = New System.Windows.Forms.MenuItem
        Me.miAddRFID = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.miAlign = New System.Windows.Forms.MenuItem
        Me.miAlignHorizontal = New System.Windows.Forms.MenuItem
        Me.miAlignHorizontalTop = New System.Windows.Forms.MenuItem
        Me.miAlignHorizontalMiddle = New System.Windows.Forms.MenuItem
        Me.miAlignHorizontalBottom = New System.Windows.Forms.MenuItem
        Me.miAlignVertical = New System.Windows.Forms.MenuItem
        Me.miAlignVerticalLeft = New System.Windows.Forms.MenuItem
        Me.miAlignVerticalMiddle = New System.Windows.Forms.MenuItem
        Me.miAlignVerticalRight = New System.Windows.Forms.MenuItem
        Me.miAlignCenter = New System.Windows.Forms.MenuItem
        Me.miSeperatorAlign = New System.Windows.Forms.MenuItem
        Me.miPaste = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.miUndo = New System.Windows.Forms.MenuItem
        Me.miRedo = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.miProperties = New System.Windows.Forms.MenuItem
        '
        'cmCanvas
        '
        Me.cmCanvas.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.miAddItem, Me.MenuItem2, Me.miAlign, Me.miSeperatorAlign, Me.miPaste, Me.MenuItem5, Me.miUndo, Me.miRedo, Me.MenuItem4, Me.miProperties})
        '
        'miAddItem
        '
        Me.miAddItem.Index = 0
        Me.miAddItem.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.miAAtomText, Me.miAAtomImage, Me.miAddBarCode, Me.miAAtomShape, Me.miAAtomLine, Me.miAddRFID})
        Me.miAddItem.Text = "Add Item"
        Me.miAddItem.Visible = False
        '
        'miAAtomText
        '
        Me.miAAtomText.Index = 0
        Me.miAAtomText.Text = "Text"
        '
        'miAAtomImage
        '
        Me.miAAtomImage.Index = 1
        Me.miAAtomImage.Text = "Image"
        '
        'miAddBarCode
        '
        Me.miAddBarCode.Index = 2
        Me.miAddBarCode.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.miAddBarCodeLinear, Me.miAddBarCodePDF417, Me.miAddBarCodeMaxicode, Me.miAddBarCodeDataMatrix, Me.miAddBarCodeRSS})
        Me.miAddBarCode.Text = "Barcode"
        '
        'miAddBarCodeLinear
        '
        Me.miAddBarCodeLinear.Index = 0
        Me.miAddBarCodeLinear.Text = "Linear"
        '
        'miAddBarCodePDF417
        '
        Me.miAddBarCodePDF417.Index = 1
        Me.miAddBarCodePDF417.Text = "PDF417"
        '
        'miAddBarCodeMaxicode
        '
        Me.miAddBarCodeMaxicode.Index = 2
        Me.miAddBarCodeMaxicode.Text = "Maxicode"
        '
        'miAddBarCodeDataMatrix
        '
        Me.miAddBarCodeDataMatrix.Index = 3
        Me.miAddBarCodeDataMatrix.Text = "DataMatix"
        '
        'miAddBarCodeRSS
        '
        Me.miAddBarCodeRSS.Index = 4
        Me.miAddBarCodeRSS.Text = "RSS"
        '
        'miAAtomShape
        '
        Me.miAAtomShape.Index = 3
        Me.miAAtomShape.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.miAAtomShapeEllipse, Me.miAAtomShapeRectangle})
        Me.miAAtomShape.Text = "Shape"
        '
        'miAAtomShapeEllipse
        '
        Me.miAAtomShapeEllipse.Index = 0
        Me.miAAtomShapeEllipse.Text = "Ellipse"
        '
        'miAAtomShapeRectangle
        '
        Me.miAAtomShapeRectangle.Index = 1
        Me.miAAtomShapeRectangle.Text = "Rectangle"
        '
        'miAAtomLine
        '
        Me.miAAtomLine.Index = 4
        Me.miAAtomLine.Text = "Line"
        '
        'miAddRFID
        '
        Me.miAddRFID.Index = 5
        Me.miAddRFID.Text = "RFID"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 1
        Me.MenuItem2.Text = "-"
        Me.MenuItem2.Visible = False
        '
        'miAlign
        '
        Me.miAlign.Index = 2
        Me.miAlign.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.miAlignHorizontal, Me.miAlignVertical, Me.miAlignCenter})
        Me.miAlign.Text = "Align"
        Me.miAlign.Visible = False
        '
        'miAlignHorizontal
        '
        Me.miAlignHorizontal.Index = 0
        Me.miAlignHorizontal.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.miAlignHorizontalTop, Me.miAlignHorizontalMiddle, Me.miAlignHorizontalBottom})
        Me.miAlignHorizontal.Text = "Horizontal"
        '
        'miAlignHorizontalTop
        '
        Me.miAlignHorizontalTop.Index = 0
        Me.miAlignHorizontalTop.Text = "Top"
        '
        'miAlignHorizontalMiddle
        '
        Me.miAlignHorizontalMiddle.Index = 1
        Me.miAlignHorizontalMiddle.Text = "Middle"
        '
        'miAlignHorizontalBottom
        '
        Me.miAlignHorizontalBottom.Index = 2
        Me.miAlignHorizontalBottom.Text = "Bottom"
        '
        'miAlignVertical
        '
        Me.miAlignVertical.Index = 1
        Me.miAlignVertical.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.miAlignVerticalLeft, Me.miAlignVerticalMiddle, Me.miAlignVerticalRight})
        Me.miAlignVertical.Text = "Vertical"
        '
        'miAlignVerticalLeft
        '
        Me.miAlignVerticalLeft.Index = 0
        Me.miAlignVerticalLeft.Text = "Left"
        '
        'miAlignVerticalMiddle
        '
        Me.miAlignVerticalMiddle.Index = 1
        Me.miAlignVerticalMiddle.Text = "Middle"
        '
        'miAlignVerticalRight
        '
        Me.miAlignVerticalRight.Index = 2
        Me.miAlignVerticalRight.Text = "Right"
        '
        'miAlignCenter
        '
        Me.miAlignCenter.Index = 2
        Me.miAlignCenter.Text = "Center"
        '
        'miSeperatorAlign
        '
        Me.miSeperatorAlign.Index = 3
        Me.miSeperatorAlign.Text = "-"
        Me.miSeperatorAlign.Visible = False
        '
        'miPaste
        '
        Me.miPaste.Index = 4
        Me.miPaste.Text = "Paste"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 5
        Me.MenuItem5.Text = "-"
        '
        'miUndo
        '
        Me.miUndo.Index = 6
        Me.miUndo.Text = "Undo"
        '
        'miRedo
        '
        Me.miRedo.Index = 7
        Me.miRedo.Text = "Redo"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 8
        Me.MenuItem4.Text = "-"
        Me.MenuItem4.Visible = False
        '
        'miProperties
        '
        Me.miProperties.Index = 9
        Me.miProperties.Text = "Properties"
        Me.miProperties.Visible = False
        '
        'AtomCanvas
        '
        Me.BackColor = System.Drawing.Color.White
        Me.componentID = 1
        Me.ContextMenu = Me.cmCanvas
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Name = "AtomCanvas"
        Me.Size = New System.Drawing.Size(576, 192)
    End Sub
End Class
