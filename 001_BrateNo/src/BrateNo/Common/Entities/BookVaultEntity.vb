' A named vault that may nest under another via the optional ParentID, with restricted, active and
' removed flags.
Namespace BrateNo.Common.Entities
Public Class BookVaultEntity
    Public Property BookVaultID As Integer
    Public Property Name As String
    Public Property Restricted As Boolean
    Public Property ParentID As Integer?
    Public Property Active As Boolean?
    Public Property Removed As Boolean
End Class
End Namespace
