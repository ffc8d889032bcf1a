Namespace BrateNo.Common.Entities
''' <summary>
''' The key is the pair of state and field, so each state has at most one row per field.
''' </summary>
Public Class MarriageStateFieldEntity
	Public Property MarriageStateID As Enums.MarriageStates 'MarriageStateID, int, Not Nullable, PK
	Public Property MarriageFieldID As Enums.MarriageFields 'MarriageFieldID, int, Not Nullable, PK
	Public Property MarriageFieldTypeID As Integer 'MarriageFieldTypeID, int, Not Nullable
	Public Property FieldLabel As String 'FieldLabel, nvarchar(500), Not Nullable
	Public Property WarnProcess As Boolean 'WarnProcess, bit, Not Nullable
	Public Property RequireProcess As Boolean 'RequireProcess, bit, Not Nullable
	Public Property SortOrder As Integer 'SortOrder, int, Not Nullable
	''' <summary>
	''' The database defaults these to 1, but a new instance created in code starts False.
	''' </summary>
	Public Property WarnRecord As Boolean 'WarnRecord, bit, Not Nullable, Default (1)
	Public Property RequireRecord As Boolean 'RequireRecord, bit, Not Nullable, Default (1)
End Class
End Namespace
