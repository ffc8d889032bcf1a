' Declares an empty type with no members of its own.
Namespace BrateNo.Common.POCO
Public Class ExtendedField

End Class
End Namespace
