' Pairs AutoBookArgs with a department id, a count and an UpdateNextAvailable flag for getting the
' next document number.
Namespace BrateNo.Common.Arguments
  Public Class GetNextDocNumberArgs

    Public Property AutoBookArgs As AutoBookArgs
    Public Property UpdateNextAvailable As Boolean

    Public Property DepartmentId As Integer
    Public Property Count As Integer
  End Class
End Namespace
