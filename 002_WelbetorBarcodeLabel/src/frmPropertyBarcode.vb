Option Strict Off
Option Explicit On
Imports System.Drawing.Printing
Partial Public Class frmPropertyBarcode
	Inherits frmPropertyComponent
	Private cheatToStopThreeEventFiring_TimeStamp As Date
	Private mBarcodeForm As frmBarcodeProperties
	
	Public Sub New()
		MyBase.New()
		
		InitializeComponent()
		
	End Sub
	
	Overrides Sub ReInitializePropertyPageValues(ByVal ParentPagesToo As Boolean)
		' Base pages reload only when the caller asks.
		If ParentPagesToo Then
			MyBase.ReInitializePropertyPageValues(ParentPagesToo)
		End If
		
		' The barcode pages are made the first time, on the item's own engine, and join this
		' window's pages.
		If mBarcodeForm Is Nothing AndAlso myAtomBase IsNot Nothing Then
			mBarcodeForm = New frmBarcodeProperties(CType(myAtomBase, AtomBarcode).BarCode, False)
			For Each page As TabPage In New TabPage() {mBarcodeForm.EncodingTabPage, mBarcodeForm.SizeTabPage, mBarcodeForm.TextTabPage, mBarcodeForm.ColorTabPage, mBarcodeForm.PositionValueTabPage}
				TabControl1.TabPages.Add(page)
			Next
		End If
		' Without a linked barcode page, the value tab is not selected either.
		If mBarcodeForm Is Nothing Then Return
		
		mBarcodeForm.ReInitializePropertyPageValues(myAtomBase.Units)
		TabControl1.SelectedTab = tpValue
	End Sub
	
	''' <summary>
	''' The barcode pages apply to the engine first; data typed on the Position/Value page becomes
	''' the item's constant. Data the symbology cannot encode is reported, and the item draws the
	''' engine's error in its place.
	''' </summary>
	Public Overrides Sub ApplyPropertyPageValues()
		Dim d As AtomBarcode = CType(myAtomBase, AtomBarcode)
		If mBarcodeForm IsNot Nothing Then
			Dim before As String = d.BarCode.Data
			Try
				mBarcodeForm.butApply_Click(Nothing, Nothing)
			Catch ex As ArgumentException
			End Try
			If d.BarCode.Data <> before And rbConstant.Checked Then tx_SV_StandardValue.Text = d.BarCode.Data
			d.pullAllValuesFromSourceControl()
		End If
		MyBase.ApplyPropertyPageValues()
		Try
			d.BarCode.Data = d.Value
		Catch ex As ArgumentException
			MsgBox("#1032:Invalid Data for Symbology: " & ex.Message, MsgBoxStyle.Exclamation, "Error")
		End Try
	End Sub
End Class
