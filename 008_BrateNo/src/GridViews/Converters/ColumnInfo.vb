' Carries one grid column's field name, width, display order and visibility; as a value type, each
' assignment copies all four fields.
Namespace BrateNo.GridViews.Converters
Public Structure ColumnInfo
  Public FieldName As String
  Public Width As Integer
  Public VisibleIndex As Integer
  Public IsVisible As Boolean
End Structure
End Namespace
