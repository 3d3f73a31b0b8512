' Supplies this part of the barcode properties form: read-only properties that hand out the form's
' tab pages, a conversion of the barcode's rotation setting into a degree string, and routines
' that hide or fill the font and encoding controls. The helpers act directly on the form's own
' controls and on the shared mBarcode field. The list fillers clear their combo box before
' refilling it, so calling them again rebuilds the list instead of adding to it.
#Region "Imports"
Imports System.Drawing.Printing
Imports Welbetor.Barcode
#End Region

Partial Public Class frmBarcodeProperties
   Inherits System.Windows.Forms.Form

#Region "Controls"

#End Region

#Region "Private/public Members"

   ''' <summary>
   ''' Each of these properties returns the tab page control itself, so outside code works on the
   ''' live page object rather than on a copy of its settings.
   ''' </summary>
   Public ReadOnly Property TextTabPage() As TabPage
      Get
         Return tpText
      End Get
   End Property

   Public ReadOnly Property EncodingTabPage() As TabPage
      Get
         Return tpEncoding
      End Get
   End Property

   Public ReadOnly Property BottomCaptionTabPage() As TabPage
      Get
         Return tpBottomCaption
      End Get
   End Property

   Public ReadOnly Property TopCaptionTabPage() As TabPage
      Get
         Return tpTopCaption
      End Get
   End Property

   Public ReadOnly Property SizeTabPage() As TabPage
      Get
         Return tpSize
      End Get
   End Property

   Public ReadOnly Property PositionValueTabPage() As TabPage
      Get
         Return tpPositionAndValue
      End Get
   End Property

   Public ReadOnly Property ColorTabPage() As TabPage
      Get
         Return tpColor
      End Get
   End Property

   Public ReadOnly Property DataMatrixTabPage() As TabPage
      Get
         Return tpDataMatrix
      End Get
   End Property

   Public ReadOnly Property MaxicodeTabPage() As TabPage
      Get
         Return tpMaxicode
      End Get
   End Property

   Public ReadOnly Property PDF417TabPage() As TabPage
      Get
         Return tpPDF417
      End Get
   End Property

   Public ReadOnly Property RSSCompositeTabPage() As TabPage
      Get
         Return tpRSSComposites
      End Get
   End Property
#End Region

#Region "Public Style Functions"
   ''' <summary>
   ''' Get the Rotation Angle Value
   ''' </summary>
   Private Function GetRotationAngleValue() As String
      ' Only R270 assigns this variable, so a rotation matching none of the four checked values
      ' returns the empty string.
      Dim BarcodeRotation As String = ""

      ' The angle is read from the rotation enum and returned as plain digits, for example R90
      ' gives "90".
      If mBarcode.Rotation = enumRotation.R0 Then
         Return "0" 'Return so not assigned to variable when showing
      ElseIf mBarcode.Rotation = enumRotation.R90 Then
         Return "90" 'Return so not assigned to variable when showing
      ElseIf mBarcode.Rotation = enumRotation.R180 Then
         Return "180" 'Return so not assigned to variable when showing
      ElseIf mBarcode.Rotation = enumRotation.R270 Then
         ' Unlike the three branches above, 270 falls through to the shared return at the end of
         ' the function.
         BarcodeRotation = "270"
      End If

      Return BarcodeRotation
   End Function

   ''' <summary>
   ''' Call routine to hide the font size and name combo box.
   ''' </summary>
   Private Sub hideFontSizeSelection(ByVal sender As System.Object, ByVal e As System.EventArgs)
      ' The sender and e parameters let this routine serve as an event handler; it also hides the
      ' show-check-digit box along with the font controls.
      Try
         lblFontSize.Visible = False
         cmboFontSize.Visible = False
         cmboFontNames.Visible = False
         lblFontName.Visible = False
         ckShowCheckDigit.Visible = False
      Catch ex As Exception
         Debugger.errorOut("Error during hideFontSizeSelection", False, True)
      End Try
   End Sub

   ''' <summary>
   ''' Loads a combobox with the installed fonts.
   ''' </summary>
   ''' <param name="selectFontName">The name of the font to select.</param>
   Private Sub FillComboBoxFontName(ByVal selectFontName As String)
      Try
         cmboFontNames.Items.Clear()
         'This ocde loads the combo box with the installed fonts in
         'the system.
         Dim instFonts As New System.Drawing.Text.InstalledFontCollection
         ' When no family name equals selectFontName, the index stays 0 and the first font in the
         ' list is selected.
         Dim selectIndex As Integer = 0
         Dim index As Integer
         For index = 0 To instFonts.Families.Length - 1
            ' Count is read before Add, so it equals the index the new item will get; a match on
            ' the third family gives index 2, and if several names match, the last one wins.
            If instFonts.Families(index).GetName(0) = selectFontName Then selectIndex = cmboFontNames.Items.Count
            cmboFontNames.Items.Add(instFonts.Families(index).GetName(0))
         Next
         ' The collection is released once the loop has copied every family name into the combo
         ' box as a string.
         instFonts.Dispose()
         cmboFontNames.SelectedIndex = selectIndex
      Catch ex As Exception
         Debugger.errorOut("Error during hideFontSizeSelection", False, True)
      End Try
   End Sub

   Private Sub fillEncodingListLinear()
      Try
         ' Clearing first means each call rebuilds the same fixed set of names in the order they
         ' are added below.
         Me.cmboEncoding.Items.Clear()
         cmboEncoding.Items.Add("CODABAR")
         cmboEncoding.Items.Add("CODE11")
         cmboEncoding.Items.Add("CODE128 (Auto)")
         cmboEncoding.Items.Add("CODE128 (Set A)")
         cmboEncoding.Items.Add("CODE128 (Set B)")
         cmboEncoding.Items.Add("CODE128 (Set C)")
         cmboEncoding.Items.Add("CODE39")
         cmboEncoding.Items.Add("CODE39EXT")
         cmboEncoding.Items.Add("CODE93")
         cmboEncoding.Items.Add("EAN128")
         cmboEncoding.Items.Add("EAN13")
         cmboEncoding.Items.Add("EAN8")
         cmboEncoding.Items.Add("INTERLEAVED25")
         cmboEncoding.Items.Add("ISBN")
         cmboEncoding.Items.Add("JAN13")
         cmboEncoding.Items.Add("JAN8")
         cmboEncoding.Items.Add("MAT25")
         cmboEncoding.Items.Add("MSI")
         cmboEncoding.Items.Add("PLANET")
         cmboEncoding.Items.Add("POSTNET")
         cmboEncoding.Items.Add("SSCC18")
         cmboEncoding.Items.Add("SCC14")
         cmboEncoding.Items.Add("UPCA")
         cmboEncoding.Items.Add("UPCE")
      Catch ex As Exception
         Debugger.errorOut("Error Filling Encoding List", False, True)
      End Try
   End Sub
#End Region
End Class
