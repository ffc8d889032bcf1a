' Clamps a single-precision value into a range and rounds it; the animators use it to turn a
' fraction into a fixed-point amount.
Namespace BrateNo
	Friend NotInheritable Class MathHelper
		Private Sub New()
		End Sub

		Friend Shared Function ClampAndRound(value As Single, min As Single, max As Single) As Double
			' NaN yields 0, not min.
			If [Single].IsNaN(value) Then
				Return 0
			End If

			If [Single].IsInfinity(value) Then
				Return If([Single].IsNegativeInfinity(value), min, max)
			End If

			If value < min Then
				Return min
			End If

			If value > max Then
				Return max
			End If

			Return Math.Round(CDbl(value))
		End Function
	End Class
End Namespace
