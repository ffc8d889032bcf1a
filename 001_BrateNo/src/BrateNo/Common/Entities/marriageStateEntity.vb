Namespace BrateNo.Common.Entities
''' <summary>
''' MarriageStateID is the key; StateAbbreviation holds at most two characters and may be Nothing.
''' </summary>
Public Class MarriageStateEntity
    Public Property MarriageStateID As Integer 'MarriageStateID, int, Not Nullable, PK
    Public Property StateAbbreviation As String 'StateAbbreviation, nvarchar(2), Nullable
End Class
End Namespace
