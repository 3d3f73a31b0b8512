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
		' window's pages. The Position/Value page stays out: the base page holds the place, size
		' and angle, and the Value page the value.
		If mBarcodeForm Is Nothing AndAlso myAtomBase IsNot Nothing Then
			mBarcodeForm = New frmBarcodeProperties(CType(myAtomBase, AtomBarcode).BarCode, False)
			For Each page As TabPage In New TabPage() {mBarcodeForm.EncodingTabPage, mBarcodeForm.SizeTabPage, mBarcodeForm.TextTabPage, mBarcodeForm.ColorTabPage}
				TabControl1.TabPages.Add(page)
			Next
			TabControl1.Width = Me.ClientSize.Width - 2 * TabControl1.Left
		End If
		' Without a linked barcode page, the value tab is not selected either.
		If mBarcodeForm Is Nothing Then Return
		
		mBarcodeForm.ReInitializePropertyPageValues(myAtomBase.Units)
		TabControl1.SelectedTab = tpValue
	End Sub
	
	''' <summary>
	''' The barcode pages apply to the engine first, checking the data: the constant of the Value
	''' page, else the engine's own data. Data the pages refuse leaves the item's value as it was;
	''' data the symbology cannot encode is reported.
	''' </summary>
	Public Overrides Sub ApplyPropertyPageValues()
		Dim d As AtomBarcode = CType(myAtomBase, AtomBarcode)
		Dim refused As Boolean
		If mBarcodeForm IsNot Nothing Then
			If rbConstant.Checked Then mBarcodeForm.txDataToEncode.Text = txPrefix.Text & tx_SV_StandardValue.Text & txSuffix.Text Else mBarcodeForm.txDataToEncode.Text = d.BarCode.Data
			Try
				mBarcodeForm.butApply_Click(Nothing, Nothing)
			Catch ex As ArgumentException
			End Try
			refused = d.BarCode.Data <> mBarcodeForm.txDataToEncode.Text
			If refused Then tx_SV_StandardValue.Text = d.LinkedDataValues(1).mStandardValue
			d.pullAllValuesFromSourceControl()
		End If
		MyBase.ApplyPropertyPageValues()
		If refused Then Return
		Try
			d.BarCode.Data = d.Value
		Catch ex As ArgumentException
			MsgBox("#1032:Invalid Data for Symbology: " & ex.Message, MsgBoxStyle.Exclamation, "Error")
		End Try
	End Sub
End Class
