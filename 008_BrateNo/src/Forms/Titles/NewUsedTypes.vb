' Marks a title as new or used; New is zero, the default value.
Namespace BrateNo.Forms.Titles
  Public Enum NewUsedTypes
    [New]
    Used
  End Enum
End Namespace
