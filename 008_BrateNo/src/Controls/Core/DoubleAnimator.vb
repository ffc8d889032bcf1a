Namespace BrateNo.Controls.Core
	' Numeric animation.
	Public Class DoubleAnimator
		Implements IAnimator
		Public Function ComputeValue(startValue As Object, endValue As Object, amount As Single) As Object Implements IAnimator.ComputeValue
			' Convert start and end values to double, which can represent any of the
			' most commonly used numeric property types (ranging from byte to float).
			Dim size As Double = Convert.ToDouble(startValue)
			Dim end_size As Double = Convert.ToDouble(endValue)

			' Want to animate between the start and end values.
			Dim size_delta As Double = end_size - size

			' To interpolate between them, we scale by converting amount into 16.16
			' fixed point format, multiplying that by size_delta, and then dividing
			' back down by 65536.
			Dim fixed_amount As Integer = CInt(MathHelper.ClampAndRound(65536.0F * amount, 0, 65536))
			' amount is clamped to 0..1 and quantized to steps of 1/65536, so the result stays
			' between start and end. For example, 0 to 10 at 0.5 gives 5.0.
			Dim fixed_delta As Double = (size_delta * fixed_amount) / 65536

			' Finally, add the scaled delta onto the start value.
			Return size + fixed_delta
		End Function
	End Class
End Namespace
