''' <summary>
''' Lists the export intents as Integer values; Default is zero, so an unset variable of this type
''' holds Default.
''' </summary>
Public Enum ExportIntents As Integer
    [Default] = 0
    iDoc = 1
End Enum
