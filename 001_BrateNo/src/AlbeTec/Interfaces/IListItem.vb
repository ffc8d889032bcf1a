Namespace AlbeTec.Interfaces
''' <summary>
''' Represents an item in a combo box or list box.
''' </summary>
''' <remarks></remarks>
Public Interface IListItem

	''' <summary>
	''' Get or set the item text.
	''' </summary>
	''' <value></value>
	''' <returns></returns>
	''' <remarks></remarks>
	Property Text() As String

	''' <summary>
	''' Get or set the item value.
	''' </summary>
	''' <value></value>
	''' <returns></returns>
	''' <remarks></remarks>
	Property Value() As Integer

	''' <summary>
	''' Get or set the max length of text.
	''' </summary>
	''' <value></value>
	''' <returns></returns>
	''' <remarks></remarks>
	Property MaxLength() As Integer


End Interface
End Namespace
