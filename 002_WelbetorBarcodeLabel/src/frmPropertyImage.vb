' Property page for an image element: the path text box is loaded from the AtomImage's picture
' location, filled by the browse dialog, and written back on apply. Both the load and the apply
' cast myAtomBase to AtomImage, so any other element type raises InvalidCastException.
Imports System
Imports System.Drawing.Image
Imports System.Drawing

Public Class frmPropertyImage
    Inherits Welbetor.BarcodeLabel.frmPropertyBaseComponent


#Region " Windows Form Designer generated code "

   

    Public Overrides Sub ReInitializePropertyPageValues(ByVal ParentPagesToo As Boolean)
        ' Base-page fields are refreshed only when asked; the image path is refreshed every time.
        If (ParentPagesToo) Then
            MyBase.ReInitializePropertyPageValues(ParentPagesToo)
        End If
        txImagePath.Text = CType(Me.myAtomBase, AtomImage).pictureLocation(False)
    End Sub

#End Region
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' A new path that fails checkPictureOK leaves the picture as it was.
    ''' </summary>
    Public Overrides Sub ApplyPropertyPageValues()
        MyBase.ApplyPropertyPageValues()
        Dim img As AtomImage = CType(Me.myAtomBase, AtomImage)
        ' The path is assigned only when it differs, so an unchanged path never goes through the
        ' setter again.
        If img.pictureLocation(False) <> txImagePath.Text Then img.pictureLocation(False) = txImagePath.Text
    End Sub

    Private Sub butImageBrowser_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles butImageBrowser.Click

        Dim ofd As OpenFileDialog = OpenFileDialog1

        ofd.Filter = "Pictures, SVG (*.bmp,*.gif,*.jpg,*.png,*.svg)|" + "*.bmp;*.gif;*.jpg;*.png;*.svg"
        ofd.Filter = ofd.Filter & "|All files (*.*)|*.*"
        ofd.CheckFileExists = True
        ofd.CheckPathExists = True
        ofd.InitialDirectory = ofd.InitialDirectory
        ofd.Title = "Image to use"

        ' Cancelling leaves the text box as it was. A chosen file only takes effect on the next
        ' ApplyPropertyPageValues.
        If ofd.ShowDialog() = DialogResult.OK Then
            txImagePath.Text = ofd.FileName
        End If
    End Sub

End Class
