' Search starts at 1, so Documents is 2, Receipts is 3, and zero names no grid.
Namespace BrateNo.GridViews
Public Enum GridViewTypeEnum
  Search = 1
  Documents
  Receipts
End Enum
End Namespace
