' Three encryption key constants kept as named strings in one module.
Namespace AlbeTec.Keys
Public Module MiscellaneousKeys
	Public Const ENCRYPTION_KEY_DEFAULT As String = "<ENCRYPTION_KEY_DEFAULT>"
	Public Const ENCRYPTION_KEY_2 As String = "<ENCRYPTION_KEY_2>"
	Public Const ENCRYPTION_KEY_3 As String = "<ENCRYPTION_KEY_3>"
End Module
End Namespace
