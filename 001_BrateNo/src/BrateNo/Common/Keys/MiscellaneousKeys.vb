' Exposes three string constants, named as encryption keys, through one public module.
Namespace BrateNo.Common.Keys
    Public Module MiscellaneousKeys
        ''' <summary>
        ''' Const values compile into each caller, so changing one needs those callers rebuilt.
        ''' </summary>
        Public Const ENCRYPTION_KEY_DEFAULT = "<ENCRYPTION_KEY_DEFAULT>"
        Public Const ENCRYPTION_KEY_2 = "<ENCRYPTION_KEY_2>"
        Public Const ENCRYPTION_KEY_3 = "<ENCRYPTION_KEY_3>"
    End Module

End Namespace
