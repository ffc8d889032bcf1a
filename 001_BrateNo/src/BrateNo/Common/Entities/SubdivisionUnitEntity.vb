' Logic-free holder of a subdivision unit's block, lot, notes and status, where SubdivisionID is
' nullable.
Namespace BrateNo.Common.Entities
Public Class SubdivisionUnitEntity

    Public Property ID As Integer
    Public Property SubdivisionID As Integer?
    Public Property Block As String
    Public Property Lot As String
    Public Property Notes As String
    Public Property Status As Boolean
End Class
End Namespace
