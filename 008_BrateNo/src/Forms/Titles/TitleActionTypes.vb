' Lists the actions taken on a title; Edit is zero, the default value.
Namespace BrateNo.Forms.Titles
  Public Enum TitleActionTypes
    Edit
    Transfer
    InLieuOf
    Duplicate
  End Enum
End Namespace
