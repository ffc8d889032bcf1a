' Exposes the void reason typed into its text box as read-only text.
Namespace BrateNo
	Public Class BirthPrintVoidForm
		Public ReadOnly Property Reason() As String
			Get
				Return ReasonTextBox.Text
			End Get
		End Property
	End Class
End Namespace
