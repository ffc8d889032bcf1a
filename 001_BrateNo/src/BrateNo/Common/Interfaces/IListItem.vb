' Describes a list entry by its Text, an Integer Value and an Integer MaxLength.
Namespace BrateNo.Common.Interfaces
Public Interface IListItem
    Property Text() As String
    Property Value() As Integer
    Property MaxLength() As Integer
End Interface
End Namespace
