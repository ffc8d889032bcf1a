Namespace BrateNo.Common.Entities
Public Class MarriageRaceEntity
	Public Property RaceID As Integer 'RaceID, int, Not Nullable
	Public Property Race As String 'Race, nvarchar(50), Nullable
	''' <summary>
	''' The column default (1) applies only on insert; a new entity here holds Nothing until set.
	''' </summary>
	Public Property Active As Boolean? 'Active, bit, Nullable, Default (1)
	Public Property ExportValue As Integer? 'ExportValue, int, Nullable
	Public Property AdditionalRace As Boolean 'AdditionalRace, bit, Not Nullable, Default (0)
	Public Property SortOrder As Integer 'SortOrder, int, Not Nullable
End Class
End Namespace
