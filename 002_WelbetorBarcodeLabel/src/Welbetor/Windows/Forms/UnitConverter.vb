Imports Welbetor.BarcodeLabel
Namespace Global.Welbetor.Windows.Forms
	Public Class UnitConverter
		''' <summary>
		''' 72 points per inch divided by 2.54 cm per inch gives 1 cm ≈ 28.346 points.
		''' </summary>
		Public Const CMtoPoints_ConversionFactor As Single = 28.34646F
		Public Shared ReadOnly Property UnitsName(ByVal units As supportedUnits) As String
			Get
				Select Case units
					Case supportedUnits.cm
						Return "cm"

					Case supportedUnits.inch
						Return "inch"

					Case supportedUnits.display
						Return "disp"

				End Select
				' Units without a name give an empty string.
				Return ""
			End Get
		End Property

		Public Sub New()
			MyBase.New()
		End Sub
	End Class
End Namespace
