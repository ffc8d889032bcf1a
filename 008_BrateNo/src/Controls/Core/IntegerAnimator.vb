Namespace BrateNo.Controls.Core
	' Numeric animation.
	Public Class IntegerAnimator
		Implements IAnimator

        Public Function ComputeValue(startValue As Object, endValue As Object, amount As Single) As Object Implements IAnimator.ComputeValue
            ' Convert start and end values to integer.
            Dim size As Integer = Convert.ToInt32(startValue)
            Dim end_size As Integer = Convert.ToInt32(endValue)

            ' Want to animate between the start and end values.
            Dim size_delta As Integer = end_size - size

            ' To interpolate between them, we scale by converting amount into 16.16
            ' fixed point format, multiplying that by size_delta, and then converting
            ' back to integer format by shifting high.
            Dim fixed_amount As Integer = CInt(MathHelper.ClampAndRound(65536.0F * amount, 0, 65536))
            ' Start 10, end 110, amount 0.25 gives fixed_amount 16384, and 100 * 16384 >> 16 is
            ' 25, so the result is 35. The product can overflow Integer for deltas beyond 32767.
            ' The shift rounds negative deltas downward.
            Dim fixed_delta As Integer = (size_delta * fixed_amount) >> 16

            ' Finally, add the scaled delta onto the start value.
            Return size + fixed_delta

        End Function
    End Class
End Namespace
