' Converts lengths between points and the label's units by multiplying or dividing by a
' points-per-unit factor. The supported units are cm, inch and display, where display is a
' hundredth of an inch. The Single functions call the Double ones, and RulerConverter offers the
' same shared members under the label namespace.
Imports Welbetor.BarcodeLabel
Namespace Global.Welbetor.Windows.Forms
	Public Class UnitConverter
		''' <summary>
		''' 72 points per inch divided by 2.54 cm per inch.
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
				' Any unit not listed gets an empty name.
				Return ""
			End Get
		End Property

		''' <summary>
		''' Points per unit: 72 an inch, the factor a cm, and 72/100 for the 1/100 inch display unit.
		''' </summary>
		Private Shared Function PointsPerUnit(ByVal units As supportedUnits) As Double
			Select Case units
				Case supportedUnits.cm
					Return CMtoPoints_ConversionFactor
				Case supportedUnits.inch
					Return 72
				' Display and any unlisted unit both fall through to 0.72, so the divisor here is
				' never zero.
				Case Else
					Return 0.72
			End Select
		End Function

		Public Shared Function UnitsToPointsDbl(ByVal value As Double, ByVal units As supportedUnits) As Double
			Return value * PointsPerUnit(units)
		End Function

		Public Shared Function PointsToUnitsDbl(ByVal value As Double, ByVal units As supportedUnits) As Double
			' Divides by the same factor, for example 144 points in inches is 144 / 72 = 2.
			Return value / PointsPerUnit(units)
		End Function

		Public Shared Function UnitsToPoints(ByVal value As Single, ByVal units As supportedUnits) As Single
			Return CSng(UnitsToPointsDbl(value, units))
		End Function

		Public Shared Function PointsToUnits(ByVal value As Single, ByVal units As supportedUnits) As Single
			Return CSng(PointsToUnitsDbl(value, units))
		End Function

		Public Sub New()
			MyBase.New()
		End Sub
	End Class
End Namespace

Namespace Global.Welbetor.BarcodeLabel
	''' <summary>
	''' The label's name for UnitConverter.
	''' </summary>
	Public Class RulerConverter
		Inherits Welbetor.Windows.Forms.UnitConverter
	End Class
End Namespace
