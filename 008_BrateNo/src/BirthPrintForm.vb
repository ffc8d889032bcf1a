' Exposes the issued-to and relationship text box entries as read-only strings, read anew on each
' access.
Namespace BrateNo
	Public Class BirthPrintForm
		Public ReadOnly Property IssuedTo() As String
			Get
				Return IssuedToTextBox.Text
			End Get
		End Property
		Public ReadOnly Property Relationship() As String
			Get
				Return RelationshipTextBox.Text
			End Get
		End Property
	End Class
End Namespace
