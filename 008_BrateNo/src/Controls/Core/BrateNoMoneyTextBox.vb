' Rewrites the text as a money amount each time focus leaves the box. Its boolean properties add
' optional integer rounding and forced-sign rules.
Imports BrateNo.Controls.Core
Imports System.Windows.Forms

Namespace BrateNo.Controls.Core
	Public Class BrateNoMoneyTextBox
		Inherits TextBox

		Public Property AmountIsAlwaysNegative As Boolean
		Public Property AmountIsAlwaysPositive As Boolean
		Public Property DisplayNegativeAmountInRed As Boolean
		Public Property OnlyAllowIntegers As Boolean

		Private Sub BrateNoMoneyTextBox_Leave(sender As Object, e As System.EventArgs) Handles Me.Leave
			FormatText()
		End Sub

		''' <summary>
		''' Non-numeric text becomes 0. Example: "-12.6" with OnlyAllowIntegers and
		''' AmountIsAlwaysNegative rounds to -13 and is turned into 13. It is then
		''' currency-formatted and gains a leading minus.
		''' </summary>
		Sub FormatText()
			Dim curAmount As Decimal
			Dim intAmount As Integer
			If IsNumeric(Me.Text) Then
				curAmount = CDec(Me.Text)
			Else
				curAmount = 0
			End If
			If Me.OnlyAllowIntegers = True Then
				intAmount = Convert.ToInt32(curAmount)
				curAmount = intAmount
			End If

			' The typed sign is dropped when a sign flag is set; the flag then decides the sign.
			If Me.AmountIsAlwaysNegative OrElse Me.AmountIsAlwaysPositive Then curAmount = Math.Abs(curAmount)
			Me.Text = FormatCurrency(curAmount, , , TriState.UseDefault)
			If Me.AmountIsAlwaysNegative Then
				If curAmount > 0 Then
					Me.Text = String.Format("-{0}", Me.Text)
					If Me.DisplayNegativeAmountInRed = True Then
						Me.ForeColor = Drawing.Color.Red
					End If
				End If
			Else
				Me.ForeColor = Drawing.Color.Black

				' With neither sign flag set, the currency text is replaced by the plain decimal
				' value, so a typed sign is kept.
				If Not (Me.AmountIsAlwaysPositive) Then Me.Text = curAmount

			End If

		End Sub
	End Class
End Namespace
