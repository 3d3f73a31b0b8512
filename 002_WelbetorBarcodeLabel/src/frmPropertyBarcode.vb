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
		
		' Without a linked barcode page, the value tab is not selected either.
		If mBarcodeForm Is Nothing Then Return
		
		mBarcodeForm.ReInitializePropertyPageValues(myAtomBase.Units)
		TabControl1.SelectedTab = tpValue
	End Sub
	
End Class
